' Inserts, updates, deletes and reads rows of the TIPOVENDEDOR table, and writes an audit entry
' for each change inside the same transaction. Each write method passes the shared connection to
' ABD.Abrir, starts a named ReadCommitted transaction and binds it to the one shared SqlCommand.
' It then runs its statement and hands that same command to the audit call, so the change and its
' audit entry commit or roll back together. The connection goes back to ABD.Cerrar in every
' Finally. The two read methods fill class-level DataTables through a new SqlDataAdapter built on
' the same command, so every call on one instance shares the connection, command and tables.
Imports BD
Imports System.Data.SqlClient

Public Class SentTipoVendedor

    Private funcion As New Funcion.Funcion
    Private auditoria As New SentAuditoria.Auditoria() 'clase para la auditoria
    Private ser As New ABD
    Private sqlc As SqlConnection
    Private cmd As SqlCommand
    ''' <summary>
    ''' Holds only the transaction of the most recent write call, because each write method replaces
    ''' it.
    ''' </summary>
    Private myTrans As SqlTransaction
    Private sql As String
    ''' <summary>
    ''' Callers receive these two tables by reference, and later reads on the same instance refill
    ''' them.
    ''' </summary>
    Private dtCodigo As New DataTable("CODIGO")
    Private dtDescripcion As New DataTable("DESCRIPCION")
    Private dr As SqlDataReader
    Private da As SqlDataAdapter

    ''' <sumary>Metodo constructor de la clase, inicializa la conexion y el command</sumary>
    Public Sub New()
        ' No connection string is set here; each method passes sqlc to ser.Abrir before using it.
        cmd = New SqlCommand()
        sqlc = New SqlConnection()
    End Sub

    ''' <sumary>Metodo que realiza la insercion del registro en la base de datos </sumary>
    Public Function Insertar(codigo As String, descripcion As String, codUsuario As Long, codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        ' The name given here is the one passed to Rollback in the Catch block.
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarTipoVendedor")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' The new key is the highest existing CODTIPOVENDEDOR plus one, or 1 on an empty
            ' table. For example, existing keys 1, 2 and 5 give 6. The codigo argument fills
            ' NUMTIPOVENDEDOR, not the key.
            sql = "DECLARE @CODIGO AS NUMERIC(18) " & _
                  "SET @CODIGO = (SELECT ISNULL(MAX(CODTIPOVENDEDOR), 0) + 1 FROM TIPOVENDEDOR) " & _
                  "INSERT INTO TIPOVENDEDOR(CODTIPOVENDEDOR, NUMTIPOVENDEDOR, DESTIPOVENDEDOR, CODUSUARIO, CODEMPRESA, FECGRA)" & _
                  " VALUES(@CODIGO, @NUMTIPOVENDEDOR, @DESTIPOVENDEDOR, " & codUsuario & ", " & codEmpresa & ", GETDATE())"

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' A Nothing argument is stored as an empty string rather than leaving the parameter
            ' without a value.
            cmd.Parameters.AddWithValue("@NUMTIPOVENDEDOR", If(codigo, String.Empty))
            cmd.Parameters.AddWithValue("@DESTIPOVENDEDOR", If(descripcion, String.Empty))
            cmd.ExecuteNonQuery()
            ' Cleared so the audit statement, which reuses cmd, starts with no parameters.
            cmd.Parameters.Clear()
            'auditoria Insertar
            auditoria.InsertarTabla("Tipo de Vendedor", codigo, descripcion, 1, 0, 0, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                ' A failure here is caught, and the method returns False on both paths, so the
                ' caller gets no exception detail.
                myTrans.Rollback("InsertarTipoVendedor")
            Catch exRollback As Exception
                If (Not myTrans.Connection Is Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <sumary>Metodo que realiza la modificacion del registro en la base de datos </sumary>
    Public Function Modificar(codigo As Long, numcodigo As String, descripcion As String, codUsuario As Long, codempresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarTipoVendedor")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' Only the description, user and date change. The row is found by the internal key
            ' codigo; numcodigo is used only for the audit entry.
            sql = "UPDATE TIPOVENDEDOR SET " & _
            "DESTIPOVENDEDOR = @DESTIPOVENDEDOR, " & _
            "CODUSUARIO = " & codUsuario & ", " & _
            "FECGRA = GETDATE() " & _
            "WHERE CODTIPOVENDEDOR = " & codigo & ""

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@DESTIPOVENDEDOR", If(descripcion, String.Empty))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            'auditoria modificar
            auditoria.InsertarTabla("Tipo de Vendedor", numcodigo, descripcion, 0, 1, 0, codUsuario, codempresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ModificarTipoVendedor")
            Catch exRollback As Exception
                If (Not myTrans.Connection Is Nothing) Then
                    Return False
                End If
            End Try
            ' Only Modificar shows the exception text, and only when the rollback succeeded or the
            ' rollback failure did not stop it earlier.
            MsgBox(ex.ToString())
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <sumary>Metodo que realiza la eliminar del registro en la base de datos </sumary>
    Public Function Eliminar(codigo As Long, numcodigo As String, descripcion As String, codUsuario As Long, codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarTipoVendedor")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' A key that matches no row raises no error, so the method still writes the audit
            ' entry, commits and returns True.
            sql = "DELETE FROM TIPOVENDEDOR WHERE CODTIPOVENDEDOR = " & codigo & " "

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            'auditoria Eliminar
            auditoria.InsertarTabla("Tipo de Vendedor", numcodigo, descripcion, 0, 0, 1, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("EliminarTipoVendedor")
            Catch exRollback As Exception
                If (Not myTrans.Connection Is Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <sumary>Recorre el Registro para mostarlo en el datagrid</sumary>
    Public Function DsRecorrerCodigo(codigo As Long) As DataTable
        ' limpiamos los datos anteriores del dem
        Me.dtCodigo.Rows.Clear()
        ' Abrimos la conexiòn desde la clase ABD
        Me.ser.Abrir(Me.sqlc)
        Me.sql = ""
        ' The argument is compared with CODEMPRESA, so the table gets every type key of that
        ' company.
        Me.sql = "SELECT CODTIPOVENDEDOR FROM TIPOVENDEDOR WHERE CODEMPRESA  = " & codigo & ""
        Try
            Me.cmd.Connection = Me.sqlc
            Me.cmd.CommandText = Me.sql
            da = New SqlDataAdapter(Me.cmd)
            ' The same DataTable instance is cleared and returned on every call, so a result held
            ' from an earlier call is overwritten. If the query fails, the error is passed on to
            ' the caller.
            da.Fill(Me.dtCodigo)
        Catch ex As Exception
            Throw
        Finally
            Me.ser.Cerrar(Me.sqlc)
        End Try
        ' devolvemos el DataTable 
        Return Me.dtCodigo
    End Function

    ''' <sumary>Metodo que recorre para mostarlo en el datagrid</sumary>
    Public Function DsRecorrerDescripcion(codigo As Long) As DataTable
        Me.dtDescripcion.Rows.Clear()
        Me.ser.Abrir(Me.sqlc)
        Me.sql = ""
        ' RTRIM removes trailing spaces before display; the filter on the key gives the rows for
        ' that one type.
        Me.sql = "SELECT RTRIM(NUMTIPOVENDEDOR) AS NUMTIPOVENDEDOR, RTRIM(DESTIPOVENDEDOR) AS DESTIPOVENDEDOR FROM TIPOVENDEDOR WHERE CODTIPOVENDEDOR = " & codigo & ""
        Try
            Me.cmd.Connection = Me.sqlc
            Me.cmd.CommandText = Me.sql
            da = New SqlDataAdapter(Me.cmd)
            da.Fill(Me.dtDescripcion)
        Catch ex As Exception
            ' The exception is rethrown with its original stack, and Finally still closes the
            ' connection.
            Throw
        Finally
            Me.ser.Cerrar(Me.sqlc)
        End Try
        Return Me.dtDescripcion
    End Function
End Class

' Adds, changes and deletes rows of the VENDEDOR table and reads them back into DataTables.
' Insertar, Modificar and Eliminar each begin a named transaction on the shared connection, run
' their statement on the shared command, then pass that command to auditoria.InsertarTabla so the
' audit write joins the same transaction before the commit. The two DsRecorrer functions fill
' DataTables held in fields and return those same instances. Every method sets the command's
' connection and text itself because one connection, command and transaction field serve every
' call.
Imports Funcion.Funcion
Imports SentAuditoria.Auditoria
Imports BD.ABD
Imports System.Data.SqlClient
Imports System.Data
Public Class SentVendedor
    Private funcion As New Funcion.Funcion
    Private auditoria As New SentAuditoria.Auditoria
    Private ser As New BD.ABD
    Private sqlc As SqlConnection
    Private cmd As SqlCommand
    Private myTrans As SqlTransaction
    Private sql As String
    ''' <summary>
    ''' Both tables live for the life of the object and are cleared at the start of each read, so a
    ''' table returned earlier is emptied and refilled by the next call of the same function.
    ''' </summary>
    Private dtCodigo As New DataTable("CODIGO")
    Private dtDescripcion As New DataTable("DESCRIPCION")
    Private dr As SqlDataReader
    Private da As SqlDataAdapter


    Public Sub New()
        cmd = New SqlCommand
        sqlc = New SqlClient.SqlConnection
    End Sub

    Public Function Insertar(ByVal codigo As String, ByVal descripcion As String, ByVal direccion As String, ByVal telefono As String, ByVal celular As String, ByVal codTipo As Long, _
    ByVal CodSucursalPertenece As Long, ByVal CodSucursalProducto As Long, ByVal Usuario As String, ByVal supervisor As Long, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ' BeginTransaction needs an open connection, so ser.Abrir must run on sqlc before it.
        ser.Abrir(sqlc)
        Dim s As String = ""
        If Usuario = "0" Then Usuario = "NULL"
        ' The supervisor goes into the SQL text, so 0 is written as the keyword NULL and any other
        ' value as its digits, e.g. 7 gives "7".
        If supervisor = 0 Then
            s = "NULL"
        Else : s = supervisor
        End If

        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarVendedor")
        ' Must assign both transaction object and connection 
        ' to Command object for a pending  local transaction 
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try

            sql = ""
            ' UPDLOCK with HOLDLOCK keeps the read of MAX(CODVENDEDOR) locked until commit, so two
            ' inserts cannot compute the same key; with a highest code of 41 the new row gets 42,
            ' and on an empty table ISNULL gives 0, so the key is 1.
            sql = "DECLARE @CODIGO AS NUMERIC(18) " & _
                              "SET @CODIGO = (SELECT ISNULL(MAX(CODVENDEDOR), 0) + 1 FROM VENDEDOR WITH (UPDLOCK, HOLDLOCK)) " & _
                              "INSERT INTO VENDEDOR(CODVENDEDOR, NUMVENDEDOR, DESVENDEDOR, DIRECCION, TELEFONO, " & _
                              "CELULAR, CODTIPOVENDEDOR, CODSUCURSALPERTENECE, CODSUCURSALPRODUCTO, USUARIO, CODSUPERVISOR, CODUSUARIO, CODEMPRESA, FECGRA) " & _
                              "VALUES(@CODIGO, @NUMVENDEDOR, @DESVENDEDOR, @DIRECCION, @TELEFONO, " & _
                              " @CELULAR, " & codTipo & ", " & CodSucursalPertenece & ", " & CodSucursalProducto & ", @USUARIO, " & s & ", " & codUsuario & ", " & codEmpresa & ", GETDATE())"

            cmd.CommandText = sql
            ' The command is reused across calls, so parameters from an earlier call are removed
            ' before these are added; adding a name twice would fail.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NUMVENDEDOR", codigo)
            cmd.Parameters.AddWithValue("@DESVENDEDOR", descripcion)
            cmd.Parameters.AddWithValue("@DIRECCION", direccion)
            cmd.Parameters.AddWithValue("@TELEFONO", telefono)
            cmd.Parameters.AddWithValue("@CELULAR", celular)
            cmd.Parameters.AddWithValue("@USUARIO", If(Usuario = "NULL", CObj(DBNull.Value), CObj(Usuario)))
            cmd.ExecuteNonQuery()
            ' InsertarTabla receives the command with no parameters left from the insert but still
            ' bound to myTrans.
            cmd.Parameters.Clear()
            ' The three flags are 1, 0, 0 here, 0, 1, 0 in Modificar and 0, 0, 1 in Eliminar; if
            ' this call throws, the insert is rolled back with it.
            auditoria.InsertarTabla("Vendedor", codigo, descripcion, 1, 0, 0, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                ' Rolling back by the name given to BeginTransaction undoes both the insert and
                ' any audit row written.
                myTrans.Rollback("InsertarVendedor")
            Catch ex2 As Exception
                ' This catch block will handle any errors that may have occurred 
                ' on the server that would cause the rollback to fail, such as 
                ' a closed connection.
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ' Finally runs after every Return above, so the connection is handed back to
            ' ser.Cerrar on success and on failure.
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' codigo is the CODVENDEDOR key used in the WHERE clause, while numcodigo is used only for the
    ''' audit record.
    ''' </summary>
    Public Function Modificar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal direccion As String, ByVal telefono As String, ByVal celular As String, ByVal codTipo As Long, _
    ByVal CodSucursalPertenece As Long, ByVal CodSucursalProducto As Long, ByVal Usuario As String, ByVal supervisor As Long, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        Dim s As String = ""
        If Usuario = "0" Then Usuario = "NULL"
        If supervisor = 0 Then
            s = "NULL"
        Else : s = supervisor
        End If

        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarVendedor")
        ' Must assign both transaction object and connection 
        ' to Command object for a pending  local transaction 
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' NUMVENDEDOR and CODEMPRESA are not in the SET list, so the update leaves them as
            ' they were; FECGRA is reset to the server time.
            sql = "UPDATE VENDEDOR SET DESVENDEDOR = @DESVENDEDOR, CODUSUARIO = " & codUsuario & ", DIRECCION = @DIRECCION, TELEFONO = @TELEFONO" & _
                  ", CELULAR = @CELULAR, " & _
                  "CODTIPOVENDEDOR = " & codTipo & ", CODSUCURSALPERTENECE = " & CodSucursalPertenece & ", CODSUCURSALPRODUCTO = " & CodSucursalProducto & ", USUARIO = @USUARIO, CODSUPERVISOR = " & s & _
                  ", FECGRA = GETDATE() WHERE CODVENDEDOR = " & codigo & ""
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@DESVENDEDOR", descripcion)
            cmd.Parameters.AddWithValue("@DIRECCION", direccion)
            cmd.Parameters.AddWithValue("@TELEFONO", telefono)
            cmd.Parameters.AddWithValue("@CELULAR", celular)
            cmd.Parameters.AddWithValue("@USUARIO", If(Usuario = "NULL", CObj(DBNull.Value), CObj(Usuario)))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' Runs only after the UPDATE succeeded, inside the same transaction.
            auditoria.InsertarTabla("Vendedor", numcodigo, descripcion, 0, 1, 0, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ModificarVendedor")
            Catch ex2 As Exception
                ' This catch block will handle any errors that may have occurred 
                ' on the server that would cause the rollback to fail, such as 
                ' a closed connection.
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            ' Reached after a successful rollback, or after a failed one whose transaction
            ' connection is Nothing; the function then still returns False.
            MsgBox(ex.ToString())
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try

    End Function

    Public Function Eliminar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarVendedor")
        ' Must assign both transaction object and connection 
        ' to Command object for a pending  local transaction 
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' No parameters are added here; the key goes into the text as a number.
            sql = "DELETE FROM VENDEDOR WHERE CODVENDEDOR = " & codigo & " "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            ' The description and numcodigo come from the caller, because the row they describe
            ' has just been deleted.
            auditoria.InsertarTabla("Vendedor", numcodigo, descripcion, 0, 0, 1, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("EliminarVendedor")
            Catch ex2 As Exception
                ' This catch block will handle any errors that may have occurred 
                ' on the server that would cause the rollback to fail, such as 
                ' a closed connection.
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try


    End Function

    ''' <summary>
    ''' Despite its name, codigo filters on CODEMPRESA, so the table holds the key of every vendor
    ''' of that company.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo As Long) As Data.DataTable
        dtCodigo.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""
        sql = "SELECT CODVENDEDOR FROM VENDEDOR WHERE CODEMPRESA = " & codigo & ""
        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtCodigo)
        Catch ex As Exception
            ' The exception is thrown again to the caller, and the Finally block still closes the
            ' connection first.
            Throw
        Finally
            ser.Cerrar(sqlc)
        End Try
        Return dtCodigo
    End Function


    Public Function DsRecorrerDescripcion(ByVal codigo As Long) As Data.DataTable
        dtDescripcion.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""
        ' Every join is a LEFT OUTER JOIN, so the vendor row comes back even when its type,
        ' branches, user or supervisor are missing; ISNULL then gives 0 for codes and '' for
        ' texts.
        sql = " SELECT RTRIM(V.NUMVENDEDOR)AS NUMVENDEDOR, RTRIM(V.DESVENDEDOR)AS DESVENDEDOR, " & _
                " RTRIM(V.DIRECCION)AS DIRECCION, RTRIM(V.TELEFONO)AS TELEFONO, " & _
                " RTRIM(V.CELULAR)AS CELULAR, " & _
                " ISNULL(T.CODTIPOVENDEDOR,0) AS CODTIPOVENDEDOR, " & _
                " ISNULL(RTRIM(T.NUMTIPOVENDEDOR),'') " & _
                " AS NUMTIPOVENDEDOR, " & _
                " ISNULL(RTRIM(T.DESTIPOVENDEDOR),'') AS DESTIPOVENDEDOR, " & _
                " ISNULL(S.CODSUCURSAL,0) AS CODSUCURSALPERTENECE, " & _
                " ISNULL(RTRIM(S.NUMSUCURSAL),'') " & _
                " AS NUMSUCURSALPERTENECE, " & _
                " ISNULL(RTRIM(S.DESSUCURSAL),'') AS DESSUCURSALPERTENECE, " & _
                " ISNULL(SU.CODSUCURSAL,0) AS CODSUCURSALPRODUCTO, " & _
                " ISNULL(RTRIM(SU.NUMSUCURSAL),'') " & _
                " AS NUMSUCURSALPRODUCTO, " & _
                " ISNULL(RTRIM(SU.DESSUCURSAL),'') AS DESSUCURSALPRODUCTO, " & _
                " ISNULL(U.CODUSUARIO,0) AS USUARIO, " & _
                " ISNULL(RTRIM(U.DESUSUARIO),'') AS DESUSUARIO, " & _
                " ISNULL(V.CODSUPERVISOR,0) AS CODSUPERVISOR, " & _
                " ISNULL(RTRIM(SV.NUMSUPERVISOR),'') " & _
                " AS NUMSUPERVISOR, " & _
                " ISNULL(RTRIM(SV.DESCRIPCION),'') AS DESSUPERVISOR " & _
                " FROM VENDEDOR V " & _
                " LEFT OUTER JOIN TIPOVENDEDOR T ON V.CODTIPOVENDEDOR = T.CODTIPOVENDEDOR " & _
                " LEFT OUTER JOIN SUCURSAL S ON V.CODSUCURSALPERTENECE = S.CODSUCURSAL " & _
                " LEFT OUTER JOIN SUCURSAL SU ON  V.CODSUCURSALPRODUCTO = SU.CODSUCURSAL " & _
                " LEFT OUTER JOIN  USUARIO U ON  V.USUARIO = U.CODUSUARIO " & _
                " LEFT OUTER JOIN SUPERVISORVENTA SV ON SV.CODSUPERVISOR = V.CODSUPERVISOR " & _
                " WHERE CODVENDEDOR = " & codigo & " "

        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtDescripcion)
        Catch ex As Exception
            ' Errors are shown in a message box and not thrown again, so the caller gets the
            ' table, possibly empty, with no sign of failure.
            MsgBox(ex.ToString())
        Finally
            ser.Cerrar(sqlc)
        End Try
        ' This is the same instance as the dtDescripcion field, so its columns stay from the first
        ' fill, and its rows are cleared again on the next call.
        Return dtDescripcion
    End Function

End Class

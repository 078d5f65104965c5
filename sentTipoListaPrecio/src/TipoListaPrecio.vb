' Stores and reads price list types in the TIPOLISTA table. Insert, update and delete each run in
' their own named transaction, together with an audit record. Two lookups fill DataTables that are
' reused from call to call. Every method opens the connection with ser.Abrir and closes it in
' Finally with ser.Cerrar. All methods share one connection, command, transaction field and SQL
' string, so one instance must not serve two calls at the same time.
Imports System.Data.SqlClient
Public Class TipoListaPrecio

    Private funcion As New Funcion.Funcion
    Private auditoria As New SentAuditoria.Auditoria

    Dim ser As New BD.ABD
    Private sqlc As New SqlConnection
    Private cmd As New SqlCommand
    Private myTrans As SqlTransaction
    Private sql As String

    Dim dtCodigo As New DataTable("CODIGO")
    Dim dtDescripcion As DataTable = New DataTable("DESCRIPCION")
    Private dr As SqlDataReader
    Private da As SqlDataAdapter

    Public Function Insertar(ByVal codigo As String, ByVal descripcion As String, ByVal tabla As String, ByVal codmoneda As Long, ByVal codlistabase As Long, ByVal redondeo As String, ByVal porcentaje As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        Dim movmoneda As String
        ' A zero code becomes the literal NULL, which is spliced into the SQL text. For example, 0
        ' gives "NULL" and 5 gives "5". The ToString result is overwritten right away.
        If codmoneda = 0 Then movmoneda = codmoneda.ToString : movmoneda = "NULL" Else movmoneda = codmoneda
        Dim movlistabase As String
        If codlistabase = 0 Then movlistabase = codlistabase.ToString : movlistabase = "NULL" Else movlistabase = codlistabase
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarTipoListaPrecio")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' The new key is MAX(CODLISTA)+1, computed in the same batch as the insert. On an
            ' empty table ISNULL yields 0, so the first key is 1. Numeric values are concatenated
            ' into the text, while the text values go in as parameters.
            sql = "DECLARE " &
                  "@CODIGO AS NUMERIC(18) " &
                  "SET @CODIGO = (SELECT ISNULL(MAX(CODLISTA), 0) + 1 FROM TIPOLISTA) " &
                  "INSERT INTO TIPOLISTA(CODLISTA, NUMLISTA, DESLISTA,CODMONEDA,CODLISTABASE, PORCENTAJE,REDONDEO, CODUSUARIO, CODEMPRESA, FECGRA) " &
                  "VALUES(@CODIGO, @NUMLISTA, @DESLISTA, " & movmoneda & "," & movlistabase & ",@PORCENTAJE,@REDONDEO," & codUsuario & "," & codEmpresa & ", GETDATE())"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' Text arguments that are Nothing are sent as empty strings.
            cmd.Parameters.AddWithValue("@NUMLISTA", If(codigo, ""))
            cmd.Parameters.AddWithValue("@DESLISTA", If(descripcion, ""))
            cmd.Parameters.AddWithValue("@PORCENTAJE", If(porcentaje, ""))
            cmd.Parameters.AddWithValue("@REDONDEO", If(redondeo, ""))
            cmd.ExecuteNonQuery()
            ' The parameters are cleared so the audit call gets the shared command, still bound to
            ' the open transaction, with no leftover parameters.
            cmd.Parameters.Clear()
            ' The flags 1,0,0 mark an insert (Modificar passes 0,1,0 and Eliminar passes 0,0,1).
            ' The audit records the caller's list number, not the generated CODLISTA. An exception
            ' here also rolls back the insert.
            auditoria.InsertarTabla(If(tabla Is Nothing, "", tabla), codigo, descripcion, 1, 0, 0, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                ' If the rollback itself throws, both inner paths still end in Return False. A
                ' failed insert therefore reports False and never raises to the caller.
                myTrans.Rollback("InsertarTipoListaPrecio")
            Catch
                If Not (myTrans.Connection Is Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function
    Public Function Modificar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal tabla As String, ByVal codmoneda As Long, ByVal codlistabase As Long, ByVal redondeo As String, ByVal porcentaje As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        Dim movmoneda As String
        ' Same NULL substitution as in Insertar: a zero currency or base list clears that column.
        If codmoneda = 0 Then movmoneda = codmoneda.ToString : movmoneda = "NULL" Else movmoneda = codmoneda
        Dim movlistabase As String
        If codlistabase = 0 Then movlistabase = codlistabase.ToString : movlistabase = "NULL" Else movlistabase = codlistabase
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarTipoListaPrecio")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' The update leaves NUMLISTA and CODEMPRESA unchanged and matches on the internal key
            ' only. numcodigo is used just for the audit record.
            sql = "UPDATE TIPOLISTA " &
                "SET DESLISTA = @DESLISTA," &
                    "CODMONEDA=" & movmoneda & ",CODLISTABASE=" & movlistabase & ", " &
                    "REDONDEO=@REDONDEO,PORCENTAJE=@PORCENTAJE," &
                    "CODUSUARIO = " & codUsuario & ", FECGRA = GETDATE() " &
                "WHERE CODLISTA = " & codigo & ""

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@DESLISTA", If(descripcion, ""))
            cmd.Parameters.AddWithValue("@REDONDEO", If(redondeo, ""))
            cmd.Parameters.AddWithValue("@PORCENTAJE", If(porcentaje, ""))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            auditoria.InsertarTabla(If(tabla Is Nothing, "", tabla), numcodigo, descripcion, 0, 1, 0, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ModificarTipoListaPrecio")
            Catch
                If Not (myTrans.Connection Is Nothing) Then
                    Return False
                End If
            End Try
            ' Among the three write methods, only this one shows the exception text to the user
            ' before returning False.
            MsgBox(ex.ToString)
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    Public Function Eliminar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal tabla As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean

        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarTipoListaPrecio")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' The row is deleted by its internal key. The audit entry uses numcodigo and
            ' descripcion exactly as the caller supplies them; nothing is read from the deleted
            ' row.
            sql = "DELETE FROM TIPOLISTA " &
                    "WHERE CODLISTA = " & codigo & " "

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            auditoria.InsertarTabla(If(tabla Is Nothing, "", tabla), numcodigo, descripcion, 0, 0, 1, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("EliminarTipoListaPrecio")
            Catch
                If Not (myTrans.Connection Is Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    Public Function DsRecorrerCodigo(ByVal codigo As Long) As DataTable

        ' The same DataTable instance is cleared and refilled on each call, so a table returned
        ' earlier changes too. On error the exception reaches the caller.
        dtCodigo.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""
        ' The argument is compared with CODEMPRESA, so this returns every list key of one company.
        sql = "SELECT CODLISTA FROM TIPOLISTA WHERE CODEMPRESA = " & codigo & ""

        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtCodigo)
        Catch ex As Exception
            ' The exception is rethrown unchanged after Finally has closed the connection.
            Throw
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dtCodigo

    End Function
    Public Function DsRecorrerDescripcion(ByVal codigo As Long) As DataTable

        ' As with dtCodigo, this one instance is cleared and refilled on each call.
        dtDescripcion.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""
        ' The LEFT JOINs keep a list that has no currency or base list. A missing currency gives
        ' CODMONEDA 0 and empty currency texts. A missing base list gives empty NUMLISTA1 and
        ' DESLISTA1, while CODLISTABASE stays NULL.
        sql = "SELECT RTRIM(T.NUMLISTA) AS NUMLISTA, RTRIM(T.DESLISTA) AS DESLISTA, ISNULL(M.CODMONEDA,0)AS CODMONEDA,ISNULL(RTRIM(M.NUMMONEDA),'') AS NUMMONEDA, " &
              " ISNULL(RTRIM(M.DESMONEDA),'') AS DESMONEDA,T.CODLISTABASE AS CODLISTABASE, " &
              " ISNULL(RTRIM(T1.NUMLISTA),'') AS NUMLISTA1, ISNULL(RTRIM(T1.DESLISTA),'')AS DESLISTA1, " &
              " T.REDONDEO,T.PORCENTAJE FROM TIPOLISTA T LEFT OUTER JOIN MONEDA M ON T.CODMONEDA=M.CODMONEDA" &
              " LEFT OUTER JOIN TIPOLISTA T1 ON T.CODLISTABASE=T1.CODLISTA" &
              " WHERE T.CODLISTA = " & codigo & ""

        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtDescripcion)
        Catch ex As Exception
            Throw
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dtDescripcion

    End Function
End Class

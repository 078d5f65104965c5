' Keeps the TIPOCLIENTE table up to date by inserting, updating, deleting and reading its rows.
' Each write method opens the shared connection through ser and starts a named ReadCommitted
' transaction. It runs its statement on the shared cmd, then hands that same cmd to
' auditoria.InsertarTabla, so the audit entry commits or rolls back with the change. Failures roll
' back by transaction name and return False, and Finally always closes the connection. Connection,
' command, transaction and result tables are instance fields, so every method resets cmd's
' connection and text before using it.
Imports System.Data.SqlClient
Imports Funcion
Imports SentAuditoria
Imports BD

Public Class TipoCliente

    Private funcion As New Funcion.Funcion()
    Private auditoria As New SentAuditoria.Auditoria()
    Private ser As New BD.ABD()
    Private sqlc As SqlConnection
    Private cmd As SqlCommand
    Private myTrans As SqlTransaction
    Private sql As String
    ''' <summary>
    ''' Filled by the select methods and returned as the same instances each time, so a later call
    ''' empties the rows a caller got earlier.
    ''' </summary>
    Private dtCodigo As New DataTable("CODIGO")
    Private dtDescripcion As New DataTable("DESCRIPCION")
    Private dr As SqlDataReader
    Private da As SqlDataAdapter

#Region "CONSTRUCTOR"

    Sub New()
        cmd = New SqlCommand()
        sqlc = New SqlConnection()
    End Sub

#End Region

#Region "INSERT"

    Public Function Insertar(ByVal codigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long, Optional ByVal RUC As String = "", Optional ByVal DIRECCION As String = "", Optional ByVal TELEFONO As String = "") As Boolean
        ser.Abrir(sqlc)
        ' The name passed here is the one Rollback uses below, so the two strings must stay equal.
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarTipoCliente")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans


        Try
            sql = ""
            ' The new key is the current maximum plus one, for example 7 becomes 8, and an empty
            ' table gives ISNULL 0 + 1 = 1. UPDLOCK with HOLDLOCK keeps the range locked until
            ' commit, so two concurrent inserts cannot read the same maximum.
            sql = "DECLARE @CODIGO AS NUMERIC(18) " & _
                  "SET @CODIGO = (SELECT ISNULL(MAX(CODTIPOCLIENTE), 0) + 1 FROM TIPOCLIENTE WITH (UPDLOCK, HOLDLOCK)) " & _
                  "INSERT INTO TIPOCLIENTE" & _
                  "(CODTIPOCLIENTE, NUMTIPOCLIENTE, DESTIPOCLIENTE, CODUSUARIO, CODEMPRESA, " & _
                  "FECGRA, RUC, DIRECCION, TELEFONO) " & _
                  "VALUES" & _
                  "(@CODIGO, @NUMTIPOCLIENTE, " & _
                  "@DESTIPOCLIENTE, " & codUsuario & ", " & codEmpresa & ", " & _
                  "GETDATE(), @RUC, @DIRECCION, @TELEFONO)"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' If(x, "") turns Nothing into an empty string, so every parameter carries a value.
            cmd.Parameters.AddWithValue("@NUMTIPOCLIENTE", If(codigo, ""))
            cmd.Parameters.AddWithValue("@DESTIPOCLIENTE", If(descripcion, ""))
            cmd.Parameters.AddWithValue("@RUC", If(RUC, ""))
            cmd.Parameters.AddWithValue("@DIRECCION", If(DIRECCION, ""))
            cmd.Parameters.AddWithValue("@TELEFONO", If(TELEFONO, ""))
            cmd.ExecuteNonQuery()
            ' Clearing here means the audit call receives the command without this insert's
            ' parameters.
            cmd.Parameters.Clear()
            ' The audit takes three event slots, and this class passes insertion, modification or
            ' deletion in the first, second or third slot. It logs the caller's code, not the
            ' generated key.
            auditoria.InsertarTabla("Tipo de Cliente", codigo, descripcion, SentAuditoria.Auditoria.eTipoEvento.Inserción, SentAuditoria.Auditoria.eTipoEvento.NoDefinida, SentAuditoria.Auditoria.eTipoEvento.NoDefinida, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True

        Catch ex As Exception
            Try
                myTrans.Rollback("InsertarTipoCliente")
            Catch exRoll As Exception
                ' Both branches end in False, so a failed rollback still reports failure the same
                ' way.
                If (myTrans.Connection IsNot Nothing) Then
                    Return False
                End If
            End Try
            Return False

        Finally
            ser.Cerrar(sqlc)
        End Try

    End Function

#End Region

#Region "UPDATE"

    Public Function Modificar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarTipoCliente")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' Only the description, user and timestamp change. numcodigo and codEmpresa are used
            ' only for the audit entry.
            sql = "UPDATE TIPOCLIENTE " & _
                  "SET DESTIPOCLIENTE = @DESTIPOCLIENTE, " & _
                  "CODUSUARIO = " & codUsuario & ", FECGRA = GETDATE() " & _
                  "WHERE CODTIPOCLIENTE = " & codigo & ""
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@DESTIPOCLIENTE", If(descripcion, ""))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            auditoria.InsertarTabla("Tipo de Cliente", numcodigo, descripcion, SentAuditoria.Auditoria.eTipoEvento.NoDefinida, SentAuditoria.Auditoria.eTipoEvento.Modificación, SentAuditoria.Auditoria.eTipoEvento.NoDefinida, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True

        Catch ex As Exception
            Try
                myTrans.Rollback("ModificarTipoCliente")
            Catch exRoll As Exception
                If (myTrans.Connection IsNot Nothing) Then
                    Return False
                End If
            End Try
            ' Unlike Insertar and Eliminar, this path shows the full exception text in a message
            ' box before returning False.
            MsgBox(ex.ToString)
            Return False

        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function
#End Region

#Region "DELETE"

    Public Function Eliminar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarTipoCliente")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' The row is found by its internal key codigo. The audit still records the
            ' caller-supplied numcodigo and descripcion.
            sql = "DELETE FROM TIPOCLIENTE " & _
                  "WHERE CODTIPOCLIENTE = " & codigo & " "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            auditoria.InsertarTabla("Tipo de Cliente", numcodigo, descripcion, SentAuditoria.Auditoria.eTipoEvento.NoDefinida, SentAuditoria.Auditoria.eTipoEvento.NoDefinida, SentAuditoria.Auditoria.eTipoEvento.Eliminación, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("EliminarTipoCliente")
            Catch exRoll As Exception
                If (myTrans.Connection IsNot Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try

    End Function

#End Region

#Region "SELECT"

    ''' <summary>
    ''' Despite the parameter name, codigo filters on CODEMPRESA, so this returns every type key of
    ''' one company.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo As Long) As DataTable

        ' Rows are cleared first because Fill appends to the existing table.
        dtCodigo.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""
        sql = "SELECT CODTIPOCLIENTE FROM TIPOCLIENTE " & _
              "WHERE CODEMPRESA = " & codigo & ""
        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtCodigo)

        Catch ex As Exception

        Finally
            ser.Cerrar(sqlc)

        End Try
        Return (dtCodigo)
    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo As Long) As DataTable
        dtDescripcion.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""
        ' RTRIM strips trailing blanks so callers get the values without padding.
        sql = "SELECT RTRIM(NUMTIPOCLIENTE) AS NUMTIPOCLIENTE, RTRIM(DESTIPOCLIENTE) AS DESTIPOCLIENTE FROM TIPOCLIENTE " & _
              "WHERE CODTIPOCLIENTE = " & codigo & ""
        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtDescripcion)

        Catch ex As Exception
            ' This reader rethrows instead, so callers see query failures after the connection is
            ' closed in Finally.
            Throw

        Finally
            ser.Cerrar(sqlc)

        End Try
        Return (dtDescripcion)
    End Function

#End Region

End Class

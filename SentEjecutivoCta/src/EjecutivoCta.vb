' Keeps the account-executive table (EJECUTIVOCTA) in step with an audit trail and reads it back
' for lookups. Insertar, Modificar and Eliminar each open the shared connection, start a named
' transaction and run the change. They then pass the same command to auditoria.InsertarTabla, so
' the audit write and the change are committed or rolled back together, and they return False
' instead of throwing on failure. The two DsRecorrer methods fill and return reusable DataTable
' fields and let errors reach the caller. All methods share one connection, command, transaction
' and adapter, so calls on one instance must not overlap.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlDbType

Public Class EjecutivoCta
    Dim funcion As New Funcion.Funcion
    Dim auditoria As New SentAuditoria.Auditoria
    Dim ser As New BD.ABD
    ''' <summary>
    ''' Filled by DsRecorrerCodigo and returned by reference; reused across calls.
    ''' </summary>
    Dim dtCodigo As New DataTable("CODIGO")
    Dim dtDescripcion As New DataTable("DESCRIPCION")
    Dim cmd As New SqlClient.SqlCommand
    Dim sqlc As New SqlClient.SqlConnection

    ''' <summary>
    ''' Set anew by each write method and used by its commit or rollback; holds the last transaction
    ''' started.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction
    Dim sql As String
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter

    Public Function Insertar(ByVal codigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)

        ' BeginTransaction needs an open connection, so ser.Abrir must come first; the name lets
        ' the catch roll back this transaction by name.
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarEjecutivo")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' The new key is MAX+1 read under UPDLOCK and HOLDLOCK, which hold the lock until
            ' commit so concurrent inserts cannot read the same maximum. Keys 1, 2 and 5 give 6;
            ' an empty table gives ISNULL(NULL,0)+1 = 1.
            sql = "DECLARE @CODIGO AS NUMERIC(18) " & _
                "SET @CODIGO = (SELECT ISNULL(MAX(CODEJECUTIVOCTA), 0) + 1 FROM EJECUTIVOCTA WITH (UPDLOCK, HOLDLOCK)) " & _
                "INSERT INTO EJECUTIVOCTA(CODEJECUTIVOCTA, NUMEJECUTIVO, DESEJECUTIVO, CODUSUARIO, CODEMPRESA, FECGRA) " & _
                "VALUES(@CODIGO, @NUMEJECUTIVO, @DESEJECUTIVO, " & codUsuario & _
                ", " & codEmpresa & ", GETDATE())"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' Nothing becomes an empty string, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@NUMEJECUTIVO", If(codigo, ""))
            cmd.Parameters.AddWithValue("@DESEJECUTIVO", If(descripcion, ""))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The flags 1,0,0 mark an insert. The command still carries myTrans, so if this call
            ' throws, the catch also undoes the insert.
            auditoria.InsertarTabla("Ejecutivo de Cuenta", codigo, descripcion, 1, 0, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            Return True
        Catch ex As Exception
            ' Any failure of the rollback itself is absorbed, and the method returns False in both
            ' branches.
            Try
                myTrans.Rollback("InsertarEjecutivo")
            Catch ex2 As Exception
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cmd.Parameters.Clear()
            ser.Cerrar(sqlc)
        End Try
    End Function

    Public Function Modificar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)

        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarEjecutivo")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' Only the description, user and timestamp change; NUMEJECUTIVO stays as stored, and
            ' numcodigo goes only to the audit record. No matching row still counts as success.
            sql = "UPDATE EJECUTIVOCTA SET DESEJECUTIVO = @DESEJECUTIVO, CODUSUARIO = " & _
                codUsuario & ", FECGRA = GETDATE() WHERE CODEJECUTIVOCTA = " & codigo & ""
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@DESEJECUTIVO", If(descripcion, ""))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The flags 0,1,0 mark a modification.
            auditoria.InsertarTabla("Ejecutivo de Cuenta", numcodigo, descripcion, 0, 1, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ModificarEjecutivo")
            Catch ex2 As Exception
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            MsgBox(ex.ToString)
            Return False
        Finally
            cmd.Parameters.Clear()
            ser.Cerrar(sqlc)
        End Try
    End Function

    Public Function Eliminar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)

        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarEjecutivo")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "DELETE FROM EJECUTIVOCTA WHERE CODEJECUTIVOCTA = " & codigo & " "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' The flags 0,0,1 mark a deletion; the audit gets the caller's number and description
            ' because the row is already gone.
            auditoria.InsertarTabla("Ejecutivo de Cuenta", numcodigo, descripcion, 0, 0, 1, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("EliminarEjecutivo")
            Catch ex2 As Exception
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' The same DataTable instance is cleared and refilled on every call, so a table returned
    ''' earlier changes too. If the query fails, the error reaches the caller.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo As Long) As DataTable
        dtCodigo.Rows.Clear()
        ser.Abrir(sqlc)

        sql = ""
        ' The argument is matched against CODEMPRESA, so this returns every executive key of one
        ' company.
        sql = "SELECT CODEJECUTIVOCTA FROM EJECUTIVOCTA " & _
            "WHERE CODEMPRESA = " & codigo & ""
        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtCodigo)
        Catch ex As Exception
            Throw
        Finally
            ser.Cerrar(sqlc)
        End Try
        Return dtCodigo
    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo As Long) As DataTable
        ' As with dtCodigo, the returned table is the same object on every call, so earlier
        ' results are overwritten.
        dtDescripcion.Rows.Clear()
        ser.Abrir(sqlc)

        sql = ""
        ' RTRIM strips trailing padding from both columns; filtering on the primary key yields one
        ' row or none.
        sql = "SELECT RTRIM(NUMEJECUTIVO) AS NUMEJECUTIVO, RTRIM(DESEJECUTIVO) AS DESEJECUTIVO FROM EJECUTIVOCTA " & _
            "WHERE CODEJECUTIVOCTA = " & codigo & ""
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

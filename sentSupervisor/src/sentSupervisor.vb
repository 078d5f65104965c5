' Maintains rows of the SUPERVISORVENTA table and reads the lookup data shown alongside them.
' Insertar, Modificar and Eliminar each open the shared connection, start a named ReadCommitted
' transaction, and run one statement plus an audit write through the same command. They then
' commit and return True, or roll back and return False, and always close the connection in
' Finally. The query methods clear and refill class-level DataTables and return those same
' instances, so a later call replaces rows a caller still holds. Every method reuses one
' connection, command and adapter field, so calls on one instance must not overlap.
Imports System.Data.SqlClient

Public Class sentSupervisor
    Dim funcion As Funcion.Funcion = New Funcion.Funcion
    Dim auditoria As SentAuditoria.Auditoria = New SentAuditoria.Auditoria
    Dim ser As New BD.ABD()
    Dim sql As String
    Dim dtCodigo As New DataTable("CODIGO")
    Dim dtDescripcion As New DataTable("DESCRIPCION")
    Dim dtZona As New DataTable("ZONA")
    Dim cmd As New SqlCommand
    Dim dr As SqlDataReader
    Dim myTrans As SqlTransaction
    Dim sqlc As New SqlConnection
    Dim da As SqlDataAdapter

    Public Function Insertar(ByVal codigo As String, ByVal descripcion As String, ByVal CodZona As Long, ByVal telefono As String, ByVal celular As String, ByVal CodSucursal As Long, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarSupervisor")
        cmd.Connection = sqlc
        ' The command must be enlisted in the pending transaction before it executes, because
        ' SqlClient rejects commands on a connection that has an open transaction they do not
        ' belong to.
        cmd.Transaction = myTrans

        Try
            sql = ""

            ' The key is computed inside the statement as the current maximum plus one, e.g. 41
            ' when the highest is 40, or 1 on an empty table. UPDLOCK with HOLDLOCK keeps that
            ' read locked until commit, so two concurrent inserts cannot take the same value.
            sql = "DECLARE @CODIGO AS NUMERIC(18) " _
            & "SET @CODIGO = (SELECT ISNULL(MAX(CODSUPERVISOR), 0) + 1 FROM SUPERVISORVENTA WITH (UPDLOCK, HOLDLOCK)) " _
            & "INSERT INTO SUPERVISORVENTA(CODSUPERVISOR, NUMSUPERVISOR, DESCRIPCION, " _
            & " TELEFONO, CELULAR, CODSUCURSAL, CODZONA, CODUSUARIO, CODEMPRESA, FECGRA) " _
            & "VALUES(@CODIGO, @NUMSUPERVISOR, @DESCRIPCION, @TELEFONO, " _
            & " @CELULAR, " & CodSucursal & ", " & CodZona & ", " & codUsuario & ", " _
            & "" & codEmpresa & ", GETDATE())"

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' A Nothing argument is stored as an empty string rather than NULL.
            cmd.Parameters.AddWithValue("@NUMSUPERVISOR", If(codigo, ""))
            cmd.Parameters.AddWithValue("@DESCRIPCION", If(descripcion, ""))
            cmd.Parameters.AddWithValue("@TELEFONO", If(telefono, ""))
            cmd.Parameters.AddWithValue("@CELULAR", If(celular, ""))
            cmd.ExecuteNonQuery()
            ' Clearing the parameters after execution leaves the shared command empty before it is
            ' handed on and reused.
            cmd.Parameters.Clear()

            ' Passing cmd gives the audit write the same connection and transaction. The three
            ' flags are 1,0,0 here, 0,1,0 in Modificar and 0,0,1 in Eliminar.
            auditoria.InsertarTabla("Supervisor", codigo, descripcion, 1, 0, 0, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            ' Assigning to the function name sets the value that is returned when the Try block
            ' ends normally.
            Insertar = True
        Catch ex As Exception
            Try
                ' The rollback uses the name given at BeginTransaction. Whether it succeeds or
                ' throws, the method returns False.
                myTrans.Rollback("InsertarSupervisor")
            Catch ext As Exception
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    Public Function Modificar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal CodZona As Long, ByVal telefono As String, ByVal celular As String, ByVal CodSucursal As Long, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarSupervisor")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' NUMSUPERVISOR is not changed here. numcodigo only reaches the audit record, and the
            ' row is located by the numeric key.
            sql = "UPDATE SUPERVISORVENTA" _
            & " SET DESCRIPCION = @DESCRIPCION, CODUSUARIO = " & codUsuario & "," _
            & " CODZONA = " & CodZona & ", TELEFONO = @TELEFONO," _
            & " CELULAR = @CELULAR, CODSUCURSAL = " & CodSucursal & "," _
            & " FECGRA = GETDATE()" _
            & " WHERE CODSUPERVISOR = " & codigo & ""

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@DESCRIPCION", If(descripcion, ""))
            cmd.Parameters.AddWithValue("@TELEFONO", If(telefono, ""))
            cmd.Parameters.AddWithValue("@CELULAR", If(celular, ""))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            auditoria.InsertarTabla("Supervisor", numcodigo, descripcion, 0, 1, 0, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Modificar = True

        Catch ex As Exception
            Try
                myTrans.Rollback("ModificarSupervisor")
            Catch ext As Exception
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            MsgBox(ex.ToString)
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    Public Function Eliminar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarSupervisor")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans
        Try

            sql = ""

            ' Only the key selects the row, so descripcion and numcodigo are used solely for the
            ' audit entry.
            sql = "DELETE FROM SUPERVISORVENTA" _
            & " WHERE CODSUPERVISOR = " & codigo & " "

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            auditoria.InsertarTabla("Supervisor", numcodigo, descripcion, 0, 0, 1, codUsuario, codEmpresa, cmd)
            myTrans.Commit()
            Eliminar = True
        Catch ex As Exception
            Try
                myTrans.Rollback("EliminarSupervisor")
            Catch ext As Exception
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    Public Function Zona(ByVal codEmpresa As Long) As DataTable
        ' Rows.Clear keeps the columns created by an earlier Fill, and Fill appends rows to them,
        ' so clearing stops results from accumulating across calls.
        dtZona.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""

        ' The description reads zone / country / department / city. The inner joins leave out any
        ' zone whose city, department or country row is missing.
        sql = "SELECT (RTRIM(Z.DESZONA)+' / '+RTRIM(P.DESPAIS)+' / '+RTRIM(D.DESDEPARTAMENTO)+' / '+RTRIM(C.DESCIUDAD)) AS DESCRIPCION, Z.CODZONA AS CODIGO" _
        & " FROM ZONA Z" _
        & " INNER JOIN CIUDAD C ON Z.CODCIUDAD = C.CODCIUDAD" _
        & " INNER JOIN DEPARTAMENTO D ON C.CODDEPARTAMENTO = D.CODDEPARTAMENTO " _
        & " INNER JOIN PAIS P ON D.CODPAIS = P.CODPAIS" _
        & " WHERE Z.CODEMPRESA = " & codEmpresa & " ORDER BY Z.DESZONA"

        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            ' On failure the exception is swallowed and the table is returned with whatever rows
            ' were loaded.
            da.Fill(dtZona)
        Catch ex As Exception

        End Try
        Return dtZona

    End Function

    ''' <summary>
    ''' The argument is compared with CODEMPRESA, so the result lists every supervisor key of one
    ''' company.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo As Long) As DataTable

        dtCodigo.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""
        sql = "SELECT CODSUPERVISOR FROM SUPERVISORVENTA" _
        & " WHERE CODEMPRESA = " & codigo & ""
        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtCodigo)
        Catch ex As Exception

        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dtCodigo

    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo As Long) As DataTable

        dtDescripcion.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""
        ' The left joins keep the supervisor row even when its branch or zone is missing. ISNULL
        ' then yields 0 for the codes and an empty string for the texts.
        sql = " SELECT RTRIM(S.NUMSUPERVISOR)AS NUMSUPERVISOR, RTRIM(S.DESCRIPCION)AS DESSUPERVISOR, " _
              & " RTRIM(S.TELEFONO)AS TELEFONO, RTRIM(S.CELULAR)AS CELULAR, " _
              & " ISNULL(S.CODZONA,0) AS CODZONA, ISNULL(RTRIM(Z.NUMZONA),'') AS NUMZONA, " _
              & " ISNULL(RTRIM(Z.DESZONA),'') AS DESZONA, " _
              & " ISNULL(SU.CODSUCURSAL,0) AS CODSUCURSAL, " _
              & " ISNULL(RTRIM(SU.NUMSUCURSAL),'')  AS NUMSUCURSAL, " _
              & " ISNULL(RTRIM(SU.DESSUCURSAL),'') AS DESSUCURSAL " _
              & " FROM SUPERVISORVENTA S " _
              & " LEFT OUTER JOIN SUCURSAL SU ON S.CODSUCURSAL = SU.CODSUCURSAL " _
              & " LEFT OUTER JOIN ZONA Z ON S.CODZONA = Z.CODZONA " _
              & " WHERE CODSUPERVISOR =    " & codigo & "  "

        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            da.Fill(dtDescripcion)

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(sqlc)
        End Try
        ' The result has at most one row per key match, and it is empty when the key does not
        ' exist or the query failed.
        Return dtDescripcion

    End Function

End Class

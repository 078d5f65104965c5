' Reads and writes rows of the COBRADOR table through SqlClient. Each method opens its own
' connection with ser.Abrir, keeps it in the shared cnn field and closes it in a Finally block.
' DataSets are filled before the connection closes, so callers receive data that needs no open
' connection. Insertar lets exceptions reach the caller, while Eliminar and Modificar turn any
' failure into False.
Imports System.Data
Imports System.Data.SqlClient

Public Class Cobrador

    'Variables para realizar las consultas sql
    Private sql As String
    Private ser As New BD.ABD
    Private max As New Funcion.Funcion
    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection
    Private fecha As Date
    Private b As Date

    Public Function Insertar(ByVal codCobrador As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numCobrador As String, ByVal desCobrador As String, ByVal Usuario As Long) As Integer
        cnn = New SqlConnection
        cnn = ser.Abrir()
        Try
        ' The passed codCobrador is ignored and replaced by the value max.MaximoMas1 returns for
        ' CODCOBRADOR in COBRADOR.
        codCobrador = CInt(max.MaximoMas1("CODCOBRADOR", "COBRADOR", cnn))
        ' A result of 0 becomes 1, so the first row stored gets code 1.
        If codCobrador = 0 Then codCobrador = 1
        Dim cod_user As String
        ' Usuario 0 is written as the SQL literal NULL. Any other value is embedded as its digits,
        ' so 42 gives the text "42".
        If Usuario = 0 Then
            cod_user = "NULL"
        Else
            cod_user = Usuario
        End If
        ' FECGRA is sent as a date value, so the server reads it the same under any date settings.
        b = Now
            sql = ""
            sql = "INSERT INTO COBRADOR(CODCOBRADOR, CODUSUARIO, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR, FECGRA, USUARIO) VALUES( '" & codCobrador & "', '" & codUsuario & "', @CODEMPRESA, @NUMCOBRADOR, @DESCOBRADOR, @FECGRA, " & cod_user & ")"
            cmd = New SqlCommand(sql, cnn)
            ' A Nothing string is sent as an empty string, so the parameter always has a value.
            cmd.Parameters.AddWithValue("@CODEMPRESA", If(codEmpresa, ""))
            cmd.Parameters.AddWithValue("@NUMCOBRADOR", If(numCobrador, ""))
            cmd.Parameters.AddWithValue("@DESCOBRADOR", If(desCobrador, ""))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.ExecuteNonQuery()
        Finally
            ' There is no Catch here, so a failed insert closes the connection and then rethrows
            ' to the caller.
            cnn.Close()
        End Try
        ' This is the code that was actually stored, not the argument the caller passed in.
        Return codCobrador
    End Function

    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir()
        sql = ""
        Try
            sql = "DELETE FROM COBRADOR WHERE CODCOBRADOR = @CODCOBRADOR"
            cmd = New SqlCommand(sql, cnn)
            ' The key is trimmed, so " 7 " matches code 7.
            cmd.Parameters.AddWithValue("@CODCOBRADOR", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
        Catch
            ' The Finally block still closes the connection before False is returned.
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Public Function Modificar(ByVal codCobrador As Integer, ByVal codUsuario As Integer, ByVal numCobrador As String, ByVal desCobrador As String, ByVal Usuario As Long) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir()
        b = Now
        Dim cod_user As String
        If Usuario = 0 Then
            cod_user = "NULL"
        Else
            cod_user = Usuario
        End If
        Try
            sql = ""
            ' CODEMPRESA and NUMCOBRADOR are not part of this SET, so those columns keep their
            ' stored values.
            sql = "UPDATE COBRADOR SET CODUSUARIO = '" & codUsuario & "', DESCOBRADOR = @DESCOBRADOR, FECGRA = @FECGRA, USUARIO = " & cod_user & "  WHERE CODCOBRADOR = '" & codCobrador & "'"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DESCOBRADOR", If(desCobrador, ""))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        ' Only the CODCOBRADOR column is returned, one row per collector of the company.
        da = New SqlDataAdapter("SELECT CODCOBRADOR FROM COBRADOR WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir()
        sql = ""
        ' The subquery gets the user's description for the same company. ISNULL turns a missing
        ' user into an empty string instead of NULL.
        sql = "SELECT C.CODUSUARIO, RTRIM(C.DESCOBRADOR) AS DESCOBRADOR, RTRIM(C.NUMCOBRADOR) AS NUMCOBRADOR, ISNULL((SELECT RTRIM(U.DESUSUARIO) FROM USUARIO U WHERE U.CODUSUARIO = C.USUARIO AND U.CODEMPRESA = " & cod_empresa & "), '') AS USUARIO FROM COBRADOR C WHERE C.CODCOBRADOR = " & codigo_de_busqueda & " AND C.CODEMPRESA = " & cod_empresa & ""
        da = New SqlDataAdapter
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

End Class

' Reads and writes city rows in the CIUDAD table, with some queries joined to DEPARTAMENTO. Each
' method opens a connection through ser.Abrir and closes it through ser.Cerrar before returning.
' The connection, command, adapter and dataset are kept in instance fields, so calls on one
' instance share them. Insertar works out the new key on the same connection just before it
' inserts. The query methods return a filled DataSet that is still usable after the connection
' closes.
Imports System.Data.SqlClient
Imports BD
Imports Funcion

Public Class Ciudad
    Dim sql As String
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim fecha As DateTime
    Dim b As DateTime

    ''' <summary>
    ''' Turns Nothing into an empty string and passes other strings through unchanged, so each text
    ''' parameter gets a string value.
    ''' </summary>
    Private Shared Function Texto(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return valor
    End Function

    ''' <summary>
    ''' The codCiudad argument is replaced by the value from max.MaximoMas1 and that key is
    ''' returned. Database errors reach the caller, but the Finally block still closes the
    ''' connection.
    ''' </summary>
    Public Function Insertar(ByVal codCiudad As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numCiudad As String, ByVal desCiudad As String, ByVal codDepartamento As String) As Integer
        cnn = New SqlConnection
        cnn = ser.Abrir
        codCiudad = max.MaximoMas1("CODCIUDAD", "CIUDAD", cnn)
        ' A result of 0 becomes 1, so an insert never uses key 0.
        If codCiudad = 0 Then
            codCiudad = 1
        End If
        ' The time is read once, and that same value is stored in FECGRA.
        b = Now
        Try
            sql = ""
            sql = "INSERT INTO CIUDAD(CODCIUDAD, CODUSUARIO, CODEMPRESA, NUMCIUDAD, DESCIUDAD, FECGRA, CODDEPARTAMENTO) VALUES( @CODCIUDAD, @CODUSUARIO, @CODEMPRESA, @NUMCIUDAD, @DESCIUDAD, @FECGRA, @CODDEPARTAMENTO)"
            cmd = New SqlCommand(sql, cnn)
            ' Numeric codes are sent as strings through CStr.
            cmd.Parameters.AddWithValue("@CODCIUDAD", CStr(codCiudad))
            cmd.Parameters.AddWithValue("@CODUSUARIO", CStr(codUsuario))
            cmd.Parameters.AddWithValue("@CODEMPRESA", Texto(codEmpresa))
            cmd.Parameters.AddWithValue("@NUMCIUDAD", Texto(numCiudad))
            cmd.Parameters.AddWithValue("@DESCIUDAD", Texto(desCiudad))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.Parameters.AddWithValue("@CODDEPARTAMENTO", Texto(codDepartamento))
            cmd.ExecuteNonQuery()
        Finally
            ser.Cerrar(cnn)
        End Try
        Return codCiudad
    End Function

    ''' <summary>
    ''' Any exception returns False, and the Finally block still closes the connection. The method
    ''' returns True when no row matches, because the affected row count is never checked.
    ''' </summary>
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir
        sql = ""
        Try
            sql = "DELETE FROM CIUDAD WHERE CODCIUDAD = @CODCIUDAD"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODCIUDAD", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Updates the row found by codCiudad but leaves NUMCIUDAD and CODEMPRESA unchanged. Any
    ''' failure returns False. The method returns True even when no row matched.
    ''' </summary>
    Public Function Modificar(ByVal codCiudad As Integer, ByVal codUsuario As Integer, ByVal numCiudad As String, ByVal desCiudad As String, ByVal codDepartamento As String) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir

        b = Now
        Try
            sql = ""
            sql = "UPDATE CIUDAD SET CODUSUARIO = @CODUSUARIO, DESCIUDAD = @DESCIUDAD, FECGRA = @FECGRA, CODDEPARTAMENTO = @CODDEPARTAMENTO WHERE CODCIUDAD=@CODCIUDAD"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODUSUARIO", CStr(codUsuario))
            cmd.Parameters.AddWithValue("@DESCIUDAD", Texto(desCiudad))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.Parameters.AddWithValue("@CODDEPARTAMENTO", Texto(codDepartamento))
            cmd.Parameters.AddWithValue("@CODCIUDAD", CStr(codCiudad))
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
        Return True

    End Function

    Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' The company code is a Long that is joined straight into the SQL text. For example, 2
        ' gives WHERE CODEMPRESA = 2.
        da = New SqlDataAdapter("SELECT CODCIUDAD FROM CIUDAD WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        da.Fill(ds)
        ser.Cerrar(cnn)
        Return ds
    End Function

    Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        ' The company filter is on the department side. For example, code 5 with company 2 returns
        ' city 5 only if its department belongs to company 2. RTRIM removes trailing blanks from
        ' the returned text.
        sql = "SELECT RTRIM(D.NUMDEPARTAMENTO) AS NUMDEPARTAMENTO, RTRIM(C.NUMCIUDAD) AS NUMCIUDAD, RTRIM(C.DESCIUDAD) AS DESCIUDAD, C.CODCIUDAD FROM DEPARTAMENTO D, CIUDAD C WHERE C.CODCIUDAD = " & codigo_de_busqueda & " AND D.CODEMPRESA = " & codigo_empresa & " AND C.CODDEPARTAMENTO = D.CODDEPARTAMENTO"
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        ser.Cerrar(cnn)
        Return ds
    End Function
    Function CargarCiudad(ByVal codigo_empresa As String, ByVal codpais As String, ByVal coddepartamento As String) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        sql = ""
        ' A city is returned only if its department matches coddepartamento and that department's
        ' CODPAIS matches codpais.
        sql = "SELECT C.CODCIUDAD, RTRIM(C.DESCIUDAD) AS DESCIUDAD FROM CIUDAD C, DEPARTAMENTO D WHERE C.CODEMPRESA = @CODEMPRESA and C.CODdepartamento = @CODDEPARTAMENTO AND C.CODDEPARTAMENTO = D.CODDEPARTAMENTO and D.CODPAIS = @CODPAIS "
        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", Texto(codigo_empresa))
        da.SelectCommand.Parameters.AddWithValue("@CODDEPARTAMENTO", Texto(coddepartamento))
        da.SelectCommand.Parameters.AddWithValue("@CODPAIS", Texto(codpais))
        ds = New DataSet
        da.Fill(ds)
        ser.Cerrar(cnn)
        Return ds

    End Function
End Class

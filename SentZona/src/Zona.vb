' Reads and writes rows of the ZONA table in SQL Server. Every method opens its own connection
' with ser.Abrir and hands it to ser.Cerrar in a Finally block. The cmd, da, ds and cnn fields are
' overwritten on each call, so their contents only belong to the most recent call. Insertar takes
' the new key from max.MaximoMas1 before inserting. The reading methods return filled DataSets,
' and one of them joins zone with city and department.
Imports BD
Imports System.Data.SqlClient

Public Class Zona
    Dim sql As String
    Dim ser As New ABD
    Dim max As New Funcion.Funcion
    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Dim cnn As SqlConnection
    ''' <summary>
    ''' The codZona argument is ignored and replaced by the value from MaximoMas1, and that value is
    ''' what gets returned. Any exception reaches the caller after the connection has been passed to
    ''' Cerrar.
    ''' </summary>
    Function Insertar(ByVal codZona As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numZona As String, ByVal desZona As String, ByVal codCiudad As String) As Long
        cnn = New SqlConnection
        cnn = ser.Abrir()
        Try
            codZona = max.MaximoMas1("CODZONA", "ZONA", cnn)

            ' A result of 0 is changed to 1, so the key that is stored and returned is never 0.
            If codZona = 0 Then
                codZona = 1
            End If

            sql = ""
            sql = "INSERT INTO ZONA(CODZONA, CODUSUARIO, CODEMPRESA, NUMZONA, DESZONA, FECGRA, CODCIUDAD) VALUES( @CODZONA, @CODUSUARIO, @CODEMPRESA, @NUMZONA, @DESZONA, GETDATE(), @CODCIUDAD)"
            cmd = New SqlCommand(sql, cnn)
            ' Numbers are sent as strings. Null strings are sent as empty strings by If(x, "").
            cmd.Parameters.AddWithValue("@CODZONA", codZona.ToString)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario.ToString)
            cmd.Parameters.AddWithValue("@CODEMPRESA", If(codEmpresa, ""))
            cmd.Parameters.AddWithValue("@NUMZONA", If(numZona, ""))
            cmd.Parameters.AddWithValue("@DESZONA", If(desZona, ""))
            cmd.Parameters.AddWithValue("@CODCIUDAD", If(codCiudad, ""))
            cmd.ExecuteNonQuery()
        Finally
            ser.Cerrar(cnn)
        End Try
        Return codZona
    End Function

    ''' <summary>
    ''' Any exception gives False, including the one Trim raises on a null argument. True is
    ''' returned even when no row matched, because the affected row count is not checked.
    ''' </summary>
    Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir()
        sql = ""
        Try
            sql = "DELETE FROM ZONA WHERE CODZONA = @CODZONA"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODZONA", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()

        Catch
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' NUMZONA is absent from the SET clause, so numZona is not written. An unknown codZona still
    ''' returns True, and any exception returns False.
    ''' </summary>
    Function Modificar(ByVal codZona As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numZona As String, ByVal desZona As String, ByVal codCiudad As String) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir()
        Try
            sql = ""
            sql = "UPDATE ZONA SET CODUSUARIO = @CODUSUARIO, CODEMPRESA = @CODEMPRESA, DESZONA = @DESZONA, FECGRA = GETDATE(), CODCIUDAD = @CODCIUDAD WHERE CODZONA = @CODZONA"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario.ToString)
            cmd.Parameters.AddWithValue("@CODEMPRESA", If(codEmpresa, ""))
            cmd.Parameters.AddWithValue("@DESZONA", If(desZona, ""))
            cmd.Parameters.AddWithValue("@CODCIUDAD", If(codCiudad, ""))
            cmd.Parameters.AddWithValue("@CODZONA", codZona.ToString)
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' cod_empresa is concatenated into the query text. As a Long it contributes only digits.
        ' Exceptions from Fill reach the caller.
        da = New SqlDataAdapter("SELECT CODZONA FROM ZONA WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection
        da = New SqlDataAdapter
        cnn = ser.Abrir
        sql = ""
        ' The joins are written in WHERE, so a zone whose city or department row is missing is
        ' left out. For example, 5 and 2 produce "Z.CODZONA = 5 AND Z.CODEMPRESA = 2". RTRIM turns
        ' CODZONA into text.
        sql = "SELECT C.CODCIUDAD AS CODCIUDAD, RTRIM(C.NUMCIUDAD) AS NUMCIUDAD, RTRIM(C.DESCIUDAD) AS DESCIUDAD, RTRIM(Z.NUMZONA)AS NUMZONA, RTRIM(Z.DESZONA) AS DESZONA, RTRIM(Z.CODZONA) AS CODZONA, " & _
            "RTRIM(D.NUMDEPARTAMENTO) AS NUMDEPARTAMENTO, RTRIM(D.DESDEPARTAMENTO) AS DESDEPARTAMENTO, D.CODDEPARTAMENTO AS CODDEPARTAMENTO FROM ZONA Z, CIUDAD C, DEPARTAMENTO D WHERE Z.CODCIUDAD = C.CODCIUDAD AND C.CODDEPARTAMENTO = D.CODDEPARTAMENTO AND Z.CODZONA = " & codigo_de_busqueda & " AND Z.CODEMPRESA = " & codigo_empresa & " "
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Returns every CODZONA without filtering by company. It fills a local DataSet instead of the
    ''' ds field.
    ''' </summary>
    Function Dsstock1() As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        da = New SqlDataAdapter("SELECT CODZONA FROM ZONA", cnn)
        Dim datase As New DataSet
        Try
            da.Fill(datase)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return datase
    End Function
End Class

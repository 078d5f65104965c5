' Reads and writes rows of the NOMBRECONTACTO2 contact table in SQL Server through ADO.NET. Each
' public method gets its connection from ser.Abrir, runs one command or fill, and closes the
' connection in a Finally block, so the methods need no particular call order. Insertar, Modificar
' and Eliminar report failure through their return value instead of throwing, while the two
' DataSet readers let database errors reach the caller. The connection, command, SQL text and
' timestamp live in shared fields that each call overwrites.
Imports BD.ABD
Imports Funcion.Funcion

Public Class ContactoC
    Dim ser As New BD.ABD
    Dim sentFuncion As New Funcion.Funcion
    Dim max As New Funcion.Funcion
    ''' <summary>
    ''' These working fields are reused by every method and hold only the most recent call's values.
    ''' </summary>
    Dim sql As String
    Dim cmd As SqlClient.SqlCommand
    Dim ds As DataSet
    Dim dr As SqlClient.SqlDataReader
    Dim da As SqlClient.SqlDataAdapter
    Dim cnn As SqlClient.SqlConnection
    Dim fecha As DateTime
    Dim b As DateTime


    Public Function Insertar(ByVal numcontacto As String, ByVal desnombrecontacto2 As String, ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codcargo As Integer, ByVal codcliente As Integer) As Integer
        ' CONEXION  ***********
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        ' FECHA ************
        b = Now
        ' PRIMARY KEY *************
        Dim max1 As Long
        ' The value MaximoMas1 returns for CODNOMBRECONTACTO2 on NOMBRECONTACTO2 becomes the new
        ' row's key; it is read before the Try, so an error here propagates to the caller.
        max1 = max.MaximoMas1("CODNOMBRECONTACTO2", "NOMBRECONTACTO2", cnn)
        ' A result of 0 is raised to 1, so the key written is at least 1.
        If max1 = 0 Then
            max1 = 1
        End If

        Try
            sql = ""
            sql = "INSERT INTO NOMBRECONTACTO2(CODNOMBRECONTACTO2, NUMCONTACTO, DESNOMBRECONTACTO2, CODUSUARIO, CODEMPRESA, CODCARGO, CODCLIENTE, FECGRA) " & _
            " VALUES (" & max1 & ", @numcontacto, @desnombrecontacto2, " & usugra & "," & codempresa & "," & codcargo & "," & codcliente & ", @fecgra)"
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' If(...) turns Nothing into an empty string, so the column receives '' rather than a
            ' parameter with no value.
            cmd.Parameters.AddWithValue("@numcontacto", If(numcontacto, ""))
            cmd.Parameters.AddWithValue("@desnombrecontacto2", If(desnombrecontacto2, ""))
            cmd.Parameters.AddWithValue("@fecgra", b)
            cmd.ExecuteNonQuery()

            ' Success returns the codcliente argument, not the new key, and any exception returns
            ' 0, so a caller passing codcliente 0 gets the same value either way.
            Return codcliente

        Catch
            Return 0
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        ' CONEXION ***********
        cnn = ser.Abrir
        sql = ""
        Try
            sql = "DELETE FROM NOMBRECONTACTO2 WHERE codnombrecontacto2 = @clave"
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' Trim runs inside the Try, so a Nothing key raises an exception that is caught and
            ' returns False.
            cmd.Parameters.AddWithValue("@clave", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()

            Return True
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function Modificar(ByVal codnombrecontacto2 As Integer, ByVal numcontacto As String, ByVal desnombrecontacto2 As String, ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codcargo As Integer, ByVal codcliente As Integer) As Boolean

        ' CONEXION ***********
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        ' FECHA ************
        b = Now

        Try
            sql = ""
            ' FECGRA is set to this call's time, captured once in b.
            sql = "UPDATE NOMBRECONTACTO2 SET DESNOMBRECONTACTO2=@desnombrecontacto2, " & _
            "CODUSUARIO=" & usugra & ", CODEMPRESA=" & codempresa & ", " & _
            "CODCARGO = " & codcargo & ", " & _
            "CODCLIENTE = " & codcliente & _
            ", FECGRA = @fecgra WHERE CODNOMBRECONTACTO2=" & codnombrecontacto2 & ""
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desnombrecontacto2", If(desnombrecontacto2, ""))
            cmd.Parameters.AddWithValue("@fecgra", b)
            cmd.ExecuteNonQuery()

            Return True
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet
        ' CONEXION ***********
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "SELECT CODNOMBRECONTACTO2 FROM NOMBRECONTACTO2 WHERE CODEMPRESA = " & codigo_empresa & ""
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            ' With no Catch, Fill errors reach the caller, while the Finally block still closes
            ' the connection.
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        ' CONEXION ***********
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlClient.SqlDataAdapter
        sql = ""
        ' The WHERE conditions act as inner joins, so a contact whose CODCARGO or CODCLIENTE has
        ' no match returns no row. NOMBRE trims each part and joins them with a comma: APELLIDO
        ' 'AB  ' and NOMBRE 'CD ' give 'AB,CD'.
        sql = "SELECT N.CODNOMBRECONTACTO2, RTRIM(N.NUMCONTACTO) as NUMCONTACTO, RTRIM(N.DESNOMBRECONTACTO2) AS DESNOMBRECONTACTO2, " & _
        " N.CODCARGO, rtrim(C.NUMCARGO) AS NUMCARGO, RTRIM(C.DESCARGO) AS DESCARGO, N.CODCLIENTE, RTRIM(CLI.NUMCLIENTE) AS NUMCLIENTE, RTRIM(RTRIM(CLI.APELLIDO)+','+RTRIM(CLI.NOMBRE)) AS NOMBRE, N.FECGRA " & _
        " FROM NOMBRECONTACTO2 N, CARGOCONTACTO C, CLIENTES CLI" & _
        " WHERE N.CODEMPRESA = " & codigo_empresa & _
        " AND N.CODCARGO = C.CODCARGO" & _
        " AND N.CODCLIENTE = CLI.CODCLIENTE" & _
        " AND N.CODNOMBRECONTACTO2 = " & codigo_de_busqueda & ""
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        ' The DataSet holds one table, which is empty when no row matches both codes.
        Return ds
    End Function

End Class

' Keeps the VENDEDOR table: inserts a row under a freshly computed code, deletes or updates a row
' by code, and reads back codes or one vendor's details as DataSets. Each method opens its own
' connection through ser.Abrir and closes it in Finally, while all methods reuse the class fields
' as scratch. Insertar and Modificar turn any exception into a 0 or False result, and the two read
' methods let Fill errors propagate after closing.
Imports System.Data.SqlClient
Public Class Vendedor
    Dim sql As String
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim fecha As Date
    Dim b As Date

    Public Function Insertar(ByVal codVendedor As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numVendedor As String, ByVal desVendedor As String, ByVal Usuario As Long) As Integer
        cnn = New SqlConnection
        cnn = ser.Abrir
        ' The key comes from max.MaximoMas1 over CODVENDEDOR, so the caller's codVendedor argument
        ' is overwritten; a result of 0 becomes 1.
        codVendedor = max.MaximoMas1("CODVENDEDOR", "VENDEDOR", cnn)
        If codVendedor = 0 Then codVendedor = 1
        Dim usu As String
        ' A Usuario of 0 writes SQL NULL into USUARIO; any other value is spliced in as its
        ' number, e.g. 42 gives ", 42)".
        If Usuario = 0 Then
            usu = "NULL"
        Else
            usu = Usuario
        End If
        ' Now is taken as the save date, and FECGRA is sent as a date parameter.
        b = Now
        Try
            sql = ""
            sql = "INSERT INTO VENDEDOR(CODVENDEDOR, CODUSUARIO, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR, FECGRA, USUARIO) VALUES( '" & codVendedor & "', '" & codUsuario & "', @CODEMPRESA, @NUMVENDEDOR, @DESVENDEDOR, @FECGRA, " & usu & ")"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODEMPRESA", If(codEmpresa, ""))
            cmd.Parameters.AddWithValue("@NUMVENDEDOR", If(numVendedor, ""))
            cmd.Parameters.AddWithValue("@DESVENDEDOR", If(desVendedor, ""))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.ExecuteNonQuery()
            ' Callers get the new code on success and 0 on failure, which no inserted row can
            ' have, since codes start at 1.
            Return codVendedor
        Catch
            Return 0
        Finally
            cnn.Close()
        End Try

    End Function

    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir
        sql = ""
        Try
            sql = "DELETE FROM VENDEDOR WHERE CODVENDEDOR = @CODVENDEDOR"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODVENDEDOR", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        ' True is returned even when no row matched, because the affected-row count is not
        ' checked.
        Return True

    End Function

    Public Function Modificar(ByVal codVendedor As Integer, ByVal codUsuario As Integer, ByVal numVendedor As String, ByVal desVendedor As String, ByVal Usuario As Long) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir()
        b = Now
        Dim usu As String
        If Usuario = 0 Then
            usu = "NULL"
        Else
            usu = Usuario
        End If
        Try
            sql = ""
            ' Only CODUSUARIO, DESVENDEDOR, FECGRA and USUARIO change; NUMVENDEDOR and CODEMPRESA
            ' keep their stored values.
            sql = "UPDATE VENDEDOR SET CODUSUARIO = '" & codUsuario & "', DESVENDEDOR = @DESVENDEDOR, FECGRA = @FECGRA, USUARIO = " & usu & "  " & _
                  "WHERE CODVENDEDOR = '" & codVendedor & "'"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DESVENDEDOR", If(desVendedor, ""))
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
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' Yields a single-column table of every vendor code in the company, with no rows if it has
        ' none.
        da = New SqlDataAdapter("SELECT CODVENDEDOR FROM VENDEDOR WHERE CODEMPRESA = " & cod_empresa & "", cnn)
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
        ' USUARIO holds the trimmed name of the matching user in the same company, or an empty
        ' string through ISNULL when there is no match. A code outside cod_empresa yields an empty
        ' table.
        sql = "SELECT V.CODUSUARIO, RTRIM(V.DESVENDEDOR) AS DESVENDEDOR, RTRIM(V.NUMVENDEDOR) AS NUMVENDEDOR, " & _
              "ISNULL((SELECT RTRIM(U.DESUSUARIO) FROM USUARIO U WHERE U.CODUSUARIO = V.USUARIO AND U.CODEMPRESA = " & cod_empresa & "), '') AS USUARIO " & _
              "FROM VENDEDOR V WHERE V.CODVENDEDOR = " & codigo_de_busqueda & " AND V.CODEMPRESA = " & cod_empresa & ""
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

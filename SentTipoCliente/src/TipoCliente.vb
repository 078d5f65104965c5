' Inserts, updates, deletes and looks up rows of the TIPOCLIENTE table. Each method opens its own
' connection through ser.Abrir, runs one command or adapter fill, and closes the connection in a
' Finally block, so the calls can be made in any order. The class-level fields (cnn, cmd, da, ds,
' strFecha) are shared by every call, so one instance should not run two methods at once. The
' write methods report failure through their return value, while the two lookups let exceptions
' reach the caller.
Imports System.Data.SqlClient
Public Class TipoCliente
    Private sql As String
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection

    Dim codTipoCliente As Integer
    Dim strFecha As String
    Dim fecha As DateTime
    Dim b As DateTime

    Public Function Insertar(ByVal codUsuario As Integer, ByVal codEmpresa As String, _
                             ByVal numTipoCliente As String, ByVal desTipoCliente As String) As Integer

        cnn = New SqlConnection
        cnn = ser.Abrir

        ' The new key comes from max.MaximoMas1 over CODTIPOCLIENTE, and a result of 0 is replaced
        ' by 1. Abrir and MaximoMas1 run outside the Try, so their exceptions propagate instead of
        ' producing 0.
        codTipoCliente = max.MaximoMas1("CODTIPOCLIENTE", "TIPOCLIENTE", cnn)
        If codTipoCliente = 0 Then codTipoCliente = 1

        ' FECGRA receives the current time as a string, written in the current culture.
        b = Now
        strFecha = b

        Try
            sql = ""
            sql = "INSERT INTO TIPOCLIENTE(CODTIPOCLIENTE, CODUSUARIO, CODEMPRESA, NUMTIPOCLIENTE, DESTIPOCLIENTE, FECGRA)" & _
            " VALUES(@CODTIPOCLIENTE, @CODUSUARIO, @CODEMPRESA, @NUMTIPOCLIENTE, @DESTIPOCLIENTE, @FECGRA)"

            cmd = New SqlCommand(sql, cnn)
            ' Codes are sent as strings through CStr, so 7 goes as "7". A Nothing text argument is
            ' sent as an empty string, so every parameter always carries a value.
            cmd.Parameters.AddWithValue("@CODTIPOCLIENTE", CStr(codTipoCliente))
            cmd.Parameters.AddWithValue("@CODUSUARIO", CStr(codUsuario))
            cmd.Parameters.AddWithValue("@CODEMPRESA", If(codEmpresa, String.Empty))
            cmd.Parameters.AddWithValue("@NUMTIPOCLIENTE", If(numTipoCliente, String.Empty))
            cmd.Parameters.AddWithValue("@DESTIPOCLIENTE", If(desTipoCliente, String.Empty))
            cmd.Parameters.AddWithValue("@FECGRA", If(strFecha, String.Empty))
            cmd.ExecuteNonQuery()
            ' A successful insert returns the key, which the step above keeps from being 0. Any
            ' exception in the Try returns 0, so callers can treat 0 as failure.
            Return codTipoCliente

        Catch ex As Exception
            Return 0
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir
        sql = ""
        Try
            sql = "DELETE FROM TIPOCLIENTE WHERE CODTIPOCLIENTE = @CODTIPOCLIENTE"
            cmd = New SqlCommand(sql, cnn)
            ' A Nothing key throws inside the Try and returns False. True only means the statement
            ' ran, even if no row matched.
            cmd.Parameters.AddWithValue("@CODTIPOCLIENTE", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function Modificar(ByVal codTipoCliente As Integer, ByVal codUsuario As Integer, _
                              ByVal numTipoCliente As String, ByVal desTipoCliente As String) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir

        b = Now
        strFecha = b

        Try
            sql = ""
            ' Only CODUSUARIO, DESTIPOCLIENTE and FECGRA change. True is returned even when no row
            ' has the given key.
            sql = "UPDATE TIPOCLIENTE SET CODUSUARIO = @CODUSUARIO, DESTIPOCLIENTE = @DESTIPOCLIENTE" & _
            ", FECGRA = @FECGRA WHERE CODTIPOCLIENTE = @CODTIPOCLIENTE"

            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODUSUARIO", CStr(codUsuario))
            cmd.Parameters.AddWithValue("@DESTIPOCLIENTE", If(desTipoCliente, String.Empty))
            cmd.Parameters.AddWithValue("@FECGRA", If(strFecha, String.Empty))
            cmd.Parameters.AddWithValue("@CODTIPOCLIENTE", CStr(codTipoCliente))
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' The Long is concatenated into the SQL text as digits, so 12 gives "WHERE CODEMPRESA =
        ' 12". With no Catch, a fill error propagates after the connection closes.
        da = New SqlDataAdapter("SELECT CODTIPOCLIENTE FROM TIPOCLIENTE WHERE CODEMPRESA = " & cod_empresa & "", cnn)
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
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' RTRIM removes trailing spaces, and the aliases keep the original column names for
        ' callers. The returned table is empty when nothing matches.
        da = New SqlDataAdapter("SELECT CODUSUARIO, RTRIM(DESTIPOCLIENTE) AS DESTIPOCLIENTE, RTRIM(NUMTIPOCLIENTE) AS NUMTIPOCLIENTE, " & _
            "FECGRA FROM TIPOCLIENTE WHERE CODTIPOCLIENTE = " & codigo_de_busqueda & " AND CODEMPRESA = " & cod_empresa & " ", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
End Class

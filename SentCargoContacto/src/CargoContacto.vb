' Maintains rows of the CARGOCONTACTO table: it inserts rows with a generated key, updates them,
' deletes them by key, and reads codes or details per company. Each method opens its own
' connection through ser.Abrir and closes it in a Finally block, so the methods need no call
' order. The connection, command, adapter and dataset are class fields that each call overwrites.
' Write methods catch exceptions and report failure through their return value, while the two
' readers let exceptions from Fill reach the caller.
Imports System.Data.SqlClient
Imports BD
Imports Funcion
Public Class CargoContacto
    Dim sql As String
    Dim ser As New ABD
    Dim max As New Funcion.Funcion
    Dim cmd As SqlClient.SqlCommand
    Dim ds As DataSet
    Dim dr As SqlClient.SqlDataReader
    Dim da As SqlClient.SqlDataAdapter
    Dim cnn As SqlClient.SqlConnection
    Dim codCargo As Long
    Dim fecha As DateTime
    Dim b As DateTime
    Public Function Insertar(ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numCargo As String, ByVal desCargo As String) As Integer

        cnn = New SqlConnection
        cnn = ser.Abrir()
        ' The new key comes from max.MaximoMas1 on the same open connection before the insert
        ' runs. A result of Nothing (0 for a Long) is replaced by 1, so a 0 result gives key 1.
        codCargo = max.MaximoMas1("CODCARGO", "CARGOCONTACTO", cnn)

        If codCargo = Nothing Then
            codCargo = 1
        End If

        ' FECGRA receives the current date and time as a date value, both on insert and on every update.
        b = Now

        Try
            sql = ""
            sql = "INSERT INTO " & _
                  "CARGOCONTACTO(CODCARGO, CODUSUARIO, CODEMPRESA, NUMCARGO, DESCARGO, FECGRA) " & _
                  "VALUES(@CODCARGO, @CODUSUARIO, @CODEMPRESA, @NUMCARGO, @DESCARGO, @FECGRA)"

            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODCARGO", codCargo)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario)
            ' Nothing strings are stored as empty strings instead of NULL, and the same applies to
            ' the next two columns.
            cmd.Parameters.AddWithValue("@CODEMPRESA", If(codEmpresa, ""))
            cmd.Parameters.AddWithValue("@NUMCARGO", If(numCargo, ""))
            cmd.Parameters.AddWithValue("@DESCARGO", If(desCargo, ""))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.ExecuteNonQuery()

        Catch
            ' On any error the function returns False, which converts to 0 as an Integer, so
            ' callers get 0 instead of a key.
            Return False
        Finally
            cnn.Close()
        End Try
        Return codCargo


    End Function
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir()
        sql = ""
        Try
            sql = "DELETE FROM CARGOCONTACTO " & _
            "WHERE CODCARGO = @CODCARGO"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODCARGO", valor_de_la_clave_primaria.Trim)
            ' The affected-row count is ignored, so True is returned even when no row has this
            ' key.
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True

    End Function
    Public Function Modificar(ByVal codCargo As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numCargo As String, ByVal desCargo As String) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir()
        b = Now

        Try
            sql = ""
            ' Only CODUSUARIO, DESCARGO and FECGRA change, and the row is matched by CODCARGO
            ' alone.
            sql = "UPDATE CARGOCONTACTO" & _
            " SET CODUSUARIO = @CODUSUARIO" & _
            ", DESCARGO = @DESCARGO" & _
            ", FECGRA = @FECGRA" & _
            " WHERE CODCARGO = @CODCARGO"

            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario)
            cmd.Parameters.AddWithValue("@DESCARGO", If(desCargo, ""))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.Parameters.AddWithValue("@CODCARGO", codCargo)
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
        ' The Long value is concatenated straight into the SQL text. An exception from Fill
        ' propagates after Finally closes the connection.
        da = New SqlDataAdapter("SELECT CODCARGO FROM CARGOCONTACTO WHERE CODEMPRESA = " & cod_empresa & "", cnn)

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
        da = New SqlDataAdapter
        ' RTRIM strips trailing spaces from DESCARGO and NUMCARGO, and the aliases keep the
        ' original column names in the returned table.
        da = New SqlDataAdapter("SELECT CODUSUARIO, RTRIM(DESCARGO) AS DESCARGO, RTRIM(NUMCARGO) AS NUMCARGO, FECGRA FROM CARGOCONTACTO " & "WHERE CODCARGO = " & codigo_de_busqueda & " AND CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
End Class

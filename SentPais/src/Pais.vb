' Reads and writes rows of the PAIS table through ADO.NET SqlClient. Each method gets a connection
' from ser.Abrir, runs one command or adapter fill, and closes the connection in a Finally block.
' The connection, command, adapter, DataSet and timestamp are class fields that every call
' reassigns. Insertar generates the key itself, Modificar and Eliminar address a row by CODPAIS,
' and the three query methods return DataSets filtered by company code.
#Region "Importar"
Imports System.Data.SqlClient
#End Region
Public Class Pais

#Region "Declaracion de variables"
    Private sql As String
    Private ser As New BD.ABD
    ''' <summary>
    ''' Used only by Insertar, through MaximoMas1, to get the key for a new row.
    ''' </summary>
    Private max As New Funcion.Funcion
    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection


    Private fecha As DateTime
    ''' <summary>
    ''' Holds the timestamp written to FECGRA by Insertar and Modificar, taken from Now just before
    ''' each command is built.
    ''' </summary>
    Private b As DateTime

#End Region

#Region "Metodo Insertar"
    ''' <summary>
    ''' The codPais argument is overwritten, so callers learn the stored key only from the return
    ''' value. For example, if MaximoMas1 returns 0, the row is saved with CODPAIS 1 and 1 is
    ''' returned. There is no Catch, so an INSERT error reaches the caller after the connection is
    ''' closed.
    ''' </summary>
    Public Function Insertar(ByVal codPais As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numPais As String, ByVal desPais As String, ByVal prioridad As String) As Integer
        cnn = New SqlConnection
        cnn = ser.Abrir
        codPais = max.MaximoMas1("CODPAIS", "PAIS", cnn)
        If codPais = 0 Then
            codPais = 1
        End If
        b = Now
        Try
            sql = ""
            sql = "INSERT INTO PAIS(" _
            & "CODPAIS, " _
            & "CODUSUARIO, " _
            & "CODEMPRESA, " _
            & "NUMPAIS, " _
            & "DESPAIS, " _
            & "FECGRA, " _
            & "PRIORIDAD) " _
            & "VALUES( " _
            & "'" + CType(codPais, String) + "', " _
            & "'" + CType(codUsuario, String) + "', " _
            & "@CODEMPRESA, " _
            & "@NUMPAIS," _
            & "@DESPAIS," _
            & "@FECGRA," _
            & "@PRIORIDAD)"

            cmd = New SqlCommand(sql, cnn)
            ' SqlClient binds parameters by name, so adding @FECGRA before @DESPAIS does not have
            ' to follow the order of the placeholders.
            cmd.Parameters.AddWithValue("@CODEMPRESA", codEmpresa)
            cmd.Parameters.AddWithValue("@NUMPAIS", numPais)
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.Parameters.AddWithValue("@DESPAIS", desPais)
            cmd.Parameters.AddWithValue("@PRIORIDAD", prioridad)
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try
        Return codPais


    End Function
#End Region

#Region "Metodo Eliminar"
    ''' <summary>
    ''' Any exception gives False. True means only that the command ran, not that a row matched. The
    ''' key is trimmed before it is bound.
    ''' </summary>
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir
        sql = ""
        Try
            sql = "DELETE FROM PAIS " & _
            "WHERE CODPAIS = @CODPAIS"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODPAIS", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
    End Function
#End Region

#Region "Metodo Modificar"
    ''' <summary>
    ''' Matches the row by CODPAIS alone and leaves CODEMPRESA unchanged. Returns True even when no
    ''' row matched and False on any exception.
    ''' </summary>
    Public Function Modificar(ByVal codPais As Integer, ByVal codUsuario As Integer, ByVal numPais As String, ByVal desPais As String, ByVal Prioridad As String) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        b = Now
        Try
            sql = ""
            sql = "UPDATE PAIS SET " _
            & "CODUSUARIO = '" + CType(codUsuario, String) + "', " _
            & "DESPAIS = @DESPAIS, " _
            & "FECGRA = @FECGRA, " _
            & "PRIORIDAD = @PRIORIDAD " _
            & "WHERE CODPAIS = '" + CType(codPais, String) + "'"


            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DESPAIS", desPais)
            cmd.Parameters.AddWithValue("@PRIORIDAD", Prioridad)
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            cnn.Close()
        End Try


    End Function
#End Region

#Region "Dataset"
    ''' <summary>
    ''' Returns a single-column table of CODPAIS values for one company. The Long is formatted
    ''' directly into the query text.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        da = New SqlDataAdapter("SELECT CODPAIS FROM PAIS WHERE CODEMPRESA = " + CType(cod_empresa, String) + "", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ' Closing in Finally releases the connection even if Fill throws, and the exception
            ' still propagates.
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns one country of one company, with DESPAIS and NUMPAIS right-trimmed. The table is
    ''' empty when no row matches both codes.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        da = New SqlDataAdapter("SELECT CODUSUARIO, " _
        & "RTRIM(DESPAIS) AS DESPAIS, " _
        & "RTRIM(NUMPAIS) AS NUMPAIS, " _
        & "FECGRA, " _
        & "PRIORIDAD " _
        & "FROM PAIS " _
        & "WHERE CODPAIS = " + CType(codigo_de_busqueda, String) + " AND CODEMPRESA = " + CType(cod_empresa, String) + " ", cnn)

        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Takes the company code as a string and binds it as a parameter. Returns CODPAIS paired with
    ''' the trimmed DESPAIS.
    ''' </summary>
    Public Function CargarPais(ByVal codigo_empresa As String) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        sql = ""
        sql = "SELECT CODPAIS,RTRIM(DESPAIS) AS DESPAIS FROM PAIS WHERE CODEMPRESA = @CODEMPRESA "
        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

#End Region
End Class

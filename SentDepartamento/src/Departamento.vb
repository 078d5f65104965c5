''' <summary>
''' Reads and writes rows of the DEPARTAMENTO table on SQL Server. It inserts rows with a generated
''' key, updates and deletes them, and loads DataSets for lookups and list boxes. Every method opens
''' its own connection through ser.Abrir and closes it in a Finally block through ser.Cerrar, so no
''' connection stays open between calls. Parameterized commands get their parameters from Parametro,
''' which turns Nothing into empty text. The connection, command, adapter, DataSet, SQL text and
''' timestamp are instance fields that each call overwrites, so they only hold the objects of the
''' latest call.
''' </summary>
Public Class Departamento

    '**************************
    'Declaracion de variables
    '**************************

    Private sql As String
    Private ser As New BD.ABD
    ''' <summary>
    ''' Supplies MaximoMas1, whose result Insertar uses as the key of the new row.
    ''' </summary>
    Private max As New Funcion.Funcion
    Private cmd As SqlClient.SqlCommand
    Private ds As DataSet
    Private dr As SqlClient.SqlDataReader
    Private da As SqlClient.SqlDataAdapter
    Private cnn As SqlClient.SqlConnection
    Private fecha As Date
    ''' <summary>
    ''' Timestamp taken with Now by Insertar and Modificar and written to FECGRA.
    ''' </summary>
    Private b As Date

    '**************************************************************************
    'Crea un parametro; un texto vacio reemplaza a Nothing
    '**************************************************************************

    Private Function Parametro(ByVal nombre As String, ByVal valor As Object) As SqlClient.SqlParameter
        ' Integer and Date arguments arrive boxed and are never Nothing, so only string arguments
        ' are replaced here. For example, Insertar with desDepartamento = Nothing stores an empty
        ' description. Without this, the parameter would have no value and SqlClient would reject
        ' it as not supplied.
        If valor Is Nothing Then
            valor = ""
        End If
        ' The SQL type is inferred from the value: Integer becomes Int, String becomes NVarChar
        ' and Date becomes DateTime.
        Return New SqlClient.SqlParameter(nombre, valor)
    End Function

    '**************************************************************************
    'Modulo de insercion de los datos
    '**************************************************************************

    Public Function Insertar(ByVal codDepartamento As Integer, ByVal codUsuario As Integer, ByVal codEmpresa As String, ByVal numDepartamento As String, ByVal desDepartamento As String, ByVal codPais As String) As Integer

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        ' There is no Catch, so a failure in the key lookup or the insert reaches the caller,
        ' while Finally still closes the connection.
        Try

        '*******************************************
        'Almacena el codigo Maximo +1 de la tabla
        '*******************************************

        codDepartamento = max.MaximoMas1("CODDEPARTAMENTO", "DEPARTAMENTO", cnn)

        ' The key passed in by the caller is discarded and replaced by the MaximoMas1 result. A
        ' result of 0 becomes 1, so the key is never 0.
        If codDepartamento = 0 Then
            codDepartamento = 1
        End If

        '*************************************
        'Obtenemos la fecha en el formato local
        '*************************************

        b = Now

        '*************************************
        'Sentencia que inserta los datos objetenidos
        '*************************************

            sql = ""
            sql = "INSERT INTO DEPARTAMENTO(CODDEPARTAMENTO, CODUSUARIO, CODEMPRESA, NUMDEPARTAMENTO, DESDEPARTAMENTO, FECGRA, CODPAIS) VALUES(@CODDEPARTAMENTO, @CODUSUARIO, @CODEMPRESA, @NUMDEPARTAMENTO, @DESDEPARTAMENTO, @FECGRA, @CODPAIS)"
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.Add(Parametro("@CODDEPARTAMENTO", codDepartamento))
            cmd.Parameters.Add(Parametro("@CODUSUARIO", codUsuario))
            cmd.Parameters.Add(Parametro("@CODEMPRESA", codEmpresa))
            cmd.Parameters.Add(Parametro("@NUMDEPARTAMENTO", numDepartamento))
            cmd.Parameters.Add(Parametro("@DESDEPARTAMENTO", desDepartamento))
            cmd.Parameters.Add(Parametro("@FECGRA", b))
            cmd.Parameters.Add(Parametro("@CODPAIS", codPais))
            ' The insert runs on the same connection used for the key lookup. Parameters are bound
            ' by name, so the order of the Add calls does not matter.
            cmd.ExecuteNonQuery()

        Finally
            ser.Cerrar(cnn)
        End Try

        ' Returns the generated key rather than the argument, so callers must use this value to
        ' refer to the new row.
        Return codDepartamento

    End Function

    '***************************************
    'sub que elimina los datos de la tabla
    '***************************************

    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir()
        sql = ""
        Try
            sql = "DELETE FROM DEPARTAMENTO WHERE CODDEPARTAMENTO = @CODDEPARTAMENTO"
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' The key arrives as text and is trimmed, so " 12 " is sent as "12".
            cmd.Parameters.Add(Parametro("@CODDEPARTAMENTO", valor_de_la_clave_primaria.Trim))
            cmd.ExecuteNonQuery()
        Catch
            ' Any exception is swallowed and reported as False. A key that matches no row still
            ' returns True, because the affected-row count is not checked.
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
        Return True
    End Function

    '**************************************************************************
    'Modulo de Modificacion de los datos
    '**************************************************************************

    Public Function Modificar(ByVal codDepartamento As Integer, ByVal codUsuario As Integer, ByVal numDepartamento As String, ByVal desDepartamento As String, ByVal codPais As String) As Boolean

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()

        '*************************************
        'Obtenemos la fecha en el formato local
        '*************************************

        b = Now

        '**********************************
        'Modificacion de la tabla
        '********************************** 

        Try
            sql = ""
            ' Only the user, description, timestamp and country change. The row is located by
            ' CODDEPARTAMENTO alone.
            sql = "UPDATE DEPARTAMENTO SET CODUSUARIO = @CODUSUARIO, DESDEPARTAMENTO = @DESDEPARTAMENTO, FECGRA = @FECGRA, CODPAIS = @CODPAIS WHERE CODDEPARTAMENTO = @CODDEPARTAMENTO"
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.Add(Parametro("@CODUSUARIO", codUsuario))
            cmd.Parameters.Add(Parametro("@DESDEPARTAMENTO", desDepartamento))
            cmd.Parameters.Add(Parametro("@FECGRA", b))
            cmd.Parameters.Add(Parametro("@CODPAIS", codPais))
            cmd.Parameters.Add(Parametro("@CODDEPARTAMENTO", codDepartamento))
            cmd.ExecuteNonQuery()
        Catch
            ' As in Eliminar, any failure returns False, and a key that matches no row still
            ' returns True.
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
        Return True

    End Function

    '**************************************************************************
    'Funcion que retorna un dataset con el o los valores de los campos solicitados 
    '**************************************************************************

    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        Try
        da = New SqlClient.SqlDataAdapter
        ' cod_empresa is a Long, so it is concatenated into the SQL as digits. Fill creates one
        ' table named Table with a CODDEPARTAMENTO row for each department of that company, and
        ' the table is empty when there are none.
        da = New SqlClient.SqlDataAdapter("SELECT CODDEPARTAMENTO FROM DEPARTAMENTO WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        ' The DataSet is disconnected, so it stays usable after Cerrar has closed the connection.
        Return ds
    End Function

    '**************************************************************************
    'Funcion que retorna un dataset con el o los valores de los campos solicitados 
    '**************************************************************************

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        Try
        da = New SqlClient.SqlDataAdapter

        sql = ""
        ' The inner join on CODPAIS leaves out any department whose country code has no PAIS row.
        ' A key belonging to another company yields zero rows. RTRIM strips trailing blanks from
        ' the text columns.
        sql = "SELECT RTRIM(P.NUMPAIS) AS NUMPAIS, RTRIM(D.NUMDEPARTAMENTO) AS NUMDEPARTAMENTO, RTRIM(D.DESDEPARTAMENTO) AS DESDEPARTAMENTO, D.CODDEPARTAMENTO FROM PAIS P, DEPARTAMENTO D WHERE D.CODDEPARTAMENTO = " & codigo_de_busqueda & " AND D.CODEMPRESA = " & codigo_empresa & " AND D.CODPAIS = P.CODPAIS "
        da = New SqlClient.SqlDataAdapter(sql, cnn)

        ds = New DataSet
        da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

    '************************************************************************************
    'Funcion que retorna los campos que se cargan en los LISTBOX DE PAIS Y DEPARTAMENTO
    '************************************************************************************

    Public Function CargarDepartamento(ByVal codigo_empresa As String, ByVal codpais As String) As DataSet

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        Try

        sql = ""
        ' Returns the code and trimmed description of each department for the given company and
        ' country. A Nothing argument becomes an empty string, which only matches rows stored with
        ' empty codes.
        sql = "SELECT CODDEPARTAMENTO,RTRIM(DESDEPARTAMENTO) AS DESDEPARTAMENTO FROM DEPARTAMENTO WHERE CODEMPRESA = @CODEMPRESA and CODpais = @CODPAIS "
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.Add(Parametro("@CODEMPRESA", codigo_empresa))
        da.SelectCommand.Parameters.Add(Parametro("@CODPAIS", codpais))

        ds = New DataSet
        da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds

    End Function

End Class

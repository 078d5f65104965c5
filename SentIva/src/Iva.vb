' Keeps the IVA table up to date. It inserts, updates and deletes rows, and reads codes or full
' rows back as DataSets. Each public method gets a new connection from ABD.Abrir, keeps it in the
' shared cnn field and closes it before returning, so two calls on one instance must not overlap.
' Insertar and Modificar may reset the company's priority through Funcion helpers first, then
' write the row with parameters. Errors in that first step are rethrown, while errors in the write
' itself are turned into a return value.
Imports BD
Imports Funcion
Public Class Iva
    Private sql As String
    Private ser As New ABD()
    Private sentFuncion As New Funcion.Funcion()
    Private Sentfuncion2 As New Funcion.Cadenas()
    Private cmd As System.Data.SqlClient.SqlCommand
    Private ds As System.Data.DataSet
    Private dr As System.Data.SqlClient.SqlDataReader
    Private da As System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Every public method replaces this with a connection from Abrir and closes it in a Finally
    ''' block or a Catch block.
    ''' </summary>
    Private cnn As System.Data.SqlClient.SqlConnection

    Private fecha As DateTime
    ''' <summary>
    ''' Holds the timestamp written to FECGRA by Insertar and Modificar.
    ''' </summary>
    Private b As DateTime
    'INSERTAR A SENTENCIA A LA TABLA DE IVA
    Public Function Insertar(ByVal codUsuario As Integer, ByVal EmpCodigo As String, ByVal numIva As String, ByVal desIva As String, ByVal PorcentajeIVa As String, ByVal Coeficiente As String, ByVal Prioridad As String) As Integer
        cnn = New System.Data.SqlClient.SqlConnection

        cnn = ser.Abrir()
        Dim siguiente As Long
        Try
        ' The new CODIVA comes from MaximoMas1 on the IVA table. A result of 0 is turned into 1,
        ' so an empty table starts at code 1.
        siguiente = sentFuncion.MaximoMas1("CODIVA", "IVA", cnn)
        If siguiente = 0 Then
            siguiente = 1
        End If

        ' FECGRA receives the current date and time.
        b = Now


        ' Prioridad must convert to a number, and this runs before the INSERT's Try. When it is 1, the
        ' company's current preferred rate is set back to 0 first, so only the new row stays
        ' marked.
        If CDbl(Prioridad) = 1 Then
            If sentFuncion.ExistePrioridad("IVA", "CODIVA", EmpCodigo, "codempresa", "prioridad") = True Then
                sentFuncion.EstablerPrioridad("IVA", CStr(codUsuario), EmpCodigo, "CODUSUARIO", "FECGRA", "codempresa", "prioridad", 0)
            End If
        End If

        Catch
            ' A failure while getting the code or resetting priority closes the connection and
            ' rethrows, so the caller gets the exception, not 0.
            cnn.Close()
            Throw
        End Try
        Try
            sql = ""

            sql = "INSERT INTO IVA" + _
            "(CODIVA, CODUSUARIO, CODEMPRESA, NUMIVA, DESIVA, FECGRA, PORCENTAJEIVA, COHEFICIENTE, PRIORIDAD) VALUES(" + _
            " @CODIVA, @CODUSUARIO, @CODEMPRESA, @NUMIVA, @DESIVA, @FECGRA," & _
            "  @PORCENTAJEIVA, @COHEFICIENTE, @PRIORIDAD )"

            cmd = New System.Data.SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODIVA", CStr(siguiente))
            cmd.Parameters.AddWithValue("@CODUSUARIO", CStr(codUsuario))
            cmd.Parameters.AddWithValue("@CODEMPRESA", If(EmpCodigo, ""))
            cmd.Parameters.AddWithValue("@NUMIVA", If(numIva, ""))
            cmd.Parameters.AddWithValue("@DESIVA", If(desIva, ""))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            ' The value goes through Reemplazar with comma and point before it is stored. If
            ' Reemplazar returns Nothing, an empty string is sent instead.
            cmd.Parameters.AddWithValue("@PORCENTAJEIVA", If(Funcion.Cadenas.Reemplazar(PorcentajeIVa, ",", "."), ""))
            cmd.Parameters.AddWithValue("@COHEFICIENTE", If(Funcion.Cadenas.Reemplazar(Coeficiente, ",", "."), ""))
            cmd.Parameters.AddWithValue("@PRIORIDAD", If(Prioridad, ""))
            cmd.ExecuteNonQuery()
        Catch
            ' Failure returns 0, which cannot be a real code because codes start at 1. The Finally
            ' block still closes the connection.
            Return 0
        Finally
            cnn.Close()
        End Try
        ' On success the caller gets the generated CODIVA.
        Return siguiente
    End Function
    'ELIMINAR A SENTENCIA DE LA DE IVA
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir() ' Abrir la conexión.
        sql = ""
        Try
            sql = "DELETE FROM IVA WHERE CODIVA = @CODIVA"
            cmd = New System.Data.SqlClient.SqlCommand(sql, cnn)
            ' The key is trimmed before matching. Because the affected-row count is ignored,
            ' deleting a code that does not exist still returns True.
            cmd.Parameters.AddWithValue("@CODIVA", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function
    'MODIFICAR A SENTENCIA DE LA DE IVA
    Public Function Modificar(ByVal codIva As Integer, ByVal codUsuario As Integer, ByVal EmpCodigo As Long, ByVal numIva As String, ByVal desIva As String, ByVal PorcentajeIva As String, ByVal Coeficiente As String, ByVal Prioridad As String) As Boolean
        cnn = New System.Data.SqlClient.SqlConnection
        cnn = ser.Abrir()
        Try

        b = Now

        ' Uses the same priority rule as Insertar. EmpCodigo is a Long here and is turned into
        ' text for the reset call.
        If CDbl(Prioridad) = 1 Then
            If sentFuncion.ExistePrioridad("IVA", "CODIVA", EmpCodigo, "codempresa", "prioridad") = True Then
                sentFuncion.EstablerPrioridad("IVA", CStr(codUsuario), CStr(EmpCodigo), "CODUSUARIO", "FECGRA", "codempresa", "prioridad", 0)
            End If
        End If
        Catch
            cnn.Close()
            Throw
        End Try
        Try
            sql = ""
            ' NUMIVA and CODEMPRESA are not in the SET list, so the row keeps its original number
            ' and company whatever numIva is passed.
            sql = "UPDATE IVA SET CODUSUARIO = @CODUSUARIO, DESIVA = @DESIVA, FECGRA = @FECGRA" _
            & ", PORCENTAJEIVA = @PORCENTAJEIVA, COHEFICIENTE = @COHEFICIENTE, " & _
            "PRIORIDAD = @PRIORIDAD " & _
            "WHERE CODIVA=@CODIVA"
            cmd = New System.Data.SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODUSUARIO", CStr(codUsuario))
            cmd.Parameters.AddWithValue("@DESIVA", If(desIva, ""))
            cmd.Parameters.AddWithValue("@FECGRA", b)
            cmd.Parameters.AddWithValue("@PORCENTAJEIVA", If(Funcion.Cadenas.Reemplazar(PorcentajeIva, ",", "."), ""))
            cmd.Parameters.AddWithValue("@COHEFICIENTE", If(Funcion.Cadenas.Reemplazar(Coeficiente, ",", "."), ""))
            cmd.Parameters.AddWithValue("@PRIORIDAD", If(Prioridad, ""))
            cmd.Parameters.AddWithValue("@CODIVA", CStr(codIva))
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        ' Returns True even when no row had the given CODIVA.
        Return True
    End Function
    'BUSCA TODOS LOS CODIGOS DE LA DE IVA
    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New System.Data.SqlClient.SqlConnection

        cnn = ser.Abrir()
        da = New SqlClient.SqlDataAdapter


        ' cod_empresa is a Long, so only digits are put into the SQL. The result is one table with
        ' a CODIVA column.
        da = New System.Data.SqlClient.SqlDataAdapter("SELECT CODIVA FROM IVA WHERE CODEMPRESA = " & cod_empresa & "", cnn)

        ds = New DataSet


        Try
            da.Fill(ds)
        Finally
            ' The connection is closed even if Fill fails. The exception still reaches the caller.
            cnn.Close()
        End Try
        Return ds
    End Function
    'BUSCA SEGUN EL CODIGO E IVA Y EMPRESA LA DESCRIPCION 
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal cod_empresa As Long) As DataSet
        cnn = New System.Data.SqlClient.SqlConnection

        cnn = ser.Abrir()
        da = New System.Data.SqlClient.SqlDataAdapter

        ' RTRIM removes trailing padding from the text columns. Because the filter uses both code
        ' and company, a code that belongs to another company gives an empty table.
        da = New System.Data.SqlClient.SqlDataAdapter("SELECT CODUSUARIO, RTRIM(DESIVA) AS DESIVA, RTRIM(NUMIVA) AS NUMIVA, FECGRA, PORCENTAJEIVA, COHEFICIENTE, PRIORIDAD FROM IVA WHERE CODIVA = " & codigo_de_busqueda & " AND CODEMPRESA = " & cod_empresa & "", cnn)

        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try

        Return ds
    End Function
End Class

''' <summary>
''' Stores and reads rows of the CODEUDORES table, each identified by cedula within a company code.
''' Insertar, Modificar and Eliminar each open a connection through BD.ABD, run one statement inside
''' a named transaction and commit. They return True on success, or roll back and return False on an
''' error raised inside the Try, and they close the connection in every path. The two DsRecorrer
''' methods fill a new DataSet with a query limited to one company, close the connection, and let
''' query errors reach the caller. The connection, transaction, SQL text, adapter and DataSet are
''' instance fields that each call overwrites, so one instance serves one call at a time.
''' </summary>
Public Class SentCodeudores
#Region "Definicion de variables"
    Private sql As String
    Private funcion As New Funcion.Funcion
    Private cmd As SqlClient.SqlCommand
    Private ds As DataSet
    Private dr As SqlClient.SqlDataReader
    Private da As SqlClient.SqlDataAdapter
    Private cnn As SqlClient.SqlConnection
    ''' <summary>
    ''' Each write method sets this field, and its Catch block rolls back through it, so it must
    ''' hold the transaction begun by that same call.
    ''' </summary>
    Private myTrans As SqlClient.SqlTransaction
    Private fecha As Date
    Private b As Date
#End Region
#Region "Insertar"
    Public Function Insertar(ByVal CEDULA As String, _
     ByVal NOMBRE As String, _
       ByVal APELLIDO As String, _
               ByVal DIRECCION As String, _
                  ByVal FECHANACIMIENTO As Date, _
                     ByVal CODCIVIL As Long, _
                          ByVal usugra As Integer, ByVal codempresa As Integer) As Boolean
        cnn = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim oconec As New BD.ABD
        ' Abrir is called before the Try, so a failure to open the connection reaches the caller
        ' instead of returning False.
        cnn = oconec.Abrir()
        Try
        cmd = cnn.CreateCommand
        b = Now
        ' Rollback below uses this same transaction name, so the two strings must stay identical.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadUncommitted, "CodeudoresInsertar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
            sql = ""
            ' The text fields go in as parameters, while CODCIVIL, usugra and codempresa are
            ' joined in as numbers. For example, 2, 7 and 1 give VALUES (@cedula, @nombre,
            ' @apellido, @direccion, @fechanacimiento, 2, 7, 1, GETDATE ()), so FECGRA takes the
            ' server clock.
            sql = "INSERT INTO CODEUDORES (cedula, nombre, apellido, direccion, fechanacimiento, codcivil, CODUSUARIO, codempresa, FECGRA) " & _
            " VALUES (@cedula, @nombre, @apellido, @direccion, @fechanacimiento, " & CODCIVIL & ", " & usugra & ", " & codempresa & ", GETDATE ())"

            cmd.CommandText = sql
            ' If turns a Nothing argument into an empty string, so a missing value is stored as ''
            ' and the cedula is stored without trimming.
            cmd.Parameters.AddWithValue("@cedula", If(CEDULA, ""))
            cmd.Parameters.AddWithValue("@nombre", If(NOMBRE, ""))
            cmd.Parameters.AddWithValue("@apellido", If(APELLIDO, ""))
            cmd.Parameters.AddWithValue("@direccion", If(DIRECCION, ""))
            cmd.Parameters.AddWithValue("@fechanacimiento", FECHANACIMIENTO)
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                ' A SqlException from the rollback itself is caught and the method still returns
                ' False, so callers only see success or failure.
                myTrans.Rollback("CodeudoresInsertar")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection() Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function
#End Region
#Region "Eliminar"
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String, ByVal CODEMPRESA As Integer) As Boolean
        cnn = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim oconec As New BD.ABD
        cnn = oconec.Abrir()
        Try
        cmd = cnn.CreateCommand
        b = Now
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadUncommitted, "CodeudoresEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

            sql = ""
            sql = "DELETE FROM CODEUDORES WHERE CEDULA = @cedula AND CODEMPRESA = " & CODEMPRESA & ""
            cmd.CommandText = sql
            ' Only the key passed in here is trimmed before matching. A Nothing key throws inside
            ' the Try, which rolls back and returns False.
            cmd.Parameters.AddWithValue("@cedula", valor_de_la_clave_primaria.Trim())
            ' The affected-row count is ignored, so deleting a cedula that does not exist still
            ' commits and returns True.
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("CodeudoresEliminar")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection() Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function
#End Region
#Region "Modificar"
    Public Function Modificar(ByVal CEDULA As String, _
   ByVal NOMBRE As String, _
     ByVal APELLIDO As String, _
             ByVal DIRECCION As String, _
                ByVal FECHANACIMIENTO As Date, _
                   ByVal CODCIVIL As Long, _
                        ByVal usugra As Integer, ByVal codempresa As Integer) As Boolean
        cnn = New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim oconec As New BD.ABD
        cnn = oconec.Abrir()
        Try
        cmd = cnn.CreateCommand
        b = Now
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadUncommitted, "CodeudoresModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
            sql = ""

            ' usugra 7 and codempresa 1 give CODUSUARIO='7', CODEMPRESA='1' as quoted literals.
            ' The same company value limits the WHERE, so the row keeps its company.
            sql = "UPDATE CODEUDORES SET NOMBRE = @nombre, CODUSUARIO='" & usugra & "', CODEMPRESA='" & codempresa & _
            "', APELLIDO = @apellido, DIRECCION = @direccion, CODCIVIL = " & CODCIVIL & ", FECHANACIMIENTO = @fechanacimiento" & _
            ", FECGRA = GETDATE ()WHERE CEDULA = @cedula AND CODEMPRESA = " & codempresa & ""

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@nombre", If(NOMBRE, ""))
            cmd.Parameters.AddWithValue("@apellido", If(APELLIDO, ""))
            cmd.Parameters.AddWithValue("@direccion", If(DIRECCION, ""))
            cmd.Parameters.AddWithValue("@cedula", If(CEDULA, ""))
            cmd.Parameters.AddWithValue("@fechanacimiento", FECHANACIMIENTO)
            ' A cedula with no row in this company still counts as success, because the affected
            ' count is not checked.
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("CodeudoresModificar")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection() Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function
#End Region
#Region "Seleccionar"
    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        Dim oconec As New BD.ABD
        cnn = oconec.Abrir()
        da = New SqlClient.SqlDataAdapter
        ' Returns one table of trimmed cedulas for the company, which is empty when the company
        ' has none. Fill errors pass to the caller after Finally closes the connection.
        da = New SqlClient.SqlDataAdapter("SELECT RTRIM(CEDULA) AS CEDULA FROM CODEUDORES WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As String, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        Dim oconec As New BD.ABD
        cnn = oconec.Abrir()
        da = New SqlClient.SqlDataAdapter
        sql = ""

        ' The inner join with ESTADOCIVIL on CODCIVIL means a codeudor whose CODCIVIL has no match
        ' there yields no row, the same empty table that an unknown cedula gives.
        sql = "SELECT rtrim(C.NOMBRE) as NOMBRE, rtrim(C.APELLIDO) as APELLIDO, rtrim(C.DIRECCION) as DIRECCION, C.FECHANACIMIENTO AS FECHANACIMIENTO, C.CODCIVIL, RTRIM(E.NUMCIVIL) AS NUMCIVIL, " & _
          "RTRIM(E.DESCIVIL)AS DESCIVIL FROM CODEUDORES C, ESTADOCIVIL E WHERE CEDULA = @cedula AND C.CODEMPRESA = " & codigo_empresa & " AND C.CODCIVIL = E.CODCIVIL"

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ' A Nothing search value becomes an empty string, which matches only a row stored with an
        ' empty cedula.
        da.SelectCommand.Parameters.AddWithValue("@cedula", If(codigo_de_busqueda, ""))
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

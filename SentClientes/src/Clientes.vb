' Adds, changes, deletes and reads rows of the CLIENTES table in SQL Server, where every customer
' belongs to a company. Each public method gets its own connection from ABD.Abrir, runs one
' statement, and closes that connection in a Finally block. Insertar, Eliminar and Modificar each
' wrap their single statement in a named ReadCommitted transaction. They commit on success, and
' when an exception is raised inside the Try they roll back and signal failure through the return
' value. The two DataSet methods fill a DataSet and return it after the connection is closed. The
' connection, transaction, SQL text and timestamp live in instance fields that every call
' overwrites, so overlapping calls on one instance would share them.
Option Explicit On 

Imports System.Data.SqlClient
Imports BD
Imports Funcion

Partial Public Class Clientes

    ''' <summary>
    ''' Source of connections: each method replaces cnn with the result of ser.Abrir() and relies on
    ''' it being already open, because the write methods call BeginTransaction on it right away.
    ''' </summary>
    Private ser As New ABD
    Private sentFuncion As New Funcion.Funcion
    Private sentFuncion2 As New Funcion.Cadenas
    Private sql As String
    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection
    Private max As New Funcion.Funcion
    ''' <summary>
    ''' Holds the transaction of the write method that ran last; the Catch blocks read it to roll
    ''' back.
    ''' </summary>
    Private myTrans As SqlTransaction
    Private fecha As DateTime
    ''' <summary>
    ''' Timestamp taken once per insert or update and sent as FECGRA, so the stored value is the
    ''' moment just before the transaction began, not the moment of commit.
    ''' </summary>
    Private b As DateTime

    ''' <summary>
    ''' Adds one customer and returns its new CODCLIENTE, or 0 on failure, so callers treat 0 as not
    ''' inserted. Text inputs such as limcredito, fechaingreso and porcentaje are bound as strings,
    ''' and SQL Server converts them to the column types.
    ''' </summary>
    Public Function Insertar(ByVal numcliente As String, ByVal nombre As String, ByVal apellido As String, ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codplancuenta As String, ByVal codzona As Integer, ByVal codcobrador As Integer, ByVal codvendedor As Integer, ByVal codtipocliente As Integer, ByVal numcedula As String, ByVal ruc As String, ByVal direccion As String, ByVal telefono As String, ByVal celular As String, ByVal fax As String, ByVal email As String, ByVal web As String, ByVal limcredito As String, ByVal fechaingreso As String, ByVal porcentaje As String, ByVal observacion As String, ByVal diasVencimiento As Integer, ByVal condicionVenta As String) As Integer

        cnn = New SqlConnection

        cnn = ser.Abrir()

        Dim cmd As SqlCommand

        cmd = cnn.CreateCommand()

        Dim Codigo As Long

        Try
        ' The new key comes from sentFuncion.MaximoMas1 on codcliente in Clientes over this
        ' connection. It is read before the transaction starts, and the same value is what the
        ' method returns.
        Codigo = sentFuncion.MaximoMas1("codcliente", "Clientes", cnn)

        ' The string is compared as a number, so "0" or "00" both become the marker "NULL", which
        ' the @codplancuenta parameter below turns into a database NULL; any other account code is
        ' kept as given.
        If codplancuenta = 0 Then

            codplancuenta = "NULL"

        End If

        ' The current time is sent as FECGRA as a date value.
        b = Now

        ' The name given here is reused by Rollback in the Catch, which then undoes the whole
        ' transaction.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ClientesInsertar")

        cmd.Connection = cnn
        cmd.Transaction = myTrans

        ' A blank percentage becomes the text "0", so PORCENTAJE receives zero instead of an empty
        ' string.
        If porcentaje.Trim = "" Then
            porcentaje = 0
        End If

            sql = ""
            sql = "INSERT INTO clientes" & _
           "(CODCLIENTE, NUMCLIENTE, NOMBRE, APELLIDO, CODUSUARIO, CODEMPRESA, " & _
         "CODPLANCUENTA, CODZONA, CODCOBRADOR, " & _
        "CODVENDEDOR, CODTIPOCLIENTE, NUMCEDULA, " & _
         "RUC, DIRECCION, TELEFONO, CELULAR, FAX, EMAIL, " & _
         "WEB, LIMCREDITO, FECHAINGRESO, FECGRA, PORCENTAJE, OBSERVACION, DIASVENCIMIENTO, " & _
         "CONDICIONVENTA)  " & _
         "VALUES (@codcliente, @numcliente, @nombre, @apellido, @codusuario, @codempresa, @codplancuenta, @codzona, " & _
        "@codcobrador, @codvendedor, @codtipocliente, @numcedula, @ruc, @direccion, @telefono, @celular, @fax, " & _
        "@email, @web, @limcredito, @fechaingreso, @fecgra, @porcentaje, @observacion, @diasvencimiento, @condicionventa)"

            cmd.CommandText = sql
            ' Parameters are bound by name, so their order need not follow the column list, but
            ' each @name in the SQL needs a matching entry.
            cmd.Parameters.AddWithValue("@codcliente", Codigo)
            cmd.Parameters.AddWithValue("@numcliente", numcliente)
            cmd.Parameters.AddWithValue("@nombre", nombre)
            cmd.Parameters.AddWithValue("@apellido", apellido)
            cmd.Parameters.AddWithValue("@codusuario", usugra)
            cmd.Parameters.AddWithValue("@codempresa", codempresa)
            ' The "NULL" marker is sent as DBNull.Value, a SQL NULL; any other code is sent as
            ' text. For example, an input of "0" becomes "NULL" and stores NULL in CODPLANCUENTA,
            ' while "15" is stored as 15.
            cmd.Parameters.AddWithValue("@codplancuenta", IIf(codplancuenta = "NULL", DBNull.Value, codplancuenta))
            cmd.Parameters.AddWithValue("@codzona", codzona)
            cmd.Parameters.AddWithValue("@codcobrador", codcobrador)
            cmd.Parameters.AddWithValue("@codvendedor", codvendedor)
            cmd.Parameters.AddWithValue("@codtipocliente", codtipocliente)
            cmd.Parameters.AddWithValue("@numcedula", numcedula)
            cmd.Parameters.AddWithValue("@ruc", ruc)
            cmd.Parameters.AddWithValue("@direccion", direccion)
            cmd.Parameters.AddWithValue("@telefono", telefono)
            cmd.Parameters.AddWithValue("@celular", celular)
            cmd.Parameters.AddWithValue("@fax", fax)
            cmd.Parameters.AddWithValue("@email", email)
            cmd.Parameters.AddWithValue("@web", web)
            cmd.Parameters.AddWithValue("@limcredito", limcredito)
            cmd.Parameters.AddWithValue("@fechaingreso", fechaingreso)
            cmd.Parameters.AddWithValue("@fecgra", b)
            cmd.Parameters.AddWithValue("@porcentaje", porcentaje)
            cmd.Parameters.AddWithValue("@observacion", observacion)
            cmd.Parameters.AddWithValue("@diasvencimiento", diasVencimiento)
            cmd.Parameters.AddWithValue("@condicionventa", condicionVenta)
            cmd.ExecuteNonQuery()

            ' Commit happens only after the insert succeeded. The Return that follows still runs
            ' the Finally, so the connection is closed before the caller receives the key.
            myTrans.Commit()

            Return Codigo

        Catch err As Exception

            ' The full exception text is shown to the user in a message box before the rollback.
            MsgBox(err.ToString)

            Try

                ' Rollback can itself throw, for example when the connection has already dropped.
                ' That SqlException is caught here, so the method still returns 0.
                myTrans.Rollback("ClientesInsertar")

            Catch ex2 As SqlException

                ' Both paths end by returning 0, so the outcome is the same whether or not the
                ' transaction still has a connection.
                If Not myTrans.Connection Is Nothing Then

                    Return 0

                End If

            End Try
            Return 0
        Finally

            ' Runs on success and on failure alike, including after each Return above.
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes the customer whose CODCLIENTE equals the trimmed key and returns True once the
    ''' statement and the commit succeed. The row count from ExecuteNonQuery is not checked, so a
    ''' key that matches no row still yields True. Unlike Insertar and Modificar, a failure here
    ''' shows no message to the user.
    ''' </summary>
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean

        cnn = New SqlConnection

        cnn = ser.Abrir()

        Dim cmd As SqlCommand

        cmd = cnn.CreateCommand()

        b = Now

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ClientesEliminar")

        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            sql = ""

            sql = "DELETE FROM clientes WHERE codcliente = @codcliente"

            cmd.CommandText = sql
            ' Surrounding spaces are removed before binding, so " 12 " is sent as "12".
            cmd.Parameters.AddWithValue("@codcliente", valor_de_la_clave_primaria.Trim)

            cmd.ExecuteNonQuery()

            myTrans.Commit()

            Return True

        Catch err As Exception

            Try

                ' Rolls back by the same name that was given to BeginTransaction; if that fails,
                ' the SqlException is absorbed and False is returned.
                myTrans.Rollback("ClientesEliminar")

            Catch ex As SqlException

                If Not myTrans.Connection Is Nothing Then

                    Return False

                End If

            End Try

            Return False

        Finally

            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Overwrites the editable columns of the customer identified by codcliente, stamps a fresh
    ''' FECGRA, and returns True after the commit or False on failure. A zero plan-account code
    ''' becomes the "NULL" marker and a blank percentage becomes "0", exactly as in Insertar, so
    ''' both paths store these values alike.
    ''' </summary>
    Public Function Modificar(ByVal codcliente As Integer, ByVal numcliente As String, ByVal nombre As String, ByVal apellido As String, ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codplancuenta As String, ByVal codzona As Integer, ByVal codcobrador As Integer, ByVal codvendedor As Integer, ByVal codtipocliente As Integer, ByVal numcedula As String, ByVal ruc As String, ByVal direccion As String, ByVal telefono As String, ByVal celular As String, ByVal fax As String, ByVal email As String, ByVal web As String, ByVal limcredito As String, ByVal fechaingreso As String, ByVal porcentaje As String, ByVal observacion As String, ByVal diasVencimiento As Integer, ByVal condicionVenta As String) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir()
        Dim cmd As SqlCommand
        cmd = cnn.CreateCommand()

        b = Now

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ClientesModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        If codplancuenta = 0 Then
            codplancuenta = "NULL"
        End If

        If porcentaje.Trim = "" Then
            porcentaje = 0
        End If

        Try

            sql = ""
            ' CODCLIENTE appears only in the WHERE clause and is never assigned, so a customer's
            ' key stays fixed across edits.
            sql = "UPDATE CLIENTES SET NOMBRE = @nombre, " & _
                 " APELLIDO = @apellido, " & _
                 "CODUSUARIO = @codusuario,  " & _
                 "CODEMPRESA = @codempresa,  " & _
                 "CODPLANCUENTA = @codplancuenta, " & _
                 "CODZONA = @codzona,  " & _
                 "CODCOBRADOR = @codcobrador, " & _
                 "CODVENDEDOR = @codvendedor,  " & _
                 "CODTIPOCLIENTE = @codtipocliente, " & _
                 "NUMCEDULA = @numcedula,  " & _
                 "RUC = @ruc, " & _
                 "DIRECCION = @direccion,  " & _
                 "TELEFONO = @telefono, " & _
                 "CELULAR = @celular, " & _
                 "FAX = @fax,  " & _
                 "EMAIL = @email, " & _
                 "WEB = @web,   " & _
                 "LIMCREDITO =  @limcredito, " & _
                 "FECHAINGRESO = @fechaingreso,  " & _
                "FECGRA = @fecgra,  " & _
                "PORCENTAJE = @porcentaje, " & _
                "OBSERVACION = @observacion,  " & _
                "DIASVENCIMIENTO = @diasvencimiento, " & _
                " CONDICIONVENTA = @condicionventa " & _
                "WHERE CODCLIENTE = @codcliente"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@nombre", nombre)
            cmd.Parameters.AddWithValue("@apellido", apellido)
            cmd.Parameters.AddWithValue("@codusuario", usugra)
            cmd.Parameters.AddWithValue("@codempresa", codempresa)
            cmd.Parameters.AddWithValue("@codplancuenta", IIf(codplancuenta = "NULL", DBNull.Value, codplancuenta))
            cmd.Parameters.AddWithValue("@codzona", codzona)
            cmd.Parameters.AddWithValue("@codcobrador", codcobrador)
            cmd.Parameters.AddWithValue("@codvendedor", codvendedor)
            cmd.Parameters.AddWithValue("@codtipocliente", codtipocliente)
            cmd.Parameters.AddWithValue("@numcedula", numcedula)
            cmd.Parameters.AddWithValue("@ruc", ruc)
            cmd.Parameters.AddWithValue("@direccion", direccion)
            cmd.Parameters.AddWithValue("@telefono", telefono)
            cmd.Parameters.AddWithValue("@celular", celular)
            cmd.Parameters.AddWithValue("@fax", fax)
            cmd.Parameters.AddWithValue("@email", email)
            cmd.Parameters.AddWithValue("@web", web)
            cmd.Parameters.AddWithValue("@limcredito", limcredito)
            cmd.Parameters.AddWithValue("@fechaingreso", fechaingreso)
            cmd.Parameters.AddWithValue("@fecgra", b)
            cmd.Parameters.AddWithValue("@porcentaje", porcentaje)
            cmd.Parameters.AddWithValue("@observacion", observacion)
            cmd.Parameters.AddWithValue("@diasvencimiento", diasVencimiento)
            cmd.Parameters.AddWithValue("@condicionventa", condicionVenta)
            ' Bound last although it belongs to the WHERE clause; binding is by name, so its
            ' position does not matter.
            cmd.Parameters.AddWithValue("@codcliente", codcliente)

            cmd.ExecuteNonQuery()
            ' The affected row count is ignored here too, so an unknown codcliente still commits
            ' and returns True.
            myTrans.Commit()
            Return True

        Catch err As Exception

            ' The full exception text is shown to the user before rolling back.
            MsgBox(err.ToString)
            Try
                myTrans.Rollback("ClientesModificar")

            Catch ex As SqlException

                If Not myTrans.Connection Is Nothing Then

                    Return False

                End If

            End Try
            Return False

        Finally

            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns a DataSet whose first table lists the CODCLIENTE of every customer of the given
    ''' company. With no ORDER BY, the rows come in whatever order SQL Server returns them.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal CodigoEmpresa As Long) As DataSet

        cnn = New SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter

        ' The company code is a Long and is written into the SQL text as digits; for example, 7
        ' gives "... WHERE CODEMPRESA = 7".
        da = New SqlClient.SqlDataAdapter("SELECT CODCLIENTE FROM CLIENTES WHERE CODEMPRESA = " & CodigoEmpresa & "", cnn)

        ds = New DataSet

        Try
            ' Fill reads all rows into memory, so the DataSet stays usable after the connection is
            ' closed below.
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try

        Return ds

    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet

        cnn = New SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        ' Each lookup is a scalar subquery filtered by code and by @empre and wrapped in isnull,
        ' so a missing code reads as 0 and an unmatched lookup reads as an empty string rather
        ' than NULL. Text columns are right-trimmed. FECHAINGRESO is formatted with CONVERT style
        ' 103, which gives dd/mm/yyyy text.
        sql = " declare @empre numeric(9) " & _
              " set @empre = " & codigo_empresa & " " & _
              " select c.CODCLIENTE, " & _
              "c.CODUSUARIO, " & _
              "c.CODEMPRESA, " & _
              " " & _
              "isnull(c.CODPLANCUENTA, 0) as CODPLANCUENTA, " & _
              "isnull((Select rtrim(PLA.NUMPLANCUENTA) from PLANCUENTAS PLA where PLA.CODPLANCUENTA = c.CODPLANCUENTA and PLA.CODEMPRESA = @empre), '') as NUMPLANCUENTA, " & _
              "isnull((Select rtrim(PLA.DESPLANCUENTA) from PLANCUENTAS PLA where PLA.CODPLANCUENTA = c.CODPLANCUENTA and PLA.CODEMPRESA = @empre), '') as DESPLANCUENTA, " & _
              " " & _
              "isnull(c.CODZONA, 0) as CODZONA, " & _
              "isnull((Select rtrim(ZO.NUMZONA) from ZONA ZO where ZO.CODZONA = c.CODZONA and ZO.CODEMPRESA = @empre), '') as NUMZONA, " & _
              "isnull((Select rtrim(ZO.DESZONA) from ZONA ZO where ZO.CODZONA = c.CODZONA and ZO.CODEMPRESA = @empre), '') as DESZONA, " & _
              " " & _
              "isnull(c.CODCOBRADOR, 0) as CODCOBRADOR, " & _
              "isnull((Select rtrim(co.numcobrador) from cobrador co where co.codcobrador = c.codcobrador and co.codempresa = @empre), '') as NUMCOBRADOR, " & _
              "isnull((Select rtrim(co.descobrador) from cobrador co where co.codcobrador = c.codcobrador and co.codempresa = @empre), '') as DESCOBRADOR, " & _
              "isnull(c.CODVENDEDOR, 0) as CODVENDEDOR, " & _
              "isnull((Select rtrim(ve.numVENDEDOR) from VENDEDOR ve where ve.codVENDEDOR = c.codVENDEDOR and ve.codempresa = @empre), '') as NUMVENDEDOR, " & _
              "isnull((Select rtrim(ve.desVENDEDOR) from VENDEDOR ve where ve.codVENDEDOR = c.codVENDEDOR and ve.codempresa = @empre), '') as DESVENDEDOR, " & _
              "isnull(c.codtipocliente, 0) as CODTIPOCLIENTE, " & _
              "isnull((Select rtrim(ti.NUMTIPOCLIENTE) from TIPOCLIENTE ti where ti.CODTIPOCLIENTE = c.CODTIPOCLIENTE and ti.CODEMPRESA = @empre), '') as NUMTIPOCLIENTE, " & _
              "isnull((Select rtrim(ti.DESTIPOCLIENTE) from TIPOCLIENTE ti where ti.CODTIPOCLIENTE = c.CODTIPOCLIENTE and ti.CODEMPRESA = @empre), '') as DESTIPOCLIENTE, " & _
              "rtrim(c.numcliente) as NUMCLIENTE, " & _
              "rtrim(c.nombre) as NOMBRE, " & _
              "rtrim(c.apellido) as APELLIDO, " & _
              "rtrim(c.numcedula) as NUMCEDULA, " & _
              "RTRIM(c.ruc) as RUC, " & _
              "rtrim(c.direccion) as DIRECCION, " & _
              "rtrim(c.telefono) as TELEFONO, " & _
              "rtrim(c.celular) as CELULAR, " & _
              "rtrim(c.fax) as FAX, " & _
              "rtrim(c.email) as EMAIL, " & _
              "rtrim(c.web) AS WEB, " & _
              " " & _
              "c.limcredito as LIMCREDITO, " & _
              "rtrim(CONVERT(VARCHAR(10),c.fechaingreso,103)) AS FECHAINGRESO, " & _
              "c.fecgra, " & _
              "c.porcentaje as PORCENTAJE, " & _
              "RTRIM(c.observacion) as OBSERVACION, " & _
              "DIASVENCIMIENTO AS DIASVENCIMIENTO, " & _
              "RTRIM(CONDICIONVENTA) AS CONDICIONVENTA " & _
              "from clientes c " & _
              "where c.codempresa = @empre " & _
              "and c.codcliente = " & codigo_de_busqueda & ""
        Try
            da = New SqlClient.SqlDataAdapter(sql, cnn)
            ds = New DataSet
            ' When no customer matches, the filled table has its columns but no rows, so a caller
            ' reading the first row must check the row count first.
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds

    End Function

End Class

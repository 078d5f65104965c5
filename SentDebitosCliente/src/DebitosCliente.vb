' Reads and writes sales headers in VENTAS and their instalments in FACTURACOBRAR, and runs
' lookups that feed the sales screens. Insertar, Modificar and Eliminar each run inside one
' serializable transaction named "Comprobanteventas", writing the header before its instalments,
' or deleting instalments before the header. Header totals arrive as invariant-format strings and
' go through ValorNumerico. Instalment amounts arrive in "1.234,50" form and are turned into
' "1234.50" first. The fields sql, cnn, da, ds, dr and cmd are shared by every method and
' overwritten on each call.
Imports System.Data.SqlClient

''' <summary>
''' Data access for sales and their instalments receivable. Every method opens its own connection
''' through ser and closes it before returning, except BuscarConfiguracion, whose reader closes the
''' connection when the caller closes it.
''' </summary>
Partial Public Class DebitosCliente

    Dim sql As String
    Dim cmd As SqlCommand
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    ''' <summary>
    ''' Source of every connection. BuscarConfiguracion, ComparaSaldo and DecimalPredeterminada
    ''' replace it with a new instance before opening.
    ''' </summary>
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion
    Dim sentFuncion As New Funcion.Funcion
    Dim sentFuncion2 As New Funcion.Cadenas

    Dim codA As Long
    Dim costo_promedio As Decimal
    Dim ds As DataSet
    Dim myTrans As SqlTransaction
    Dim cnn As SqlConnection
    Dim strFecha As String
    Dim formato As New System.Globalization.CultureInfo("es-PY", True)
    Dim fecha As DateTime
    Dim b As DateTime

    ''' <summary>
    ''' Parses with the invariant culture and NumberStyles.Float, so "." is the only decimal
    ''' separator and no thousands separator is accepted. "1234.5" gives 1234.5, while "1.234,5" or
    ''' an empty string throws FormatException. Inside the write methods that exception rolls back
    ''' the transaction.
    ''' </summary>
    Private Shared Function ValorNumerico(ByVal valor As String) As Decimal
        Return Decimal.Parse(valor, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns the new CODVENTA on success and 0 on any failure. The incoming codventas value is
    ''' ignored because it is overwritten before use.
    ''' </summary>
    Public Function Insertar(ByVal codventas As Long, ByVal codigo_moneda As Long, _
                             ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, _
                             ByVal codigo_sucursal As Integer, ByVal codigo_cliente As Long, _
                             ByVal codigo_comprobante As Integer, ByVal numero_venta As String, _
                             ByVal fecha_venta As String, ByVal cotizacion1 As String, _
                             ByVal cotizacion2 As String, ByVal total_exenta As String, _
                             ByVal Total_Gravada As String, ByVal total_iva As String, _
                             ByVal total_descuento As String, ByVal codvendedor As Integer, _
                             ByVal estado As Integer, ByVal detcobranza As DataTable) As Long

        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        costo_promedio = 0
        ' The key is computed on the open connection before the transaction begins. A result of 0
        ' is forced to 1 so the first sale still gets a positive key.
        codventas = max.MaximoMas1("CODVENTA", "VENTAS", cnn)
        If codventas = 0 Then
            codventas = 1
        End If
        b = Now
        ' Assigning a DateTime to a String uses the current culture's format. The resulting text
        ' is embedded as a quoted literal for FECGRA in both inserts.
        strFecha = b
        Dim myTrans As SqlTransaction
        ' The same transaction name is passed to Rollback in the Catch block, so the two must stay
        ' in step.
        myTrans = cnn.BeginTransaction(IsolationLevel.Serializable, "Comprobanteventas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Dim i As Integer
        Dim imp As String

        Try

            sql = ""
            ' Numeric codes are concatenated into the SQL, while text and money values go in as
            ' parameters. MODALIDADPAGO is always written as 1.
            sql = "INSERT INTO VENTAS(CODVENTA, CODMONEDA, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOMPROBANTE, NUMventa, FECHAventa, CODVENDEDOR, COTIZACION1, COTIZACION2, TOTALEXENTA, TOTALGRAVADA, TOTALIVA, TOTALDESCUENTO, ESTADO, FECGRA, MODALIDADPAGO) " & _
                  " VALUES (" & codventas & ", " & codigo_moneda & ", " & _
                  codigo_usuario & ", " & codigo_empresa & ", " & _
                  codigo_sucursal & ", " & codigo_cliente & ", " & _
                  codigo_comprobante & ", @numventa , " & _
                  "@fechaventa, " & codvendedor & ", " & _
                  "@cotizacion1, @cotizacion2, " & _
                  "@totalexenta, @totalgravada, " & _
                  "@totaliva, @totaldescuento, " & estado & ", " & _
                  "'" & strFecha & "', 1)"
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@numventa", numero_venta)
            cmd.Parameters.AddWithValue("@fechaventa", fecha_venta)
            cmd.Parameters.AddWithValue("@cotizacion1", ValorNumerico(cotizacion1))
            cmd.Parameters.AddWithValue("@cotizacion2", ValorNumerico(cotizacion2))
            cmd.Parameters.AddWithValue("@totalexenta", ValorNumerico(total_exenta))
            cmd.Parameters.AddWithValue("@totalgravada", ValorNumerico(Total_Gravada))
            cmd.Parameters.AddWithValue("@totaliva", ValorNumerico(total_iva))
            cmd.Parameters.AddWithValue("@totaldescuento", ValorNumerico(total_descuento))
            cmd.ExecuteNonQuery()

            ' Each row of detcobranza becomes one FACTURACOBRAR row under the same CODVENTA. An
            ' empty table commits the header alone.
            For i = 0 To detcobranza.Rows.Count - 1

                imp = detcobranza.Rows(i).Item("importe")
                ' The order matters. For "1.250.000,50", removing dots gives "1250000,50", and the
                ' comma then becomes the decimal point, giving "1250000.50" = 1250000.50. Swapping
                ' the two steps would delete the decimal point.
                imp = imp.Replace(".", "")
                imp = imp.Replace(",", ".")

                sql = ""
                ' @importe fills both IMPORTECUOTA and SALDOCUOTA, so every new instalment starts
                ' with its balance equal to its amount. ComparaSaldo tests that state.
                sql = "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA) " & _
                    "VALUES (" & codventas & ", @cuota, " & codigo_usuario & ", " & codigo_empresa & ", " & _
                     "@vencimiento, @importe, @importe, '" & strFecha & "')"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cuota", detcobranza.Rows(i).Item("cuota"))
                cmd.Parameters.AddWithValue("@vencimiento", CStr(detcobranza.Rows(i).Item("vencimiento")))
                cmd.Parameters.AddWithValue("@importe", ValorNumerico(imp))
                cmd.ExecuteNonQuery()

            Next

            myTrans.Commit()
            Return codventas

        Catch ex As Exception
            ' If the rollback itself throws a SqlException while the transaction still has a
            ' connection, only that message is shown. Otherwise execution falls through and the
            ' original error is shown. Either way the result is 0, and Finally closes the
            ' connection.
            Try
                myTrans.Rollback("Comprobanteventas")
            Catch ex1 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    MsgBox("Error" & vbCrLf & ex1.Message)
                    Return 0
                End If
            End Try
            MsgBox("Error" & vbCrLf & ex.Message)
            Return 0
        Finally
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns True after committing and False on any failure. Unlike Insertar, the original
    ''' exception is never displayed.
    ''' </summary>
    Public Function Eliminar(ByVal cod_venta As Long, ByVal codigo_sucursal As Long, ByVal detcobranza As DataTable) As Boolean


        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        Dim myTrans As SqlTransaction
        myTrans = cnn.BeginTransaction(IsolationLevel.Serializable, "Comprobanteventas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans


        Try

            ' The table is used only for its row count. Instalments are deleted only when it has
            ' rows, and they go before the VENTAS row they belong to.
            If detcobranza.Rows.Count > 0 Then

                sql = ""
                sql = "DELETE FROM FACTURACOBRAR " & _
                "WHERE CODVENTA = " & cod_venta & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

            End If


            sql = ""
            sql = "DELETE FROM ventas " & _
            "WHERE codventa = " & cod_venta & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            myTrans.Commit()

            Return True

        Catch ex As Exception
            Try
                myTrans.Rollback("Comprobanteventas")
            Catch ex1 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    MsgBox("Error" & vbCrLf & ex1.Message)
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True after committing and False on failure, with the same rollback and message
    ''' handling as Insertar.
    ''' </summary>
    Public Function Modificar(ByVal cod_venta As Long, ByVal codigo_moneda As Long, _
                              ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, _
                              ByVal codigo_sucursal As Integer, ByVal codigo_cliente As Long, _
                              ByVal CodVendedor As Integer, ByVal codigo_comprobante As Integer, _
                              ByVal numero_venta As String, ByVal fecha_venta As Date, _
                              ByVal cotizacion1 As String, ByVal cotizacion2 As String, _
                              ByVal total_exenta As String, ByVal total_gravada As String, _
                              ByVal total_iva As String, ByVal total_descuento As String, _
                              ByVal estado As String, ByVal detcobranza As DataTable) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        Dim myTrans As SqlTransaction
        myTrans = cnn.BeginTransaction(IsolationLevel.Serializable, "Comprobanteventas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Dim i As Integer
        Dim imp As String

        Try
        b = Now
        ' This timestamp, converted with the current culture, stamps FECGRA on the header and on
        ' every rebuilt instalment.
        strFecha = b

        sql = ""
        ' fecha_venta is a Date concatenated into a quoted literal, so its text form follows the
        ' current culture. The other dates in this class go in as parameters or strings.
        sql = "UPDATE VENTAS SET CODMONEDA = " & codigo_moneda & ", CODUSUARIO = " & codigo_usuario & "" & _
            ", CODSUCURSAL = " & codigo_sucursal & ", CODCLIENTE = " & codigo_cliente & "" & _
            ", CODVENDEDOR = " & CodVendedor & ", CODCOMPROBANTE = " & codigo_comprobante & "" & _
            ", NUMVENTA = @numventa, FECHAVENTA = '" & fecha_venta & "'" & _
            ", COTIZACION1 = @cotizacion1, COTIZACION2 = @cotizacion2" & _
            ", ESTADO = @estado, TOTALEXENTA = @totalexenta" & _
            ", TOTALGRAVADA = @totalgravada, TOTALIVA = @totaliva" & _
            ", TOTALDESCUENTO = @totaldescuento, FECGRA = '" & strFecha & "'" & _
            " WHERE CODVENTA = " & cod_venta & " "
        cmd.CommandText = sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@numventa", numero_venta)
        ' The exchange rates are sent as strings after the call to Funcion.Cadenas.Reemplazar, not
        ' through ValorNumerico like the totals.
        cmd.Parameters.AddWithValue("@cotizacion1", Funcion.Cadenas.Reemplazar(cotizacion1, ",", "."))
        cmd.Parameters.AddWithValue("@cotizacion2", Funcion.Cadenas.Reemplazar(cotizacion2, ",", "."))
        ' estado must be a plain numeric string. "1" is stored as 1, and the same raw string
        ' decides the branch below.
        cmd.Parameters.AddWithValue("@estado", ValorNumerico(estado))
        cmd.Parameters.AddWithValue("@totalexenta", ValorNumerico(total_exenta))
        cmd.Parameters.AddWithValue("@totalgravada", ValorNumerico(total_gravada))
        cmd.Parameters.AddWithValue("@totaliva", ValorNumerico(total_iva))
        cmd.Parameters.AddWithValue("@totaldescuento", ValorNumerico(total_descuento))
        cmd.ExecuteNonQuery()

        ' When estado is exactly "1", the existing instalments are left untouched. Any other value
        ' deletes all of the sale's instalments and recreates them from detcobranza, with each
        ' balance reset to its amount.
        If estado <> "1" Then

            sql = ""
            sql = "DELETE FROM FACTURACOBRAR " & _
            "WHERE CODVENTA = " & cod_venta & ""
            cmd.CommandText = sql
            ' The DELETE takes no parameters, so clearing drops the header's parameters before it
            ' runs.
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()


            For i = 0 To detcobranza.Rows.Count - 1

                ' Same conversion as in Insertar: "1.000,75" becomes "1000.75" before
                ' ValorNumerico.
                imp = detcobranza.Rows(i).Item("importe")
                imp = imp.Replace(".", "")
                imp = imp.Replace(",", ".")

                sql = ""
                sql = "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA) " & _
                    "VALUES (" & cod_venta & ", @cuota, " & codigo_usuario & ", " & codigo_empresa & ", " & _
                     "@vencimiento, @importe, @importe, '" & strFecha & "')"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cuota", detcobranza.Rows(i).Item("cuota"))
                cmd.Parameters.AddWithValue("@vencimiento", CStr(detcobranza.Rows(i).Item("vencimiento")))
                cmd.Parameters.AddWithValue("@importe", ValorNumerico(imp))
                cmd.ExecuteNonQuery()

            Next

        End If

        myTrans.Commit()

        Return True

        Catch ex As Exception
            Try
                myTrans.Rollback("Comprobanteventas")
            Catch ex1 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    MsgBox("Error" & vbCrLf & ex1.Message)
                    Return False
                End If
            End Try
            MsgBox("Error" & vbCrLf & ex.Message)
            Return False
        Finally
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns one table holding each distinct CODVENTA of the company that has at least one
    ''' instalment. The inner join drops sales without instalments. If Fill throws, Finally still
    ''' closes the connection and the exception reaches the caller.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet


        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter

        sql = ""
        sql = "SELECT DISTINCT FC.CODVENTA " & _
        "FROM FACTURACOBRAR FC INNER JOIN VENTAS V " & _
        "ON FC.CODVENTA = V.CODVENTA " & _
        "WHERE (V.CODEMPRESA = " & codigo_empresa & ")"

        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Returns at most one sale of the given company, joined to its client, currency, branch,
    ''' voucher type and seller. Because the joins are implicit inner joins, a sale missing any
    ''' related row yields an empty table.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet

        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter

        sql = ""
        ' Style 103 formats FECHAVENTA as dd/mm/yyyy text. Client names come back as "apellido,
        ' nombre" with trailing blanks trimmed.
        sql = "select v.codventa, v.codcliente, v.codmoneda, v.codcomprobante, v.codsucursal, " & _
               "convert(varchar(10),v.fechaventa,103)as FECHAVENTA, " & _
               "v.totalexenta, v.totalgravada, v.totaliva, v.totaldescuento, " & _
               "v.cotizacion1, v.cotizacion2, v.numventa, v.fecgra, v.codvendedor, rtrim(vd.numvendedor) as numvendedor, " & _
               "rtrim(vd.desvendedor) as desvendedor, rtrim(c.numcliente) as numcliente, " & _
               "(rtrim(c.apellido)+', ' + rtrim(c.nombre)) as nombrecliente, rtrim(m.nummoneda) as nummoneda, " & _
               "rtrim(m.desmoneda) as desmoneda, rtrim(s.numsucursal) as numsucursal, " & _
               "rtrim(s.dessucursal) as dessucursal, rtrim(tc.numtipocompro) as numtipocompro, " & _
               "rtrim(tc.descomprobante) as descomprobante, V.ESTADO " & _
               "from ventas v, clientes c, moneda m, sucursal s, tipocomprobante tc, vendedor vd " & _
               "where(v.codventa = " & codigo_de_busqueda & " And v.codempresa = " & codigo_empresa & "" & _
                               " And v.CODCLIENTE = c.CODCLIENTE) and v.codmoneda = m.codmoneda and v.codcomprobante = tc.codcomprobante and v.codsucursal = s.codsucursal and v.codvendedor = vd.codvendedor "

        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet

        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Missing option values come back as 0 through isnull. A company with no VENTASCONFIG row
    ''' yields a reader with no rows rather than Nothing.
    ''' </summary>
    Public Function BuscarConfiguracion(ByVal Codigo_Empresa As Long) As SqlDataReader

        ser = New BD.ABD

        cnn = ser.Abrir
        sql = ""
        sql = "SELECT V.CODCONFIG, V.CODEMPRESA, isnull(V.VENCIMIENTOFACTURA, 0) as VENCIMIENTOFACTURA, " & _
        " isnull(V.PORCIENTODESCUENTO, 0) as PORCIENTODESCUENTO, " & _
        " isnull(V.CONTROLLIMITE, 0) as CONTROLLIMITE, " & _
        " isnull(V.MODIFICAPRECIO, 0) as MODIFICAPRECIO, " & _
        " isnull(V.STOCKNEGATIVO, 0) as STOCKNEGATIVO " & _
        " FROM VENTASCONFIG V WHERE V.CODEMPRESA = " & Codigo_Empresa & ""

        Try
            cmd = New SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr

        Catch ex As Exception
            ' On failure the connection is closed here because no reader exists to close it, and
            ' the caller receives Nothing.
            MsgBox(ex.ToString)
            cnn.Close()
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Column and table names are concatenated straight into the SQL text. Each trimmed column is
    ''' aliased back to its own name, so campo_Num "NUMMONEDA" becomes "rtrim(NUMMONEDA) as
    ''' NUMMONEDA". Only rows with ORDEN = 1 for the company are returned.
    ''' </summary>
    Public Function OrdenPrioridad(ByVal campo_Cod As String, ByVal campo_Num As String, ByVal campo_Des As String, ByVal nombre_tabla As String, ByVal valor_empresa As Long) As DataSet

        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter

        sql = ""
        sql = "SELECT  " & campo_Cod & " , rtrim(" & campo_Num & ") as " & campo_Num & "" & _
        " , rtrim(" & campo_Des & ") as  " & campo_Des & "" & _
        "  FROM " & nombre_tabla & _
        "  WHERE CODEMPRESA = " & valor_empresa & _
        "  AND ORDEN = 1"

        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns True only when the summed balances equal the summed amounts, the state that Insertar
    ''' and Modificar leave. For example, two instalments of 500 with one balance at 200 give 700
    ''' against 1000, so the result is False.
    ''' </summary>
    Public Function ComparaSaldo(ByVal codventa As Long, ByVal factotal As Decimal, ByVal codempresa As Long) As Boolean

        Dim sumaSaldo, sumaImporte As Decimal

        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "SELECT SUM(SALDOCUOTA)AS SUMASALDO, " & _
            "SUM(IMPORTECUOTA)AS SUMAIMPORTE " & _
            "FROM FACTURACOBRAR WHERE CODEMPRESA = " & codempresa & " " & _
            "AND CODVENTA = " & codventa & ""


        dr = Nothing
        Try
            cmd = New SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader
            ' With no matching instalments, SUM returns NULL. Converting DBNull to Decimal then
            ' throws, so the Catch shows the message and the method returns False.
            dr.Read()

            sumaSaldo = dr.Item("SUMASALDO")
            sumaImporte = dr.Item("SUMAIMPORTE")
            If sumaSaldo = sumaImporte Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False

        Finally
            ' Finally closes the reader and then the connection on both the success and the error
            ' path.
            If dr IsNot Nothing Then dr.Close()
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the company's currency with PRIORIDAD = 1 has a nonzero DECIMALES value.
    ''' </summary>
    Public Function DecimalPredeterminada(ByVal Codigo_Empresa As Long) As Boolean

        ser = New BD.ABD

        cnn = ser.Abrir
        sql = ""
        sql = "SELECT DECIMALES AS DECIMALES FROM MONEDA WHERE PRIORIDAD = 1 AND CODEMPRESA = " & Codigo_Empresa & ""

        dr = Nothing
        Try
            cmd = New SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader
            dr.Read()

            ' If no currency matches, reading the item throws. The Catch has no Return, so the
            ' function yields the Boolean default, False, after showing the message.
            If dr.Item("DECIMALES") = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            If dr IsNot Nothing Then dr.Close()
            cnn.Close()
        End Try
    End Function

End Class

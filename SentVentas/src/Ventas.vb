''' <summary>
''' Persists sales in SQL Server through ADO.NET. insertar, eliminar, anular and Modificar each open
''' a connection from ser.Abrir and run every header, detail line, branch stock and installment
''' statement inside one named ReadCommitted transaction, so they commit or roll back as a unit and
''' return the new code, True, 0 or False. The other methods read back what those writes store,
''' either as a filled DataSet with the connection already closed, or as an open SqlDataReader whose
''' connection closes only when the caller closes the reader. Numeric text in the caller's
''' DataTables is expected with '.' grouping and ',' decimals, and is turned into '.'-decimal text
''' before it is sent. The fields sql, cmd, dr, da, ds and cnn are shared by every method and
''' reassigned on each call, so two calls on one instance must not overlap.
''' </summary>
Public Class Ventas
    ''' <summary>
    ''' Statement text of the current step; every method overwrites it, so it only holds the last
    ''' statement built.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Used by the reader-returning methods; the four write methods declare a local cmd of the same
    ''' name that hides this field.
    ''' </summary>
    Dim cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Reader shared between methods: the write methods use it for existence checks, and the
    ''' reader-returning methods hand it to the caller while still keeping it here.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    Dim da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Connection of the latest call; each method replaces it with the result of ser.Abrir, and
    ''' either a Finally block or a CloseConnection reader closes it.
    ''' </summary>
    Dim cnn As SqlClient.SqlConnection
    ''' <summary>
    ''' Connection source; the code relies on Abrir returning an open connection, since no method
    ''' calls Open before starting a transaction or command on it.
    ''' </summary>
    Dim ser As New BD.ABD
    ''' <summary>
    ''' Supplies the next sale code in insertar through MaximoMas1.
    ''' </summary>
    Dim max As New Funcion.Funcion
    Dim sentFuncion As New Funcion.Funcion
    Dim sentFuncion2 As New Funcion.Cadenas
    Dim codA As Long
    Dim costo_promedio As Decimal
    Dim ds As DataSet
    Dim myTrans As SqlClient.SqlTransaction
    ''' <summary>
    ''' FECGRA stamp of the current call; insertar and Modificar set it once before their
    ''' transaction, so the header, new stock rows and installments written in that call all carry
    ''' the same text.
    ''' </summary>
    Dim strFecha As String
    Dim fecha, b As Date

    ''' <summary>
    ''' Creates one sale and returns its code, or 0 after rolling back on any error. The codventas
    ''' argument is replaced by a computed value and NUMventa comes from the DETPC counter, so
    ''' callers must use the returned code. Inside one transaction the steps run in this order:
    ''' header plus counter, one VENTASDETALLE row per detalles row, one stock deduction per
    ''' detalles row, then one FACTURACOBRAR row per detcobranza row.
    ''' </summary>
    Public Function insertar(ByVal codventas As Long, ByVal codigo_moneda As Long, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, ByVal codigo_sucursal As Integer, ByVal codigo_cliente As Long, ByVal codigo_comprobante As Integer, ByVal numero_venta As String, ByVal fecha_venta As Date, ByVal cotizacion1 As String, ByVal cotizacion2 As String, ByVal total_exenta As String, ByVal total_gravada As String, ByVal total_iva As String, ByVal total_descuento As String, ByVal porcendescuento As String, ByVal codvendedor As Integer, ByVal estado As Integer, ByVal tipoventa As String, ByVal detalles As DataTable, ByVal detcobranza As DataTable, ByVal modalidad As String, ByVal codigo_ip As String) As Long
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        ' Local command that hides the cmd field; the transaction is attached to it below.
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        Dim i As Integer
        costo_promedio = 0
        ' Computed from CODventa in ventaS on the same connection before the transaction begins; a
        ' 0 result is mapped to 1, so the code is never 0, which callers read as failure.
        codventas = max.MaximoMas1("CODventa", "ventaS", cnn)
        If codventas = 0 Then codventas = 1
        ' strFecha holds the time as text in the current culture and goes into FECGRA as a quoted
        ' literal, as fecha_venta does, so the server must accept that date format.
        b = Now
        strFecha = b

        ' Named so Rollback can target it by name. Every command below must carry this
        ' transaction, because SqlClient rejects a command whose Transaction is unset on a
        ' connection with a pending local transaction.
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "Comprobanteventas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' One batch reads ULTIMO+1 from the DETPC row for this company, branch, @ip and
            ' voucher type into @NUMERO, inserts the header with it and writes it back to ULTIMO,
            ' so the number and the counter change together. For example, ULTIMO 41 gives NUMventa
            ' 42 and leaves ULTIMO at 42. A NULL ULTIMO gives 1; when no DETPC row matches,
            ' @NUMERO stays NULL and the UPDATE changes nothing.
            sql = "DECLARE @NUMERO numeric(9) set @NUMERO = (SELECT isnull(D.ULTIMO+1,1) AS ULTIMO FROM DETPC D WHERE D.codempresa = " & codigo_empresa & " And D.CODSUCURSAL = " & codigo_sucursal & " AND D.IP = @ip AND D.CODCOMPROBANTE = " & codigo_comprobante & ") INSERT INTO VENTAS(CODVENTA, CODMONEDA, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOMPROBANTE, NUMventa, FECHAventa, PORCENTAJEDESCUENTO, CODVENDEDOR, TIPOVENTA, COTIZACION1, COTIZACION2, MODALIDADPAGO, TOTALEXENTA, TOTALGRAVADA, TOTALIVA, TOTALDESCUENTO, ESTADO, FECGRA)  VALUES (" & codventas & ", " & codigo_moneda & ", " & codigo_usuario & ", " & codigo_empresa & ", " & codigo_sucursal & ", " & codigo_cliente & ", " & codigo_comprobante & ", @numero, '" & fecha_venta & "', @porcendescuento, " & codvendedor & ", @tipoventa, @cotizacion1, @cotizacion2, @modalidad, @totalexenta, @totalgravada, @totaliva, @totaldescuento, " & estado & ", '" & strFecha & "') UPDATE DETPC SET ULTIMO =  @numero WHERE IP = @ip AND CODEMPRESA = " & codigo_empresa & " AND CODSUCURSAL = " & codigo_sucursal & " AND CODCOMPROBANTE = " & codigo_comprobante & ""
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' @ip selects the DETPC counter row, so each codigo_ip keeps its own numbering per
            ' company, branch and voucher type.
            cmd.Parameters.Add(New SqlClient.SqlParameter("@ip", codigo_ip))
            ' Header totals, rates and discount go in as the strings passed, without the
            ' strip-then-swap applied to detail values, so they must already be in a form the
            ' server converts.
            cmd.Parameters.Add(New SqlClient.SqlParameter("@porcendescuento", porcendescuento))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@tipoventa", tipoventa))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@cotizacion1", cotizacion1))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@cotizacion2", cotizacion2))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@modalidad", modalidad))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totalexenta", total_exenta))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totalgravada", total_gravada))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totaliva", total_iva))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totaldescuento", total_descuento))
            cmd.ExecuteNonQuery()
            ' Every numeric column is text with '.' grouping and ',' decimals. Dots are removed
            ' first and then the comma becomes a dot, e.g. '1.234,50' becomes '1234,50' and then
            ' '1234.50'. Swapping first would let the dot removal erase the decimal mark. A value
            ' already written as '12.5' becomes '125', and a DBNull cell fails the String
            ' assignment and rolls back the whole sale.
            For i = 0 To detalles.Rows.Count - 1
                Dim cant As String = detalles.Rows(i).Item("cantidad")
                cant = cant.Replace(".", "")
                cant = cant.Replace(",", ".")
                Dim preciobruto As String = detalles.Rows(i).Item("precioventabruto")
                preciobruto = preciobruto.Replace(".", "")
                preciobruto = preciobruto.Replace(",", ".")
                Dim precioneto As String = detalles.Rows(i).Item("precioventaneto")
                precioneto = precioneto.Replace(".", "")
                precioneto = precioneto.Replace(",", ".")
                Dim precioLista As String = detalles.Rows(i).Item("precioventalista")
                precioLista = precioLista.Replace(".", "")
                precioLista = precioLista.Replace(",", ".")
                Dim costoproductos As String = detalles.Rows(i).Item("costopromedio")
                costoproductos = costoproductos.Replace(".", "")
                costoproductos = costoproductos.Replace(",", ".")
                Dim ultimocosto As String = detalles.Rows(i).Item("ultimocosto")
                ultimocosto = ultimocosto.Replace(".", "")
                ultimocosto = ultimocosto.Replace(",", ".")
                Dim pIva As String = detalles.Rows(i).Item("poriva")
                pIva = pIva.Replace(".", "")
                pIva = pIva.Replace(",", ".")
                Dim pDesc As String = detalles.Rows(i).Item("pordesc")
                pDesc = pDesc.Replace(".", "")
                pDesc = pDesc.Replace(",", ".")
                Dim pcomi As String = detalles.Rows(i).Item("porcencomi")
                pcomi = pcomi.Replace(".", "")
                pcomi = pcomi.Replace(",", ".")
                sql = ""
                ' CODVENTA is the code computed above, so every line belongs to the header just
                ' inserted.
                sql = "INSERT INTO VENTASDETALLE(CODPRODUCTO, CODVENTA, CODMONEDA, CANTIDADVENTA, PRECIOVENTABRUTO, PRECIOVENTANETO, PRECIOVENTALISTA, COSTOPROMEDIO, COSTOULTIMO, IVA, [DESC], PORCENCOMI) VALUES (@codproducto, " & codventas & ", @codmoneda, @cantidad, @preciobruto, @precioneto, @preciolista, @costopromedio, @ultimocosto, @iva, @desc, @porcencomi )"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codmoneda", detalles.Rows(i).Item("codmoneda")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@cantidad", cant))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@preciobruto", preciobruto))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@precioneto", precioneto))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@preciolista", precioLista))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@costopromedio", costoproductos))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@ultimocosto", ultimocosto))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@iva", pIva))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@desc", pDesc))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@porcencomi", pcomi))
                cmd.ExecuteNonQuery()
            Next
            Dim c As Integer
            ' Second pass over the same lines, run after all detail inserts, that deducts each
            ' quantity from the sale's branch stock.
            For i = 0 To detalles.Rows.Count - 1
                sql = ""
                ' Returns the product code when the branch row exists and no row otherwise; the
                ' isnull only matters for a stored NULL code.
                sql = "select isnull(codproducto,0) as existe from productosucursal where codsucursal = " & codigo_sucursal & " and codproducto = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                dr = cmd.ExecuteReader
                Dim existe As Integer = 0
                ' With no matching row, Read returns False and reading the column throws; the
                ' empty Catch turns that into existe = 0. Closing in Finally frees the command and
                ' connection for the statement that follows.
                Try
                    dr.Read()
                    If dr.Item("existe") = 0 Then
                        existe = 0
                    Else
                        existe = 1
                    End If
                Catch
                Finally
                    dr.Close()
                End Try
                ' Converted again from the caller's text, with the same strip-then-swap as the
                ' detail pass.
                Dim cant As String = detalles.Rows(i).Item("cantidad")
                cant = cant.Replace(".", "")
                cant = cant.Replace(",", ".")
                ' A missing branch row is created with the negated quantity: '-' is concatenated
                ' with the @cantidad text in SQL, so cant '3.00' stores '-3.00' converted to the
                ' type of CANTIDAD. An existing row is reduced by the quantity instead, and stock
                ' may go below zero either way.
                If existe = 0 Then
                    Dim negativo As String = "-"
                    sql = ""
                    sql = "INSERT INTO PRODUCTOSUCURSAL(CODPRODUCTO, CODSUCURSAL, CANTIDAD, FECGRA) VALUES (@codproducto, " & codigo_sucursal & ",'" & negativo & "'+ @cantidad, '" & strFecha & "')"
                Else
                    sql = ""
                    sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD - @cantidad WHERE CODSUCURSAL = " & codigo_sucursal & " AND CODPRODUCTO = @codproducto"
                End If
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@cantidad", cant))
                cmd.ExecuteNonQuery()
            Next
            ' One receivable per installment row, keyed by CODVENTA and the cuota value.
            ' IMPORTECUOTA and SALDOCUOTA both get the same importe, so each installment starts
            ' with its full amount outstanding. An empty detcobranza adds none.
            For c = 0 To detcobranza.Rows.Count - 1
                Dim importe As String = detcobranza.Rows(c).Item("importe")
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                sql = ""
                sql = "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA) VALUES (" & codventas & ", @cuota, " & codigo_usuario & ", " & codigo_empresa & ", @vencimiento, @importe, @importe, '" & strFecha & "')"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@cuota", detcobranza.Rows(c).Item("cuota")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@vencimiento", detcobranza.Rows(c).Item("vencimiento")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@importe", importe))
                cmd.ExecuteNonQuery()
            Next
            ' Finally still runs after this Return, so the connection is closed on success too.
            myTrans.Commit()
            Return codventas
        Catch e As Exception
            Try
                myTrans.Rollback("Comprobanteventas")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    MsgBox("Error" & ControlChars.CrLf & ex2.Message)
                    Return 0
                End If
            End Try
            MsgBox("Error" & ControlChars.CrLf & e.Message)
            Return 0
        Finally
            cnn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Removes a sale entirely: adds each detail quantity back to branch stock, then deletes
    ''' installments, detail lines and the header, in that child-first order, all in one
    ''' transaction. Only existing PRODUCTOSUCURSAL rows are increased, so a product with no branch
    ''' row gets nothing back. Returns True on commit and False after rollback, without showing any
    ''' message.
    ''' </summary>
    Public Function eliminar(ByVal cod_venta As Long, ByVal codigo_sucursal As Long, ByVal detalles As DataTable, ByVal detcobranza As DataTable) As Boolean
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        Dim i As Integer
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "Comprobanteventas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            ' Quantities come from the caller's detalles table, not from the stored lines, so they
            ' must match what the sale deducted for the stock to balance.
            For i = 0 To detalles.Rows.Count - 1
                sql = ""
                sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD + @cantidad WHERE CODSUCURSAL = " & codigo_sucursal & " AND CODPRODUCTO = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@cantidad", CStr(detalles.Rows(i).Item("Cantidad")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                cmd.ExecuteNonQuery()
            Next
            ' Cleared so the parameterless deletes below are sent without the last loop's
            ' @cantidad and @codproducto.
            cmd.Parameters.Clear()
            ' Installments are deleted only when the caller passes at least one installment row;
            ' with an empty detcobranza any stored FACTURACOBRAR rows for the sale stay in place.
            If detcobranza.Rows.Count > 0 Then
                sql = ""
                sql = "DELETE FROM FACTURACOBRAR WHERE CODVENTA = " & cod_venta & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If
            sql = ""
            sql = "DELETE FROM ventasdetalle WHERE CODVENTA = " & cod_venta & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            sql = ""
            sql = "DELETE FROM ventas WHERE codventa = " & cod_venta & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch e As Exception
            Try
                myTrans.Rollback("Comprobanteventas")
            Catch ex2 As SqlClient.SqlException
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
    ''' Voids a sale instead of deleting it. Stock and installments are reversed as in eliminar, but
    ''' the header and its detail lines stay, and the header's ESTADO becomes 1. Voided sales are
    ''' still returned by the DsRecorrer queries, which only exclude ESTADO 5.
    ''' </summary>
    Public Function anular(ByVal cod_venta As Long, ByVal codigo_sucursal As Long, ByVal detalles As DataTable, ByVal detcobranza As DataTable) As Boolean
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        Dim i As Integer
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "Comprobanteventas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            For i = 0 To detalles.Rows.Count - 1
                Dim cant As String = detalles.Rows(i).Item("cantidad")
                cant = cant.Replace(".", "")
                cant = cant.Replace(",", ".")
                sql = ""
                sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD + @cantidad WHERE CODSUCURSAL = " & codigo_sucursal & " AND CODPRODUCTO = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@cantidad", cant))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                cmd.ExecuteNonQuery()
            Next
            cmd.Parameters.Clear()

            If detcobranza.Rows.Count > 0 Then
                sql = ""
                sql = "DELETE FROM FACTURACOBRAR WHERE CODVENTA = " & cod_venta & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If
            sql = ""
            ' Modificar only deducts stock and rebuilds installments when the state is '0', so a
            ' sale marked 1 here is not charged again by that path.
            sql = "UPDATE VENTAS SET ESTADO = 1 WHERE CODVENTA = " & cod_venta & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch e As Exception
            Try
                myTrans.Rollback("Comprobanteventas")
            Catch ex2 As SqlClient.SqlException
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
    ''' Rewrites an existing sale inside one transaction. It reads the stored lines, returns their
    ''' quantities to stock, deletes those lines, updates the header and inserts the new lines from
    ''' detalles; only when estado is '0' does it deduct the new quantities and rebuild
    ''' installments. Old stock is always returned but new stock is only deducted for estado '0', so
    ''' saving with another state leaves the goods back in stock. Returns True on commit and False
    ''' after rollback.
    ''' </summary>
    Public Function Modificar(ByVal cod_venta As Long, ByVal codigo_moneda As Long, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, ByVal codigo_sucursal As Integer, ByVal codigo_cliente As Long, ByVal codigo_comprobante As Integer, ByVal numero_venta As String, ByVal fecha_venta As Date, ByVal cotizacion1 As String, ByVal cotizacion2 As String, ByVal total_exenta As String, ByVal total_gravada As String, ByVal total_iva As String, ByVal total_descuento As String, ByVal porcendescuento As String, ByVal codvendedor As Integer, ByVal estado As String, ByVal tipoventa As Long, ByVal detalles As DataTable, ByVal detcobranza As DataTable, ByVal modalidad As String) As Boolean
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        Dim i As Integer
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "Comprobanteventas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        b = Now
        strFecha = b
        Dim codventa As Long
        Dim existe As Integer
        Try
            sql = ""
            ' The stored lines must be copied out first, since the DELETE below removes them and
            ' the reader has to be closed before other commands run on this command.
            sql = "select * from ventasdetalle where codventa = " & cod_venta & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            Dim detanterior As New DataTable("detanterior")
            ' Ahora crear las columnas
            Dim columnLin As New DataColumn("Lin", GetType(Long))
            Dim columnproducto As New DataColumn("CodProducto", GetType(Long))
            Dim columncantidad As New DataColumn("Cantidad", GetType(String))
            ' Agrega las columnas a la tabla
            detanterior.Columns.Add(columnLin)
            detanterior.Columns.Add(columncantidad)
            detanterior.Columns.Add(columnproducto)
            While dr.Read
                ' codventa here is a 1-based line counter, not the sale code: each row is added
                ' first and then filled through index codventa - 1, so the third stored line
                ' becomes row 2 with Lin 3.
                codventa = detanterior.Rows.Count + 1
                Dim row As DataRow = detanterior.NewRow
                ' Setear los valores de la columna de identificador, convirtiendo a un obj
                row("Lin") = codventa
                ' Agregar el Renglón a la Tabla
                detanterior.Rows.Add(row)
                ' Setear los Valores de las Columnas
                detanterior.Rows(codventa - 1)("Codproducto") = dr.Item("Codproducto")
                detanterior.Rows(codventa - 1)("Cantidad") = dr.Item("Cantidadventa")
            End While
            dr.Close()
            ' Old quantities go back to the branch stored on the sale before this edit.
            cmd.CommandText = "select codsucursal from ventas where codventa = @codventa"
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New SqlClient.SqlParameter("@codventa", cod_venta))
            Dim sucursalAnterior As Object = cmd.ExecuteScalar
            For i = 0 To detanterior.Rows.Count - 1
                sql = ""
                sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD + @cantidad WHERE CODSUCURSAL = @sucursal AND CODPRODUCTO = @codproducto"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@sucursal", sucursalAnterior))
                ' This text comes from the stored CANTIDADVENTA held in the String column, and
                ' goes through Reemplazar with ',' and '.' instead of the strip-then-swap used for
                ' caller values.
                cmd.Parameters.Add(New SqlClient.SqlParameter("@cantidad", Funcion.Cadenas.Reemplazar(detanterior.Rows(i).Item("Cantidad"), ",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detanterior.Rows(i).Item("Codproducto")))
                cmd.ExecuteNonQuery()
            Next
            ' Cleared so the parameterless DELETE does not carry the loop's parameters.
            cmd.Parameters.Clear()
            sql = ""
            sql = "DELETE FROM ventasdetalle WHERE codventa = " & cod_venta & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            sql = ""
            ' Branch, client and the other header keys are replaced from the arguments. Unlike
            ' insertar, NUMVENTA is set from numero_venta, DETPC is not touched, and the quotes go
            ' through Reemplazar; tipoventa is a Long written inside quotes.
            sql = "UPDATE VENTAS SET CODMONEDA = " & codigo_moneda & ", CODUSUARIO = " & codigo_usuario & ", CODSUCURSAL = " & codigo_sucursal & ", CODCLIENTE = " & codigo_cliente & ", CODCOMPROBANTE = " & codigo_comprobante & ", NUMVENTA = @numventa, PORCENTAJEDESCUENTO = @porcendescuento, FECHAVENTA = '" & fecha_venta & "', TIPOVENTA = '" & tipoventa & "', COTIZACION1 = @cotizacion1, COTIZACION2 = @cotizacion2, MODALIDADPAGO = @modalidad, ESTADO = @estado, TOTALEXENTA = @totalexenta, TOTALGRAVADA = @totalgravada, TOTALIVA = @totaliva, TOTALDESCUENTO = @totaldescuento, FECGRA = '" & strFecha & "' WHERE CODVENTA = " & cod_venta & ""
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New SqlClient.SqlParameter("@numventa", numero_venta))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@porcendescuento", porcendescuento))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@cotizacion1", Funcion.Cadenas.Reemplazar(cotizacion1, ",", ".")))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@cotizacion2", Funcion.Cadenas.Reemplazar(cotizacion2, ",", ".")))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@modalidad", modalidad))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@estado", estado))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totalexenta", total_exenta))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totalgravada", total_gravada))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totaliva", total_iva))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@totaldescuento", total_descuento))
            cmd.ExecuteNonQuery()
            For i = 0 To detalles.Rows.Count - 1
                sql = ""
                ' New lines reuse cod_venta, so the sale keeps its code across edits.
                sql = "INSERT INTO VENTASDETALLE(CODPRODUCTO, CODVENTA, CODMONEDA, CANTIDADVENTA, PRECIOVENTABRUTO, PRECIOVENTANETO, PRECIOVENTALISTA, COSTOPROMEDIO, COSTOULTIMO, IVA, [DESC], PORCENCOMI) VALUES (@codproducto, " & cod_venta & ", @codmoneda, @cantidad, @preciobruto, @precioneto, @preciolista, @costopromedio, @ultimocosto, @iva, @desc, @porcencomi)"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@codmoneda", detalles.Rows(i).Item("codmoneda")))
                ' These values use the same strip-then-swap as insertar and anular.
                cmd.Parameters.Add(New SqlClient.SqlParameter("@cantidad", CStr(detalles.Rows(i).Item("Cantidad")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@preciobruto", CStr(detalles.Rows(i).Item("Precioventabruto")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@precioneto", CStr(detalles.Rows(i).Item("Precioventaneto")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@preciolista", CStr(detalles.Rows(i).Item("Precioventalista")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@costopromedio", CStr(detalles.Rows(i).Item("costopromedio")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@ultimocosto", CStr(detalles.Rows(i).Item("ultimocosto")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@iva", CStr(detalles.Rows(i).Item("poriva")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@desc", CStr(detalles.Rows(i).Item("pordesc")).Replace(".", "").Replace(",", ".")))
                cmd.Parameters.Add(New SqlClient.SqlParameter("@porcencomi", CStr(detalles.Rows(i).Item("porcencomi")).Replace(".", "").Replace(",", ".")))
                cmd.ExecuteNonQuery()
            Next
            ' Same existence check and deduction as insertar, applied to the branch now given in
            ' codigo_sucursal.
            If estado = "0" Then
                'por producto en detalle
                For i = 0 To detalles.Rows.Count - 1
                    sql = ""
                    sql = "select isnull(codproducto,0) as existe from productosucursal where codsucursal = " & codigo_sucursal & " and codproducto = @codproducto"
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                    dr = cmd.ExecuteReader
                    existe = 0
                    Try
                        dr.Read()
                        If dr.Item("existe") = 0 Then
                            existe = 0
                        Else
                            existe = 1
                        End If
                    Catch
                    Finally
                        dr.Close()
                    End Try
                    If existe = 0 Then
                        Dim negativo As String = "-"
                        sql = ""
                        sql = "INSERT INTO PRODUCTOSUCURSAL(CODPRODUCTO, CODSUCURSAL, CANTIDAD, FECGRA) VALUES (@codproducto, " & codigo_sucursal & ",'" & negativo & "'+ @cantidad, '" & strFecha & "')"
                    Else
                        sql = ""
                        sql = "UPDATE PRODUCTOSUCURSAL SET CANTIDAD = CANTIDAD - @cantidad WHERE CODSUCURSAL = " & codigo_sucursal & " AND CODPRODUCTO = @codproducto"
                    End If
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@codproducto", detalles.Rows(i).Item("Codproducto")))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@cantidad", CStr(detalles.Rows(i).Item("Cantidad")).Replace(".", "").Replace(",", ".")))
                    cmd.ExecuteNonQuery()
                Next
            End If
            cmd.Parameters.Clear()
            sql = ""
            ' Installments are always removed here, whatever estado is and however many rows
            ' detcobranza has.
            sql = "DELETE FROM FACTURACOBRAR WHERE CODVENTA = " & cod_venta & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            ' Rebuilt from detcobranza with the new FECGRA stamp; a sale saved with any state
            ' other than '0' ends up with no installments.
            If estado = "0" Then
                For i = 0 To detcobranza.Rows.Count - 1
                    Dim importe As String = detcobranza.Rows(i).Item("importe")
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")
                    sql = ""
                    sql = "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA) VALUES (" & cod_venta & ", @cuota, " & codigo_usuario & ", " & codigo_empresa & ", @vencimiento, @importe, @importe, '" & strFecha & "')"
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@cuota", detcobranza.Rows(i).Item("cuota")))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@vencimiento", detcobranza.Rows(i).Item("vencimiento")))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@importe", importe))
                    cmd.ExecuteNonQuery()
                Next
            End If
            myTrans.Commit()
            Return True
        Catch e As Exception
            Try
                myTrans.Rollback("Comprobanteventas")
            Catch ex2 As SqlClient.SqlException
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
    ''' Codes of every sale of the company except ESTADO 5, in ds.Tables(0). There is no ORDER BY,
    ''' so rows come in whatever order the server returns. The connection is closed in Finally, and
    ''' a Fill error propagates to the caller.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir

        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "select codventa from ventas V where V.codempresa = " & codigo_empresa & " and V.ESTADO <> 5 "
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        ' Inner joins: the sale is returned only if its client, currency, voucher type, branch and
        ' vendor rows all exist, otherwise the table is empty. Text columns are right-trimmed, and
        ' nombrecliente is built as 'apellido, nombre'.
        sql = "select v.codventa, v.CODCLIENTE, v.codmoneda, v.codcomprobante, v.codsucursal, v.fechaventa, v.totalexenta, v.totalgravada, v.totaliva, v.totaldescuento, v.cotizacion1, v.cotizacion2, v.numventa, v.fecgra, v.tipoventa, v.modalidadpago, V.CODVENDEDOR, rtrim(vd.numvendedor) as numvendedor, rtrim(vd.desvendedor) as desvendedor, rtrim(c.numcliente) as numcliente, (rtrim(c.apellido)+', ' + rtrim(c.nombre)) as nombrecliente, rtrim(m.nummoneda) as nummoneda, rtrim(m.desmoneda) as desmoneda, rtrim(s.numsucursal) as numsucursal, rtrim(s.dessucursal) as dessucursal, rtrim(tc.numtipocompro) as numtipocompro, rtrim(tc.descomprobante) as descomprobante, V.PORCENTAJEDESCUENTO, V.ESTADO from ventas v, clientes c, moneda m, sucursal s, tipocomprobante tc, vendedor vd where(v.codventa = " & codigo_de_busqueda & " And v.codempresa = " & codigo_empresa & " And v.CODCLIENTE = c.CODCLIENTE) and v.codmoneda = m.codmoneda and v.codcomprobante = tc.codcomprobante and v.codsucursal = s.codsucursal and v.codvendedor = vd.codvendedor and V.ESTADO <> 5"
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Opens a fresh connection source and leaves the reader open for the caller, who must close it
    ''' to release the connection. A later call on this instance replaces the cnn and dr fields
    ''' without affecting this reader.
    ''' </summary>
    Public Function drDetalle(ByVal codigo_venta As Long) As SqlClient.SqlDataReader
        ser = New BD.ABD
        cnn = ser.Abrir()
        sql = ""
        ' Lines whose product is missing from PRODUCTOS are left out by the join. The reader is
        ' opened with CommandBehavior.CloseConnection, so closing it also closes cnn.
        sql = "select v.codventa, v.codproducto, v.cantidadventa, isnull(v.costopromedio,0) as costopromedio, v.precioventabruto, v.precioventaneto, v.precioventalista, v.costoultimo, v.iva, v.[desc], v.porcencomi, rtrim(p.codigobarra) as codigobarra, isnull(rtrim(p.desproducto),'') as desproducto, p.codmoneda, p.codiva from ventasdetalle v, productos p where v.codventa = " & codigo_venta & " and v.codproducto = p.codproducto"
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally
        End Try
    End Function
    ''' <summary>
    ''' One product of the company, with the number and description of each related code looked up
    ''' by a scalar subquery filtered to the same company; missing lookups come back as '' or 0
    ''' rather than NULL. PRECIOVENTA is the PRECIO row for this branch, client type and currency
    ''' whose priority has ORDEN = 1, or 0 when none exists. If several rows match, the scalar
    ''' subquery raises an error.
    ''' </summary>
    Public Function Productos_Datos(ByVal codigo_de_producto As Long, ByVal codigo_empresa As Long, ByVal codigo_sucursal As Long, ByVal codigo_tipocli As Long, ByVal codigo_moneda As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        ' The arguments are set into T-SQL variables once, so the many subqueries can refer to
        ' them instead of repeating the concatenated values.
        sql = "DECLARE @empre numeric(9), @sucu numeric(9), @tipocli numeric(9), @monedaventa numeric(9) set @empre = " & codigo_empresa & " set @sucu = " & codigo_sucursal & " set @tipocli = " & codigo_tipocli & " set @monedaventa = " & codigo_moneda & " SELECT P.CODPRODUCTO, RTRIM(P.DESPRODUCTO) AS DESPRODUCTO, P.CODFAMILIA, P.CODLINEA, P.CODRUBRO, P.CODIVA, P.CODMEDIDA, P.CODMONEDA, P.CODESTADOPRODUCTO, isnull(P.CUENTAMERCADERIA,0)AS CODCUENTAMERCADERIA , isnull(P.CUENTAVENTA,0) AS CODCUENTAVENTA, isnull(P.CUENTACOSTO,0) as CODCUENTACOSTO, RTRIM(P.CODIGOBARRA) AS CODIGOBARRA, P.COSTOANTERIOR, isnull(P.STOCKMINIMO,0) as STOCKMINIMO, isnull(P.STOCKMAXIMO,0) AS STOCKMAXIMO , P.FECHAINGRESO, ISNULL(RTRIM(P.CODIGOORIGINAL),'') AS CODIGOORIGINAL, isnull(P.PORCENCOMI,0) AS PORCENCOMI,P.ULTIMOCOSTO, isnull(rtrim(cast((SELECT RTRIM(F.NUMFAMILIA) AS NUMFAMILIA FROM FAMILIA F WHERE P.CODFAMILIA = F.CODFAMILIA AND F.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMFAMILIA, isnull(rtrim(cast((SELECT RTRIM(F.DESFAMILIA) AS DESFAMILIA FROM FAMILIA F WHERE P.CODFAMILIA = F.CODFAMILIA AND F.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESFAMILIA, isnull(rtrim(cast((SELECT RTRIM(L.NUMLINEA) AS NUMLINEA FROM LINEA L WHERE P.CODLINEA = L.CODLINEA AND L.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMLINEA, isnull(rtrim(cast((SELECT RTRIM(L.DESLINEA) AS DESLINEA FROM LINEA L WHERE P.CODLINEA = L.CODLINEA AND L.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESLINEA, isnull(rtrim(cast((SELECT RTRIM(R.NUMRUBRO) AS NUMRUBRO FROM RUBRO R WHERE P.CODRUBRO = R.CODRUBRO AND R.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMRUBRO, isnull(rtrim(cast((SELECT RTRIM(R.DESRUBRO) AS DESRUBRO FROM RUBRO R WHERE P.CODRUBRO = R.CODRUBRO AND R.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESRUBRO, isnull(rtrim(cast((SELECT RTRIM(I.NUMIVA) AS NUMIVA FROM IVA I WHERE P.CODIVA = I.CODIVA AND I.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMIVA, isnull(rtrim(cast((SELECT RTRIM(I.DESIVA) AS DESIVA FROM IVA I WHERE P.CODIVA = I.CODIVA AND I.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESIVA, isnull((SELECT ISNULL(I.PORCENTAJEIVA,0) AS PORCENTAJEIVA FROM IVA I WHERE P.CODIVA = I.CODIVA AND I.CODEMPRESA = @EMPRE),0) AS PORCENTAJEIVA, isnull((SELECT ISNULL(I.COHEFICIENTE,0) AS COHEFICIENTEIVA FROM IVA I WHERE P.CODIVA = I.CODIVA AND I.CODEMPRESA = @EMPRE),0) AS COHEFICIENTEIVA, isnull(rtrim(cast((SELECT RTRIM(M.NUMMONEDA) AS NUMMONEDA FROM MONEDA M WHERE P.CODMONEDA = M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMMONEDA, isnull(rtrim(cast((SELECT RTRIM(M.DESMONEDA) AS DESMONEDA FROM MONEDA M WHERE P.CODMONEDA = M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESMONEDA, isnull(rtrim(cast((SELECT RTRIM(U.NUMMEDIDA) AS NUMMEDIDA FROM UNIDADMEDIDA U WHERE P.CODMEDIDA = U.CODMEDIDA AND U.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMMEDIDA, isnull(rtrim(cast((SELECT RTRIM(U.DESMEDIDA) AS DESMEDIDA FROM UNIDADMEDIDA U WHERE P.CODMEDIDA = U.CODMEDIDA AND U.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESMEDIDA, isnull(rtrim(cast((SELECT RTRIM(E.NUMESTADOPRODUCTO) AS NUMESTADPRODUCTO FROM ESTADOPRODUCTO E WHERE P.CODESTADOPRODUCTO = E.CODESTADOPRODUCTO AND E.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMESTADOPRODUCTO, isnull(rtrim(cast((SELECT RTRIM(E.DESESTADOPRODUCTO) AS DESESTADPRODUCTO FROM ESTADOPRODUCTO E WHERE P.CODESTADOPRODUCTO = E.CODESTADOPRODUCTO AND E.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESESTADOPRODUCTO, isnull(rtrim(cast((SELECT RTRIM(D.NUMDESCUENTO) AS NUMDESCUENTO FROM DESCUENTOPRODUCTO D WHERE P.CODDESCUENTO = D.CODDESCUENTO AND D.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMDESCUENTO, isnull((SELECT ISNULL(D.PORCENTAJEDESCUENTO,0) AS PORCENTAJEDESCUENTO FROM DESCUENTOPRODUCTO D WHERE P.CODDESCUENTO = D.CODDESCUENTO AND D.CODEMPRESA = @EMPRE),0) AS PORCENTAJEDESCUENTO, isnull(rtrim(cast((SELECT RTRIM(PLA.NUMPLANCUENTA) AS CUENTA1 FROM PLANCUENTAS PLA WHERE P.CUENTAMERCADERIA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS NUMCTAMER, isnull(rtrim(cast((SELECT RTRIM(PLA.DESPLANCUENTA) AS DESCUENTA1 FROM PLANCUENTAS PLA WHERE P.CUENTAMERCADERIA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS DESCTAMER, isnull(rtrim(cast((SELECT RTRIM(PLA.NUMPLANCUENTA) AS CUENTA2 FROM PLANCUENTAS PLA WHERE P.CUENTAVENTA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS NUMCTAVTA, isnull(rtrim(cast((SELECT RTRIM(PLA.DESPLANCUENTA) AS DESCUENTA2 FROM PLANCUENTAS PLA WHERE P.CUENTAVENTA = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS DESCTAVTA, isnull(rtrim(cast((SELECT RTRIM(PLA.NUMPLANCUENTA) AS CUENTA3 FROM PLANCUENTAS PLA WHERE P.CUENTACOSTO = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS NUMCTACOSTO, isnull(rtrim(cast((SELECT RTRIM(PLA.DESPLANCUENTA) AS DESCUENTA3 FROM PLANCUENTAS PLA WHERE P.CUENTACOSTO = PLA.CODPLANCUENTA AND PLA.CODEMPRESA = @EMPRE) as varchar(40))),'') AS DESCTACOSTO, isnull((SELECT ISNULL(PR.PRECIOVENTA,0) AS PRECIOVENTA FROM PRECIO PR, PRECIOPRIORIDAD PP WHERE P.CODPRODUCTO = PR.CODPRODUCTO AND PR.CODEMPRESA = @EMPRE AND PR.CODSUCURSAL = @SUCU AND PR.CODTIPOCLIENTE = @tipocli AND PR.CODMONEDA = @monedaventa AND PR.CODPRIORIDAD = PP.CODPRIORIDAD AND PP.ORDEN = 1),0) AS PRECIOVENTA FROM PRODUCTOS AS P WHERE P.CODPRODUCTO = " & codigo_de_producto & " AND P.CODEMPRESA = " & codigo_empresa & ""
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Reader over the company's VENTASCONFIG row, with each option column defaulting to 0 when
    ''' NULL. On failure the error is shown, the connection is closed and Nothing is returned, so
    ''' callers must check for Nothing before reading.
    ''' </summary>
    Public Function BuscarConfiguracion(ByVal Codigo_Empresa As Long) As SqlClient.SqlDataReader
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
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Catch ex As Exception
            MsgBox(ex.ToString)
            cnn.Close()
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Installments of a sale, aliased cuota, importe and vencimiento, the same column names
    ''' insertar and Modificar read from detcobranza, so the rows can be loaded back into that table
    ''' for an edit.
    ''' </summary>
    Public Function drfaccob(ByVal codigo_venta As Long) As SqlClient.SqlDataReader
        ser = New BD.ABD
        cnn = ser.Abrir()
        sql = ""
        sql = "select f.codventa, f.codnumerocuota as cuota, f.importecuota as importe, f.fechavcto as vencimiento from facturacobrar f where f.codventa = " & codigo_venta & " "
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Current stock of a product in a branch. There is no row when PRODUCTOSUCURSAL has none, the
    ''' case insertar handles by creating a negative row. On failure the error is shown and Nothing
    ''' is returned.
    ''' </summary>
    Public Function Producto_Sucursal(ByVal codigo_de_producto As Long, ByVal codigo_sucursal As Long) As SqlClient.SqlDataReader
        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "SELECT PS.CANTIDAD FROM PRODUCTOSUCURSAL PS WHERE PS.CODPRODUCTO = " & codigo_de_producto & " AND PS.CODSUCURSAL = " & codigo_sucursal & " "
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Catch ex As Exception
            MsgBox(ex.ToString)
            cnn.Close()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Every PRECIO row of the product in the company and branch, across client types, priorities
    ''' and currencies. A failing Fill is swallowed by the empty Catch and the function then returns
    ''' Nothing, so callers must check for it.
    ''' </summary>
    Public Function Producto_Precio(ByVal codigo_de_producto As Long, ByVal codigo_empresa As Long, ByVal codigo_sucursal As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "DECLARE @empre numeric(9), @sucu numeric(9) set @empre = " & codigo_empresa & " set @sucu = " & codigo_sucursal & " SELECT PR.CODPRODUCTO, PR.CODTIPOCLIENTE, PR.CODPRIORIDAD, PR.CODMONEDA, ISNULL(PR.PRECIOVENTA,0) AS PRECIOVENTA FROM PRECIO PR WHERE PR.CODPRODUCTO = " & codigo_de_producto & " AND PR.CODEMPRESA = @EMPRE AND PR.CODSUCURSAL = @SUCU"
        Try
            da = New SqlClient.SqlDataAdapter(sql, cnn)
            ds = New DataSet
            da.Fill(ds)
            cnn.Close()
            Return ds
        Catch
        Finally
            cnn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds the SELECT from the caller's column and table names, so the table must have
    ''' CODEMPRESA and ORDEN columns, and returns only rows with ORDEN = 1. The number and
    ''' description columns are right-trimmed and aliased back to their own names, so the DataSet
    ''' keeps the caller's column names.
    ''' </summary>
    Public Function OrdenPrioridad(ByVal campo_Cod As String, ByVal campo_Num As String, _
                                 ByVal campo_Des As String, _
                                 ByVal nombre_tabla As String, _
                                 ByVal valor_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "SELECT  " & campo_Cod & " , rtrim(" & campo_Num & ") as " & campo_Num & " , rtrim(" & campo_Des & ") as  " & campo_Des & "  FROM " & nombre_tabla & "  WHERE CODEMPRESA = " & valor_empresa & "  AND ORDEN = 1"
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

End Class

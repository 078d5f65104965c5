''' <summary>
''' Saves, edits and deletes a purchase invoice together with its installment rows, its payment
''' order and its VAT breakdown, and reads these back for display. insertar, Modificar and eliminar
''' each take a connection from ser.Abrir and open one transaction named "ComprobanteCompras" on a
''' single command. They run their statements in a fixed order so that the COMPRAS row and its
''' FACTURAPAGAR, ORDENPAGO and MAGICIVA rows change together. The VAT rows are written by the
''' private InsertardetalleMIVA on that same command, and its result decides between commit and
''' rollback. The sql, cnn, cmd, dr, da and ds fields are shared by every method and overwritten on
''' each call, so one instance must not serve two calls at the same time.
''' </summary>
Public Class FacturaAPagar

    ''' <summary>
    ''' Holds the statement text currently being built. Each method rebuilds it, and
    ''' InsertardetalleMIVA also overwrites it while insertar or Modificar is running.
    ''' </summary>
    Dim sql As String
    Dim cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Shared reader. drfaccob hands it to the caller still open, while ComparaSaldo and
    ''' DecimalPredeterminada close it in their Finally blocks.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    Dim da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Replaced by every public method with the connection from ser.Abrir. Every method closes it
    ''' in Finally except drfaccob, which leaves it open under its returned reader.
    ''' </summary>
    Dim cnn As SqlClient.SqlConnection

    ''' <summary>
    ''' Connection source for all methods. drfaccob, ComparaSaldo and DecimalPredeterminada replace
    ''' it with a fresh instance before using it.
    ''' </summary>
    Dim ser As New BD.ABD
    ''' <summary>
    ''' Used only by insertar, to obtain the CODCOMPRA for a new purchase.
    ''' </summary>
    Dim max As New Funcion.Funcion

    Dim sentFuncion As New Funcion.Funcion
    Dim sentFuncion2 As New Funcion.Cadenas

    Dim codA As Long
    Dim costo_promedio As Decimal

    Dim ds As DataSet

    Dim myTrans As SqlClient.SqlTransaction

    Dim fecha, b As Date

    ''' <summary>
    ''' Returns the CODCOMPRA assigned to the new purchase, or 0 when an exception reaches the outer
    ''' Catch. The codcompras argument is overwritten before use, so the caller's value has no
    ''' effect. Amounts and exchange rates arrive as strings and are bound as string parameters, so
    ''' the database must convert them to its column types. Four steps run inside one transaction:
    ''' the header insert, the installments (only when ModalidadPago is 1), the payment order, and
    ''' the VAT rows.
    ''' </summary>
    Public Function insertar(ByVal codcentrocosto As Long, ByVal codcompras As Long, ByVal codigo_moneda As Long, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, ByVal codigo_sucursal As Integer, ByVal codigo_proveedor As Long, ByVal codigo_comprobante As Integer, ByVal numero_compra As String, ByVal fecha_compra As Date, ByVal cotizacion1 As String, ByVal cotizacion2 As String, ByVal total_exenta As String, ByVal total_gravada As String, ByVal total_iva As String, ByVal total_compra As String, ByVal total_descuento As String, ByVal numresponsable As String, ByVal Estado As String, ByVal detpaganza As DataTable, ByVal tipoGasto As Long, ByVal ModalidadPago As String, ByVal detalle_tabla_iva As DataTable, ByVal DescripcionTipoGasto As String) As Long

        cnn = New SqlClient.SqlConnection()
        ' The new SqlConnection is discarded at once. The connection actually used is the one from
        ' ser.Abrir, and it must already be open because BeginTransaction is called on it without
        ' an Open.
        cnn = ser.Abrir

        Dim cmd As SqlClient.SqlCommand

        cmd = cnn.CreateCommand

        ' This read runs before the transaction begins, on the plain connection.
        codcompras = max.MaximoMas1("CODCOMPRA", "COMPRAS", cnn)
        costo_promedio = 0

        ' Guards the case where the helper returns 0, for example on an empty COMPRAS table, so
        ' the first purchase gets code 1.
        If codcompras = 0 Then
            codcompras = 1
        End If

        ' The name given here is passed again to every Rollback call, which rolls back the whole
        ' transaction.
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ComprobanteCompras")
        cmd.Connection = cnn
        ' All later statements, including those run inside InsertardetalleMIVA, reuse this one
        ' command. They therefore all belong to this transaction.
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' Numeric codes are concatenated into the text as they are. fecha_compra becomes a
            ' quoted literal produced by VB's Date-to-String conversion under the current culture,
            ' so the server must be able to parse that format. RES_CODEMPRESA receives the same
            ' codigo_empresa as CODEMPRESA, and FECGRA takes the server clock.
            sql = "INSERT INTO COMPRAS" _
         & "(CODCOMPRA, " _
         & "CODMONEDA, " _
         & "CODUSUARIO, " _
         & "CODEMPRESA, " _
         & "CODSUCURSAL, " _
         & "CODPROVEEDOR, " _
         & "CODCOMPROBANTE, " _
         & "NUMCOMPRA, " _
         & "FECHACOMPRA, " _
         & "NUMRESPONSABLE, " _
         & "RES_CODEMPRESA, " _
         & "COTIZACION1, " _
         & "COTIZACION2, " _
         & "TOTALEXENTA, " _
         & "TOTALGRAVADA, " _
         & "TOTALIVA, " _
         & "TOTALCOMPRA," _
         & "TOTALDESCUENTO, " _
         & "FECGRA, ESTADO, " _
         & "CODTIPOGASTODET, " _
         & "MODALIDADPAGO," _
         & "CODCENTRO) " & _
     " VALUES (" _
         & codcompras & ", " _
         & codigo_moneda & ", " _
         & codigo_usuario & ", " _
         & "" & codigo_empresa & ", " _
         & "" & codigo_sucursal & ", " _
         & "" & codigo_proveedor & ", " _
         & "" & codigo_comprobante & ", " _
         & "@NUMCOMPRA, " _
         & "'" & fecha_compra & "', " _
         & "@NUMRESPONSABLE, " _
         & "" & codigo_empresa & ", " _
         & "@COTIZACION1, " _
         & "@COTIZACION2, " _
         & "@TOTALEXENTA, " _
         & "@TOTALGRAVADA, " _
         & "@TOTALIVA, " _
         & "@TOTALCOMPRA, " _
         & "@TOTALDESCUENTO, " _
         & "GETDATE(), " _
         & "@ESTADO, " _
         & "" & tipoGasto & ", " _
         & "@MODALIDADPAGO," _
         & "" & codcentrocosto & ")"

            cmd.CommandText = sql
            ' The If(x, "") form turns Nothing into an empty string. ADO.NET treats a parameter
            ' whose value is Nothing as not supplied, and the insert would then fail.
            cmd.Parameters.AddWithValue("@NUMCOMPRA", If(numero_compra, ""))
            cmd.Parameters.AddWithValue("@NUMRESPONSABLE", If(numresponsable, ""))
            cmd.Parameters.AddWithValue("@ESTADO", If(Estado, ""))
            cmd.Parameters.AddWithValue("@COTIZACION1", cotizacion1)
            cmd.Parameters.AddWithValue("@COTIZACION2", cotizacion2)
            cmd.Parameters.AddWithValue("@TOTALEXENTA", total_exenta)
            cmd.Parameters.AddWithValue("@TOTALGRAVADA", total_gravada)
            cmd.Parameters.AddWithValue("@TOTALIVA", total_iva)
            cmd.Parameters.AddWithValue("@TOTALCOMPRA", total_compra)
            cmd.Parameters.AddWithValue("@TOTALDESCUENTO", total_descuento)
            cmd.Parameters.AddWithValue("@MODALIDADPAGO", ModalidadPago)
            cmd.ExecuteNonQuery()
            ' The command is reused. Leaving these parameters in place would make the later
            ' statements, which declare @COTIZACION1 and @COTIZACION2 again, fail on duplicate
            ' names.
            cmd.Parameters.Clear()

            ' ModalidadPago is a String compared with the number 1, so VB converts it to a number
            ' first: "1" takes this branch. A text that cannot be converted throws, which leads to
            ' the outer Catch, a rollback and a return of 0.
            If ModalidadPago = 1 Then
                'pagare_
                Dim i As Integer
                Dim importe As String

                ' Each row of detpaganza becomes one installment. The table must have the columns
                ' importe, cuota and vencimiento, the same names drfaccob returns.
                For i = 0 To detpaganza.Rows.Count - 1
                    importe = detpaganza.Rows(i)("importe")
                    ' Converts an amount written with dot thousands and a decimal comma into
                    ' dot-decimal text: "1.234,50" becomes "1234,50" and then "1234.50". The dots
                    ' must be removed first, or the new decimal point would be stripped along with
                    ' them.
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")


                    sql = ""
                    ' IMPORTECUOTA and SALDOCUOTA both receive @IMPORTE, so each installment
                    ' starts with its whole amount outstanding. This is the balance that
                    ' ComparaSaldo later adds up.
                    sql = "INSERT INTO FACTURAPAGAR(CODCOMPRA, NUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA) VALUES " _
                                                     & "(" & codcompras & ", @CUOTA, " & codigo_usuario & ", " & "" & codigo_empresa & ", @FECHAVCTO, @IMPORTE, @IMPORTE, " & "GETDATE())"
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@CUOTA", detpaganza.Rows(i)("cuota"))
                    cmd.Parameters.AddWithValue("@FECHAVCTO", detpaganza.Rows(i)("vencimiento"))
                    cmd.Parameters.AddWithValue("@IMPORTE", importe)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                Next

            End If


            Dim CONCEPTO As String

            ' The payment order's concept is the expense-type description passed in by the caller.
            CONCEPTO = DescripcionTipoGasto

            Dim codigo_orden_pago As Long
            Dim Estadoordenpago As Long

            ' Every payment order created here starts with ESTADO 0.
            Estadoordenpago = 0

            ' The order number is counted per company and read inside the transaction. For
            ' example, if the highest NROORDEN for the company is 41, the new order gets 42.
            sql = "SELECT MAX(NROORDEN) AS MAXORDEN FROM ORDENPAGO WHERE CODEMPRESA = " & codigo_empresa & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            Try
                ' When the company has no orders, MAX returns NULL and adding 1 to DBNull throws.
                ' The empty Catch swallows that error and codigo_orden_pago stays 0, so the
                ' Finally sets it to 1. The reader must be closed before the next ExecuteNonQuery
                ' on the same connection.
                dr.Read()
                codigo_orden_pago = dr("MAXORDEN") + 1
            Catch

            Finally
                dr.Close()
                If codigo_orden_pago = 0 Then
                    codigo_orden_pago = 1
                End If
            End Try

            sql = ""
            ' IMPORTE holds the full purchase total. CODCOMPRA links the order back to the
            ' purchase, and Modificar and eliminar find the order through that column.
            sql = "INSERT INTO ORDENPAGO (NROORDEN, CODMONEDA, CODPROVEEDOR, CODSUCURSAL, FECORDEN, CONCEPTO, " _
                & " IMPORTE, CODUSUARIO, CODEMPRESA, FECGRA, COTIZACION1, COTIZACION2, ESTADO, CODCOMPRA) " _
                & " VALUES (" & codigo_orden_pago & ", " _
                & "" & codigo_moneda & ", " _
                & "" & codigo_proveedor & ", " _
                & "" & codigo_sucursal & ", " _
                & " '" & fecha_compra & "', " _
                & "@CONCEPTO, " _
                & "@IMPORTE, " _
                & "" & codigo_usuario & "," _
                & "" & codigo_empresa & ", " _
                & "getdate (), " _
                & "@COTIZACION1, " _
                & "@COTIZACION2, " _
                & "" & Estadoordenpago & ", " _
                & "" & codcompras & ")"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@CONCEPTO", If(CONCEPTO, ""))
            cmd.Parameters.AddWithValue("@IMPORTE", total_compra)
            cmd.Parameters.AddWithValue("@COTIZACION1", cotizacion1)
            cmd.Parameters.AddWithValue("@COTIZACION2", cotizacion2)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' Passes the code as the third optional argument, so the VAT rows are keyed by
            ' CODCOMPRA. The code is converted from Long to String when it is passed. A False
            ' result means InsertardetalleMIVA already showed its error, and everything written
            ' above is then undone.
            If InsertardetalleMIVA(detalle_tabla_iva, myTrans, cnn, cmd, "", "", codcompras) = True Then
                myTrans.Commit()
            Else
                myTrans.Rollback("ComprobanteCompras")
            End If

            Return codcompras
        Catch ex As Exception
            Try
                myTrans.Rollback("ComprobanteCompras")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return 0
                End If
            End Try
            Return 0

        Finally
            cnn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Removes a purchase and its dependent rows in one transaction. Returns True after commit and
    ''' False on any exception. The installment rows are deleted only when detpaganza has rows, so
    ''' the caller decides that step through the table it passes. detpaganza must not be Nothing.
    ''' </summary>
    Public Function eliminar(ByVal cod_compra As Long, ByVal codigo_sucursal As Long, ByVal detpaganza As DataTable) As Boolean
        cnn = New SqlClient.SqlConnection()
        cnn = ser.Abrir

        Dim cmd As SqlClient.SqlCommand

        cmd = cnn.CreateCommand

        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ComprobanteCompras")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try

            If detpaganza.Rows.Count > 0 Then
                sql = ""
                sql = "DELETE FROM FACTURAPAGAR WHERE CODCOMPRA = " & cod_compra & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If

            sql = ""
            ' The dependent tables are cleared before COMPRAS, so the purchase row is removed
            ' last. Every delete matches on CODCOMPRA alone.
            sql = "DELETE FROM ORDENPAGO WHERE CODCOMPRA = " & cod_compra & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = ""
            sql = "DELETE FROM MAGICIVA WHERE CODCOMPRA = " & cod_compra & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = ""
            sql = "DELETE FROM COMPRAS WHERE CODCOMPRA = " & cod_compra & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Commits only after all four statements have run. A failure in any of them leads to
            ' the Catch, which rolls back all of them.
            myTrans.Commit()

            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ComprobanteCompras")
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
    ''' Updates the purchase header and its payment order in place, then replaces the installments
    ''' and VAT rows by deleting and inserting them again, all in one transaction. Columns left out
    ''' of the UPDATE, such as CODEMPRESA, NUMRESPONSABLE and ESTADO, keep their stored values.
    ''' Amounts arrive as strings, as in insertar.
    ''' </summary>
    Public Function Modificar(ByVal codcentrocosto As Long, ByVal cod_compra As Long, ByVal codigo_moneda As Long, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, ByVal codigo_sucursal As Integer, ByVal codigo_proveedor As Long, ByVal codigo_comprobante As Integer, ByVal numero_compra As String, ByVal fecha_compra As Date, ByVal cotizacion1 As String, ByVal cotizacion2 As String, ByVal total_exenta As String, ByVal total_gravada As String, ByVal total_iva As String, ByVal total_compra As String, ByVal total_descuento As String, ByVal numresponsable As String, ByVal detpaganza As DataTable, ByVal TipoGasto As Long, ByVal ModalidadPago As String, ByVal detalle_tabla_iva As DataTable, ByVal DescripcionTipoGasto As String) As Boolean

        cnn = New SqlClient.SqlConnection()
        cnn = ser.Abrir

        Dim cmd As SqlClient.SqlCommand

        cmd = cnn.CreateCommand

        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ComprobanteCompras")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try

            sql = ""
            ' The same concatenation rules as in insertar apply: numeric codes and the
            ' culture-formatted date go in as literal text, while string values are bound as
            ' parameters.
            sql = "UPDATE COMPRAS SET " _
                & "CODMONEDA = " & codigo_moneda & ", " _
                & "CODUSUARIO = " & codigo_usuario & ", " _
                & "CODSUCURSAL = " & codigo_sucursal & ", " _
                & "CODPROVEEDOR = " & codigo_proveedor & ", " _
                & "CODCOMPROBANTE = " & codigo_comprobante & ", " _
                & "NUMCOMPRA = @NUMCOMPRA, " _
                & "FECHACOMPRA = '" & fecha_compra & "', " _
                & "COTIZACION1 = @COTIZACION1, " _
                & "COTIZACION2 = @COTIZACION2, " _
                & "TOTALEXENTA = @TOTALEXENTA, " _
                & "TOTALGRAVADA = @TOTALGRAVADA, " _
                & "TOTALIVA = @TOTALIVA, " _
                & "TOTALCOMPRA = @TOTALCOMPRA, " _
                & " MODALIDADPAGO = @MODALIDADPAGO, " _
                & "TOTALDESCUENTO = @TOTALDESCUENTO, " _
                & "CODCENTRO = " & codcentrocosto & ", " _
                & "FECGRA = GETDATE(), " _
                & "CODTIPOGASTODET = " & TipoGasto & " " _
                & "WHERE CODCOMPRA = " & cod_compra & ""

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@NUMCOMPRA", If(numero_compra, ""))
            cmd.Parameters.AddWithValue("@COTIZACION1", cotizacion1)
            cmd.Parameters.AddWithValue("@COTIZACION2", cotizacion2)
            cmd.Parameters.AddWithValue("@TOTALEXENTA", total_exenta)
            cmd.Parameters.AddWithValue("@TOTALGRAVADA", total_gravada)
            cmd.Parameters.AddWithValue("@TOTALIVA", total_iva)
            cmd.Parameters.AddWithValue("@TOTALCOMPRA", total_compra)
            cmd.Parameters.AddWithValue("@MODALIDADPAGO", ModalidadPago)
            cmd.Parameters.AddWithValue("@TOTALDESCUENTO", total_descuento)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            sql = ""
            ' The payment order is found through its CODCOMPRA. NROORDEN and ESTADO are not
            ' touched, so the order keeps its number and its state.
            sql = "UPDATE ORDENPAGO SET " _
                 & "CODSUCURSAL = " & codigo_sucursal & ", " _
                 & "CODPROVEEDOR = " & codigo_proveedor & ", " _
                 & " FECORDEN = '" & fecha_compra & "', " _
                 & "CODMONEDA = " & codigo_moneda & ", " _
                 & "COTIZACION1 = @COTIZACION1, " _
                 & "COTIZACION2 = @COTIZACION2, " _
                 & " IMPORTE = @IMPORTE, " _
                 & "FECGRA = GETDATE(), " _
                 & "Concepto = @CONCEPTO " _
                 & "WHERE CODCOMPRA = " & cod_compra & ""

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@CONCEPTO", If(DescripcionTipoGasto, ""))
            cmd.Parameters.AddWithValue("@COTIZACION1", cotizacion1)
            cmd.Parameters.AddWithValue("@COTIZACION2", cotizacion2)
            cmd.Parameters.AddWithValue("@IMPORTE", total_compra)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            sql = ""
            ' All installments are deleted whatever the modality, so changing ModalidadPago away
            ' from 1 leaves the purchase with no installments.
            sql = "DELETE FROM FACTURAPAGAR WHERE CODCOMPRA = " & cod_compra & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            If ModalidadPago = 1 Then
                'pagare_
                Dim i As Integer
                Dim importe As String

                ' Rebuilds the installments from detpaganza, using the same amount conversion and
                ' the same IMPORTECUOTA = SALDOCUOTA rule as insertar.
                For i = 0 To detpaganza.Rows.Count - 1
                    importe = detpaganza.Rows(i)("importe")
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")


                    sql = ""
                    sql = "INSERT INTO FACTURAPAGAR(CODCOMPRA, NUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA) VALUES " _
                                                     & "(" & cod_compra & ", @CUOTA, " & codigo_usuario & ", " & "" & codigo_empresa & ", @FECHAVCTO, @IMPORTE, @IMPORTE, " & "GETDATE())"
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@CUOTA", detpaganza.Rows(i)("cuota"))
                    cmd.Parameters.AddWithValue("@FECHAVCTO", detpaganza.Rows(i)("vencimiento"))
                    cmd.Parameters.AddWithValue("@IMPORTE", importe)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                Next

            End If

            sql = ""
            ' The old VAT rows are removed first so that inserting the new set does not add to
            ' them.
            sql = "DELETE FROM MAGICIVA WHERE CODCOMPRA = " & cod_compra & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            If InsertardetalleMIVA(detalle_tabla_iva, myTrans, cnn, cmd, "", "", cod_compra) = True Then
                myTrans.Commit()
            Else
                myTrans.Rollback("ComprobanteCompras")
            End If


            Return True
        Catch ex As Exception
            ' Shows the error text in a dialog that waits for the user before the rollback runs.
            MsgBox(ex.Message)
            Try
                myTrans.Rollback("ComprobanteCompras")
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
    ''' Returns one table holding the codcompra of every purchase of the company whose estado is 5.
    ''' The connection is closed after Fill.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet

        cnn = New SqlClient.SqlConnection()
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "select codcompra from compras where codempresa = " & codigo_empresa & " and estado = 5"
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            ' Fill runs on a connection that is already open and leaves it open, so the Finally is
            ' what closes it.
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Returns one purchase, with display text taken from related tables. The dates come back as
    ''' text in style 103, which is dd/mm/yyyy. Provider, currency, branch, voucher type and
    ''' responsible are joined in the WHERE clause, so if any of them is missing the result is
    ''' empty.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection()
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        ' Cost centre and expense type are read through correlated subqueries instead of joins. A
        ' purchase without them still returns a row, with '' for their text and 0 for their codes.
        sql = "select c.codcompra, " _
            & "c.codproveedor, " _
            & "c.codmoneda, " _
            & "c.codcomprobante, " _
            & "c.codsucursal, " _
            & "CONVERT(VARCHAR(10), c.fechacompra,103) AS FECHACOMPRA, " _
            & "c.totalexenta, " _
            & "c.totalgravada, " _
            & "c.totaliva, " _
            & "c.totaldescuento, " _
            & "c.totalcompra, " _
            & "c.cotizacion1, " _
            & "c.cotizacion2, " _
            & "c.numcompra," _
            & "isnull(c.codcentro,0) as CODCENTRO, " _
             & "ISNULL((SELECT  RTRIM(cc.numcentro) as NUMCENTRO FROM CENTROCOSTO CC WHERE CC.CODCENTRO=C.CODCENTRO AND CC.CODEMPRESA= " & codigo_empresa & "),'') AS NUMCENTRO, " _
            & "ISNULL((SELECT rtrim(cc.descentro) as DESCENTRO FROM CENTROCOSTO CC WHERE CC.CODCENTRO=C.CODCENTRO AND CC.CODEMPRESA= " & codigo_empresa & "), '') AS DESCENTRO, " _
            & " CONVERT(VARCHAR(10),c.fecgra,103) AS FECGRA, " _
            & "isnull(c.estado,0) as ESTADO, " _
            & "rtrim(R.NUMRESPONSABLE) as NUMRESPONSABLE, " _
            & "rtrim(R.DESRESPONSABLE) AS DESRESPONSABLE, " _
            & "ISNULL(C.CODTIPOGASTODET,0) AS CODTIPOGASTODET, " _
            & "rtrim(p.numproveedor) as numproveedor, " _
            & "(rtrim(p.apellido)+', ' + rtrim(p.nombre)) as nombreproveedor, " _
            & "rtrim(m.nummoneda) as nummoneda, " _
            & "rtrim(m.desmoneda) as desmoneda, " _
            & "rtrim(s.numsucursal) as numsucursal, " _
             & "isnull(rtrim(cast((SELECT RTRIM(TG.NUMTIPOGASTODET) AS NUMTIPOGASTODET FROM TIPOGASTODET TG WHERE C.CODTIPOGASTODET = TG.CODTIPOGASTODET AND TG.CODEMPRESA = " & codigo_empresa & ") AS VARCHAR(40))),'') AS NUMTIPOGASTODET, " _
            & " isnull(rtrim(cast((SELECT RTRIM(TG.DESTIPOGASTODET) AS DESTIPOGASTODET FROM TIPOGASTODET TG WHERE C.CODTIPOGASTODET = TG.CODTIPOGASTODET AND TG.CODEMPRESA = " & codigo_empresa & ") AS VARCHAR(40))),'') AS DESTIPOGASTODET, " _
            & " rtrim(s.dessucursal) as dessucursal, " _
            & "rtrim(tc.numtipocompro) as numtipocompro, " _
            & "isnull(c.MODALIDADPAGO,0) AS MODALIDADPAGO, " _
             & " rtrim(tc.descomprobante)as descomprobante " _
            & "from " _
            & "compras c, " _
            & "proveedor p, " _
            & "moneda m, " _
            & "sucursal s, " _
            & "tipocomprobante tc, " _
            & "responsable r " _
            & "where " _
            & "c.codcompra = " & codigo_de_busqueda & " " _
            & "And " _
            & "c.codempresa = " & codigo_empresa & " " _
            & "And " _
            & "c.codproveedor = p.codproveedor " _
            & "and c.codmoneda = m.codmoneda " _
            & "and c.codcomprobante = tc.codcomprobante " _
            & "and c.numresponsable = r.numresponsable " _
            & "and c.res_codempresa = r.codempresa " _
            & "and c.codsucursal = s.codsucursal"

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
    ''' Returns an open reader over the purchase's installments. The columns are aliased cuota,
    ''' importe and vencimiento, the same names insertar and Modificar read from detpaganza, so the
    ''' result can be loaded back into that table. The caller must close the reader, and the
    ''' connection held in cnn stays open after this method returns.
    ''' </summary>
    Public Function drfaccob(ByVal codigo_compra As Long) As SqlClient.SqlDataReader
        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "select f.codcompra, f.numerocuota as cuota, f.importecuota as importe, CONVERT(VARCHAR(10), f.fechavcto,103) as vencimiento from facturapagar f where f.codcompra = " & codigo_compra & " "
        Try

            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader
            Return dr
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the outstanding balance of all the purchase's installments equals
    ''' factotal. For example, two installments with balances of 500 and 500 against a factotal of
    ''' 1000 give True. ISNULL makes the sum 0 when there are no installments, so in that case only
    ''' a factotal of 0 gives True.
    ''' </summary>
    Public Function ComparaSaldo(ByVal CodCompra As Long, ByVal factotal As Decimal, codempresa As Long) As Boolean

        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "SELECT ISNULL(SUM(SALDOCUOTA), 0) AS SALDO FROM FACTURAPAGAR WHERE CODEMPRESA = " & codempresa & " AND CODCOMPRA = " & CodCompra & ""

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader

            ' The aggregate query yields a single row, and the loop returns while reading it.
            While dr.Read
                Dim sum As Decimal
                sum = dr("SALDO")
                If sum = factotal Then
                    Return True
                Else
                    Return False
                End If
            End While

            Return True

        Catch ex As Exception
            ' Shows the full exception text, and the method reports False.
            MsgBox(ex.ToString)
            Return False
        Finally
            dr.Close()
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads DECIMALES from the company's currency with PRIORIDAD 1 and returns False when the
    ''' value is 0, True otherwise. If several rows match, only the first one read is used. If none
    ''' match, reading the column throws: the message is shown and the method falls through to
    ''' return False.
    ''' </summary>
    Public Function DecimalPredeterminada(ByVal Codigo_Empresa As Long) As Boolean
        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "SELECT DECIMALES AS DECIMALES FROM MONEDA WHERE PRIORIDAD = 1 AND CODEMPRESA = " & Codigo_Empresa & ""
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader
            dr.Read()
            If dr("DECIMALES") = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            dr.Close()
            cnn.Close()
        End Try


        Return False
    End Function


    ''' <summary>
    ''' Inserts one MAGICIVA row for each row of detalleMIVA, using the caller's command and
    ''' therefore the caller's transaction. The myTrans and cnn arguments are not used directly.
    ''' Returns True when every row is inserted, including when the table is empty. On an exception
    ''' it shows the message and returns False, and the caller then rolls back.
    ''' </summary>
    Private Function InsertardetalleMIVA(ByVal detalleMIVA As DataTable, ByVal myTrans As SqlClient.SqlTransaction, ByVal cnn As SqlClient.SqlConnection, ByVal cmd As SqlClient.SqlCommand, Optional ByVal Codigo_ConCompras As String = "", Optional ByVal Codigo_ConVentas As String = "", Optional ByVal Codigo_Compras As String = "") As Boolean


        Try
            Dim i As Integer
            Dim importe As String
            Dim impuesto As String

            For i = 0 To detalleMIVA.Rows.Count - 1
                ' The Importe and Impuesto columns are converted like the installment amounts:
                ' "1.234,50" becomes "1234.50".
                importe = detalleMIVA.Rows(i)("Importe")
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                impuesto = detalleMIVA.Rows(i)("Impuesto")
                impuesto = impuesto.Replace(".", "")
                impuesto = impuesto.Replace(",", ".")
                sql = ""
                ' The three checks run in order and each one overwrites sql, so when several codes
                ' are given the last non-empty one wins. Codigo_Compras therefore takes
                ' precedence. When all three are empty, sql stays "" and ExecuteNonQuery throws,
                ' which ends in a return of False.
                If Codigo_ConCompras <> "" Then
                    sql = "INSERT INTO MAGICIVA (codiva, importe, impuesto, codconcompra) VALUES (  @CODIVA, @IMPORTEIVA, @IMPUESTO, @CODCONCOMPRA)"
                End If

                If Codigo_ConVentas <> "" Then
                    sql = "INSERT INTO MAGICIVA ( codiva, importe, impuesto, codconventas) VALUES (  @CODIVA, @IMPORTEIVA, @IMPUESTO, @CODCONVENTAS)"
                End If
                If Codigo_Compras <> "" Then
                    sql = "INSERT INTO MAGICIVA ( codiva, importe, impuesto, codcompra) VALUES (  @CODIVA, @IMPORTEIVA, @IMPUESTO, @CODCOMPRA)"
                End If
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CODIVA", detalleMIVA.Rows(i)("Codigo"))
                cmd.Parameters.AddWithValue("@IMPORTEIVA", importe)
                cmd.Parameters.AddWithValue("@IMPUESTO", impuesto)
                ' All three code parameters are always added. Those that the chosen statement does
                ' not reference are sent to the server but not used.
                cmd.Parameters.AddWithValue("@CODCONCOMPRA", Codigo_ConCompras)
                cmd.Parameters.AddWithValue("@CODCONVENTAS", Codigo_ConVentas)
                cmd.Parameters.AddWithValue("@CODCOMPRA", Codigo_Compras)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            Next


        Catch ex As Exception
            MsgBox(ex.Message)
            Return False

        Finally

        End Try
        Return True
    End Function


    ''' <summary>
    ''' Reads the VAT rows for one of three codes, choosing the query with the same last-wins
    ''' precedence as InsertardetalleMIVA. Each row carries its VAT rate plus the debit and credit
    ''' accounts looked up in PLANCUENTAS. Only the Codigo_Compras query also returns
    ''' MagicIVA.codcompra. When all three codes are empty, sql stays "" and Fill throws after the
    ''' Finally has closed the connection.
    ''' </summary>
    Public Function DsRecorrerDescripcionMIVA(Optional ByVal Codigo_ConCompras As String = "", Optional ByVal Codigo_ConVentas As String = "", Optional ByVal Codigo_Compras As String = "") As DataSet
        cnn = New SqlClient.SqlConnection()
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""

        If Codigo_ConCompras <> "" Then
            sql = " SELECT MagicIVA.codmagiciva, MagicIVA.codiva, RTRIM(IVA.NUMIVA) AS NUMIVA, RTRIM(IVA.DESIVA) AS DESIVA, IVA.PORCENTAJEIVA, IVA.COHEFICIENTE, "
            sql += " IVA.CUENTADEBE, "
            ' Each account field is a separate scalar subquery on PLANCUENTAS, so a missing
            ' account yields NULL for that field and the VAT row is still kept.
            sql += " (SELECT PLANCUENTAS.CODPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS CODPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.NUMPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS NUMPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.DESPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS DESPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.SUBCUENTA     FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS SUBCUENTAD, "
            sql += " (SELECT PLANCUENTAS.DESSUBCUENTA  FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS DESSUBCUENTAD, "
            sql += " IVA.CUENTAHABER,  "
            sql += " (SELECT PLANCUENTAS.CODPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS CODPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.NUMPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS NUMPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.DESPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS DESPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.SUBCUENTA     FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS SUBCUENTAH, "
            sql += " (SELECT PLANCUENTAS.DESSUBCUENTA  FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS DESSUBCUENTAH,  "
            sql += " MagicIVA.importe,  "
            sql += " MagicIVA.codconcompra, MagicIVA.codconventas, MagicIVA.IMPUESTO "
            sql += " FROM MagicIVA, IVA "
            sql += " WHERE MagicIVA.codiva = IVA.CODIVA AND " _
                 & " MagicIVA.CODCONCOMPRA = @CODCONCOMPRA "
        End If
        If Codigo_ConVentas <> "" Then
            sql = " SELECT MagicIVA.codmagiciva, MagicIVA.codiva, RTRIM(IVA.NUMIVA) AS NUMIVA, RTRIM(IVA.DESIVA) AS DESIVA, IVA.PORCENTAJEIVA, IVA.COHEFICIENTE, "
            sql += " IVA.CUENTADEBE, "
            sql += " (SELECT PLANCUENTAS.CODPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS CODPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.NUMPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS NUMPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.DESPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS DESPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.SUBCUENTA     FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS SUBCUENTAD, "
            sql += " (SELECT PLANCUENTAS.DESSUBCUENTA  FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS DESSUBCUENTAD, "
            sql += " IVA.CUENTAHABER,  "
            sql += " (SELECT PLANCUENTAS.CODPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS CODPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.NUMPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS NUMPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.DESPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS DESPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.SUBCUENTA     FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS SUBCUENTAH, "
            sql += " (SELECT PLANCUENTAS.DESSUBCUENTA  FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS DESSUBCUENTAH,  "
            sql += " MagicIVA.importe,  "
            sql += " MagicIVA.codconcompra, MagicIVA.codconventas, MagicIVA.IMPUESTO "
            sql += " FROM MagicIVA, IVA "
            sql += " WHERE MagicIVA.codiva = IVA.CODIVA AND " _
                & " MagicIVA.CODCONVENTAS = @CODCONVENTAS "

        End If
        If Codigo_Compras <> "" Then
            sql = " SELECT MagicIVA.codmagiciva, MagicIVA.codiva, RTRIM(IVA.NUMIVA) AS NUMIVA, RTRIM(IVA.DESIVA) AS DESIVA, IVA.PORCENTAJEIVA, IVA.COHEFICIENTE, "
            sql += " IVA.CUENTADEBE, "
            sql += " (SELECT PLANCUENTAS.CODPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS CODPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.NUMPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS NUMPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.DESPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS DESPLANCUENTAD, "
            sql += " (SELECT PLANCUENTAS.SUBCUENTA     FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS SUBCUENTAD, "
            sql += " (SELECT PLANCUENTAS.DESSUBCUENTA  FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTADEBE) AS DESSUBCUENTAD, "
            sql += " IVA.CUENTAHABER,  "
            sql += " (SELECT PLANCUENTAS.CODPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS CODPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.NUMPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS NUMPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.DESPLANCUENTA FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS DESPLANCUENTAH, "
            sql += " (SELECT PLANCUENTAS.SUBCUENTA     FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS SUBCUENTAH, "
            sql += " (SELECT PLANCUENTAS.DESSUBCUENTA  FROM PLANCUENTAS WHERE PLANCUENTAS.CODPLANCUENTA = IVA.CUENTAHABER) AS DESSUBCUENTAH,  "
            sql += " MagicIVA.importe,  "
            sql += " MagicIVA.codconcompra, MagicIVA.codconventas, MagicIVA.codcompra, MagicIVA.IMPUESTO "
            sql += " FROM MagicIVA, IVA "
            sql += " WHERE MagicIVA.codiva = IVA.CODIVA AND " _
                & " MagicIVA.CODCOMPRA = @CODCOMPRA "
        End If
        ' Every code is bound as a parameter whichever query was chosen. The codes are compared as
        ' strings against the stored columns.
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@CODCONCOMPRA", Codigo_ConCompras)
        da.SelectCommand.Parameters.AddWithValue("@CODCONVENTAS", Codigo_ConVentas)
        da.SelectCommand.Parameters.AddWithValue("@CODCOMPRA", Codigo_Compras)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds

    End Function

End Class

' Records the exchange of a received cheque for a set of replacement payments inside one SQL
' Server transaction, using the CAJA tables when sistema is 1 and the CHEQUERECIBIDO/cobranza
' tables for any other value. InsertarCambioCheque first looks up how the original cheque was
' received. It then makes three passes over dtCambioCheque: inserting each replacement cheque,
' writing the CAMBIOCHEQUE header and its detail lines, and linking the new cheques back after
' marking the original as state 5. Last, it records the affected sales. Every statement shares the
' class-level cmd, cnn and reader fields and the one transaction, so each reader must be closed
' before the next command runs, and an exception triggers a rollback. ValorParametro turns empty
' or "NULL" text into DBNull for the parameterized columns.
Imports System.Data.SqlClient
Partial Public Class CambioEstadoChequeRecibido2018

    Public Function InsertarCambioCheque(ByVal numChequeRef As String, _
                                         ByVal codBancoRef As Long, _
                                         ByVal codEstado As Long, _
                                         ByVal codUsuario As Long, _
                                         ByVal confEstado As String, _
                                         ByVal codSucursal As Long, _
                                         ByVal codEmpresa As Long, _
                                         ByVal sistema As Integer, _
                                         ByVal fecha As String, _
                                         ByVal fechaVcto As String, _
                                         ByVal librador As String, _
                                         ByVal codLibrador As String, _
                                         ByVal dtCambioCheque As DataTable, _
                                         ByVal fechaCambio As String, _
                                         ByVal totalCambio As String, _
                                         ByVal totalInteres As String, _
                                         ByVal comisionable As Integer, _
                                         ByVal numCaja As String, _
                                         ByVal numcambio As String, _
                                         ByVal ipMaquina As String, _
                                         ByVal codComprobante As String, _
                                         ByVal dtVentasAfectadas As DataTable) As Boolean


        Dim fila As Integer
        Dim codBanco As String
        Dim numBanco As String
        Dim numCheque As String
        Dim codForCobro As String
        Dim codFormaCobro As String
        Dim importe As String
        Dim numMoneda As String
        Dim codMoneda As String
        Dim numEstado As String
        Dim numLibrador As String
        Dim desBanco As String
        Dim desLibrador As String
        Dim cotizacion1 As String
        Dim cotizacion2 As String
        ' Key of the new CAMBIOCHEQUE header, read back from the insert batch and then
        ' concatenated into every later statement.
        Dim codCambio As Integer
        ' Only one of codIngreso and codCobranza is filled, depending on sistema, and only that
        ' one is later concatenated into SQL.
        Dim codIngreso As String
        Dim codCobranza As String

        cmd = New SqlCommand
        cnn = New SqlConnection

        ' BeginTransaction below needs an open connection, so Abrir must return one already
        ' opened; the SqlConnection created just above is replaced by it.
        cnn = ser.Abrir

        Dim trans As SqlTransaction 'Create a Sqltransaction variable

        trans = Nothing 'Initialize it to nothing
        ' The name given here is the one passed to Rollback in the Catch block, so both must stay
        ' identical for the rollback to undo the whole transaction.
        trans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarCambioCheque")
        cmd.Connection = cnn
        ' Every later statement reuses this one command object, so all of them run inside this
        ' transaction.
        cmd.Transaction = trans 'Add transaction to your command object

        Try
            Dim num As Integer = 0
            Dim interes As String = ""
            ' Keeps the caller's value because comisionable is overwritten per row in the first
            ' pass and must be restored for rows whose Interes is not "SI".
            Dim comisionableBase As Integer = comisionable

            codEstado = 1


            If Val(codLibrador) = 0 Then codLibrador = "NULL"

            sql2 = ""
            cmd.Parameters.Clear()
            ' This parameter is added once and serves whichever lookup query runs below, since
            ' only CommandText changes between them.
            cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
            If sistema = 1 Then

                ' Reads how the cheque being exchanged was received; if several rows match, the
                ' loop leaves the values of the last row read.
                sql2 = " SELECT " & vbCrLf & _
                " CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODINGRESO " & vbCrLf & _
                " FROM CAJACHEQUESRECIBIDOS CR" & vbCrLf & _
                " WHERE CR.NUMCHEQUE = @NUMCHEQUEREF " & _
                " AND CR.CODEMPRESA = '" & codEmpresa & "' AND CR.CODBANCO = '" & codBancoRef & "' "
                cmd.CommandText = sql2
                dar = cmd.ExecuteReader
                Do While dar.Read
                    codIngreso = dar.Item("CODINGRESO")
                    codForCobro = dar.Item("CODFORMACOBRO")
                Loop
                dar.Close()


                ' Finds the cheque-type (CODFORCOBRO 2) payment line of the same income, so that
                ' the replacement cheques are attached to it.
                sql2 = " SELECT CODFORMACOBRO FROM CAJAFORMACOBRO WHERE CODINGRESO = " & codIngreso & " " & _
                            " AND CODFORCOBRO = 2 " & vbCrLf
                cmd.CommandText = sql2
                dar = cmd.ExecuteReader
                Do While dar.Read
                    codFormaCobro = dar.Item("CODFORMACOBRO")
                Loop
                dar.Close()
            Else
                ' OBTENGO CODCOBRANZA DE CHEQUERECIBIDO
                sql2 = " SELECT " & vbCrLf & _
                        " CR.CODCOBRANZA AS CODCOBRANZA " & vbCrLf & _
                        " FROM CHEQUERECIBIDO CR " & vbCrLf & _
                        " WHERE CR.NUMCHEQUE = @NUMCHEQUEREF AND CR.CODEMPRESA = '" & codEmpresa & "' AND CR.CODBANCO = '" & codBancoRef & "' "
                cmd.CommandText = sql2
                dar = cmd.ExecuteReader
                Do While dar.Read
                    codCobranza = dar.Item("CODCOBRANZA")
                Loop
                dar.Close()
            End If

            ' First pass, which creates a received-cheque record for each replacement cheque.
            For fila = 0 To dtCambioCheque.Rows.Count - 1

                codForCobro = dtCambioCheque.Rows(fila).Item("CodForCobro")
                interes = dtCambioCheque.Rows(fila).Item("Interes")
                ' A row with Interes "SI" is stored as commissionable; any other row keeps the
                ' value passed in.
                If interes = "SI" Then
                    comisionable = 1
                Else
                    comisionable = comisionableBase
                End If
                ' Only rows with payment form 2 become new received cheques; other rows appear
                ' only in the detail lines of the second pass. A non-numeric CodForCobro makes
                ' CDbl throw and rolls everything back.
                If CDbl(codForCobro) = 2 Then
                    codBanco = dtCambioCheque.Rows(fila).Item("CodBanco")
                    numBanco = dtCambioCheque.Rows(fila).Item("NumBanco")
                    desBanco = dtCambioCheque.Rows(fila).Item("DesBanco")
                    numCheque = dtCambioCheque.Rows(fila).Item("NumCheque")
                    codMoneda = dtCambioCheque.Rows(fila).Item("CodMoneda")
                    numMoneda = dtCambioCheque.Rows(fila).Item("NumMoneda")

                    fecha = dtCambioCheque.Rows(fila).Item("FechaIngreso")
                    fechaVcto = dtCambioCheque.Rows(fila).Item("FechaVcto")

                    ' Converts a display amount to invariant form: "1.234,56" loses its thousands
                    ' dots to give "1234,56", and its comma becomes a point, giving "1234.56".
                    importe = dtCambioCheque.Rows(fila).Item("Importe")
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")

                    ' The row's state is used both as CODESTADO and, as quoted text, as CONFIRMADO
                    ' in the insert below.
                    codEstado = dtCambioCheque.Rows(fila).Item("CodEstado")
                    numEstado = dtCambioCheque.Rows(fila).Item("NumEstado")
                    ' A zero or non-numeric CodLibrador becomes the "NULL" marker, which
                    ' ValorParametro turns into DBNull.
                    codLibrador = dtCambioCheque.Rows(fila).Item("CodLibrador")
                    If Val(codLibrador) = 0 Then codLibrador = "NULL"
                    numLibrador = dtCambioCheque.Rows(fila).Item("NumLibrador")
                    desLibrador = dtCambioCheque.Rows(fila).Item("DesLibrador")
                    cotizacion1 = dtCambioCheque.Rows(fila).Item("Cotizacion1")
                    cotizacion1 = cotizacion1.Replace(".", "")
                    cotizacion1 = cotizacion1.Replace(",", ".")
                    cotizacion2 = dtCambioCheque.Rows(fila).Item("Cotizacion2")
                    cotizacion2 = cotizacion2.Replace(".", "")
                    cotizacion2 = cotizacion2.Replace(",", ".")

                    sql = ""
                    If sistema = 1 Then

                        ' The new cheque stores the original's bank and number in
                        ' CODBANCO_REF/NUMCHEQUE_REF and joins the original's income through
                        ' codFormaCobro and codIngreso.
                        sql = " INSERT INTO CAJACHEQUESRECIBIDOS (CODFORMACOBRO, CODINGRESO, CODBANCO, NUMCHEQUE, CODMONEDA, " & vbCrLf & _
                        " CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf & _
                        " IMPORTE, COTIZACION1, COTIZACION2 ,FECGRA, LIBRADOR, " & vbCrLf & _
                        " NUMCAJA, CONFIRMADO, CODLIBRADOR, CODBANCO_REF, NUMCHEQUE_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf & _
                        " VALUES (" & codFormaCobro & ", " & codIngreso & ", @CODBANCO, @NUMCHEQUE, @CODMONEDA, " & vbCrLf & _
                        " " & codSucursal & ", " & codEstado & ", " & codUsuario & ", " & codEmpresa & ", @FECHAVCTO, " & vbCrLf & _
                        " @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHA, @LIBRADOR, " & vbCrLf & _
                        " @NUMCAJA, '" & codEstado & "', @CODLIBRADOR, " & codBancoRef & ", " & vbCrLf & _
                        " @NUMCHEQUEREF, GETDATE(), " & comisionable & ") "
                    Else
                        ' This table ties the cheque to the original's collection through
                        ' codCobranza and stores the currency twice, as CODMONEDA and
                        ' COB_CODMONEDA.
                        sql = " INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODMONEDA, CODSUCURSAL, CODBANCO, CODCOBRANZA, " & vbCrLf & _
                        " COB_CODMONEDA, CODFORCOBRO, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf & _
                        " IMPORTE, COTIZACION1, COTIZACION2, FECGRA, LIBRADOR," & vbCrLf & _
                        " NUMCAJA, CONFIRMADO, CODLIBRADOR, NUMCHEQUE_REF, CODBANCO_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf & _
                        " VALUES (@NUMCHEQUE, @CODMONEDA, " & codSucursal & ", @CODBANCO, " & codCobranza & ", " & vbCrLf & _
                        " @CODMONEDA, @CODFORCOBRO, " & codEstado & ", " & codUsuario & ", " & codEmpresa & ", " & vbCrLf & _
                        " @FECHAVCTO, @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHA, " & vbCrLf & _
                        " @LIBRADOR, @NUMCAJA, '" & codEstado & "', @CODLIBRADOR, " & vbCrLf & _
                        " @NUMCHEQUEREF, " & codBancoRef & ", GETDATE(), " & comisionable & ") "
                    End If
                    cmd.CommandText = sql
                    ' Clearing is required because the command is reused and a parameter name left
                    ' over from an earlier statement would be added twice.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@NUMCHEQUE", numCheque)
                    cmd.Parameters.AddWithValue("@FECHAVCTO", fechaVcto)
                    cmd.Parameters.AddWithValue("@IMPORTE", importe)
                    cmd.Parameters.AddWithValue("@COTIZACION1", cotizacion1)
                    cmd.Parameters.AddWithValue("@COTIZACION2", cotizacion2)
                    cmd.Parameters.AddWithValue("@FECHA", fecha)
                    cmd.Parameters.AddWithValue("@LIBRADOR", desLibrador)
                    cmd.Parameters.AddWithValue("@NUMCAJA", If(numCaja, ""))
                    cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
                    cmd.Parameters.AddWithValue("@CODBANCO", ValorParametro(codBanco))
                    cmd.Parameters.AddWithValue("@CODMONEDA", ValorParametro(codMoneda))
                    cmd.Parameters.AddWithValue("@CODLIBRADOR", ValorParametro(codLibrador))
                    cmd.Parameters.AddWithValue("@CODFORCOBRO", ValorParametro(codForCobro))
                    cmd.ExecuteNonQuery()
                End If
            Next

            totalCambio = totalCambio

            ' Same conversion as for the amounts: "10.500,75" becomes "10500.75" before being
            ' passed as a parameter.
            totalCambio = totalCambio.Replace(".", "")
            totalCambio = totalCambio.Replace(",", ".")

            totalInteres = totalInteres

            totalInteres = totalInteres.Replace(".", "")
            totalInteres = totalInteres.Replace(",", ".")

            ' INSERCION EN CAMBIOCHEQUES

            If sistema = 1 Then
                ' Takes the next key as MAX+1. UPDLOCK with HOLDLOCK keeps the lock until commit,
                ' so two concurrent exchanges cannot read the same maximum; an empty table gives
                ' ISNULL(NULL,0)+1 = 1. The batch returns the key as CODIGO and then stores the
                ' exchange number as ULTIMO in the DETPC row for this machine, company, branch and
                ' voucher type.
                sql = " DECLARE @CODCAMBIO NUMERIC(9) --, @NUMCAMBIO NUMERIC(9) " & vbCrLf & _
                " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE WITH (UPDLOCK, HOLDLOCK)) " & vbCrLf & _
                " --SET @NUMCAMBIO = (SELECT ISNULL(MAX(NUMCAMBIO),0) + 1 FROM CAMBIOCHEQUE) " & vbCrLf & _
                " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO,TIPOCAMBIO) " & vbCrLf & _
                " VALUES (@CODCAMBIO, " & codEmpresa & ", @NUMCHEQUEREF, '" & codBancoRef & "', @FECHACAMBIO, " & vbCrLf & _
                " @TOTALCAMBIO, 0, NULL, " & codIngreso & ", " & codUsuario & ", " & vbCrLf & _
                " GETDATE(), @TOTALINTERES, @NUMEROCAMBIO,0) " & vbCrLf & _
                " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO " & vbCrLf & _
                " " & vbCrLf & _
                " UPDATE DETPC " & vbCrLf & _
                " SET ULTIMO = @NUMEROCAMBIO " & vbCrLf & _
                " WHERE IP = @IPMAQUINA AND CODEMPRESA = " & codEmpresa & " " & vbCrLf & _
                " AND CODSUCURSAL = " & codSucursal & " AND CODCOMPROBANTE = @CODCOMPROBANTE "
            Else
                ' Differs from the other branch in setting MODALIDAD to 1, filling CODCOBRANZA
                ' instead of CODINGRESO, and passing the bank code unquoted.
                sql = " DECLARE @CODCAMBIO NUMERIC(9) --, @NUMCAMBIO NUMERIC(9) " & vbCrLf & _
                " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE WITH (UPDLOCK, HOLDLOCK)) " & vbCrLf & _
                " --SET @NUMCAMBIO = (SELECT ISNULL(MAX(NUMCAMBIO),0) + 1 FROM CAMBIOCHEQUE) " & vbCrLf & _
                " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO,TIPOCAMBIO) " & vbCrLf & _
                " VALUES (@CODCAMBIO, " & codEmpresa & ", @NUMCHEQUEREF, " & codBancoRef & ", @FECHACAMBIO, " & vbCrLf & _
                " @TOTALCAMBIO, 1, " & codCobranza & ", NULL, " & codUsuario & ", " & vbCrLf & _
                " GETDATE(), @TOTALINTERES, @NUMEROCAMBIO,0) " & vbCrLf & _
                " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO " & vbCrLf & _
                " " & vbCrLf & _
                " UPDATE DETPC " & vbCrLf & _
                " SET ULTIMO = @NUMEROCAMBIO " & vbCrLf & _
                " WHERE IP = @IPMAQUINA AND CODEMPRESA = " & codEmpresa & " " & vbCrLf & _
                " AND CODSUCURSAL = " & codSucursal & " AND CODCOMPROBANTE = @CODCOMPROBANTE "
            End If

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
            cmd.Parameters.AddWithValue("@FECHACAMBIO", If(fechaCambio, ""))
            cmd.Parameters.AddWithValue("@TOTALCAMBIO", totalCambio)
            cmd.Parameters.AddWithValue("@TOTALINTERES", totalInteres)
            cmd.Parameters.AddWithValue("@NUMEROCAMBIO", If(numcambio, ""))
            cmd.Parameters.AddWithValue("@IPMAQUINA", If(ipMaquina, ""))
            cmd.Parameters.AddWithValue("@CODCOMPROBANTE", If(codComprobante, ""))
            ' ExecuteReader is needed to get the CODIGO result set; closing the reader lets the
            ' rest of the batch, including the DETPC update, finish before the connection is
            ' reused.
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                dr.Read()
                codCambio = dr.Item("CODIGO")
                dr.Close()
            End If


            ' Second pass, writing one detail line for every row, whatever its payment form.
            For fila = 0 To dtCambioCheque.Rows.Count - 1

                codBanco = dtCambioCheque.Rows(fila).Item("CodBanco")
                numCheque = dtCambioCheque.Rows(fila).Item("NumCheque")
                codForCobro = dtCambioCheque.Rows(fila).Item("CodForCobro")
                importe = dtCambioCheque.Rows(fila).Item("Importe")

                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")

                fechaVcto = dtCambioCheque.Rows(fila).Item("FechaVcto")
                interes = dtCambioCheque.Rows(fila).Item("Interes")

                If interes = "SI" Then
                    num = 1
                Else
                    num = 0
                End If

                ' Payment form 20 is stored as a negative amount: "1.500,00" becomes "1500.00",
                ' then -1500, then the text "-1500".
                If CDbl(codForCobro) = 20 Then
                    importe = (Double.Parse(importe, System.Globalization.CultureInfo.InvariantCulture) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                End If

                ' Forms 20 and 21 are always flagged as interest, regardless of the row's Interes
                ' value.
                If CDbl(codForCobro) = 20 Or CDbl(codForCobro) = 21 Then
                    num = 1
                End If

                'INSERCION EN DETALLE DE CAMBIOCHEQUE

                If codBanco = "" Then
                    codBanco = "NULL"
                    numCheque = "NULL"
                End If

                sql = ""

                sql = " INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, NUMCHEQUE, CODBANCO, CODFORCOBRO, IMPORTE, FECHAVCTO,INTERES) " & vbCrLf & _
                " VALUES (" & codCambio & ",  @NUMCHEQUE, @CODBANCO, @CODFORCOBRO, @IMPORTE, @FECHAVCTO, " & num & " ) "
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@NUMCHEQUE", ValorParametro(numCheque))
                cmd.Parameters.AddWithValue("@CODBANCO", ValorParametro(codBanco))
                cmd.Parameters.AddWithValue("@CODFORCOBRO", ValorParametro(codForCobro))
                cmd.Parameters.AddWithValue("@IMPORTE", importe)
                cmd.Parameters.AddWithValue("@FECHAVCTO", fechaVcto)
                cmd.ExecuteNonQuery()
            Next

            'ACTUALIZA ESTADO DEL CHEQUE RECIBIDO A CAMBIADO
            sql = ""

            If sistema = 1 Then

                ' Marks the original cheque as state 5, records the exchange key and detaches it
                ' from its income by clearing CODINGRESO.
                sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf & _
                " SET CODINGRESO = NULL, CODESTADO = 5, CODCAMBIO = " & codCambio & " " & vbCrLf & _
                " WHERE NUMCHEQUE = @NUMCHEQUEREF AND CODBANCO = " & codBancoRef & " " & vbCrLf & _
                " AND CODEMPRESA = " & codEmpresa & " "

            Else

                ' Same change for the collection tables, clearing CODCOBRANZA so that the original
                ' no longer counts in its collection.
                sql = " UPDATE CHEQUERECIBIDO " & vbCrLf & _
                " SET CODCOBRANZA = NULL, CODESTADO = 5, CODCAMBIO = " & codCambio & " " & vbCrLf & _
                " WHERE NUMCHEQUE = @NUMCHEQUEREF AND CODBANCO = " & codBancoRef & " " & vbCrLf & _
                " AND CODEMPRESA = " & codEmpresa & " "

            End If
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
            cmd.ExecuteNonQuery()


            ' Third pass, pointing each replacement cheque back to the exchange through
            ' CODCAMBIO_REF.
            For fila = 0 To dtCambioCheque.Rows.Count - 1

                codForCobro = dtCambioCheque.Rows(fila).Item("CodForCobro")
                codBanco = dtCambioCheque.Rows(fila).Item("CodBanco")
                numCheque = dtCambioCheque.Rows(fila).Item("NumCheque")

                If CDbl(codForCobro) = 2 Then
                    sql = ""

                    If sistema = 1 Then

                        ' The cheque is found by its own number and bank from the row.
                        sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf & _
                        " SET CODCAMBIO_REF = " & codCambio & " " & vbCrLf & _
                        " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf & _
                        " AND CODEMPRESA = " & codEmpresa & " "

                    Else

                        sql = " UPDATE CHEQUERECIBIDO " & vbCrLf & _
                        " SET CODCAMBIO_REF = " & codCambio & " " & vbCrLf & _
                        " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf & _
                        " AND CODEMPRESA = " & codEmpresa & " "

                    End If
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@NUMCHEQUE", numCheque)
                    cmd.Parameters.AddWithValue("@CODBANCO", ValorParametro(codBanco))
                End If
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Next

            sql = ""
            If sistema = 1 Then

                ' Copies every sale paid by the original income into the affected-invoice table
                ' for this exchange.
                sql = " INSERT INTO CAMBIOCHEQUEFACTURAAFECTADA (CODCAMBIO, CODVENTA)" & vbCrLf & _
                " SELECT " & codCambio & " AS CODCAMBIO, " & vbCrLf & _
                " FA.CODVENTA AS CODVENTA " & vbCrLf & _
                " FROM CAJAFACTURASCOBRADAS FA " & vbCrLf & _
                " WHERE FA.CODINGRESO IN (" & codIngreso & ") "

            Else

                ' When the caller supplies the affected sales, one INSERT per sale is appended to
                ' sql, which starts empty, and all of them run in the single ExecuteNonQuery
                ' below.
                If dtVentasAfectadas.Rows.Count > 0 Then
                    Dim ii As Integer

                    For ii = 0 To dtVentasAfectadas.Rows.Count - 1
                        Dim codVenta As Integer

                        codVenta = dtVentasAfectadas.Rows(ii).Item("CODVENTA")

                        sql = sql & " INSERT INTO CAMBIOCHEQUEFACTURAAFECTADA (CODCAMBIO, CODVENTA) " & vbCrLf & _
                        " VALUES (" & codCambio & ", " & codVenta & ") "
                    Next

                Else

                    ' Without a supplied list, the sales come from the original collection's own
                    ' affected-invoice rows for this company.
                    sql = " INSERT INTO CAMBIOCHEQUEFACTURAAFECTADA (CODCAMBIO, CODVENTA)" & vbCrLf & _
                    " SELECT " & codCambio & " AS CODCAMBIO, " & vbCrLf & _
                    " FA.CODVENTA AS CODVENTA " & vbCrLf & _
                    " FROM FACTURAAFECTADA FA " & vbCrLf & _
                    " WHERE FA.CODCOBRANZA IN (" & codCobranza & ") AND FA.CODEMPRESA = " & codEmpresa & " "
                End If

            End If
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' The commit happens only after every step has succeeded, so the new cheques, header,
            ' details and state change are saved together.
            trans.Commit()
            Return True
        Catch ex As Exception
            Try
                ' Passing the same name used in BeginTransaction rolls back the whole transaction.
                trans.Rollback("InsertarCambioCheque")
            Catch exce As Exception
                ' After the transaction has already been completed, its Connection is Nothing;
                ' that case falls through and shows the original error instead of the rollback
                ' error.
                If trans.Connection IsNot Nothing Then
                    MsgBox("Error General" & vbCrLf & exce.Message)
                    Return False
                End If
            End Try

            MsgBox("Error General" & vbCrLf & ex.Message)
            Return False

        Finally
            ' Finally runs after both Return statements, so the connection is closed on success
            ' and on failure.
            cnn.Close()
        End Try


    End Function

    ''' <summary>
    ''' Maps null, empty or "NULL" (trimmed, any case) to DBNull and returns any other text
    ''' unchanged; for example, " null " gives DBNull and "12" gives "12".
    ''' </summary>
    Private Function ValorParametro(ByVal valor As String) As Object
        If String.IsNullOrEmpty(valor) OrElse String.Equals(valor.Trim(), "NULL", StringComparison.OrdinalIgnoreCase) Then
            Return DBNull.Value
        End If
        Return valor
    End Function

End Class

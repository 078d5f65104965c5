' Records cheque replacements by inserting one row into CHEQUESREEMPLAZADOS for each cheque in two
' DataTables. Cheques in the first table are written as the new cheque (CHEQUENUEVO), and cheques
' in the second as the earlier cheque (CHEQUEANTERIOR), all under one operation code obtained from
' sentFuncion.MaximoMas1 once per call. For each cheque, the code first looks up its origin in
' CAJACHEQUESRECIBIDOS and CHEQUERECIBIDO to get a collection code and a payment form. It then
' copies bank, currency, amount, drawer and exchange rates from the DataTable row. Both insert
' methods open their own connection through ser.Abrir(), reuse the non-local cnn, cmd, dar, sql
' and sql2, and close the connection on the way out. ValorSql turns the "NULL" sentinel and empty
' strings into DBNull, and the _BASE variant also tells the two lookup sources apart to fill
' CODINGRESO.
Imports System.Data.SqlClient
Imports funcion
Imports BD

Partial Public Class CambioEstadoChequeRecibido2018


#Region "Declaraciones"

#End Region

#Region "INSERTAR / MODIFICAR"

    ''' <summary>
    ''' Returns True when every row of both tables has been inserted, and False after showing the
    ''' exception text. The sistema parameter is not read in this method, and empty tables simply
    ''' skip their loop, still returning True.
    ''' </summary>
    Public Function InsertarCambiosChequesVarios_ORI(ByVal codusuario As Long, _
                                             ByVal codSucursal As Long, _
                                             ByVal codempresa As Long, _
                                             ByVal sistema As Integer, _
                                             ByVal dtCambioCheque As DataTable, _
                                             ByVal dtCambioChequesCA As DataTable _
                                             ) As Boolean


        cnn = New SqlConnection
        ' The connection that every command below uses is the one returned by ser.Abrir(); the
        ' SqlConnection created on the line before is replaced right away.
        cnn = ser.Abrir()

        Dim ContadorReg As Integer

        Dim codcobranza As String

        Dim codigo As String

        Dim codMoneda As String
        Dim codFormaCobro As String

        Dim CodigoChequeReemplazados As String

        ' Computed once, before either loop, so every row inserted by this call, from both tables,
        ' carries the same CODOPERACION and can be read back as one operation.
        CodigoChequeReemplazados = sentFuncion.MaximoMas1("CODOPERACION", "CHEQUESREEMPLAZADOS", cnn)

        Dim numcheque As String
        Dim codBanco As String
        Dim codLibrador As String
        Dim codEstado As String
        Dim importe As String
        Dim fechavcto As String
        Dim fechaingreso As String
        Dim cotizacion1 As String
        Dim cotizacion2 As String

        If Val(codcobranza) = 0 Then
            codcobranza = "NULL"
        End If

        If Val(codigo) = 0 Then
            codigo = "NULL"
        End If

        ' No transaction wraps the inserts, so each ExecuteNonQuery stands on its own; if a later
        ' row fails, the rows written before it remain in the table.
        Try

            ' First table: each cheque here is recorded as the new cheque of the operation, with
            ' its own state code taken from the row.
            For ContadorReg = 0 To dtCambioCheque.Rows.Count - 1
                numcheque = dtCambioCheque.Rows(ContadorReg).Item("NumCheque")

                ' The two SELECTs are joined with UNION ALL, so a cheque present in both
                ' CAJACHEQUESRECIBIDOS and CHEQUERECIBIDO yields two rows, and the loop below
                ' keeps only the last one read.
                sql2 = ""
                sql2 = sql2 & " SELECT " & vbCrLf
                sql2 = sql2 & " CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CAJACHEQUESRECIBIDOS CR" & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " UNION ALL " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " SELECT " & vbCrLf
                ' Rows from CHEQUERECIBIDO have no payment-form column here, so the query supplies
                ' the constant 2 for them in this loop (the second loop uses 1).
                sql2 = sql2 & " 2 AS CODFORMACOBRO, CR.CODCOBRANZA AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CHEQUERECIBIDO CR " & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa "

                cmd = New SqlCommand(sql2, cnn)
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                dar = cmd.ExecuteReader()
                ' Reset on every iteration so that a cheque with no match does not inherit the
                ' codes of the previous cheque in the table.
                codcobranza = "NULL"
                codFormaCobro = "NULL"
                ' Each row read overwrites the previous values, so if the cheque appears in both
                ' tables the last row read wins. If no row matches, both values stay NULL.
                Do While dar.Read()

                    codcobranza = dar.Item("CODIGO")
                    codFormaCobro = dar.Item("CODFORMACOBRO")

                Loop
                ' The reader must be closed before the INSERT runs on the same connection, because
                ' a SqlConnection allows only one open reader unless multiple active result sets
                ' are enabled.
                dar.Close()

                codBanco = dtCambioCheque.Rows(ContadorReg).Item("CodBanco")
                codMoneda = dtCambioCheque.Rows(ContadorReg).Item("CodMoneda")
                fechaingreso = dtCambioCheque.Rows(ContadorReg).Item("FechaIngreso")
                fechavcto = dtCambioCheque.Rows(ContadorReg).Item("FechaVcto")
                importe = dtCambioCheque.Rows(ContadorReg).Item("Importe")
                ' The amount goes to SQL Server as text, so it is normalised to a dot decimal
                ' without grouping: "1.234,56" becomes "1234,56" after this line and "1234.56"
                ' after the next.
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                codEstado = dtCambioCheque.Rows(ContadorReg).Item("CodEstado")
                codLibrador = dtCambioCheque.Rows(ContadorReg).Item("CodLibrador")
                cotizacion1 = dtCambioCheque.Rows(ContadorReg).Item("Cotizacion1")
                cotizacion2 = dtCambioCheque.Rows(ContadorReg).Item("Cotizacion2")

                ' When both rates are empty, both become "1.0000". If only cotizacion2 is empty,
                ' it alone becomes "1.0000". An empty cotizacion1 with a filled cotizacion2 is
                ' left empty and reaches the INSERT as an empty string, since the rates are not
                ' passed through ValorSql.
                If cotizacion1 = "" And cotizacion2 = "" Then

                    cotizacion1 = "1.0000"
                    cotizacion2 = "1.0000"

                Else

                    If cotizacion2 = "" Then cotizacion2 = "1.0000"

                End If

                ' The cheque number fills both NUMCHEQUE and CHEQUENUEVO, with CHEQUEANTERIOR and
                ' CODINGRESO left NULL. NUMCAJA is fixed at 4 and CODFORCOBRO at 2, and the same
                ' currency code fills CODMONEDA and COB_CODMONEDA.
                sql = ""
                sql = sql & " INSERT INTO CHEQUESREEMPLAZADOS (CODOPERACION, NUMCHEQUE, " & vbCrLf
                sql = sql & " CHEQUENUEVO, CHEQUEANTERIOR, CODBANCO, IMPORTE, " & vbCrLf
                sql = sql & " CODCOBRANZA, CODINGRESO, NUMCAJA, CODMONEDA, COB_CODMONEDA, CODFORMACOBRO, " & vbCrLf
                sql = sql & " CODFORCOBRO, CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, " & vbCrLf
                sql = sql & " CODLIBRADOR, COTIZACION1, COTIZACION2, FECGRA, OBSERVACION) " & vbCrLf
                sql = sql & " VALUES ( @codoperacion, @numcheque, " & vbCrLf
                sql = sql & " @numcheque, NULL, @codbanco, @importe, " & vbCrLf
                sql = sql & " @codcobranza, NULL, 4, @codmoneda, @codmoneda, @codformacobro, " & vbCrLf
                sql = sql & " 2, @codsucursal, @codestado, @codusuario, @codempresa, " & vbCrLf
                sql = sql & " @codlibrador, @cotizacion1, @cotizacion2, GETDATE(), NULL ) "

                cmd = New SqlCommand(sql, cnn)
                ' Codes go through ValorSql so that the "NULL" placeholder from the lookup, or an
                ' empty cell, is stored as a real SQL NULL rather than the text "NULL".
                cmd.Parameters.AddWithValue("@codoperacion", ValorSql(CodigoChequeReemplazados))
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codbanco", ValorSql(codBanco))
                ' Importe is passed as the normalised string without ValorSql, so an empty amount
                ' is sent as an empty string, not as NULL.
                cmd.Parameters.AddWithValue("@importe", importe)
                cmd.Parameters.AddWithValue("@codcobranza", ValorSql(codcobranza))
                cmd.Parameters.AddWithValue("@codmoneda", ValorSql(codMoneda))
                cmd.Parameters.AddWithValue("@codformacobro", ValorSql(codFormaCobro))
                cmd.Parameters.AddWithValue("@codsucursal", codSucursal)
                cmd.Parameters.AddWithValue("@codestado", ValorSql(codEstado))
                cmd.Parameters.AddWithValue("@codusuario", codusuario)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                cmd.Parameters.AddWithValue("@codlibrador", ValorSql(codLibrador))
                cmd.Parameters.AddWithValue("@cotizacion1", cotizacion1)
                cmd.Parameters.AddWithValue("@cotizacion2", cotizacion2)
                cmd.ExecuteNonQuery()

            Next

            ' Second table: each cheque here is recorded as the earlier cheque of the same
            ' operation, sharing CodigoChequeReemplazados with the first loop.
            For ContadorReg = 0 To dtCambioChequesCA.Rows.Count - 1

                numcheque = dtCambioChequesCA.Rows(ContadorReg).Item("NumCheque")

                sql2 = ""
                sql2 = sql2 & " SELECT " & vbCrLf
                sql2 = sql2 & " CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CAJACHEQUESRECIBIDOS CR" & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " UNION ALL " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " SELECT " & vbCrLf
                ' Same lookup as the first loop, except that CHEQUERECIBIDO rows get the constant
                ' payment form 1 instead of 2.
                sql2 = sql2 & " 1 AS CODFORMACOBRO, CR.CODCOBRANZA AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CHEQUERECIBIDO CR " & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa "

                cmd = New SqlCommand(sql2, cnn)
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                dar = cmd.ExecuteReader()
                ' Here the found code is kept in codigo rather than codcobranza, and it is reset
                ' per cheque for the same reason as in the first loop.
                codigo = "NULL"
                codFormaCobro = "NULL"
                Do While dar.Read()

                    codigo = dar.Item("CODIGO")
                    codFormaCobro = dar.Item("CODFORMACOBRO")

                Loop
                ' Closed before the INSERT for the same single-reader reason as in the first loop.
                dar.Close()

                codBanco = dtCambioChequesCA.Rows(ContadorReg).Item("CodBanco")
                codMoneda = dtCambioChequesCA.Rows(ContadorReg).Item("CodMoneda")
                fechaingreso = dtCambioChequesCA.Rows(ContadorReg).Item("FechaIngreso")
                fechavcto = dtCambioChequesCA.Rows(ContadorReg).Item("FechaVcto")
                importe = dtCambioChequesCA.Rows(ContadorReg).Item("Importe")
                importe = importe.Replace(".", "")
                ' Same amount normalisation as the first loop, for example "10.500,00" becomes
                ' "10500.00".
                importe = importe.Replace(",", ".")
                codEstado = dtCambioChequesCA.Rows(ContadorReg).Item("CodEstado")
                codLibrador = dtCambioChequesCA.Rows(ContadorReg).Item("CodLibrador")
                cotizacion1 = dtCambioChequesCA.Rows(ContadorReg).Item("Cotizacion1")
                cotizacion2 = dtCambioChequesCA.Rows(ContadorReg).Item("Cotizacion2")

                ' Same rate defaults as the first loop, so only a missing cotizacion2 is filled
                ' when cotizacion1 is present.
                If cotizacion1 = "" And cotizacion2 = "" Then

                    cotizacion1 = "1.0000"
                    cotizacion2 = "1.0000"

                Else

                    If cotizacion2 = "" Then cotizacion2 = "1.0000"

                End If

                ' Mirror image of the first INSERT: CHEQUENUEVO is NULL and CHEQUEANTERIOR holds
                ' the cheque number. CODESTADO is the constant 3 instead of the row's state, and
                ' NUMCAJA is not listed, so the table's default applies.
                sql = ""
                sql = sql & " INSERT INTO CHEQUESREEMPLAZADOS (CODOPERACION, NUMCHEQUE, " & vbCrLf
                sql = sql & " CHEQUENUEVO, CHEQUEANTERIOR, CODBANCO, IMPORTE, " & vbCrLf
                sql = sql & " CODCOBRANZA, CODINGRESO, CODMONEDA, COB_CODMONEDA, CODFORMACOBRO, " & vbCrLf
                sql = sql & " CODFORCOBRO, CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, " & vbCrLf
                sql = sql & " CODLIBRADOR, COTIZACION1, COTIZACION2, FECGRA, OBSERVACION) " & vbCrLf
                sql = sql & " VALUES ( @codoperacion, @numcheque, " & vbCrLf
                sql = sql & " NULL, @numcheque, @codbanco, @importe, " & vbCrLf
                sql = sql & " @codcobranza, NULL, @codmoneda, @codmoneda, @codformacobro, " & vbCrLf
                sql = sql & " 2, @codsucursal, 3, @codusuario, @codempresa, " & vbCrLf
                sql = sql & " @codlibrador, @cotizacion1, @cotizacion2, GETDATE(), NULL )"

                cmd = New SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@codoperacion", ValorSql(CodigoChequeReemplazados))
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codbanco", ValorSql(codBanco))
                cmd.Parameters.AddWithValue("@importe", importe)
                ' The lookup result is stored as CODCOBRANZA whether it came from CODINGRESO or
                ' CODCOBRANZA in the source tables, while CODINGRESO stays NULL for these rows.
                cmd.Parameters.AddWithValue("@codcobranza", ValorSql(codigo))
                cmd.Parameters.AddWithValue("@codmoneda", ValorSql(codMoneda))
                cmd.Parameters.AddWithValue("@codformacobro", ValorSql(codFormaCobro))
                cmd.Parameters.AddWithValue("@codsucursal", codSucursal)
                cmd.Parameters.AddWithValue("@codusuario", codusuario)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                cmd.Parameters.AddWithValue("@codlibrador", ValorSql(codLibrador))
                cmd.Parameters.AddWithValue("@cotizacion1", cotizacion1)
                cmd.Parameters.AddWithValue("@cotizacion2", cotizacion2)
                cmd.ExecuteNonQuery()

            Next

        Catch ex As Exception
            ' Any failure in either loop, including a lookup or conversion error, is shown in a
            ' message box and reported to the caller as False.
            MsgBox(ex.ToString)
            Return False

        Finally

            ' Runs on both the success and the failure path, so the connection opened by
            ' ser.Abrir() is closed before either Return takes effect.
            cnn.Close()

        End Try

        ' Reached only when both loops finish without an exception.
        Return True

    End Function

    ''' <summary>
    ''' Same two-table process as InsertarCambiosChequesVarios_ORI, returning True or False the same
    ''' way. It differs in the first loop, which tags each lookup row by source and fills CODINGRESO
    ''' or CODCOBRANZA accordingly. The parameters sistema, totalCheque, totalInteres and numCaja
    ''' are not read here.
    ''' </summary>
    Public Function InsertarCambiosChequesVarios_BASE(ByVal codusuario As Long, _
                                             ByVal codSucursal As Long, _
                                             ByVal codempresa As Long, _
                                             ByVal sistema As Integer, _
                                             ByVal dtCambioCheque As DataTable, _
                                             ByVal dtCambioChequesCA As DataTable, _
                                             ByVal totalCheque As String, _
                                             ByVal totalInteres As String, _
                                             ByVal numCaja As String) As Boolean


        cnn = New SqlConnection
        cnn = ser.Abrir()

        Dim ContadorReg As Integer

        Dim codcobranza As String


        Dim codigo As String

        Dim codingreso As String
        Dim codMoneda As String
        Dim codFormaCobro As String

        Dim CodigoChequeReemplazados As String

        ' One operation code for the whole call, shared by the rows of both tables, exactly as in
        ' the _ORI method.
        CodigoChequeReemplazados = sentFuncion.MaximoMas1("CODOPERACION", "CHEQUESREEMPLAZADOS", cnn)

        Dim numcheque As String
        Dim codBanco As String
        Dim codLibrador As String
        Dim codEstado As String
        Dim importe As String
        Dim fechavcto As String
        Dim fechaingreso As String
        Dim cotizacion1 As String
        Dim cotizacion2 As String

        If Val(codcobranza) = 0 Then
            codcobranza = "NULL"
        End If

        If Val(codingreso) = 0 Then
            codingreso = "NULL"
        End If

        If Val(codigo) = 0 Then
            codigo = "NULL"
        End If

        Try

            ' First table, recorded as new cheques; unlike _ORI, the lookup keeps the cash-receipt
            ' code and the collection code apart.
            For ContadorReg = 0 To dtCambioCheque.Rows.Count - 1

                numcheque = dtCambioCheque.Rows(ContadorReg).Item("NumCheque")

                sql2 = ""
                sql2 = sql2 & " SELECT " & vbCrLf
                ' ORDEN marks which table each row comes from: 'CONTADO' for CAJACHEQUESRECIBIDOS
                ' and 'CREDITO' for CHEQUERECIBIDO. This lets the read loop put the code into the
                ' right column.
                sql2 = sql2 & " 'CONTADO' AS ORDEN, " & vbCrLf
                sql2 = sql2 & " CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CAJACHEQUESRECIBIDOS CR" & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " UNION ALL " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " SELECT " & vbCrLf
                sql2 = sql2 & " 'CREDITO' AS ORDEN, " & vbCrLf
                sql2 = sql2 & " 2 AS CODFORMACOBRO, CR.CODCOBRANZA AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CHEQUERECIBIDO CR " & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa "

                cmd = New SqlCommand(sql2, cnn)
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                dar = cmd.ExecuteReader()
                ' All three start as "NULL" for each cheque, so a cheque found in neither table
                ' gets NULL in CODINGRESO, CODCOBRANZA and CODFORMACOBRO.
                codingreso = "NULL"
                codcobranza = "NULL"
                codFormaCobro = "NULL"
                Do While dar.Read()

                    ' Each row sets one code and clears the other, so at most one of codingreso
                    ' and codcobranza is non-NULL afterwards. If both sources match, the row read
                    ' last decides which; for example, a CREDITO row read last leaves codingreso
                    ' "NULL" and a payment form of 2.
                    If dar.Item("ORDEN") = "CONTADO" Then

                        codingreso = dar.Item("CODIGO")
                        codFormaCobro = dar.Item("CODFORMACOBRO")
                        codcobranza = "NULL"

                    Else

                        codcobranza = dar.Item("CODIGO")
                        codFormaCobro = dar.Item("CODFORMACOBRO")
                        codingreso = "NULL"

                    End If

                Loop
                ' Closed before the INSERT, because the connection can hold only one open reader.
                dar.Close()

                codBanco = dtCambioCheque.Rows(ContadorReg).Item("CodBanco")
                codMoneda = dtCambioCheque.Rows(ContadorReg).Item("CodMoneda")
                fechaingreso = dtCambioCheque.Rows(ContadorReg).Item("FechaIngreso")
                fechavcto = dtCambioCheque.Rows(ContadorReg).Item("FechaVcto")
                importe = dtCambioCheque.Rows(ContadorReg).Item("Importe")
                ' Same conversion as in _ORI: "2.000,50" turns into "2000,50" and then "2000.50".
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                codEstado = dtCambioCheque.Rows(ContadorReg).Item("CodEstado")
                codLibrador = dtCambioCheque.Rows(ContadorReg).Item("CodLibrador")
                cotizacion1 = dtCambioCheque.Rows(ContadorReg).Item("Cotizacion1")
                cotizacion2 = dtCambioCheque.Rows(ContadorReg).Item("Cotizacion2")

                ' Defaults as in _ORI: both empty gives 1.0000 for each, and an empty cotizacion2
                ' alone gets 1.0000.
                If cotizacion1 = "" And cotizacion2 = "" Then

                    cotizacion1 = "1.0000"
                    cotizacion2 = "1.0000"

                Else

                    If cotizacion2 = "" Then cotizacion2 = "1.0000"

                End If

                ' Identical to the first INSERT of _ORI except that CODINGRESO now takes
                ' @codingreso. NUMCAJA is still the constant 4, not the numCaja argument.
                sql = ""
                sql = sql & " INSERT INTO CHEQUESREEMPLAZADOS (CODOPERACION, NUMCHEQUE, " & vbCrLf
                sql = sql & " CHEQUENUEVO, CHEQUEANTERIOR, CODBANCO, IMPORTE, " & vbCrLf
                sql = sql & " CODCOBRANZA, CODINGRESO, NUMCAJA, CODMONEDA, COB_CODMONEDA, CODFORMACOBRO, " & vbCrLf
                sql = sql & " CODFORCOBRO, CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, " & vbCrLf
                sql = sql & " CODLIBRADOR, COTIZACION1, COTIZACION2, FECGRA, OBSERVACION) " & vbCrLf
                sql = sql & " VALUES ( @codoperacion, @numcheque, " & vbCrLf
                sql = sql & " @numcheque, NULL, @codbanco, @importe, " & vbCrLf
                sql = sql & " @codcobranza, @codingreso, 4, @codmoneda, @codmoneda, @codformacobro, " & vbCrLf
                sql = sql & " 2, @codsucursal, @codestado, @codusuario, @codempresa, " & vbCrLf
                sql = sql & " @codlibrador, @cotizacion1, @cotizacion2, GETDATE(), NULL ) "

                cmd = New SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@codoperacion", ValorSql(CodigoChequeReemplazados))
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codbanco", ValorSql(codBanco))
                cmd.Parameters.AddWithValue("@importe", importe)
                cmd.Parameters.AddWithValue("@codcobranza", ValorSql(codcobranza))
                ' For a cheque found only in CAJACHEQUESRECIBIDOS, this carries its CODINGRESO
                ' while @codcobranza becomes DBNull, and vice versa for CHEQUERECIBIDO.
                cmd.Parameters.AddWithValue("@codingreso", ValorSql(codingreso))
                cmd.Parameters.AddWithValue("@codmoneda", ValorSql(codMoneda))
                cmd.Parameters.AddWithValue("@codformacobro", ValorSql(codFormaCobro))
                cmd.Parameters.AddWithValue("@codsucursal", codSucursal)
                cmd.Parameters.AddWithValue("@codestado", ValorSql(codEstado))
                cmd.Parameters.AddWithValue("@codusuario", codusuario)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                cmd.Parameters.AddWithValue("@codlibrador", ValorSql(codLibrador))
                cmd.Parameters.AddWithValue("@cotizacion1", cotizacion1)
                cmd.Parameters.AddWithValue("@cotizacion2", cotizacion2)
                cmd.ExecuteNonQuery()

            Next

            ' Second table, written as earlier cheques exactly as in the second loop of _ORI.
            For ContadorReg = 0 To dtCambioChequesCA.Rows.Count - 1

                numcheque = dtCambioChequesCA.Rows(ContadorReg).Item("NumCheque")

                sql2 = ""
                sql2 = sql2 & " SELECT " & vbCrLf
                sql2 = sql2 & " CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CAJACHEQUESRECIBIDOS CR" & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " UNION ALL " & vbCrLf
                sql2 = sql2 & " " & vbCrLf
                sql2 = sql2 & " SELECT " & vbCrLf
                ' Constant payment form 1 for CHEQUERECIBIDO matches, as in the second loop of
                ' _ORI.
                sql2 = sql2 & " 1 AS CODFORMACOBRO, CR.CODCOBRANZA AS CODIGO " & vbCrLf
                sql2 = sql2 & " FROM CHEQUERECIBIDO CR " & vbCrLf
                sql2 = sql2 & " WHERE CR.NUMCHEQUE = @numcheque "
                sql2 = sql2 & " AND CR.CODEMPRESA = @codempresa "

                cmd = New SqlCommand(sql2, cnn)
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                dar = cmd.ExecuteReader()
                ' Reset per cheque so that an unmatched cheque gets NULL codes instead of the
                ' previous cheque's values.
                codigo = "NULL"
                codFormaCobro = "NULL"
                Do While dar.Read()

                    codigo = dar.Item("CODIGO")
                    codFormaCobro = dar.Item("CODFORMACOBRO")

                Loop
                ' Closed before the INSERT on the same connection.
                dar.Close()

                codBanco = dtCambioChequesCA.Rows(ContadorReg).Item("CodBanco")
                codMoneda = dtCambioChequesCA.Rows(ContadorReg).Item("CodMoneda")
                fechaingreso = dtCambioChequesCA.Rows(ContadorReg).Item("FechaIngreso")
                fechavcto = dtCambioChequesCA.Rows(ContadorReg).Item("FechaVcto")
                importe = dtCambioChequesCA.Rows(ContadorReg).Item("Importe")
                ' Same dot-decimal normalisation before the amount is sent as text.
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                codEstado = dtCambioChequesCA.Rows(ContadorReg).Item("CodEstado")
                codLibrador = dtCambioChequesCA.Rows(ContadorReg).Item("CodLibrador")
                cotizacion1 = dtCambioChequesCA.Rows(ContadorReg).Item("Cotizacion1")
                cotizacion2 = dtCambioChequesCA.Rows(ContadorReg).Item("Cotizacion2")

                ' Same defaults for missing exchange rates as the other loops.
                If cotizacion1 = "" And cotizacion2 = "" Then

                    cotizacion1 = "1.0000"
                    cotizacion2 = "1.0000"

                Else

                    If cotizacion2 = "" Then cotizacion2 = "1.0000"

                End If

                ' CHEQUEANTERIOR holds the cheque and CODESTADO is fixed at 3. CODINGRESO is NULL
                ' here, unlike the first loop of this method.
                sql = ""
                sql = sql & " INSERT INTO CHEQUESREEMPLAZADOS (CODOPERACION, NUMCHEQUE, " & vbCrLf
                sql = sql & " CHEQUENUEVO, CHEQUEANTERIOR, CODBANCO, IMPORTE, " & vbCrLf
                sql = sql & " CODCOBRANZA, CODINGRESO, CODMONEDA, COB_CODMONEDA, CODFORMACOBRO, " & vbCrLf
                sql = sql & " CODFORCOBRO, CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, " & vbCrLf
                sql = sql & " CODLIBRADOR, COTIZACION1, COTIZACION2, FECGRA, OBSERVACION) " & vbCrLf
                sql = sql & " VALUES ( @codoperacion, @numcheque, " & vbCrLf
                sql = sql & " NULL, @numcheque, @codbanco, @importe, " & vbCrLf
                sql = sql & " @codcobranza, NULL, @codmoneda, @codmoneda, @codformacobro, " & vbCrLf
                sql = sql & " 2, @codsucursal, 3, @codusuario, @codempresa, " & vbCrLf
                sql = sql & " @codlibrador, @cotizacion1, @cotizacion2, GETDATE(), NULL )"

                cmd = New SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@codoperacion", ValorSql(CodigoChequeReemplazados))
                cmd.Parameters.AddWithValue("@numcheque", numcheque)
                cmd.Parameters.AddWithValue("@codbanco", ValorSql(codBanco))
                cmd.Parameters.AddWithValue("@importe", importe)
                ' The code found by the lookup, from either source table, is written as
                ' CODCOBRANZA.
                cmd.Parameters.AddWithValue("@codcobranza", ValorSql(codigo))
                cmd.Parameters.AddWithValue("@codmoneda", ValorSql(codMoneda))
                cmd.Parameters.AddWithValue("@codformacobro", ValorSql(codFormaCobro))
                cmd.Parameters.AddWithValue("@codsucursal", codSucursal)
                cmd.Parameters.AddWithValue("@codusuario", codusuario)
                cmd.Parameters.AddWithValue("@codempresa", codempresa)
                cmd.Parameters.AddWithValue("@codlibrador", ValorSql(codLibrador))
                cmd.Parameters.AddWithValue("@cotizacion1", cotizacion1)
                cmd.Parameters.AddWithValue("@cotizacion2", cotizacion2)
                cmd.ExecuteNonQuery()

            Next

        Catch ex As Exception
            ' Shows the exception and returns False; inserts already executed in this call are
            ' kept because no transaction is used.
            MsgBox(ex.ToString)
            Return False

        Finally

            ' Always executed, so the connection is closed after both a failure and a success.
            cnn.Close()

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Maps the string placeholders used above to a parameter value: Nothing, "" and "NULL" become
    ''' DBNull.Value, and anything else is passed through unchanged.
    ''' </summary>
    Private Function ValorSql(ByVal valor As String) As Object

        ' For example, codcobranza left at "NULL" because the cheque was not found becomes
        ' DBNull.Value, and an empty CodBanco cell is stored as NULL as well.
        If valor Is Nothing OrElse valor = "" OrElse valor = "NULL" Then
            Return DBNull.Value
        End If

        ' Non-empty values stay strings, so SQL Server converts them to the column type when the
        ' INSERT runs.
        Return valor

    End Function


#End Region

End Class

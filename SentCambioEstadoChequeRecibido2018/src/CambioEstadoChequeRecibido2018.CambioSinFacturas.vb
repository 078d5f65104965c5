' Records the exchange of a received check for a set of replacement checks or items inside one SQL
' Server transaction. The sistema flag picks the table family: 1 works on CAJACHEQUESRECIBIDOS and
' the ingreso code, any other value on CHEQUERECIBIDO and the cobranza code. The method first
' reads the original check's payment codes, then inserts one replacement row per DataTable row, a
' CAMBIOCHEQUE header with a newly numbered code and one CAMBIOCHEQUEDET line per row. Last, it
' marks the original check as exchanged and commits. The connection, commands, readers and SQL
' text live in class fields (cnn, cmd, dar, dr, sql, sql2), so each step reuses what the previous
' one left.
Partial Public Class CambioEstadoChequeRecibido2018

    ''' <summary>
    ''' Identifies the original check by numChequeRef, codBancoRef and codempresa, and takes the
    ''' replacements from dtcambiocheque. Returns True only after the commit; every error path shows
    ''' a message box and returns False. The fecha, fechavcto, codestado and codLibrador arguments
    ''' are overwritten by the values in each row.
    ''' </summary>
    Public Function ModificarCambioCheques2(ByVal numChequeRef As String, ByVal codBancoRef As Long, ByVal codestado As Long, _
                                  ByVal codusuario As Long, ByVal confestado As String, ByVal codSucursal As Long, _
                                  ByVal codempresa As Long, ByVal sistema As Integer, _
                                  ByVal fecha As String, ByVal fechavcto As String, _
                                  ByVal librador As String, ByVal codLibrador As String, _
                                  ByVal dtcambiocheque As DataTable, ByVal fechaCambio As String, _
                                  ByVal totalCambio As String, _
                                  ByVal comisionable As Integer) As Boolean
        'comisionable = 0: No    1: Si

        Dim trans As SqlClient.SqlTransaction

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir


        ' Every later command is created on this transaction, so all inserts and the final update
        ' succeed or fail together.
        trans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarCambioCheque")
        codestado = 1
        ' Each row replaces this value later, so this first setting does not reach any insert.
        If Val(codLibrador) = 0 Then codLibrador = "NULL"


        Dim codigo, I As Integer
        Dim numbanco, numcheque As String
        Dim coddivisa, numdivisa As String
        Dim codformacobro, numformacobro As String

        Dim banco, importe, numestado As String

        Try
            sql2 = ""
            If sistema = 1 Then
                sql2 = " SELECT " & vbCrLf & _
                       " CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODINGRESO " & vbCrLf & _
                       " FROM CAJACHEQUESRECIBIDOS CR" & vbCrLf & _
                       " WHERE CR.NUMCHEQUE = @NUMCHEQUE  AND CR.CODEMPRESA = @CODEMPRESA AND CR.CODBANCO = @CODBANCO "

                cmd = New SqlClient.SqlCommand(sql2, cnn, trans)
                cmd.Parameters.AddWithValue("@NUMCHEQUE", numChequeRef)
                cmd.Parameters.AddWithValue("@CODEMPRESA", codempresa)
                cmd.Parameters.AddWithValue("@CODBANCO", codBancoRef)
                ' If several rows match, the loop keeps the last row's values. If none match,
                ' numformacobro and codformacobro stay Nothing and are passed on that way.
                dar = cmd.ExecuteReader
                While dar.Read
                    numformacobro = dar("CODINGRESO")
                    codformacobro = dar("CODFORMACOBRO")
                End While

            Else
                sql2 = " SELECT " & vbCrLf & _
                       " CR.CODCOBRANZA AS CODCOBRANZA " & vbCrLf & _
                       " FROM CHEQUERECIBIDO CR" & vbCrLf & _
                       " WHERE CR.NUMCHEQUE = @NUMCHEQUE  AND CR.CODEMPRESA = @CODEMPRESA AND CR.CODBANCO = @CODBANCO "

                cmd = New SqlClient.SqlCommand(sql2, cnn, trans)
                cmd.Parameters.AddWithValue("@NUMCHEQUE", numChequeRef)
                cmd.Parameters.AddWithValue("@CODEMPRESA", codempresa)
                cmd.Parameters.AddWithValue("@CODBANCO", codBancoRef)
                dar = cmd.ExecuteReader
                While dar.Read
                    ' For sistema other than 1 only the cobranza code is read, so codformacobro is
                    ' never set on this path.
                    numformacobro = dar("CODCOBRANZA")
                End While

            End If
        Catch ex As Exception
            ' A lookup failure closes the connection before anything is written and leaves the
            ' transaction uncommitted.
            MsgBox(ex.ToString)
            cnn.Close()
            Return False
        Finally
            ' The reader has to be closed before the same connection can run the inserts that
            ' follow.
            If dar IsNot Nothing Then dar.Close()
        End Try

        Dim codbanco, numlibrador, deslibrador, cot1, cot2 As String
        Try

            'GRABA LOS CHEQUES QUE SE EFECTÚAN EL CAMBIO en CHEQUERECIBIDO
            For I = 0 To dtcambiocheque.Rows.Count - 1
                ' Each DataTable row is one replacement item, and the row's columns are read as
                ' text.
                codbanco = dtcambiocheque.Rows(I)("CodBanco")
                numbanco = dtcambiocheque.Rows(I)("NumBanco")
                banco = dtcambiocheque.Rows(I)("DesBanco")
                numcheque = dtcambiocheque.Rows(I)("NumCheque")
                coddivisa = dtcambiocheque.Rows(I)("CodMoneda")
                numdivisa = dtcambiocheque.Rows(I)("NumMoneda")
                fecha = dtcambiocheque.Rows(I)("FechaIngreso")
                fechavcto = dtcambiocheque.Rows(I)("FechaVcto")
                importe = dtcambiocheque.Rows(I)("Importe")
                ' Converts a comma-decimal, dot-thousands amount to SQL's dot-decimal form, e.g.
                ' "1.234,56" becomes "1234,56" and then "1234.56". The two Replace calls must run
                ' in this order.
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                ' The row's state feeds both CODESTADO and, as text, CONFIRMADO.
                codestado = dtcambiocheque.Rows(I)("CodEstado")
                numestado = dtcambiocheque.Rows(I)("NumEstado")
                codLibrador = dtcambiocheque.Rows(I)("CodLibrador")
                ' A librador code that Val reads as 0, such as "" or "0", becomes the literal text
                ' "NULL" before it goes through ValorParametro.
                If Val(codLibrador) = 0 Then codLibrador = "NULL"
                numlibrador = dtcambiocheque.Rows(I)("NumLibrador")
                deslibrador = dtcambiocheque.Rows(I)("DesLibrador")
                cot1 = dtcambiocheque.Rows(I)("Cotizacion1")
                ' Both exchange rates get the same comma-to-dot conversion as the amount.
                cot1 = cot1.Replace(".", "")
                cot1 = cot1.Replace(",", ".")
                cot2 = dtcambiocheque.Rows(I)("Cotizacion2")
                cot2 = cot2.Replace(".", "")
                cot2 = cot2.Replace(",", ".")

                sql = ""
                If sistema = 1 Then
                    ' Each new check gets NUMCAJA 4 and FECHA_INGRESO set to the server time.
                    ' CODBANCO_REF and NUMCHEQUE_REF link it back to the check being exchanged.
                    sql = " INSERT INTO CAJACHEQUESRECIBIDOS (CODFORMACOBRO, CODINGRESO, CODBANCO, NUMCHEQUE, CODMONEDA, " & vbCrLf & _
                          " CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf & _
                          " IMPORTE, COTIZACION1, COTIZACION2 ,FECGRA, LIBRADOR, " & vbCrLf & _
                          " NUMCAJA, CONFIRMADO, CODLIBRADOR, CODBANCO_REF, NUMCHEQUE_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf & _
                          " VALUES (@CODFORMACOBRO, @FORMACOBRO, @CODBANCO, @NUMCHEQUE, @CODMONEDA, " & vbCrLf & _
                          " @CODSUCURSAL, @CODESTADO, @CODUSUARIO, @CODEMPRESA, @FECHAVCTO, " & vbCrLf & _
                          " @IMPORTE, @COTIZACION1, @COTIZACION2, @FECGRA, @LIBRADOR, " & vbCrLf & _
                          " 4, @CONFIRMADO, @CODLIBRADOR, @CODBANCO_REF, @NUMCHEQUE_REF, GETDATE(), @COMISIONABLE ) "
                Else
                    ' In CHEQUERECIBIDO the cobranza currency repeats @CODMONEDA and CODFORCOBRO
                    ' is fixed at 2.
                    sql = " INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODMONEDA, CODSUCURSAL, CODBANCO, CODCOBRANZA, " & vbCrLf & _
                          " COB_CODMONEDA, CODFORCOBRO, CODESTADO, CODUSUARIO, CODEMPRESA, " & vbCrLf & _
                          " FECHAVCTO, IMPORTE, COTIZACION1, COTIZACION2, FECGRA, " & vbCrLf & _
                          " LIBRADOR, NUMCAJA, CONFIRMADO, CODLIBRADOR, NUMCHEQUE_REF, CODBANCO_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf & _
                          " VALUES (@NUMCHEQUE, @CODMONEDA, @CODSUCURSAL, @CODBANCO, @FORMACOBRO, " & vbCrLf & _
                          " @CODMONEDA, 2, @CODESTADO, @CODUSUARIO, @CODEMPRESA, " & vbCrLf & _
                          " @FECHAVCTO, @IMPORTE, @COTIZACION1, @COTIZACION2, @FECGRA, " & vbCrLf & _
                          " @LIBRADOR, 4, @CONFIRMADO, @CODLIBRADOR, @NUMCHEQUE_REF, @CODBANCO_REF, GETDATE(), @COMISIONABLE )"
                End If
                cmd = New SqlClient.SqlCommand(sql, cnn, trans)
                If sistema = 1 Then
                    ' Only the CAJACHEQUESRECIBIDOS statement has @CODFORMACOBRO, so the parameter
                    ' is added only for sistema = 1.
                    cmd.Parameters.AddWithValue("@CODFORMACOBRO", ValorParametro(codformacobro))
                End If
                cmd.Parameters.AddWithValue("@FORMACOBRO", ValorParametro(numformacobro))
                cmd.Parameters.AddWithValue("@CODBANCO", ValorParametro(codbanco))
                cmd.Parameters.AddWithValue("@NUMCHEQUE", numcheque)
                cmd.Parameters.AddWithValue("@CODMONEDA", ValorParametro(coddivisa))
                cmd.Parameters.AddWithValue("@CODSUCURSAL", codSucursal)
                cmd.Parameters.AddWithValue("@CODESTADO", codestado)
                cmd.Parameters.AddWithValue("@CODUSUARIO", codusuario)
                cmd.Parameters.AddWithValue("@CODEMPRESA", codempresa)
                cmd.Parameters.AddWithValue("@FECHAVCTO", fechavcto)
                cmd.Parameters.AddWithValue("@IMPORTE", importe)
                cmd.Parameters.AddWithValue("@COTIZACION1", cot1)
                cmd.Parameters.AddWithValue("@COTIZACION2", cot2)
                ' FECGRA takes the row's FechaIngreso, not the server time.
                cmd.Parameters.AddWithValue("@FECGRA", fecha)
                cmd.Parameters.AddWithValue("@LIBRADOR", deslibrador)
                cmd.Parameters.AddWithValue("@CONFIRMADO", CStr(codestado))
                cmd.Parameters.AddWithValue("@CODLIBRADOR", ValorParametro(codLibrador))
                cmd.Parameters.AddWithValue("@CODBANCO_REF", codBancoRef)
                cmd.Parameters.AddWithValue("@NUMCHEQUE_REF", numChequeRef)
                cmd.Parameters.AddWithValue("@COMISIONABLE", comisionable)
                cmd.ExecuteNonQuery()
            Next


            Try
                totalCambio = totalCambio
                totalCambio = totalCambio.Replace(".", "")
                totalCambio = totalCambio.Replace(",", ".")


                'GRABA CABECERA DE CAMBIOCHEQUE
                If sistema = 1 Then
                    sql = ""
                    ' Numbers the header as MAX(CODCAMBIO)+1, e.g. a highest code of 41 gives 42
                    ' and an empty table gives 1. UPDLOCK and HOLDLOCK keep the range locked until
                    ' commit, so concurrent exchanges cannot take the same number. MODALIDAD 0
                    ' goes with the ingreso code and CODCOBRANZA NULL.
                    sql = " DECLARE @CODCAMBIO NUMERIC(9) " & vbCrLf & _
                " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE WITH (UPDLOCK, HOLDLOCK)) " & vbCrLf & _
                " INSERT INTO CAMBIOCHEQUE(CODCAMBIO, CODMEPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA) " & vbCrLf & _
                " VALUES (@CODCAMBIO, @CODEMPRESA, @NUMCHEQUE, @CODBANCO, @FECHACAMBIO, " & vbCrLf & _
                " @TOTAL , 0, NULL, @FORMACOBRO, @CODUSUARIO, GETDATE() )" & _
                " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO "
                Else
                    sql = ""
                    ' MODALIDAD 1 stores the code in CODCOBRANZA and leaves CODINGRESO NULL. The
                    ' trailing SELECT returns the new code to the client.
                    sql = " DECLARE @CODCAMBIO NUMERIC(9) " & vbCrLf & _
                " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE WITH (UPDLOCK, HOLDLOCK)) " & vbCrLf & _
                sql & _
                " INSERT INTO CAMBIOCHEQUE(CODCAMBIO, CODMEPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA) " & vbCrLf & _
                " VALUES (@CODCAMBIO, @CODEMPRESA, @NUMCHEQUE, @CODBANCO, @FECHACAMBIO, " & vbCrLf & _
                " @TOTAL , 1, @FORMACOBRO, NULL, @CODUSUARIO, GETDATE() )" & _
                " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO "
                End If


                ' Reuses the last command object, which is already bound to the transaction. Clear
                ' removes the previous row's parameters, whose names would otherwise clash with
                ' the ones added next.
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CODEMPRESA", codempresa)
                cmd.Parameters.AddWithValue("@NUMCHEQUE", numChequeRef)
                cmd.Parameters.AddWithValue("@CODBANCO", codBancoRef)
                cmd.Parameters.AddWithValue("@FECHACAMBIO", fechaCambio)
                ' The header total gets the same comma-to-dot conversion, e.g. "10.500,00" becomes
                ' "10500.00".
                cmd.Parameters.AddWithValue("@TOTAL", totalCambio)
                cmd.Parameters.AddWithValue("@FORMACOBRO", ValorParametro(numformacobro))
                cmd.Parameters.AddWithValue("@CODUSUARIO", codusuario)
                dr = cmd.ExecuteReader
                If dr.HasRows Then
                    dr.Read()
                    ' The new exchange code links the detail lines and the update of the original
                    ' check.
                    codigo = dr("CODIGO")
                    dr.Close()
                End If

                'Insertar detalles de CAMBIOCHEQUEDET
                For I = 0 To dtcambiocheque.Rows.Count - 1
                    codbanco = dtcambiocheque.Rows(I)("CodBanco")
                    numcheque = dtcambiocheque.Rows(I)("NumCheque")
                    importe = dtcambiocheque.Rows(I)("Importe")
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")
                    ' A row with no bank code counts as a non-check item, so its bank and number
                    ' are passed as the text "NULL".
                    If codbanco = "" Then
                        codbanco = "NULL"
                        numcheque = "NULL"
                    End If

                    sql = ""
                    sql = " INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, NUMCHEQUE, CODBANCO, CODFORCOBRO, IMPORTE) " & vbCrLf & _
                    " VALUES (@CODCAMBIO,  @NUMCHEQUE, @CODBANCO, @CODFORCOBRO, @IMPORTE) "
                    cmd = New SqlClient.SqlCommand(sql, cnn, trans)
                    cmd.Parameters.AddWithValue("@CODCAMBIO", codigo)
                    cmd.Parameters.AddWithValue("@NUMCHEQUE", ValorParametro(numcheque))
                    cmd.Parameters.AddWithValue("@CODBANCO", ValorParametro(codbanco))
                    ' Each detail line takes the payment-form code read at the start, not a value
                    ' from its row.
                    cmd.Parameters.AddWithValue("@CODFORCOBRO", ValorParametro(codformacobro))
                    cmd.Parameters.AddWithValue("@IMPORTE", importe)
                    cmd.ExecuteNonQuery()

                Next

            Catch ex As Exception
                ' Rethrowing passes the error to the outer handler, which skips the commit.
                Throw
            End Try

            'ACTUALIZA EL REGISTRO AFECTADO, EN CHEQUERECIBIDO o CAJACHEQUESRECIBIDOS
            Try
                sql = ""
                If sistema = 1 Then
                    ' Marks the original check with state 5, links it to the new CAMBIOCHEQUE code
                    ' and clears its ingreso, so it no longer counts against that payment.
                    sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf & _
                          " SET CODINGRESO = NULL, CODESTADO = 5, CODCAMBIO = @CODCAMBIO " & vbCrLf & _
                          " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf & _
                          " AND CODEMPRESA = @CODEMPRESA "
                Else
                    ' Same change for the CHEQUERECIBIDO family, where the cobranza link is the
                    ' one cleared.
                    sql = " UPDATE CHEQUERECIBIDO " & vbCrLf & _
                          " SET CODCOBRANZA = NULL, CODESTADO = 5, CODCAMBIO = @CODCAMBIO " & vbCrLf & _
                          " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf & _
                          " AND CODEMPRESA = @CODEMPRESA "
                End If

                cmd = New SqlClient.SqlCommand(sql, cnn, trans)
                cmd.Parameters.AddWithValue("@CODCAMBIO", codigo)
                cmd.Parameters.AddWithValue("@NUMCHEQUE", numChequeRef)
                cmd.Parameters.AddWithValue("@CODBANCO", codBancoRef)
                cmd.Parameters.AddWithValue("@CODEMPRESA", codempresa)
                cmd.ExecuteNonQuery()
                ' The commit runs only after every insert and the update have succeeded. Any
                ' earlier exception jumps to the outer Catch with the transaction still open.
                trans.Commit()

            Catch ex As Exception
                Throw
            End Try

        Catch ex As Exception
            ' An uncommitted transaction is rolled back when the connection closes in Finally, so
            ' a failure leaves no partial exchange.
            MsgBox(ex.ToString)
            Return False
        Finally
            ' Runs on both success and failure and releases the connection opened by ser.Abrir.
            cnn.Close()
        End Try


        ' Returns True once the exchange is committed. Errors are reported through the message box
        ' and return False.
        Return True
    End Function


End Class

Imports System.Data.SqlClient

''' <summary>
''' Holds the database work for delivered-document planillas: saving, rewriting and deleting the
''' rows of a planilla together with the PAGARE created for it, plus the read queries behind the
''' lookup and detail screens. The write methods each open their own connection and transaction.
''' They report errors through message boxes and return False rather than throwing.
''' </summary>
Public Class SentDocumentosEntregados
    ''' <summary>
    ''' Every method shares the fields below, and each call overwrites cnn, sql, cmd, da, dr, dt and
    ''' ds, so one instance must serve one call at a time.
    ''' </summary>
    Dim sentfuncion As New Funcion.Funcion
    Dim sentfuncion2 As New Funcion.Cadenas
    Dim auditoria As New SentAuditoria.Auditoria
    Dim sql As String
    Dim cmd As New SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim dt As DataTable
    Dim cnn As SqlConnection
    Dim myTrans As SqlClient.SqlTransaction
    ''' <summary>
    ''' Helper whose Abrir supplies the connection and whose Cerrar releases it. Several read
    ''' methods replace this field with a new instance. Eliminar and the DsCargar, DrCargarDetalle
    ''' and DsRecorrerDescripcion methods declare a local one that hides it.
    ''' </summary>
    Dim ser As New BD.ABD

    ''' <summary>
    ''' DsRecorrerCodigo clears and returns this same object on every call, so a caller still
    ''' holding an earlier result sees it refilled.
    ''' </summary>
    Dim dtcodigo As New DataTable("CODIGO")
    ''' <summary>
    ''' Connection object reused by DsRecorrerCodigo through the Abrir overload that takes a
    ''' connection.
    ''' </summary>
    Dim sqlc As New SqlClient.SqlConnection

    ''' <summary>
    ''' Saves a new planilla in one transaction. It inserts one DOCUMENTOSENTREGADOS row per
    ''' detDetalle row, then one PAGARE with a single PAGARECUOTAS row, then links the planilla rows
    ''' to that pagare and records an audit movement. cor = 1 stores the person code in CODCHOFER;
    ''' any other value stores it in CODCOBRADOR. Amounts arrive as comma-decimal text and are
    ''' converted before use. Returns True only after Commit.
    ''' </summary>
    Public Function Insertar(ByVal codEmpresa As String, ByVal codUsuario As String, ByVal CodCobrador As String,
                             ByVal codcomprobante As String, ByVal FechaPlanilla As String, ByVal NumeroPlanilla As String,
                             ByVal codcomprobantePc As String,
                             ByVal SucCodigo As String, ByVal ipmaquina As String, ByVal cor As Integer, ByVal OBSERVACION As String,
                             ByVal detDetalle As DataTable, ByVal cotizacion As String, ByVal codcliente As Long,
                             ByVal numeropagare As String, ByVal vcto As String, ByVal importepagare As String, ByVal moneda As String) As Boolean

        cnn = New SqlConnection
        ' BeginTransaction below needs an open connection, so the connection returned by ser.Abrir
        ' must already be open.
        cnn = ser.Abrir

        Dim cmd2 As SqlCommand = cnn.CreateCommand
        ' Rollback in the Catch block uses the name given here. ADO.NET rejects a command on this
        ' connection that lacks this transaction, so cmd2 must carry it.
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "DocumentosEntregados")
        cmd2.Connection = cnn
        cmd2.Transaction = myTrans
        ' Converts comma-decimal text into the dot form SQL Server parses. Thousand dots are
        ' dropped first, then the comma becomes the decimal point: "6.850,25" → "6850,25" →
        ' "6850.25". A value already written as "6850.25" would become "685025", so callers must
        ' send the comma form.
        cotizacion = cotizacion.Replace(".", "")
        cotizacion = cotizacion.Replace(",", ".")
        ' Every inserted row starts with RENDIDO = 'N'. The literal is concatenated into the SQL
        ' text rather than sent as a parameter.
        Dim estado As String = "N"
        Try

            Dim i As Integer

            ' Values shared by all rows are set once here. Parametro updates a parameter whose
            ' name already exists, so the per-row values below can be reassigned on each pass
            ' without duplicate-name errors. A Nothing observation is stored as an empty string.
            cmd2.Parameters.AddWithValue("@OBSERVACION", If(OBSERVACION, ""))
            Parametro(cmd2, "@CODCOMPROBANTE", codcomprobante)
            ' There are two date parameters. The trimmed INS one goes into each inserted row; the
            ' untrimmed one becomes the pagare's FECHAEMISION further down.
            Parametro(cmd2, "@FECHAPLANILLAINS", If(FechaPlanilla, "").Trim)
            Parametro(cmd2, "@FECHAPLANILLA", FechaPlanilla)
            Parametro(cmd2, "@CODCOBRADOR", CodCobrador)
            Parametro(cmd2, "@CODUSUARIO", codUsuario)
            Parametro(cmd2, "@CODEMPRESA", codEmpresa)
            Parametro(cmd2, "@COTIZACION", cotizacion)
            Parametro(cmd2, "@CODCOMPROBANTEPC", codcomprobantePc)
            Parametro(cmd2, "@CODSUCURSAL", SucCodigo)
            Parametro(cmd2, "@IP", ipmaquina)

            ' An empty detDetalle inserts no rows and leaves DETPC untouched, but the pagare below
            ' is still created and committed.
            For i = 0 To detDetalle.Rows.Count - 1

                Dim importe1 As String
                ' The Importe cell is converted implicitly to String, so a DBNull cell throws here
                ' and the whole planilla is rolled back.
                importe1 = detDetalle.Rows(i).Item("Importe")
                importe1 = importe1.Replace(".", "")
                importe1 = importe1.Replace(",", ".")

                ' This runs again on every pass. After the first row it changes nothing, provided
                ' the original number held no comma; "1.234" becomes "1234" once and then stays
                ' so.
                NumeroPlanilla = NumeroPlanilla.Replace(".", "")
                NumeroPlanilla = NumeroPlanilla.Replace(",", ".")

                ' The trimmed number fills the row's NUMEROPLANILLA. The untrimmed one becomes
                ' DETPC.ULTIMO and later serves as the key for linking the pagare.
                Parametro(cmd2, "@NUMEROPLANILLAINS", NumeroPlanilla.Trim)
                Parametro(cmd2, "@NUMEROPLANILLA", NumeroPlanilla)
                ' CodVenta and NUMEROCUOTA are passed as the raw cell objects, so a DBNull cell is
                ' sent as NULL.
                Parametro(cmd2, "@CODVENTA", detDetalle.Rows(i).Item("CodVenta"))
                Parametro(cmd2, "@IMPORTE", importe1)
                Parametro(cmd2, "@NUMEROCUOTA", detDetalle.Rows(i).Item("NUMEROCUOTA"))

                ' Each row runs a two-statement batch. The INSERT adds the row, and the UPDATE
                ' sets DETPC.ULTIMO to this planilla number for the entry matched by comprobante,
                ' company, branch and IP. The update therefore repeats once per row with the same
                ' value.
                sql = ""
                ' The two texts differ only in the person column: CODCHOFER for a driver (cor = 1)
                ' and CODCOBRADOR otherwise. @CODCOBRADOR supplies the value in both.
                If cor = 1 Then 'CHOFER
                    sql = "INSERT INTO DOCUMENTOSENTREGADOS(CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCHOFER,CODVENTA, IMPORTE, RENDIDO, CODUSUARIO, CODEMPRESA, OBSERVACION,FECGRA, COTIZACION, CODNUMEROCUOTA) VALUES(@CODCOMPROBANTE, @NUMEROPLANILLAINS, @FECHAPLANILLAINS, @CODCOBRADOR, @CODVENTA, @IMPORTE, '" & estado & "', @CODUSUARIO, @CODEMPRESA, @OBSERVACION,  GETDATE(), @COTIZACION, @NUMEROCUOTA)" & vbCrLf & " UPDATE DETPC SET ULTIMO = @NUMEROPLANILLA WHERE CODCOMPROBANTE = @CODCOMPROBANTEPC and CodEmpresa = @CODEMPRESA AND CODSUCURSAL = @CODSUCURSAL AND IP = @IP "
                Else 'COBRADOR
                    sql = "INSERT INTO DOCUMENTOSENTREGADOS(CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR,CODVENTA, IMPORTE, RENDIDO, CODUSUARIO, CODEMPRESA, OBSERVACION,FECGRA, COTIZACION, CODNUMEROCUOTA) VALUES(@CODCOMPROBANTE, @NUMEROPLANILLAINS, @FECHAPLANILLAINS, @CODCOBRADOR, @CODVENTA, @IMPORTE, '" & estado & "', @CODUSUARIO, @CODEMPRESA, @OBSERVACION,  GETDATE(), @COTIZACION, @NUMEROCUOTA)" & vbCrLf & " UPDATE DETPC SET ULTIMO = @NUMEROPLANILLA WHERE CODCOMPROBANTE = @CODCOMPROBANTEPC and CodEmpresa = @CODEMPRESA AND CODSUCURSAL = @CODSUCURSAL AND IP = @IP "
                End If
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()

            Next

            'PAGARE
            importepagare = importepagare.Replace(".", "")
            ' Same conversion as cotizacion, e.g. "1.500,00" → "1500,00" → "1500.00".
            importepagare = importepagare.Replace(",", ".")
            ' Reassigned so that @NUMEROPLANILLA holds the final normalised number the CABEZAL
            ' update matches on.
            Parametro(cmd2, "@NUMEROPLANILLA", NumeroPlanilla)
            Parametro(cmd2, "@NUMPAGARE", numeropagare)
            Parametro(cmd2, "@VCTO", vcto)
            Parametro(cmd2, "@IMPORTEPAGARE", importepagare)
            Parametro(cmd2, "@MONEDA", moneda)
            Dim pagare1 As String
            Dim operacion1 As String
            Dim compropagare As String
            ' Each new key is one above the current maximum returned by sentfuncion.Maximo; a
            ' highest CODPAGARE of 41 gives 42. CODOPERACION is computed the same way.
            pagare1 = sentfuncion.Maximo("CODPAGARE", "PAGARE") + 1
            operacion1 = sentfuncion.Maximo("CODOPERACION", "PAGARE") + 1
            ' The pagare's comprobante code is looked up by NUMTIPOCOMPRO 'PAG' for this company.
            ' pagare1, operacion1, compropagare and codcliente are concatenated into the SQL text
            ' as they stand.
            compropagare = sentfuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", "PAG", codEmpresa)
            sql = ""
            ' IMPORTE and SALDOPAGARE both start at the full amount. COTIZACION1 is fixed at 1,
            ' and COTIZACION2 takes the planilla's converted cotizacion.
            sql = "INSERT INTO PAGARE(CODPAGARE, CODOPERACION, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOMPROBANTE, " _
                & "NUMPAGARE, DESPAGARE, FECHAEMISION, FECHAVCTO, IMPORTE, SALDOPAGARE, FECGRA, CODMONEDA, COTIZACION1, COTIZACION2) VALUES(" _
                & "" & pagare1 & ", " & operacion1 & ", @CODUSUARIO, @CODEMPRESA, @CODSUCURSAL," _
                & " " & codcliente & ", " & compropagare & ", @NUMPAGARE,  'GENERADO DESDE PLANILLA COBRANZA' , @FECHAPLANILLA," _
                & " @VCTO, @IMPORTEPAGARE, @IMPORTEPAGARE, GETDATE(), @MONEDA, 1, @COTIZACION)"
            cmd2.CommandText = sql
            cmd2.ExecuteNonQuery()

            'PAGARE CUOTAS
            sql = ""
            ' The pagare gets exactly one installment, numbered 1, with the same amount, saldo and
            ' due date as the pagare itself.
            sql = "INSERT INTO PAGARECUOTAS(CODPAGARE, NUMEROCUOTA, IMPORTE, SALDO, FECVENCIMIENTO) VALUES(" _
                & pagare1 & ", 1, @IMPORTEPAGARE, @IMPORTEPAGARE, @VCTO) "
            cmd2.CommandText = sql
            cmd2.ExecuteNonQuery()

            'CABEZAL
            sql = ""
            ' Stamps the new pagare code on every row of this planilla, matched by comprobante and
            ' planilla number only.
            sql = "UPDATE DOCUMENTOSENTREGADOS SET CODPAGARE = " & pagare1 & " WHERE CODCOMPROBANTE = @CODCOMPROBANTE AND NUMEROPLANILLA = @NUMEROPLANILLA "
            cmd2.CommandText = sql
            cmd2.ExecuteNonQuery()

            'AUDITORIA DEL ENTREGA DE DOCUMENTOS

            If cor = 1 Then 'CHOFER
                ' The audit entry names the branch, the comprobante type and the driver or
                ' collector by description, and carries the detail row count as text. It receives
                ' cmd2, which carries the open transaction, and an exception here still rolls back
                ' everything above.
                auditoria.InsertarMovimiento("Entrega de Documentos",
                sentfuncion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", SucCodigo, codEmpresa), sentfuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprobantePc, codEmpresa) & " Chofer = " & sentfuncion.Descripcion_Tabla("RTRIM(DESCHOFER)", "CHOFERES", "CODCHOFER", CodCobrador, codEmpresa), NumeroPlanilla, "", "", "", FechaPlanilla, FechaPlanilla, "", "", CStr(detDetalle.Rows.Count), 1, 0, 0, codUsuario, codEmpresa, cmd2)
            Else 'Cobrador
                auditoria.InsertarMovimiento("Entrega de Documentos",
                sentfuncion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", SucCodigo, codEmpresa), sentfuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprobantePc, codEmpresa) & " Cobrador = " & sentfuncion.Descripcion_Tabla("RTRIM(DESCOBRADOR)", "COBRADOR", "CODCOBRADOR", CodCobrador, codEmpresa), NumeroPlanilla, "", "", "", FechaPlanilla, FechaPlanilla, "", "", CStr(detDetalle.Rows.Count), 1, 0, 0, codUsuario, codEmpresa, cmd2)
            End If
            ' Commit comes last, so the rows, pagare, link and audit entry are kept or dropped
            ' together.
            myTrans.Commit()
            Return True
        Catch ex As Exception
            ' The exception is shown here, and again after the rollback attempt unless the
            ' rollback itself fails.
            MsgBox(ex.ToString)

            Try
                ' Rolls back by the name given at BeginTransaction. If the rollback raises a
                ' SqlException while the transaction still has a connection, the method shows that
                ' error and returns False at once. Otherwise it falls through to the second
                ' message.
                myTrans.Rollback("DocumentosEntregados")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    MsgBox("Error" & vbCrLf & ex2.ToString)
                    Return False
                End If
            End Try

            MsgBox("Error" & vbCrLf & ex.ToString)
            Return False
        Finally
            ' Runs on every exit, including after Return True, so the connection is released
            ' whether or not the save succeeded.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try

    End Function

    ''' <summary>
    ''' Rewrites an existing planilla in one transaction. It deletes all the planilla's rows for the
    ''' company and reinserts the detDetalle rows as one batch. It then updates the pagare
    ''' identified by codpagare, or creates one when codpagare is 0 or less, and finally links the
    ''' rows to that pagare. Each row's observation comes from its own OBSERVACION column, and no
    ''' audit movement is written here.
    ''' </summary>
    Public Function Modificar(ByVal codEmpresa As String, ByVal codUsuario As String, ByVal codcobrador As String,
                              ByVal codcomprobante As String,
                              ByVal NumeroPlanilla As String, ByVal CODVENTA As String,
                              ByVal cor As Integer, ByVal OBSERVACION As String, ByVal numventa As String,
                              ByVal codcomp As String, ByVal detDetalle As DataTable, ByVal cotizacion As String,
                              ByVal fechaplanilla As String, ByVal codcliente As Long, ByVal numeropagare As String,
                              ByVal vcto As String, ByVal importepagare As String, ByVal moneda As String,
                              ByVal succodigo As String, ByVal codpagare As Long) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir

        Dim cmd2 As SqlCommand = cnn.CreateCommand
        ' Named transaction, rolled back by the same name in the Catch block.
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarEntregados")
        cmd2.Connection = cnn
        cmd2.Transaction = myTrans
        cotizacion = cotizacion.Replace(".", "")
        cotizacion = cotizacion.Replace(",", ".")
        Dim estado As String = "N"

        Try

            sql = ""
            Parametro(cmd2, "@CODCOMPROBANTE", codcomprobante)
            Parametro(cmd2, "@CODEMPRESA", codEmpresa)
            ' Normalised before the delete so the WHERE matches the stored form, e.g. "1.024" →
            ' "1024".
            NumeroPlanilla = NumeroPlanilla.Replace(".", "")
            NumeroPlanilla = NumeroPlanilla.Replace(",", ".")
            Parametro(cmd2, "@NUMEROPLANILLA", NumeroPlanilla)
            Parametro(cmd2, "@FECHAPLANILLAINS", If(fechaplanilla, "").Trim)
            Parametro(cmd2, "@FECHAPLANILLA", fechaplanilla)
            Parametro(cmd2, "@CODCOBRADOR", codcobrador)
            Parametro(cmd2, "@CODUSUARIO", codUsuario)
            Parametro(cmd2, "@COTIZACION", cotizacion)
            ' The delete runs inside the transaction, so a later failure restores the old rows on
            ' rollback.
            sql = " DELETE DOCUMENTOSENTREGADOS WHERE CODCOMPROBANTE = @CODCOMPROBANTE and CodEmpresa = @CODEMPRESA AND NUMEROPLANILLA = @NUMEROPLANILLA  " & vbCrLf
            cmd2.CommandText = sql
            cmd2.ExecuteNonQuery()
            sql = ""
            Dim i As Integer

            ' All inserts go out as one command text, so each row needs its own numbered
            ' parameters (@CODVENTA0, @IMPORTE0, @CODVENTA1…). With three rows the batch refers to
            ' indexes 0, 1 and 2. cmd2 is new on each call, so AddWithValue never meets an
            ' existing name.
            For i = 0 To detDetalle.Rows.Count - 1

                Dim importe1 As String
                importe1 = detDetalle.Rows(i).Item("Importe")
                importe1 = importe1.Replace(".", "")
                importe1 = importe1.Replace(",", ".")

                NumeroPlanilla = NumeroPlanilla.Replace(".", "")
                NumeroPlanilla = NumeroPlanilla.Replace(",", ".")

                ' ToString turns a DBNull observation into an empty string.
                cmd2.Parameters.AddWithValue("@OBSERVACION" & i, detDetalle.Rows(i).Item("OBSERVACION").ToString)
                cmd2.Parameters.AddWithValue("@CODVENTA" & i, detDetalle.Rows(i).Item("CodVenta"))
                cmd2.Parameters.AddWithValue("@IMPORTE" & i, importe1)
                cmd2.Parameters.AddWithValue("@NUMEROCUOTA" & i, detDetalle.Rows(i).Item("NUMEROCUOTA"))
                Parametro(cmd2, "@NUMEROPLANILLAINS", NumeroPlanilla.Trim)

                If cor = 1 Then 'CHOFER
                    sql = sql & "INSERT INTO DOCUMENTOSENTREGADOS(CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCHOFER,CODVENTA, IMPORTE, RENDIDO, CODUSUARIO, CODEMPRESA, OBSERVACION,FECGRA, COTIZACION, CODNUMEROCUOTA) VALUES(@CODCOMPROBANTE, @NUMEROPLANILLAINS, @FECHAPLANILLAINS, @CODCOBRADOR, @CODVENTA" & i & ", @IMPORTE" & i & ", '" & estado & "', @CODUSUARIO, @CODEMPRESA, @OBSERVACION" & i & ",  GETDATE(), @COTIZACION, @NUMEROCUOTA" & i & ")" & vbCrLf
                Else 'COBRADOR
                    sql = sql & "INSERT INTO DOCUMENTOSENTREGADOS(CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR,CODVENTA, IMPORTE, RENDIDO, CODUSUARIO, CODEMPRESA, OBSERVACION,FECGRA, COTIZACION, CODNUMEROCUOTA) VALUES(@CODCOMPROBANTE, @NUMEROPLANILLAINS, @FECHAPLANILLAINS, @CODCOBRADOR, @CODVENTA" & i & ", @IMPORTE" & i & ", '" & estado & "', @CODUSUARIO, @CODEMPRESA, @OBSERVACION" & i & ",  GETDATE(), @COTIZACION, @NUMEROCUOTA" & i & ")" & vbCrLf
                End If
            Next
            ' With no detail rows the batch text stays empty and is skipped. The planilla is left
            ' with no rows, while the pagare steps below still run.
            If sql <> "" Then
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()
            End If

            'PAGARE
            importepagare = importepagare.Replace(".", "")
            importepagare = importepagare.Replace(",", ".")
            ' Re-set to the final normalised number for the pagare and link updates.
            Parametro(cmd2, "@NUMEROPLANILLA", NumeroPlanilla)
            Parametro(cmd2, "@NUMPAGARE", numeropagare)
            Parametro(cmd2, "@VCTO", vcto)
            Parametro(cmd2, "@IMPORTEPAGARE", importepagare)
            Parametro(cmd2, "@MONEDA", moneda)
            ' CODSUCURSAL is read only by the INSERT branch below.
            Parametro(cmd2, "@CODSUCURSAL", succodigo)
            Dim operacion1 As String
            Dim compropagare As String

            compropagare = sentfuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", "PAG", codEmpresa)

            ' A positive codpagare means the planilla already has a pagare, which is updated in
            ' place. Zero or less creates a new one, following the same steps as Insertar.
            If codpagare > 0 Then
                'ACTUALIZACION PAGARE
                sql = ""
                ' SALDOPAGARE is reset to the new amount, together with the client, comprobante,
                ' dates, currency and cotizacion.
                sql = "UPDATE PAGARE SET CODCLIENTE = " & codcliente & ", CODCOMPROBANTE = " & compropagare & ",  NUMPAGARE = @NUMPAGARE, DESPAGARE = 'GENERADO DESDE PLANILLA COBRANZA', " _
                    & " FECHAEMISION = @FECHAPLANILLA , FECHAVCTO = @VCTO, IMPORTE = @IMPORTEPAGARE , SALDOPAGARE = @IMPORTEPAGARE, FECGRA = GETDATE(),  " _
                    & " CODMONEDA = @MONEDA, COTIZACION1 = 1 , COTIZACION2 = @COTIZACION  WHERE CODEMPRESA = @CODEMPRESA AND CODPAGARE = " & codpagare & " " & vbCrLf
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()

                'PAGARE CUOTAS
                sql = ""
                ' Matched by CODPAGARE alone, so every installment of that pagare takes the new
                ' amount, saldo and due date.
                sql = " UPDATE PAGARECUOTAS SET IMPORTE = @IMPORTEPAGARE , SALDO = @IMPORTEPAGARE, FECVENCIMIENTO = @VCTO " _
                    & " WHERE CODPAGARE = " & codpagare & " " & vbCrLf
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()

            Else
                ' codpagare is replaced by the new key, so the final link update below uses it.
                codpagare = sentfuncion.Maximo("CODPAGARE", "PAGARE") + 1
                operacion1 = sentfuncion.Maximo("CODOPERACION", "PAGARE") + 1
                'PAGARE
                sql = ""
                sql = "INSERT INTO PAGARE(CODPAGARE, CODOPERACION, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOMPROBANTE, " _
                    & "NUMPAGARE, DESPAGARE, FECHAEMISION, FECHAVCTO, IMPORTE, SALDOPAGARE, FECGRA, CODMONEDA, COTIZACION1, COTIZACION2) VALUES(" _
                    & "" & codpagare & ", " & operacion1 & ", @CODUSUARIO, @CODEMPRESA, @CODSUCURSAL," _
                    & " " & codcliente & ", " & compropagare & ", @NUMPAGARE,  'GENERADO DESDE PLANILLA COBRANZA' , @FECHAPLANILLA," _
                    & " @VCTO, @IMPORTEPAGARE, @IMPORTEPAGARE, GETDATE(), @MONEDA, 1, @COTIZACION)"
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()

                'PAGARE CUOTAS
                sql = ""
                sql = "INSERT INTO PAGARECUOTAS(CODPAGARE, NUMEROCUOTA, IMPORTE, SALDO, FECVENCIMIENTO) VALUES(" _
                    & codpagare & ", 1, @IMPORTEPAGARE, @IMPORTEPAGARE, @VCTO) "
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()

                'CABEZAL
                sql = ""
                sql = "UPDATE DOCUMENTOSENTREGADOS SET CODPAGARE = " & codpagare & " WHERE CODCOMPROBANTE = @CODCOMPROBANTE AND NUMEROPLANILLA = @NUMEROPLANILLA "
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()
            End If

            'CABEZAL
            sql = ""
            ' Runs on both branches. The reinserted rows carry no CODPAGARE, so on the update path
            ' this statement restores their link to the pagare. On the insert path it repeats the
            ' link just made.
            sql = "UPDATE DOCUMENTOSENTREGADOS SET CODPAGARE = " & codpagare & " WHERE CODCOMPROBANTE = @CODCOMPROBANTE AND NUMEROPLANILLA = @NUMEROPLANILLA "
            cmd2.CommandText = sql
            cmd2.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Try
                ' Same rollback handling as Insertar, by this method's transaction name.
                myTrans.Rollback("ModificarEntregados")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    MsgBox("Error" & vbCrLf & ex2.ToString)
                    Return False
                End If
            End Try

            MsgBox("Error" & vbCrLf & ex.ToString)
            Return False

        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try

    End Function

    ''' <summary>
    ''' Deletes every row of a planilla, matched by comprobante and normalised planilla number, and
    ''' records an audit movement in the same transaction. The audit text always names a collector.
    ''' Its three numeric flags are 0, 0, 1, where Insertar passes 1, 0, 0. Error messages show
    ''' ex.Message rather than the full exception text.
    ''' </summary>
    Public Function Eliminar(ByVal CodComprobante As String, _
                            ByVal NumeroPlanilla As String, _
                             ByVal codempresa As Long, ByVal codsucursal As Long, ByVal codUsuario As Long, ByVal codCobrador As Long, _
                             ByVal FechaPlanilla As String, _
                              ByVal detDetalle As DataTable) As Boolean

        cnn = New SqlConnection
        ' This local ser hides the field, and the Finally block releases the connection through
        ' this same instance.
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim cmd2 As SqlCommand = cnn.CreateCommand
        ' The transaction is kept in the class field myTrans rather than in a local variable.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "DocumentosEntregados")

        cmd2.Connection = cnn
        cmd2.Transaction = myTrans
        Try
            sql = ""
            sql = "DELETE FROM DOCUMENTOSENTREGADOS WHERE CODCOMPROBANTE = @CODCOMPROBANTE AND NUMEROPLANILLA = @NUMEROPLANILLA "
            Parametro(cmd2, "@CODCOMPROBANTE", CodComprobante)
            ' e.g. "2.047" → "2047", the form Insertar stored.
            NumeroPlanilla = NumeroPlanilla.Replace(".", "")
            NumeroPlanilla = NumeroPlanilla.Replace(",", ".")
            Parametro(cmd2, "@NUMEROPLANILLA", NumeroPlanilla)

            cmd2.CommandText = sql
            cmd2.ExecuteNonQuery()

            'AUDITORIA DESASIGNADO DETALLE
            auditoria.InsertarMovimiento("Entrega de Documentos", _
            sentfuncion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", CStr(codsucursal), codempresa), _
            sentfuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", CodComprobante, codempresa) & _
            " Cobrador = " & sentfuncion.Descripcion_Tabla("RTRIM(DESCOBRADOR)", "COBRADOR", "CODCOBRADOR", CStr(codCobrador), _
            codempresa), NumeroPlanilla, "", "", "", FechaPlanilla, FechaPlanilla, "", "", CStr(detDetalle.Rows.Count), 0, 0, 1, _
                                    codUsuario, codempresa, cmd2)

            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("DocumentosEntregados")

            Catch ex2 As SqlClient.SqlException

                If Not myTrans.Connection Is Nothing Then

                    MsgBox("Error" & vbCrLf & ex2.Message)
                    Return False

                End If

            End Try

            MsgBox("Error" & vbCrLf & ex.Message)

            Return False

        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try


    End Function


    ''' <summary>
    ''' Lists each distinct comprobante and planilla pair for a company, with columns CODCOMPROBANTE
    ''' and NUMERO.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal empcodigo As Long) As DataTable
        ' Rows.Clear keeps the columns created by the first Fill, so later fills load into the
        ' same schema.
        dtcodigo.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""

        sql = "SELECT " _
        & "CODCOMPROBANTE AS CODCOMPROBANTE, " _
        & "NUMEROPLANILLA AS NUMERO " _
        & "FROM DOCUMENTOSENTREGADOS " _
        & "WHERE CODEMPRESA = " & empcodigo & " " _
        & "GROUP BY CODCOMPROBANTE,NUMEROPLANILLA"


        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlDataAdapter(cmd)
            ' Fill appends rows to dtcodigo; without the Clear above, each call would add the same
            ' pairs again.
            da.Fill(dtcodigo)
        Catch ex As Exception
            ' Errors are rethrown to the caller, and Finally still releases sqlc.
            Throw
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dtcodigo
    End Function
    ''' <summary>
    ''' Builds one summary row for a sale. The row carries client, branch, currency, zone, city and
    ''' seller data, plus the latest planilla data from DOCUMENTOSENTREGADOS. It also sums the
    ''' pending saldo and takes the earliest due date from FACTURACOBRAR. Because the query groups
    ''' by V.CODVENTA, every other column is wrapped in an aggregate.
    ''' </summary>
    Public Function DtCargarDetalleConsultaDebitosClientes(ByVal codventa As Long, ByVal empcodigo As Long) As DataTable

        cnn = New SqlConnection
        ' Replaces the shared ser field with a new helper, and Finally releases cnn through it.
        ser = New BD.ABD
        cnn = ser.Abrir

        Try
            sql = ""
            ' A sale with no entregado row still gets a result, because each planilla column comes
            ' from its own subquery wrapped in ISNULL. A sale with no FACTURACOBRAR row returns no
            ' row, because the comma joins act as inner joins.
            sql = "SELECT MAX(RTRIM(CL.NUMCLIENTE)) AS NUMCLIENTE, " _
                & "MAX(RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE)) AS CLIENTE, " _
                & "MAX(V.CODVENTA) AS CODVENTA, " _
                & "MAX(RTRIM(S.NUMSUCURSAL)) AS NUMSUCURSAL, " _
                & "MAX(RTRIM(S.DESSUCURSAL)) AS DESSUCURSAL, " _
                & " " _
                & "MAX(M.CODMONEDA) AS CODMONEDA, " _
                & "MAX(RTRIM(M.NUMMONEDA)) AS NUMMONEDA, " _
                & "MAX(RTRIM(M.DESMONEDA)) AS DESMONEDA, " _
                & " " _
                & "MAX(V.COTIZACION1) AS COTIZACION, " _
                & "MAX(CONVERT(VARCHAR(140),V.FECHAVENTA,103)) AS FECHAMOVIMIENTO, " _
                & " " _
                & "MAX(CONVERT(VARCHAR(10),V.FECGRA,103)) AS FECHAGRABACION, " _
                & " " _
                & "MAX(Z.CODZONA) AS CODZONA, " _
                & "MAX(RTRIM(Z.NUMZONA)) AS NUMZONA, " _
                & " " _
                & "MAX(Z.CODCIUDAD) AS CODCIUDAD, " _
                & " " _
                & "MAX(RTRIM(Z.DESZONA)) AS DESZONA, " _
                & " " _
                & "MAX(RTRIM(C.NUMCIUDAD)) AS NUMCIUDAD, " _
                & "MAX(RTRIM(C.DESCIUDAD)) AS DESCIUDAD, " _
                & " " _
                & "MAX(RTRIM(VE.NUMVENDEDOR))AS NUMVENDEDOR, " _
                & "MAX(RTRIM(VE.DESVENDEDOR)) AS DESVENDEDOR, " _
                & " " _
                & "ISNULL((SELECT MAX(RTRIM(DE.NUMEROPLANILLA)) FROM DOCUMENTOSENTREGADOS DE WHERE DE.CODVENTA=V.CODVENTA),'') AS NUMEROPLANILLA, " _
                & " " _
                & "ISNULL((SELECT MAX(DE.FECGRA) FROM DOCUMENTOSENTREGADOS DE WHERE DE.CODVENTA=V.CODVENTA),'') AS FECGRA, " _
                & "ISNULL((SELECT MAX(RTRIM(DE.RENDIDO)) FROM DOCUMENTOSENTREGADOS DE WHERE DE.CODVENTA=V.CODVENTA),'') AS RENDIDO, " _
                & " " _
                & "ISNULL((SELECT MAX(RTRIM(TC.NUMTIPOCOMPRO)) FROM TIPOCOMPROBANTE TC, DOCUMENTOSENTREGADOS DE WHERE DE.CODCOMPROBANTE=TC.CODCOMPROBANTE AND DE.CODVENTA=V.CODVENTA),'') AS NUMTIPOCOMPROPLANILLA, " _
                & " " _
                & "ISNULL((SELECT MAX(RTRIM(TC.DESCOMPROBANTE)) FROM TIPOCOMPROBANTE TC, DOCUMENTOSENTREGADOS DE WHERE DE.CODCOMPROBANTE=TC.CODCOMPROBANTE AND DE.CODVENTA=V.CODVENTA),'') AS DESCOMPROBANTEPLANILLA, " _
                & " " _
                & "ISNULL((SELECT MAX(RTRIM(C.NUMCOBRADOR)) FROM COBRADOR C, DOCUMENTOSENTREGADOS DE WHERE DE.CODCOBRADOR=C.CODCOBRADOR AND DE.CODVENTA=V.CODVENTA),'') AS NUMCOBRADOR, " _
                & " " _
                & "ISNULL((SELECT MAX(RTRIM(C.DESCOBRADOR)) FROM COBRADOR C, DOCUMENTOSENTREGADOS DE WHERE DE.CODCOBRADOR=C.CODCOBRADOR AND DE.CODVENTA=V.CODVENTA),'') AS DESCOBRADOR, " _
                & " " _
                & "MAX(V.NUMVENTA) AS NUNVENTA, " _
                & " " _
                & "SUM(FC.SALDOCUOTA) AS SALDO, " _
                & " " _
                & "MIN(CONVERT(VARCHAR(10),FC.FECHAVCTO,103)) AS FECHAVENCIMIENTO, " _
                & "SUM((V.TOTALGRAVADA + V.TOTALIVA + V.TOTALEXENTA - TOTALDESCUENTO)) AS IMPORTE " _
                & "FROM VENTAS V, CLIENTES CL, SUCURSAL S, MONEDA M, ZONA Z, CIUDAD C, VENDEDOR VE, FACTURACOBRAR FC " _
                & " WHERE V.CODCLIENTE = CL.CODCLIENTE " _
                & "And S.CODSUCURSAL = V.CODSUCURSAL AND M.CODMONEDA=V.CODMONEDA AND CL.CODZONA=Z.CODZONA AND Z.CODCIUDAD=C.CODCIUDAD  " _
                & "AND CL.CODVENDEDOR=VE.CODVENDEDOR AND FC.CODVENTA=V.CODVENTA AND V.CODEMPRESA =" & empcodigo & " " _
                & "AND V.CODVENTA =" & codventa & " GROUP BY V.CODVENTA"
            ' On a fill error the message is shown and dt is still returned, empty if the error
            ' came from Fill.
            Try
                da = New SqlDataAdapter(sql, cnn)
                dt = New DataTable
                da.Fill(dt)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            Return dt

        Catch ex As ExecutionEngineException
            ' Only ExecutionEngineException is caught at this level. Any other error outside the
            ' inner Try reaches the caller after Finally releases the connection.
            MsgBox(ex.ToString)

        Finally
            ser.Cerrar(cnn)

        End Try
    End Function

    ''' <summary>
    ''' Same summary as DtCargarDetalleConsultaDebitosClientes, except that the planilla,
    ''' comprobante and collector columns come from DOCUMENTOSDEVUELTOS and there is no RENDIDO
    ''' column.
    ''' </summary>
    Public Function DtCargarDetalleConsultaDebitosClientes1(ByVal codventa As Long, ByVal empcodigo As Long) As DataTable

        cnn = New SqlConnection
        ser = New BD.ABD
        cnn = ser.Abrir

        Try
            sql = ""

            sql = "SELECT MAX(RTRIM(CL.NUMCLIENTE)) AS NUMCLIENTE, " _
                & "MAX(RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE)) AS CLIENTE, " _
                & "MAX(V.CODVENTA) AS CODVENTA, " _
                & "MAX(RTRIM(S.NUMSUCURSAL)) AS NUMSUCURSAL, " _
                & "MAX(RTRIM(S.DESSUCURSAL)) AS DESSUCURSAL, " _
                & "MAX(M.CODMONEDA) AS CODMONEDA, " _
                & "MAX(RTRIM(M.NUMMONEDA)) AS NUMMONEDA, " _
                & "MAX(RTRIM(M.DESMONEDA)) AS DESMONEDA, " _
                & " " _
                & "MAX(V.COTIZACION1) AS COTIZACION, " _
                & "MAX(CONVERT(VARCHAR(140),V.FECHAVENTA,103)) AS FECHAMOVIMIENTO, " _
                & " " _
                & "MAX(CONVERT(VARCHAR(10),V.FECGRA,103)) AS FECHAGRABACION, " _
                & " " _
                & "MAX(Z.CODZONA) AS CODZONA, " _
                & "MAX(RTRIM(Z.NUMZONA)) AS NUMZONA, " _
                & "MAX(Z.CODCIUDAD) AS CODCIUDAD, " _
                & "MAX(RTRIM(Z.DESZONA)) AS DESZONA, " _
                & "MAX(RTRIM(C.NUMCIUDAD)) AS NUMCIUDAD, " _
                & "MAX(RTRIM(C.DESCIUDAD)) AS DESCIUDAD, " _
                & "MAX(RTRIM(VE.NUMVENDEDOR))AS NUMVENDEDOR, " _
                & "MAX(RTRIM(VE.DESVENDEDOR)) AS DESVENDEDOR, " _
                & "ISNULL((SELECT MAX(RTRIM(DE.NUMEROPLANILLA)) FROM DOCUMENTOSDEVUELTOS DE WHERE DE.CODVENTA=V.CODVENTA),'') AS NUMEROPLANILLA, " _
                & "ISNULL((SELECT MAX(DE.FECGRA) FROM DOCUMENTOSDEVUELTOS DE WHERE DE.CODVENTA=V.CODVENTA),'') AS FECGRA, " _
                & "ISNULL((SELECT MAX(RTRIM(TC.NUMTIPOCOMPRO)) FROM TIPOCOMPROBANTE TC, DOCUMENTOSDEVUELTOS DE WHERE DE.CODCOMPROBANTE=TC.CODCOMPROBANTE AND DE.CODVENTA=V.CODVENTA),'') AS NUMTIPOCOMPROPLANILLA, " _
                & "ISNULL((SELECT MAX(RTRIM(TC.DESCOMPROBANTE)) FROM TIPOCOMPROBANTE TC, DOCUMENTOSDEVUELTOS DE WHERE DE.CODCOMPROBANTE=TC.CODCOMPROBANTE AND DE.CODVENTA=V.CODVENTA),'') AS DESCOMPROBANTEPLANILLA, " _
                & "ISNULL((SELECT MAX(RTRIM(C.NUMCOBRADOR)) FROM COBRADOR C, DOCUMENTOSDEVUELTOS DE WHERE DE.CODCOBRADOR=C.CODCOBRADOR AND DE.CODVENTA=V.CODVENTA),'') AS NUMCOBRADOR, " _
                & "ISNULL((SELECT MAX(RTRIM(C.DESCOBRADOR)) FROM COBRADOR C, DOCUMENTOSDEVUELTOS DE WHERE DE.CODCOBRADOR=C.CODCOBRADOR AND DE.CODVENTA=V.CODVENTA),'') AS DESCOBRADOR, " _
                & "MAX(V.NUMVENTA) AS NUNVENTA, " _
                & "SUM(FC.SALDOCUOTA) AS SALDO, " _
                & "MIN(CONVERT(VARCHAR(10),FC.FECHAVCTO,103)) AS FECHAVENCIMIENTO, " _
                & "SUM((V.TOTALGRAVADA + V.TOTALIVA + V.TOTALEXENTA - TOTALDESCUENTO)) AS IMPORTE " _
                & "FROM VENTAS V, CLIENTES CL, SUCURSAL S, MONEDA M, ZONA Z, CIUDAD C, VENDEDOR VE, FACTURACOBRAR FC " _
                & "WHERE V.CODCLIENTE = CL.CODCLIENTE " _
                & "And S.CODSUCURSAL = V.CODSUCURSAL AND M.CODMONEDA=V.CODMONEDA AND CL.CODZONA=Z.CODZONA AND Z.CODCIUDAD=C.CODCIUDAD  " _
                & "AND CL.CODVENDEDOR=VE.CODVENDEDOR AND FC.CODVENTA=V.CODVENTA AND V.CODEMPRESA =" & empcodigo & " " _
                & "AND V.CODVENTA =" & codventa & " GROUP BY V.CODVENTA "
            Try
                da = New SqlDataAdapter(sql, cnn)
                dt = New DataTable
                da.Fill(dt)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            Return dt

        Catch ex As ExecutionEngineException
            MsgBox(ex.ToString)

        Finally
            ser.Cerrar(cnn)

        End Try
    End Function


    ''' <summary>
    ''' Returns the cobranzas applied to a sale's installments. They are matched through
    ''' FACTURAAFECTADA on installment, sale, cobranza, currency and payment form. A NULL receipt
    ''' amount comes back as 0.
    ''' </summary>
    Public Function DrCargarGrillaPagos(ByVal codventa As Long, _
                                ByVal empcodigo As Long) As SqlDataReader

        cnn = New SqlConnection
        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "SELECT CO.CODCOMPROBANTE AS CODCOMPROBANTE, " _
            & "CO.CODMONEDA AS CODMONEDA, " _
            & "RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " _
            & "RTRIM(TC.DESCOMPROBANTE) AS DESCOMPROBANTE, " _
            & "RTRIM(CO.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " _
            & "CONVERT(VARCHAR(10), CO.FECHACOBRO, 103) AS FECHACOBRO, " _
            & "ISNULL(CO.IMPORTERECIBO,0) AS IMPORTERECIBO " _
            & "FROM TIPOCOMPROBANTE TC, COBRANZAS CO, FACTURACOBRAR FC, VENTAS V, FACTURAAFECTADA FA " _
            & "WHERE CO.CODCOMPROBANTE = TC.CODCOMPROBANTE AND FC.CODNUMEROCUOTA=FA.CODNUMEROCUOTA AND FC.CODVENTA = FA.CODVENTA " _
            & "And CO.CODCOBRANZA = FA.CODCOBRANZA AND CO.MON_CODMONEDA=FA.CODMONEDA AND CO.CODFORCOBRO=FA.CODFORCOBRO AND " _
            & "V.CODVENTA=FC.CODVENTA AND V.CODVENTA =" & codventa & " "

        cmd = New SqlCommand(sql, cnn)
        ' CloseConnection ties the connection to the reader, so the caller must close the returned
        ' reader to release it.
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function

    ''' <summary>
    ''' Lists the delivery and return planillas of a sale for a company in one result, drawn from
    ''' DOCUMENTOSENTREGADOS and DOCUMENTOSDEVUELTOS. UNION ALL keeps both rows when a sale appears
    ''' in both tables.
    ''' </summary>
    Public Function DrCargarGrillaMovimiento(ByVal codventa As Long, _
                                ByVal empcodigo As Long) As SqlDataReader


        cnn = New SqlConnection
        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""

        ' FECHAPLANILLA is sent as dd/mm/yyyy text for display, which would not sort by date.
        ' FECHAORDEN carries the raw date, so the ORDER BY, which applies to the whole union, is
        ' chronological.
        sql = "SELECT DE.CODCOMPROBANTE AS CODCOMPROBANTE, " _
            & "RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " _
            & "RTRIM(TC.DESCOMPROBANTE) AS DESCOMPROBANTE, " _
            & "RTRIM(DE.NUMEROPLANILLA) AS NUMEROPLANILLA, " _
            & "CONVERT(VARCHAR(10),DE.FECHAPLANILLA,103) AS FECHAPLANILLA, " _
            & "DE.FECHAPLANILLA AS FECHAORDEN " _
            & "FROM DOCUMENTOSENTREGADOS DE, TIPOCOMPROBANTE TC WHERE " _
            & "DE.CODCOMPROBANTE = TC.CODCOMPROBANTE And DE.CODVENTA =" & codventa & " AND DE.CODEMPRESA =" & empcodigo & " " _
            & "UNION ALL " _
            & "SELECT DD.CODCOMPROBANTE AS CODCOMPROBANTE, " _
            & "RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " _
            & "RTRIM(TC.DESCOMPROBANTE) AS DESCOMPROBANTE, " _
            & "RTRIM(DD.NUMEROPLANILLA) AS NUMEROPLANILLA, " _
            & "CONVERT(VARCHAR(10),DD.FECHAPLANILLA,103) AS FECHAPLANILLA, " _
            & "DD.FECHAPLANILLA AS FECHAORDEN " _
            & "FROM DOCUMENTOSDEVUELTOS DD, TIPOCOMPROBANTE TC WHERE " _
            & "DD.CODCOMPROBANTE=TC.CODCOMPROBANTE AND DD.CODVENTA =" & codventa & " AND DD.CODEMPRESA =" & empcodigo & " ORDER BY FECHAORDEN "

        cmd = New SqlCommand(sql, cnn)
        ' The caller must close this reader to free the connection.
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function


    ''' <summary>
    ''' Returns one row for a given installment of a credit sale: currency, saldo, sale and
    ''' installment codes, and client. GROUP BY with SUM and MAX collapses the join into that single
    ''' row. When no installment matches, the DataSet holds an empty table.
    ''' </summary>
    Public Function DsCargarDatos(ByVal empcodigo As Long, ByVal codcomprobante As Long, ByVal codigoventa As Long, ByVal numerocuota As String) As DataSet

        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir

        da = New SqlDataAdapter
        sql = ""
        ' codigoventa is placed inside quotes, so CODVENTA is compared with a string literal. The
        ' installment is sent as @NUMEROCUOTA, with Nothing sent as an empty string. ISNULL gives
        ' 0 when the summed saldo is NULL.
        sql = "SELECT MAX(RTRIM(M.NUMMONEDA)) AS NUMMONEDA, " _
            & "MAX(M.CODMONEDA) AS CODMONEDA, " _
            & "ISNULL(SUM(FC.SALDOCUOTA),0) AS SALDO,MAX(V.CODVENTA) AS CODVENTA, " _
            & "ISNULL(MAX(FC.CODNUMEROCUOTA),0) AS NUMEROCUOTA, " _
            & "MAX(RTRIM(C.NUMCLIENTE)) AS NUMCLIENTE, " _
            & "MAX(RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE)) AS CLIENTE " _
            & "FROM MONEDA M, VENTAS V, FACTURACOBRAR FC, CLIENTES C " _
            & "WHERE V.CODMONEDA = M.CODMONEDA And FC.CODVENTA = V.CODVENTA And V.CODCOMPROBANTE =" & codcomprobante & " " _
            & "And V.CODVENTA ='" & codigoventa & "'  AND FC.CODNUMEROCUOTA = @NUMEROCUOTA " _
            & "AND C.CODCLIENTE=V.CODCLIENTE AND V.CODEMPRESA =" & empcodigo & " GROUP BY V.CODVENTA "

        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@NUMEROCUOTA", If(numerocuota, ""))
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        ser.Cerrar(cnn)
        Return ds
    End Function

    ''' <summary>
    ''' Cash-sale counterpart of DsCargarDatos. There is no FACTURACOBRAR join, NUMEROCUOTA is fixed
    ''' at 0 and there is no grouping. SALDO is the whole sale total: gravada 100 + IVA 10 + exenta
    ''' 5 − descuento 15 = 100.
    ''' </summary>
    Public Function DsCargarDatosContado(ByVal empcodigo As Long, ByVal codcomprobante As Long, ByVal codigoventa As Long, ByVal numerocuota As String) As DataSet

        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir

        da = New SqlDataAdapter
        sql = ""

        sql = "SELECT RTRIM(M.NUMMONEDA) AS NUMMONEDA, " _
            & "M.CODMONEDA AS CODMONEDA, " _
            & "V.TOTALGRAVADA+V.TOTALIVA+V.TOTALEXENTA-V.TOTALDESCUENTO AS SALDO,V.CODVENTA AS CODVENTA, " _
            & "0 AS NUMEROCUOTA, " _
            & "RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, " _
            & "RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS CLIENTE " _
            & "FROM MONEDA M, VENTAS V, CLIENTES C " _
            & "WHERE V.CODMONEDA = M.CODMONEDA And V.CODCOMPROBANTE =" & codcomprobante & " " _
            & "And V.CODVENTA = " & codigoventa & "  AND C.CODCLIENTE=V.CODCLIENTE AND V.CODEMPRESA =" & empcodigo & " "

        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        ser.Cerrar(cnn)
        Return ds
    End Function


    ''' <summary>
    ''' Reads the detail rows of one planilla with sale number, currency, amount, observation,
    ''' installment and client, ordered by client number. A NULL amount or installment comes back as
    ''' 0, and a NULL observation as an empty string. Closing the returned reader closes the
    ''' connection.
    ''' </summary>
    Public Function DrCargarDetalleDocumentosEntregados(ByVal codcomprobante As Long, ByVal numeroplanilla As String) As SqlDataReader

        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        sql = ""

        ' TIPOCOMPROBANTE is joined on the sale's comprobante, so NUMTIPOCOMPRO and CODCOMPROBANTE
        ' describe the sale document. The planilla itself is selected by DE.CODCOMPROBANTE and the
        ' @NUMEROPLANILLA parameter.
        sql = " SELECT RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, TC.CODCOMPROBANTE AS CODCOMPROBANTE, " _
            & " V.NUMVENTA AS NUMVENTA, V.CODVENTA AS CODVENTA, M.CODMONEDA AS CODMONEDA, " _
            & " RTRIM(M.NUMMONEDA) AS NUMMONEDA, ISNULL(DE.IMPORTE,0) AS IMPORTE, ISNULL(DE.OBSERVACION, '')  AS OBSERVACION, " _
            & " ISNULL(DE.CODNUMEROCUOTA,0) AS NUMEROCUOTA , " _
            & " RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS CLIENTE " _
            & " FROM TIPOCOMPROBANTE TC, VENTAS V, MONEDA M, DOCUMENTOSENTREGADOS DE, CLIENTES C " _
            & " WHERE V.CODMONEDA=M.CODMONEDA AND TC.CODCOMPROBANTE=V.CODCOMPROBANTE " _
            & " AND DE.CODVENTA=V.CODVENTA AND C.CODCLIENTE=V.CODCLIENTE  " _
            & " AND DE.CODCOMPROBANTE = " & codcomprobante & " AND DE.NUMEROPLANILLA = @NUMEROPLANILLA ORDER BY C.NUMCLIENTE "

        cmd = New SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@NUMEROPLANILLA", If(numeroplanilla, ""))
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function

    ''' <summary>
    ''' Returns the header data of a planilla, one row per stored line ordered by LINEANUMERO, with
    ''' the person resolved as either driver or collector.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal Codigo_de_Busqueda As Long, ByVal Codigo_de_Busqueda1 As Long, ByVal EmpCodigo As Long) As DataSet
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir

        sql = ""
        ' A CODCOBRADOR of NULL or 0 marks a driver row, so the REPARTIDOR columns come from
        ' CHOFERES; otherwise they come from COBRADOR. CONTROL is 1 for a driver and 2 for a
        ' collector, matching the cor = 1 driver case in Insertar. The LEFT joins keep a row even
        ' when its person is missing from both tables.
        sql = " SELECT ISNULL(DE.CODCOMPROBANTE,0) AS CODCOMPROBANTE, " _
        & " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(TC.DESCOMPROBANTE) AS DESCOMPROBANTE, " _
        & " CONVERT(VARCHAR(10),DE.FECHAPLANILLA,103) AS FECHAPLANILLA, " _
        & " ISNULL(DE.NUMEROPLANILLA,'') AS NUMERO, ISNULL(DE.COTIZACION,0) AS COTIZACION, " _
        & " CASE ISNULL(DE.CODCOBRADOR, 0 ) " _
        & " WHEN  0  THEN ISNULL(CH.CODCHOFER,0) " _
        & " ELSE ISNULL(DE.CODCOBRADOR,0) " _
        & " END AS REPARTIDOR, " _
        & " CASE ISNULL(DE.CODCOBRADOR, 0 ) " _
        & " WHEN  0  THEN ISNULL(RTRIM(CH.NUMCHOFER),'') " _
        & " ELSE ISNULL(RTRIM(C.NUMCOBRADOR),'') " _
        & " END AS NUMREPARTIDOR, " _
        & " CASE ISNULL(DE.CODCOBRADOR, 0 )  " _
        & " WHEN  0  THEN ISNULL(RTRIM(CH.DESCHOFER),'') " _
        & " ELSE ISNULL(RTRIM(C.DESCOBRADOR),'') " _
        & " END AS DESREPARTIDOR, " _
        & " CASE ISNULL(DE.CODCOBRADOR, 0 ) WHEN  0  THEN 1 ELSE 2 END AS CONTROL, " _
        & " DE.RENDIDO AS RENDIDO " _
        & " FROM DOCUMENTOSENTREGADOS DE " _
        & " INNER JOIN TIPOCOMPROBANTE TC ON DE.CODCOMPROBANTE = TC.CODCOMPROBANTE " _
        & " LEFT OUTER JOIN COBRADOR C ON DE.CODCOBRADOR = C.CODCOBRADOR  " _
        & " LEFT OUTER JOIN CHOFERES CH ON DE.CODCHOFER = CH.CODCHOFER " _
        & " WHERE " _
        & " DE.CODCOMPROBANTE =" & Codigo_de_Busqueda & " " _
        & " AND DE.NUMEROPLANILLA =" & Codigo_de_Busqueda1 & " " _
        & " AND DE.CODEMPRESA =" & EmpCodigo & " " _
        & " ORDER BY DE.LINEANUMERO "

        da = New SqlDataAdapter
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        ser.Cerrar(cnn)
        Return ds
    End Function

    ''' <summary>
    ''' Returns the trimmed value of column nombre_campo from nombre_tabla for the row where
    ''' campo_buscado equals variable_ingresada in the given company. Column and table names are
    ''' pasted into the SQL text; only the searched value is a parameter.
    ''' </summary>
    Public Function rango2(ByVal nombre_campo As String, ByVal nombre_tabla As String, ByVal campo_buscado As String, ByVal variable_ingresada As String, ByVal codigo_empresa As Long, ByVal condicion As String) As String
        ser = New BD.ABD
        cnn = ser.Abrir

        sql = ""
        sql = "SELECT rtrim(" & nombre_campo & ") AS rango2 " _
        & "FROM " & nombre_tabla & " " _
        & "where " & campo_buscado & " = @VALOR and codempresa = " & codigo_empresa & " "

        Try
            cmd = New SqlCommand(sql, cnn)
            Parametro(cmd, "@VALOR", variable_ingresada)
            dr = cmd.ExecuteReader()
            Try
                dr.Read()
                ' With no matching row, Read returns False and Item throws, so the Catch returns
                ' 0, which the String return type turns into "0". The value is read before Finally
                ' closes the reader and the connection.
                Return dr.Item("rango2")

            Catch ex As Exception
                Return 0

            Finally
                dr.Close()
                cnn.Close()
                ser.Cerrar(cnn)

            End Try
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Changes the OBSERVACION of one planilla line, identified by company, comprobante, planilla
    ''' number, sale and installment. The planilla number is used as given, without the comma-to-dot
    ''' conversion of the other write methods, so it must already be in stored form. A Nothing
    ''' observation is stored as an empty string.
    ''' </summary>
    Public Function ModificarObservacion(ByVal codcomprobante As Long,
                                         ByVal numeroplanilla As String, ByVal codventa As Long,
                                         ByVal numerocuota As Long, ByVal codEmpresa As String,
                                         ByVal codUsuario As String, ByVal succodigo As String, ByVal observacion As String) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir

        Dim cmd2 As SqlCommand = cnn.CreateCommand
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarEntregados")
        cmd2.Connection = cnn
        cmd2.Transaction = myTrans

        Try

            sql = ""
            sql = "UPDATE DOCUMENTOSENTREGADOS SET OBSERVACION = @OBSERVACION " _
                & "WHERE CODEMPRESA = @CODEMPRESA AND CODCOMPROBANTE = " & codcomprobante & "  " _
                & "AND NUMEROPLANILLA = @NUMEROPLANILLA " _
                & "AND CODVENTA = " & codventa & " AND CODNUMEROCUOTA = " & numerocuota & " "
            cmd2.CommandText = sql
            cmd2.Parameters.AddWithValue("@OBSERVACION", If(observacion, ""))
            Parametro(cmd2, "@CODEMPRESA", codEmpresa)
            cmd2.Parameters.AddWithValue("@NUMEROPLANILLA", If(numeroplanilla, ""))
            cmd2.ExecuteNonQuery()

            ' The affected-row count is not checked, so the method commits and returns True even
            ' when no line matched.
            myTrans.Commit()
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Try
                myTrans.Rollback("ModificarEntregados")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    MsgBox("Error" & vbCrLf & ex2.ToString)
                    Return False
                End If
            End Try

            MsgBox("Error" & vbCrLf & ex.ToString)
            Return False

        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Adds or updates a named parameter on comando, turning Nothing into DBNull so it is sent as
    ''' SQL NULL. Reusing a name overwrites its value instead of adding a duplicate, which lets
    ''' Insertar set per-row values on the same command inside its loop.
    ''' </summary>
    Private Sub Parametro(ByVal comando As SqlCommand, ByVal nombre As String, ByVal valor As Object)
        If valor Is Nothing Then valor = DBNull.Value
        If comando.Parameters.Contains(nombre) Then
            comando.Parameters(nombre).Value = valor
        Else
            comando.Parameters.AddWithValue(nombre, valor)
        End If
    End Sub

End Class

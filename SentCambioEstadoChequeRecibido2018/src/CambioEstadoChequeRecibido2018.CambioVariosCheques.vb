Imports System.Data.SqlClient
Imports BD.Serializacion
Partial Public Class CambioEstadoChequeRecibido2018

    'FUNCIONES PARA CAMBIO DE ESTADO y PRESENTACION DE CHEQUE RECIBIDO

    Public Function InsertarCambiosChequesVarios(ByVal codusuario As Long, ByVal codSucursal As Long, ByVal codempresa As Long, ByVal sistema As Integer, ByVal dtCambioCheque As DataTable, ByVal dtCambioChequesCA As DataTable, ByVal totalCheque As String, ByVal totalInteres As String, ByVal numCaja As String, ByVal comisionable As Integer, ByVal fechaCambio As String, ByVal codCobranzaOriginal As String, ByVal codCobranzasafec As String, ByVal bancodCobranzaX As Integer, ByVal _codcliente As Integer, ByVal codMoneda As Long, ByVal cotizacion1 As String, ByVal cotizacion2 As String, ByVal numcambio As String, ByVal ipMaquina As String, ByVal codComprobante As String, ByVal dtVentasAfectadas As DataTable) As Boolean
        cmd = New SqlClient.SqlCommand
        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim transaccion As SqlClient.SqlTransaction
        transaccion = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarCambiosCheques")
        cmd.Connection = cnn
        cmd.Transaction = transaccion

        Dim i, Index As Integer
        Dim codigoCobranza, codigoCheque, forcobro, coingreso, codigoIngreso As String
        Dim codEstado As Long = 1
        Dim codigoFormaCobro As String
        Dim codCambio As Integer
        Dim codForCobro, codBanco, numBanco, desBanco, numCheque, numMoneda, fechaVcto, fechaIngreso As String

        Dim importeCheque, numEstado, codLibrador, numLibrador, desLibrador, cotizacion1_, cotizacion2_ As String
        Dim codigoFormaCobroMR As String

        Dim InteresCobro_ref As String

        Dim CodForCobro_ref_nocomisionable As Integer
        Dim comisionableBase As Integer = comisionable

        Dim codventa As String

        Try
            'Modalidad cobro OFICINA o CAJA.  Si modalidad DE COBRO 1  sistema 1
            'MODALIDAD COBRO 1 - Cobranza Original = Ingreso
            'Modalidad cobro FLUJO o RECIBO.      Si modalidad DE COBRO 2  sistema 2
            'MODALIDAD COBRO 2 - Cobranza Original = Recibo

            coingreso = codCobranzaOriginal

            'GRABANDO CAMBIO DE CHEQUE VARIOS  EN TABLA FORMACOBRO
            'GRABAR CAMBIO DE CHEQUE EN TABLA COBRANZA PARA MODALIDAD FLUJO

            'como ya la cuenta bancaria ahora se coloca al agrupar varios cobros en un solo cambio ejemplo si compro 5 productos y necesito pagar al contado
            'busca todos los cheques recibidos para esta compra, la cuenta bancaria se coloca al agrupar los cheques vamos a usar programacion antigua
            'para que se llene la cuenta bancaria aunque ahora esta opcion este restringida

            'si.. siempre entra aqui porque no recuerdo que opcion fue que quise que tomara la cuenta bancaria agrupando varios cheques
            'por las dudas... te explico el campo BANCODCOBRANZASPF quiere decir que se recoge la cuenta bancaria desde la opcion para generar
            'cheque postfechado

            If bancodCobranzaX = 1 Then
                totalCheque = totalCheque.Replace(".", "")
                totalCheque = totalCheque.Replace(",", ".")
                cotizacion1 = cotizacion1.Replace(".", "")
                cotizacion1 = cotizacion1.Replace(",", ".")
                cotizacion2 = cotizacion2.Replace(".", "")
                cotizacion2 = cotizacion2.Replace(",", ".")
                If sistema = 1 Then
                    '1 = Variable: Modalidad cobro "OFICINA o CAJA" - Cobranza Original = "Ingreso"
                    Dim _tipoingreso As Integer
                    _tipoingreso = sentFuncion.Validar_Tabla("CODTIPOEGRESO", "TIPOEGRESO", "NUMTIPOEGRESO", "20", codempresa)

                    'GENERANDO UN INGRESO EN EL MODULO DE CAJA
                    sql = ""
                    sql = "DECLARE @CODIGO AS NUMERIC(18) " & vbCrLf &
                    "SET @CODIGO = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS WITH (UPDLOCK, HOLDLOCK)) " & vbCrLf &
                    "INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODUSUARIO, CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2,IMPORTE, VUELTO, FECINGRESO, FECGRA, OBSERVACION) " & vbCrLf &
                    "VALUES(@CODIGO," & _tipoingreso & ", " & codusuario & ", " & codempresa & ", " & vbCrLf &
                    "@NUMCAJA, " & codMoneda & ", @COTIZACION1, @COTIZACION2, @TOTALCHEQUE, 0, " & vbCrLf &
                    "@FECHACAMBIO, GETDATE(), 'INGRESO POR CAMBIO DE CHEQUE')" & vbCrLf &
                    " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.Clear()
                    AgregarValor("@NUMCAJA", numCaja)
                    AgregarTexto("@COTIZACION1", cotizacion1)
                    AgregarTexto("@COTIZACION2", cotizacion2)
                    AgregarTexto("@TOTALCHEQUE", totalCheque)
                    AgregarTexto("@FECHACAMBIO", fechaCambio)
                    cmd.CommandText = sql
                    dr = cmd.ExecuteReader
                    If dr.HasRows Then
                        Call dr.Read()
                        codigoIngreso = dr.Item("CODIGO")
                        dr.Close()
                    End If

                    sql = ""
                    sql = "DECLARE @CODIGO AS NUMERIC(18) " & vbCrLf &
                    "SET @CODIGO = 1" & vbCrLf &
                    "INSERT INTO CAJAFORMACOBRO(CODFORMACOBRO, CODINGRESO, CODFORCOBRO,CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE) " & vbCrLf &
                    "VALUES(@CODIGO, " & codigoIngreso & ", 2, " & codMoneda & ", @COTIZACION1, @COTIZACION2, @TOTALCHEQUE)" & vbCrLf &
                    " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.Clear()
                    AgregarTexto("@COTIZACION1", cotizacion1)
                    AgregarTexto("@COTIZACION2", cotizacion2)
                    AgregarTexto("@TOTALCHEQUE", totalCheque)
                    cmd.CommandText = sql
                    dr = cmd.ExecuteReader
                    If dr.HasRows Then
                        Call dr.Read()
                        codigoFormaCobro = dr.Item("CODIGO")
                        dr.Close()
                    End If
                Else
                    '2 = Variable: Modalidad cobro "FLUJO o RECIBO" - Cobranza Original = "Recibo"
                    Dim _codcobrador As Integer
                    _codcobrador = sentFuncion.Validar_Tabla("CODCOBRADOR", "COBRADOR", "NUMCOBRADOR", "CCH", codempresa)


                    'GENERANDO UNA COBRANZA CON TIPO DE COBRO 5 CAMBIO DE CHEQUE
                    sql = ""
                    sql = "DECLARE @CODIGO AS NUMERIC(18) " & vbCrLf &
                    "SET @CODIGO = (SELECT ISNULL(MAX(CODCOBRANZA), 0) + 1 FROM COBRANZAS WITH (UPDLOCK, HOLDLOCK)) " & vbCrLf &
                    "INSERT INTO COBRANZAS(CODCOBRANZA, MON_CODMONEDA, CODFORCOBRO, CODCOMPROBANTE, NUMCOMPROBANTE, TIPCOBRO, " & vbCrLf &
                    "IMPORTECOBRO, SALDOCOBRO,FECHACOBRO, TOTALDESCUENTO, COTIZACION1, COTIZACION2, COTIZACION1MR, COTIZACION2MR, " & vbCrLf &
                    "CODCLIENTE, CODCOBRADOR, MONEDARECIBO, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODMONEDA, FECGRA, VUELTOMR, FECHAPROCESO, IMPORTERECIBO, SALDORECIBO)" & vbCrLf &
                    "VALUES(@CODIGO, " & codMoneda & ",2 , @CODCOMPROBANTE, @NUMCAMBIO, 5, @TOTALCHEQUE, 0, @FECHACAMBIO, " & vbCrLf &
                    " 0, @COTIZACION1, @COTIZACION2, @COTIZACION1 , @COTIZACION2 , " & vbCrLf &
                    " " & _codcliente & ", " & _codcobrador & ", " & codMoneda & ", " & codusuario & ", " & codempresa & ", " & codSucursal & ", " & vbCrLf &
                    " " & codMoneda & ", GETDATE(), 0, @FECHACAMBIO, @TOTALCHEQUE,0) " & vbCrLf &
                    " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.Clear()
                    AgregarValor("@CODCOMPROBANTE", codComprobante)
                    AgregarTexto("@NUMCAMBIO", numcambio)
                    AgregarTexto("@TOTALCHEQUE", totalCheque)
                    AgregarTexto("@FECHACAMBIO", fechaCambio)
                    AgregarTexto("@COTIZACION1", cotizacion1)
                    AgregarTexto("@COTIZACION2", cotizacion2)
                    cmd.CommandText = sql
                    dr = cmd.ExecuteReader
                    If dr.HasRows Then
                        Call dr.Read()
                        codigoCobranza = dr.Item("CODIGO")
                        dr.Close()
                    End If
                End If
            Else

                'hasta ahora en el flujo modalidad de NO CAJA(venta a credito) no habia problemas porque solo recogia el numero de formacobro
                'de la cobranza original y con esto era suficiente para activar el cheque, pero existe un error en la modalidad CAJA
                'que resulto porque tenia la linea comentada que se agrega. esta comentada porque da a entender que cuando la venta a credito
                'fue cobrada al contado el o los cheques siempre fueron asociados a la cuenta de la empresa en el sistema
                'ahora se ha hecho opcional y se puede no elegir cuenta bancaria entonces cuando se quiera hacer un cambio de un cheque al contado
                'ya no va a poder buscar ese cheque por no tener una cuenta bancaria

                If sistema = 1 Then


                    'BUSCA LA CUENTA BANCARIA EN EL CHEQUERECIBIDO cuando es cobranza a CONTADO (NO A CREDITO) CON UN SOLO CHEQUE
                    'CTCC Cuenta de Salida Cambio de Cheque
                    sql2 = ""
                    sql2 = " SELECT  CODFORMACOBRO AS CODFORMACOBRO " & vbCrLf &
                    " FROM CAJAFORMACOBRO " & vbCrLf &
                    " WHERE CODINGRESO = @CODINGRESO AND CODFORCOBRO = 2 "
                    cmd.Parameters.Clear()
                    AgregarValor("@CODINGRESO", codCobranzaOriginal)
                    cmd.CommandText = sql2
                    dar = cmd.ExecuteReader
                    While dar.Read
                        codigoFormaCobroMR = dar.Item("CODFORMACOBRO")
                    End While
                    dar.Close()



                End If

            End If

            If bancodCobranzaX = 1 Then
                'AHORA BUSCO LOS RECIBOS ORIGINALES DE LOS CHEQUES PARA GUARDAR SU CODCOBRANZA EN CHEQUERECIBIDO   ********************* bancodCobranzaX = 1
                For Index = 0 To dtCambioCheque.Rows.Count - 1
                    'INSERTANDO EN TABLA CHEQUERECIBIDO
                    codForCobro = dtCambioCheque.Rows(Index)("CodForCobro")
                    'interes reasignando para que lo tome en cuenta aun en bancos reales
                    With dtCambioCheque
                        InteresCobro_ref = .Rows(Index)("Interes")
                        If InteresCobro_ref = "SI" Then
                            comisionable = 1
                        Else
                            comisionable = comisionableBase
                        End If
                    End With
                    If CDbl(codForCobro) = 2 Then
                        codBanco = dtCambioCheque.Rows(Index)("CodBanco")
                        numBanco = dtCambioCheque.Rows(Index)("NumBanco")
                        desBanco = dtCambioCheque.Rows(Index)("DesBanco")
                        numCheque = dtCambioCheque.Rows(Index)("NumCheque")
                        codMoneda = dtCambioCheque.Rows(Index)("CodMoneda")
                        numMoneda = dtCambioCheque.Rows(Index)("NumMoneda")
                        fechaIngreso = dtCambioCheque.Rows(Index)("FechaIngreso")
                        fechaVcto = dtCambioCheque.Rows(Index)("FechaVcto")
                        importeCheque = dtCambioCheque.Rows(Index)("Importe")
                        importeCheque = importeCheque.Replace(".", "")
                        importeCheque = importeCheque.Replace(",", ".")
                        codEstado = dtCambioCheque.Rows(Index)("CodEstado")
                        numEstado = dtCambioCheque.Rows(Index)("NumEstado")
                        codLibrador = dtCambioCheque.Rows(Index)("CodLibrador")
                        numLibrador = dtCambioCheque.Rows(Index)("NumLibrador")
                        desLibrador = dtCambioCheque.Rows(Index)("DesLibrador")
                        cotizacion1_ = dtCambioCheque.Rows(Index)("Cotizacion1")
                        cotizacion1_ = cotizacion1_.Replace(".", "")
                        cotizacion1_ = cotizacion1_.Replace(",", ".")
                        cotizacion2_ = dtCambioCheque.Rows(Index)("Cotizacion2")
                        cotizacion2_ = cotizacion2_.Replace(".", "")
                        cotizacion2_ = cotizacion2_.Replace(",", ".")

                        sql = ""
                        If sistema = 1 Then
                            'Modalidad cobro OFICINA o CAJA.  Si modalidad DE COBRO 1  sistema 1
                            'MODALIDAD COBRO 1 - Cobranza Original = Ingreso
                            sql = " INSERT INTO CAJACHEQUESRECIBIDOS (CODFORMACOBRO, CODINGRESO, CODBANCO, NUMCHEQUE, CODMONEDA, " & vbCrLf &
                        " CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf &
                        " IMPORTE, COTIZACION1, COTIZACION2 ,FECGRA, LIBRADOR, " & vbCrLf &
                        " NUMCAJA, CONFIRMADO, CODLIBRADOR,  NUMCHEQUE_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf &
                        " VALUES (" & codigoFormaCobro & ", " & codigoIngreso & ", @CODBANCO, @NUMCHEQUE, " & codMoneda & ", " & vbCrLf &
                        " " & codSucursal & ", " & codEstado & ", " & codusuario & ", " & codempresa & ", @FECHAVCTO, " & vbCrLf &
                        " @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHAINGRESO, @LIBRADOR, " & vbCrLf &
                        " @NUMCAJA, '" & codEstado & "', @CODLIBRADOR, " & vbCrLf &
                        " '**', GETDATE(), " & comisionable & ") "
                            cmd.Parameters.Clear()
                            AgregarValor("@CODBANCO", codBanco)
                            AgregarTexto("@NUMCHEQUE", numCheque)
                            AgregarTexto("@FECHAVCTO", fechaVcto)
                            AgregarTexto("@IMPORTE", importeCheque)
                            AgregarTexto("@COTIZACION1", cotizacion1_)
                            AgregarTexto("@COTIZACION2", cotizacion2_)
                            AgregarTexto("@FECHAINGRESO", fechaIngreso)
                            AgregarTexto("@LIBRADOR", desLibrador)
                            AgregarValor("@NUMCAJA", numCaja)
                            AgregarValor("@CODLIBRADOR", codLibrador)
                        Else
                            'Modalidad cobro FLUJO o RECIBO.      Si modalidad DE COBRO 2  sistema 2
                            'MODALIDAD COBRO 2 - Cobranza Original = Recibo
                            'Manda el Recibo original para que apunte el Cheque al Recibo y no al Ingreso
                            sql = " INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODMONEDA, CODSUCURSAL, CODBANCO, CODCOBRANZA, " & vbCrLf &
                        " COB_CODMONEDA, CODFORCOBRO, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf &
                        " IMPORTE, COTIZACION1, COTIZACION2, FECGRA, LIBRADOR," & vbCrLf &
                        " NUMCAJA, CONFIRMADO, CODLIBRADOR, NUMCHEQUE_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf &
                        " VALUES (@NUMCHEQUE, " & codMoneda & ", " & codSucursal & ", @CODBANCO, " & codigoCobranza & ", " & vbCrLf &
                        " " & codMoneda & ", @CODFORCOBRO, " & codEstado & ", " & codusuario & ", " & codempresa & ", " & vbCrLf &
                        " @FECHAVCTO, @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHAINGRESO, " & vbCrLf &
                        " @LIBRADOR, @NUMCAJA, '" & codEstado & "', @CODLIBRADOR, " & vbCrLf &
                        " '**',  GETDATE(), " & comisionable & ") "
                            cmd.Parameters.Clear()
                            AgregarTexto("@NUMCHEQUE", numCheque)
                            AgregarValor("@CODBANCO", codBanco)
                            AgregarValor("@CODFORCOBRO", codForCobro)
                            AgregarTexto("@FECHAVCTO", fechaVcto)
                            AgregarTexto("@IMPORTE", importeCheque)
                            AgregarTexto("@COTIZACION1", cotizacion1_)
                            AgregarTexto("@COTIZACION2", cotizacion2_)
                            AgregarTexto("@FECHAINGRESO", fechaIngreso)
                            AgregarTexto("@LIBRADOR", desLibrador)
                            AgregarValor("@NUMCAJA", numCaja)
                            AgregarValor("@CODLIBRADOR", codLibrador)
                        End If
                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                    End If
                Next
            Else

                'ACA NO PREGUNTO SI ES FUNCIONAMIENTO POR SISTEMA 1 O 2 PORQUE SI PASA POR AQUI ES POR QUE SE CONTABILIZÓ UN CAMBIO
                'Y COMO EN EL FLUJO SE PUEDE HACER ESTO, EL SISTEMA POR EL CUAL ESTA FUNCIONANDO ENTONCES DEBE ME DEBE TRAER 2

                'AHORA BUSCO LOS RECIBOS ORIGINALES DE LOS CHEQUES PARA GUARDAR SU CODCOBRANZA EN CHEQUERECIBIDO               bancodCobranzaX = 0
                For Index = 0 To dtCambioCheque.Rows.Count - 1
                    'INSERTANDO EN TABLA CHEQUERECIBIDO
                    codForCobro = dtCambioCheque.Rows(Index)("CodForCobro")
                    'interes reasignando para que lo tome en cuenta aun en bancos reales
                    With dtCambioCheque
                        InteresCobro_ref = .Rows(Index)("Interes")
                        If InteresCobro_ref = "SI" Then
                            comisionable = 1
                        Else
                            comisionable = comisionableBase
                        End If
                    End With
                    If CDbl(codForCobro) = 2 Then
                        codBanco = dtCambioCheque.Rows(Index)("CodBanco")
                        numBanco = dtCambioCheque.Rows(Index)("NumBanco")
                        desBanco = dtCambioCheque.Rows(Index)("DesBanco")
                        numCheque = dtCambioCheque.Rows(Index)("NumCheque")
                        codMoneda = dtCambioCheque.Rows(Index)("CodMoneda")
                        numMoneda = dtCambioCheque.Rows(Index)("NumMoneda")
                        fechaIngreso = dtCambioCheque.Rows(Index)("FechaIngreso")
                        fechaVcto = dtCambioCheque.Rows(Index)("FechaVcto")
                        importeCheque = dtCambioCheque.Rows(Index)("Importe")
                        importeCheque = importeCheque.Replace(".", "")
                        importeCheque = importeCheque.Replace(",", ".")
                        codEstado = dtCambioCheque.Rows(Index)("CodEstado")
                        numEstado = dtCambioCheque.Rows(Index)("NumEstado")
                        codLibrador = dtCambioCheque.Rows(Index)("CodLibrador")
                        numLibrador = dtCambioCheque.Rows(Index)("NumLibrador")
                        desLibrador = dtCambioCheque.Rows(Index)("DesLibrador")
                        cotizacion1_ = dtCambioCheque.Rows(Index)("Cotizacion1")
                        cotizacion1_ = cotizacion1_.Replace(".", "")
                        cotizacion1_ = cotizacion1_.Replace(",", ".")
                        cotizacion2_ = dtCambioCheque.Rows(Index)("Cotizacion2")
                        cotizacion2_ = cotizacion2_.Replace(".", "")
                        cotizacion2_ = cotizacion2_.Replace(",", ".")

                        sql = ""

                        If sistema = 1 Then
                            'Modalidad cobro OFICINA o CAJA.  Si modalidad DE COBRO 1  sistema 1
                            'MODALIDAD COBRO 1 - Cobranza Original = Ingreso
                            sql = " INSERT INTO CAJACHEQUESRECIBIDOS (CODFORMACOBRO, CODINGRESO, CODBANCO, NUMCHEQUE, CODMONEDA, " & vbCrLf &
                        " CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf &
                        " IMPORTE, COTIZACION1, COTIZACION2 ,FECGRA, LIBRADOR, " & vbCrLf &
                        " NUMCAJA, CONFIRMADO, CODLIBRADOR,NUMCHEQUE_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf &
                        " VALUES (" & codigoFormaCobroMR & ", @CODINGRESO, @CODBANCO, @NUMCHEQUE, " & codMoneda & ", " & vbCrLf &
                        " " & codSucursal & ", " & codEstado & ", " & codusuario & ", " & codempresa & ", @FECHAVCTO, " & vbCrLf &
                        " @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHAINGRESO, @LIBRADOR, " & vbCrLf &
                        " @NUMCAJA, '" & codEstado & "', @CODLIBRADOR, " & vbCrLf &
                        " @NUMCHEQUEREF, GETDATE(), " & comisionable & ") "
                            cmd.Parameters.Clear()
                            AgregarValor("@CODINGRESO", codCobranzaOriginal)
                            AgregarValor("@CODBANCO", codBanco)
                            AgregarTexto("@NUMCHEQUE", numCheque)
                            AgregarTexto("@FECHAVCTO", fechaVcto)
                            AgregarTexto("@IMPORTE", importeCheque)
                            AgregarTexto("@COTIZACION1", cotizacion1_)
                            AgregarTexto("@COTIZACION2", cotizacion2_)
                            AgregarTexto("@FECHAINGRESO", fechaIngreso)
                            AgregarTexto("@LIBRADOR", desLibrador)
                            AgregarValor("@NUMCAJA", numCaja)
                            AgregarValor("@CODLIBRADOR", codLibrador)
                            AgregarTexto("@NUMCHEQUEREF", codigoCheque)
                        Else
                            'Modalidad cobro FLUJO o RECIBO.      Si modalidad DE COBRO 2  sistema 2
                            'MODALIDAD COBRO 2 - Cobranza Original = Recibo
                            'Manda el Recibo original para que apunte el Cheque al Recibo y no al Ingreso
                            sql = " INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODMONEDA, CODSUCURSAL, CODBANCO, CODCOBRANZA, " & vbCrLf &
                        " COB_CODMONEDA, CODFORCOBRO, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf &
                        " IMPORTE, COTIZACION1, COTIZACION2, FECGRA, LIBRADOR," & vbCrLf &
                        " NUMCAJA, CONFIRMADO, CODLIBRADOR, NUMCHEQUE_REF,FECHA_INGRESO, COMISIONABLE) " & vbCrLf &
                        " VALUES (@NUMCHEQUE, " & codMoneda & ", " & codSucursal & ", @CODBANCO, @CODCOBRANZA, " & vbCrLf &
                        " " & codMoneda & ", @CODFORCOBRO, " & codEstado & ", " & codusuario & ", " & codempresa & ", " & vbCrLf &
                        " @FECHAVCTO, @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHAINGRESO, " & vbCrLf &
                        " @LIBRADOR, @NUMCAJA, '" & codEstado & "', @CODLIBRADOR, " & vbCrLf &
                        " '**',  GETDATE(), " & comisionable & ") "
                            cmd.Parameters.Clear()
                            AgregarTexto("@NUMCHEQUE", numCheque)
                            AgregarValor("@CODBANCO", codBanco)
                            AgregarValor("@CODCOBRANZA", codCobranzaOriginal)
                            AgregarValor("@CODFORCOBRO", codForCobro)
                            AgregarTexto("@FECHAVCTO", fechaVcto)
                            AgregarTexto("@IMPORTE", importeCheque)
                            AgregarTexto("@COTIZACION1", cotizacion1_)
                            AgregarTexto("@COTIZACION2", cotizacion2_)
                            AgregarTexto("@FECHAINGRESO", fechaIngreso)
                            AgregarTexto("@LIBRADOR", desLibrador)
                            AgregarValor("@NUMCAJA", numCaja)
                            AgregarValor("@CODLIBRADOR", codLibrador)
                        End If
                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End If

            'Se puede generar un cambio de modalidad y forma de cobro a CREDITO EN A CONTADO POR EL FLUJO y 
            'esto solo se puede hacer gracias al cambio de modalidad y forma de cobro en el cobro de cuota o en la cobranza original
            'ya sea de CREDITO A COBRAR: DESDE EL FLUJO
            'A. ModalidadCobro = 1 - OFICINA o CAJA  y  CobZanzaOriginal = INGRESO
            'B. ModalidadCobro = 2 - RECIBO o FLUJO  y  CobZanzaOriginal = RECIBO
            'ESTO SOLO SERVIRIA PARA POSTERGAR PAGOS TOTALMENTE O SOLO UNA PARTE PARA REAJUSTAR EL FLUJO DE ENTRADAS DE DINERO


            Dim codCobranzaOriginal_ As String
            Dim codFormaCobroMR_ As String
            If bancodCobranzaX = 1 Then
                codCobranzaOriginal_ = codigoIngreso
                codFormaCobroMR_ = codigoCobranza
            Else
                codCobranzaOriginal_ = coingreso
                codFormaCobroMR_ = codCobranzaOriginal
            End If

            sql = ""
            sql2 = ""
            cmd.Parameters.Clear()
            AgregarTexto("@FECHACAMBIO", fechaCambio)
            AgregarTexto("@NUMCAMBIO", numcambio)
            AgregarTexto("@IPMAQUINA", ipMaquina)
            AgregarValor("@CODCOMPROBANTE", codComprobante)
            AgregarValor("@CODINGRESO", codCobranzaOriginal_)
            AgregarValor("@CODCOBRANZA", codFormaCobroMR_)
            'Inserta Los de Cambio de Cheque   Multirecibo
            For Index = 0 To dtCambioChequesCA.Rows.Count - 1
                'COLOCO PARA QUE SE INGRESE SIN PUNTOS DEJO LA ORIGINAL DADO EN EL MANTIS 754 ME AGRADECERAN
                If Index = 0 Then
                    If bancodCobranzaX <> 1 Then
                        totalCheque = totalCheque
                        totalCheque = totalCheque.Replace(".", "")
                        totalCheque = totalCheque.Replace(",", ".")
                    End If
                    totalInteres = totalInteres
                    totalInteres = totalInteres.Replace(".", "")
                    totalInteres = totalInteres.Replace(",", ".")
                End If
                codBanco = dtCambioChequesCA.Rows(Index)("CodBanco")
                numCheque = dtCambioChequesCA.Rows(Index)("NumCheque")
                AgregarTexto("@NUMCHEQUE" & Index, numCheque)
                If sistema = 1 Then
                    AgregarTexto("@CODBANCO" & Index, codBanco)
                Else
                    AgregarValor("@CODBANCO" & Index, codBanco)
                End If
                AgregarTexto("@TOTAL" & Index, totalCheque)
                AgregarTexto("@INTERES" & Index, totalInteres)
                If Index = 0 Then
                    If sistema = 1 Then
                        sql = " DECLARE @CODCAMBIO NUMERIC(9) " & vbCrLf &
                        " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE WITH (UPDLOCK, HOLDLOCK)) "
                        sql2 = sql & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf &
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO,TIPOCAMBIO) " & vbCrLf &
                        " VALUES (@CODCAMBIO, " & codempresa & ", @NUMCHEQUE" & Index & ", @CODBANCO" & Index & ", @FECHACAMBIO, " & vbCrLf &
                        " @TOTAL" & Index & ", 0, NULL, @CODINGRESO, " & codusuario & ", " & vbCrLf &
                        " GETDATE(), @INTERES" & Index & ", @NUMCAMBIO,1) " & vbCrLf &
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO " & vbCrLf & " " & vbCrLf &
                        " UPDATE DETPC " & vbCrLf &
                        " SET ULTIMO = @NUMCAMBIO " & vbCrLf &
                        " WHERE IP = @IPMAQUINA AND CODEMPRESA = " & codempresa & " " & vbCrLf &
                        " AND CODSUCURSAL = " & codSucursal & " AND CODCOMPROBANTE = @CODCOMPROBANTE "
                    Else
                        sql = " DECLARE @CODCAMBIO NUMERIC(9) " & vbCrLf &
                        " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE WITH (UPDLOCK, HOLDLOCK)) "
                        sql2 = sql & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf &
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO,TIPOCAMBIO) " & vbCrLf &
                        " VALUES (@CODCAMBIO, " & codempresa & ", @NUMCHEQUE" & Index & ", @CODBANCO" & Index & ", @FECHACAMBIO, " & vbCrLf &
                        " @TOTAL" & Index & ", 1, @CODCOBRANZA, NULL, " & codusuario & ", " & vbCrLf &
                        " GETDATE(), @INTERES" & Index & ", @NUMCAMBIO,1) " & vbCrLf &
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO " & vbCrLf & " " & vbCrLf &
                        " UPDATE DETPC " & vbCrLf &
                        " SET ULTIMO = @NUMCAMBIO " & vbCrLf &
                        " WHERE IP = @IPMAQUINA AND CODEMPRESA = " & codempresa & " " & vbCrLf &
                        " AND CODSUCURSAL = " & codSucursal & " AND CODCOMPROBANTE = @CODCOMPROBANTE "
                    End If
                Else
                    If sistema = 1 Then
                        sql2 = sql2 & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf &
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO,TIPOCAMBIO) " & vbCrLf &
                        " VALUES (@CODCAMBIO, " & codempresa & ", @NUMCHEQUE" & Index & ", @CODBANCO" & Index & ", @FECHACAMBIO, " & vbCrLf &
                        " @TOTAL" & Index & ", 0, NULL, @CODINGRESO, " & codusuario & ", " & vbCrLf &
                        " GETDATE(), @INTERES" & Index & ", @NUMCAMBIO,1) " & vbCrLf &
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO "
                    Else
                        sql2 = sql2 & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf &
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO,TIPOCAMBIO) " & vbCrLf &
                        " VALUES (@CODCAMBIO, " & codempresa & ", @NUMCHEQUE" & Index & ", @CODBANCO" & Index & ", @FECHACAMBIO, " & vbCrLf &
                        " @TOTAL" & Index & " , 1, @CODCOBRANZA, NULL, " & codusuario & ", " & vbCrLf &
                        " GETDATE(), @INTERES" & Index & ", @NUMCAMBIO,1) " & vbCrLf &
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO "
                    End If
                End If
            Next

            'ejecuta la inserccion en multirecibo.
            cmd.CommandText = sql2
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                Call dr.Read()
                codCambio = dr.Item("CODIGO")
                dr.Close()
            End If

            For Index = 0 To dtCambioCheque.Rows.Count - 1
                codBanco = dtCambioCheque.Rows(Index)("CodBanco")
                numCheque = dtCambioCheque.Rows(Index)("NumCheque")
                codForCobro = dtCambioCheque.Rows(Index)("CodForCobro")
                importeCheque = dtCambioCheque.Rows(Index)("Importe")
                importeCheque = importeCheque.Replace(".", "")
                importeCheque = importeCheque.Replace(",", ".")
                fechaVcto = dtCambioCheque.Rows(Index)("FechaVcto")

                'Interes
                InteresCobro_ref = dtCambioCheque.Rows(Index)("Interes")
                If CDbl(codForCobro) = 20 Then 'Vuelto
                    importeCheque = (Double.Parse(importeCheque, System.Globalization.CultureInfo.InvariantCulture) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                End If

                If InteresCobro_ref = "SI" Then
                    CodForCobro_ref_nocomisionable = 1
                Else
                    CodForCobro_ref_nocomisionable = 0
                End If

                If CDbl(codForCobro) = 20 Or CDbl(codForCobro) = 21 Then
                    CodForCobro_ref_nocomisionable = 1
                End If

                If codBanco = "" Then
                    codBanco = "NULL"
                    numCheque = "NULL"
                End If
                sql = ""
                sql = " INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, NUMCHEQUE, CODBANCO, CODFORCOBRO, IMPORTE, FECHAVCTO,INTERES) " & vbCrLf &
                    " VALUES (" & codCambio & ",  @NUMCHEQUE, @CODBANCO, @CODFORCOBRO, @IMPORTE, @FECHAVCTO, " & CodForCobro_ref_nocomisionable & " ) "
                cmd.Parameters.Clear()
                AgregarValor("@NUMCHEQUE", numCheque)
                AgregarValor("@CODBANCO", codBanco)
                AgregarValor("@CODFORCOBRO", codForCobro)
                AgregarTexto("@IMPORTE", importeCheque)
                AgregarTexto("@FECHAVCTO", fechaVcto)

                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Next

            sql = ""
            cmd.Parameters.Clear()
            If sistema = 1 Then
                sql = " INSERT INTO CAMBIOCHEQUEFACTURAAFECTADA (CODCAMBIO, CODVENTA)" & vbCrLf &
                        " SELECT " & codCambio & " AS CODCAMBIO, " & vbCrLf &
                        " FA.CODVENTA AS CODVENTA " & vbCrLf &
                        " FROM CAJAFACTURASCOBRADAS FA " & vbCrLf &
                        " WHERE FA.CODINGRESO IN (" & codCobranzasafec & ") "
            Else


                If dtVentasAfectadas.Rows.Count > 0 Then

                    For i = 0 To dtVentasAfectadas.Rows.Count - 1

                        codventa = dtVentasAfectadas.Rows(i)("CODVENTA")

                        sql = sql & " INSERT INTO CAMBIOCHEQUEFACTURAAFECTADA (CODCAMBIO, CODVENTA) " & vbCrLf &
                                                " VALUES (" & codCambio & ", @CODVENTA" & i & ") "
                        AgregarValor("@CODVENTA" & i, codventa)

                    Next

                Else
                    sql = " INSERT INTO CAMBIOCHEQUEFACTURAAFECTADA (CODCAMBIO, CODVENTA)" & vbCrLf &
                            " SELECT " & codCambio & " AS CODCAMBIO, " & vbCrLf &
                            " FA.CODVENTA AS CODVENTA " & vbCrLf &
                            " FROM FACTURAAFECTADA FA " & vbCrLf &
                            " WHERE FA.CODCOBRANZA IN (" & codCobranzasafec & ") AND FA.CODEMPRESA = " & codempresa & " "
                End If

            End If
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            'ACTUALIZANDO CODESTADO Y CODCOBRANZA
            'MODIFICAMOS CHEQUERECIBIDO PARA LA CANCELACION DE CHEQUES
            sql = ""
            For Index = 0 To dtCambioChequesCA.Rows.Count - 1
                codBanco = dtCambioChequesCA.Rows(Index)("CodBanco")
                numCheque = dtCambioChequesCA.Rows(Index)("NumCheque")
                If sistema = 1 Then
                    sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf &
                                " SET CODINGRESO = NULL, CODESTADO = 5, CODCAMBIO = " & codCambio & " " & vbCrLf &
                                " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf &
                                " AND CODEMPRESA = " & codempresa & " "
                Else
                    sql = " UPDATE CHEQUERECIBIDO " & vbCrLf &
                                " SET CODCOBRANZA = NULL, CODESTADO = 5, CODCAMBIO = " & codCambio & " " & vbCrLf &
                                " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf &
                                " AND CODEMPRESA = " & codempresa & " "
                End If
                cmd.Parameters.Clear()
                AgregarTexto("@NUMCHEQUE", numCheque)
                AgregarValor("@CODBANCO", codBanco)
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Next

            'ACTUALIZANDO  CODCAMBIO_REF QUE CONTIENE LOS CODIGOS DE CAMBIO GENERADO
            'DE LOS CHEQUES CON LAS CUALES SE CANCELO ESTA EMISION O PAGO
            sql = ""
            For Index = 0 To dtCambioCheque.Rows.Count - 1
                forcobro = dtCambioCheque.Rows(Index)("CodForCobro")
                codBanco = dtCambioCheque.Rows(Index)("CodBanco")
                numCheque = dtCambioCheque.Rows(Index)("NumCheque")
                If CDbl(forcobro) = 2 Then
                    If sistema = 1 Then
                        sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf &
                            " SET CODCAMBIO_REF = " & codCambio & " " & vbCrLf &
                            " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf &
                            " AND CODEMPRESA = " & codempresa & " "
                    Else
                        sql = " UPDATE CHEQUERECIBIDO " & vbCrLf &
                            " SET CODCAMBIO_REF = " & codCambio & " " & vbCrLf &
                            " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO " & vbCrLf &
                            " AND CODEMPRESA = " & codempresa & " "
                    End If
                    cmd.Parameters.Clear()
                    AgregarTexto("@NUMCHEQUE", numCheque)
                    AgregarValor("@CODBANCO", codBanco)
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End If
            Next

            transaccion.Commit()
            InsertarCambiosChequesVarios = True
        Catch ex As Exception
            Try
                transaccion.Rollback("InsertarCambiosCheques")
            Catch ex2 As Exception
                If transaccion.Connection IsNot Nothing Then
                    MsgBox("Error General" & vbCrLf & ex2.Message)
                    InsertarCambiosChequesVarios = False
                    Exit Function
                End If
            End Try
            MsgBox("Error General" & vbCrLf & ex.Message)
            InsertarCambiosChequesVarios = False
        Finally
            cnn.Close()
        End Try

    End Function

    Private Sub AgregarTexto(ByVal nombre As String, ByVal valor As String)
        cmd.Parameters.AddWithValue(nombre, If(valor, String.Empty))
    End Sub

    Private Sub AgregarValor(ByVal nombre As String, ByVal valor As String)
        If valor Is Nothing OrElse valor = "NULL" Then
            cmd.Parameters.AddWithValue(nombre, DBNull.Value)
        Else
            cmd.Parameters.AddWithValue(nombre, valor)
        End If
    End Sub


End Class

Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Movimientos, Planilla, Procesos and Informes > Facturas: each screen's job on rows of a company
''' of its own (909), typed through the screen or written in the setup, in March 2031; two tests on a
''' company each of their own (951, 952), written in the test. All removed before and after.
''' </summary>
Public Class MovimientosPlanillaFacturasTests
    Implements IDisposable

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 909
        Principal.EmpDescripcion = "EMPRESA 909"
        Principal.SucCodigo = 909
        Principal.UsuCodigo = 909
        Principal.MONEDA1 = "G9"
        Principal.MONEDA2 = ""
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9091, 909, 'G9', 'GUARANI', 0, 1)",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (909, 909, 'S9', 'SUCURSAL NUEVE')",
                 "INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (9091, 909, 'C9', 'COBRADOR NUEVE')",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES (9091, 909, 'V9', 'VENDEDOR NUEVE')",
                 "INSERT INTO CIUDAD (CODCIUDAD, CODEMPRESA, NUMCIUDAD, DESCIUDAD) VALUES (9091, 909, 'CI9', 'CIUDAD NUEVE')",
                 "INSERT INTO ZONA (CODZONA, CODEMPRESA, CODCIUDAD, NUMZONA, DESZONA) VALUES (9091, 909, 9091, 'Z9', 'ZONA NUEVE')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, NUMCEDULA, RUC, DIRECCION, CODVENDEDOR, CODZONA) VALUES (9091, 909, '9091', 'PRUEBA', 'NUEVE', '909100', '909100-1', 'CALLE 9', 9091, 9091)",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9091, 909, 'F9', 'FACTURA CREDITO NUEVE')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9092, 909, 'PL9', 'PLANILLA NUEVE')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9093, 909, 'PAG', 'PAGARE')",
                 "INSERT INTO VENTAS (CODVENTA, CODVENDEDOR, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODMONEDA, CODCOMPROBANTE, NUMVENTA, FECHAVENTA, TOTALEXENTA, TOTALGRAVADA, TOTALIVA, TOTALDESCUENTO, COTIZACION1, CODUSUARIO) VALUES (9091, 9091, 909, 909, 9091, 9091, 9091, '001-9091', '2031-03-02', 0, 300000, 27273, 0, 1, 909)",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9091, 909, 1, 150000, 150000, '2031-03-10')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9091, 909, 2, 150000, 150000, '2031-04-10')",
                 "INSERT INTO BANCO (CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES (9091, 909, 'B9', 'BANCO NUEVE')",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO, PRIORIDAD) VALUES (9091, 909, 'E9', 'EN CARTERA', 1)",
                 "INSERT INTO TIPOFORMACOBRO (CODFORCOBRO, CODEMPRESA, NUMFORCOBRO, DESFORCOBRO) VALUES (9091, 909, 'CH9', 'CHEQUE')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM DOCUMENTOSENTREGADOS WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM DETPC WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM DOCUMENTOSDEVUELTOS WHERE CODEMPRESA IN (909, 951, 952)",
                "DELETE FROM PAGARECUOTAS WHERE CODPAGARE IN (SELECT CODPAGARE FROM PAGARE WHERE CODEMPRESA IN (909, 951, 952))",
                "DELETE FROM PAGAREFACTURA WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM PAGAREDEUDORES WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM PAGARE WHERE CODEMPRESA IN (909, 951, 952)",
                "DELETE FROM CHEQUERECIBIDO WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA IN (909, 951, 952)",
                "DELETE FROM FACTURACOBRAR WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM VENTAS WHERE CODEMPRESA IN (909, 951, 952)",
                "DELETE FROM CLIENTES WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM VENDEDOR WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM ZONA WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM CIUDAD WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM COTIZACION WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM COBRADOR WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM SUCURSAL WHERE CODEMPRESA IN (909, 951, 952)",
                "DELETE FROM MONEDA WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM COBRANZAS WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM BANCO WHERE CODEMPRESA IN (909, 951, 952)",
                "DELETE FROM ESTADOCHEQUE WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM TIPOFORMACOBRO WHERE CODEMPRESA IN (909, 951, 952)", "DELETE FROM TIPOCOMPROBANTE WHERE CODEMPRESA IN (909, 951, 952)"}
        End Get
    End Property

    Private Shared Sub Ejecutar(ByVal ParamArray sentencias() As String)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Shared Function Leer(ByVal sentencia As String, ByVal ParamArray valores() As Object) As DataTable
        Dim datos As New DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using da As New SqlDataAdapter(sentencia, cnn)
                For i As Integer = 0 To valores.Length - 1
                    da.SelectCommand.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                da.Fill(datos)
            End Using
        Finally
            cnn.Close()
        End Try
        Return datos
    End Function

    ''' <summary>
    ''' Answers every question box the screen asks while accion runs with respuesta.
    ''' </summary>
    Private Shared Sub Respondiendo(ByVal respuesta As DialogResult, ByVal accion As Action)
        Dim reloj As New System.Windows.Forms.Timer
        reloj.Interval = 50
        AddHandler reloj.Tick, Sub()
                                   For Each abierta As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If abierta.Modal AndAlso abierta.GetType().Name = "MessageBoxForm" Then
                                           abierta.DialogResult = respuesta
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
            reloj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The Detalle rows the viewer shows for the last report, which is then closed.
    ''' </summary>
    Private Shared Function Informado() As DataTable
        Dim ver As VerInformes = Application.OpenForms.OfType(Of VerInformes)().Last()
        Dim visor As Control = ver.Controls.Find("MyCrystalReportViewer1", True)(0)
        Dim pagina As TabPage = visor.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)().Single(Function(p) p.Text.StartsWith("Detalle"))
        Dim datos As DataTable = CType(pagina.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
        ver.Close()
        Return datos
    End Function

    Private Shared Function Campo(ByVal pantalla As Form, ByVal nombre As String) As Control
        Return pantalla.Controls.Find(nombre, True)(0)
    End Function

    ''' <summary>
    ''' Clicks the named button of the screen (also the image buttons, which are no Button).
    ''' </summary>
    Private Shared Sub Pulsar(ByVal pantalla As Form, ByVal nombre As String)
        Dim boton As Control = Campo(pantalla, nombre)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(boton, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Clicks twice on the Devuelto box of the line of the screen's grid, as a user ticks it, and
    ''' leaves the grid, as a click on a button does.
    ''' </summary>
    Private Shared Sub Marcar(ByVal pantalla As Form, ByVal fila As Integer)
        Dim grilla As DataGrid = CType(Campo(pantalla, "dgDetalle"), DataGrid)
        Dim celda As Drawing.Rectangle = grilla.GetCellBounds(fila, 0)
        Dim clic As New MouseEventArgs(MouseButtons.Left, 1, celda.X + celda.Width \ 2, celda.Y + celda.Height \ 2, 0)
        For vez As Integer = 1 To 2
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grilla, New Object() {clic})
        Next
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grilla, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Whether the grid draws a tick in the Devuelto box of the line: dark pixels in the middle of its cell.
    ''' </summary>
    Private Shared Function Marcada(ByVal pantalla As Form, ByVal fila As Integer) As Boolean
        Dim grilla As DataGrid = CType(Campo(pantalla, "dgDetalle"), DataGrid)
        Dim celda As Drawing.Rectangle = grilla.GetCellBounds(fila, 0)
        Using imagen As New Drawing.Bitmap(grilla.Width, grilla.Height)
            grilla.DrawToBitmap(imagen, New Drawing.Rectangle(0, 0, grilla.Width, grilla.Height))
            For x As Integer = celda.X + celda.Width \ 2 - 3 To celda.X + celda.Width \ 2 + 3
                For y As Integer = celda.Y + celda.Height \ 2 - 3 To celda.Y + celda.Height \ 2 + 3
                    If imagen.GetPixel(x, y).GetBrightness() < 0.3 Then Return True
                Next
            Next
            Return False
        End Using
    End Function

    Private Shared Sub Tecla(ByVal pantalla As Form, ByVal nombre As String, ByVal tecla As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Campo(pantalla, nombre), New Object() {New KeyPressEventArgs(tecla)})
    End Sub

    ''' <summary>
    ''' Types each "Control=value" in the screen.
    ''' </summary>
    Private Shared Sub Escribir(ByVal pantalla As Form, ByVal ParamArray valores() As String)
        For Each valor As String In valores
            Dim partes() As String = valor.Split("="c)
            Campo(pantalla, partes(0)).Text = partes(1)
        Next
    End Sub

    ''' <summary>
    ''' Starts a new sheet, with the codes of its collector, its type and the invoice's type as their
    ''' searches give them, types each "Control=value" and adds the instalment to the sheet.
    ''' </summary>
    Private Shared Sub NuevaPlanilla(ByVal planilla As Form, ByVal cobrador As Integer, ByVal tipo As Integer, ByVal factura As Integer, ByVal ParamArray valores() As String)
        Pulsar(planilla, "cmdNuevo")
        CType(Campo(planilla, "RadioButton1"), RadioButton).Checked = True
        Campo(planilla, "TextBox2").Tag = cobrador
        Campo(planilla, "TextBox3").Tag = tipo
        Campo(planilla, "TextBox9").Tag = factura
        Escribir(planilla, valores)
        Pulsar(planilla, "CmdGrabar1")
    End Sub

    <Fact>
    Public Sub DocumentosEntregados_SavesTheSheetWithItsNoteAndPrintsIt()
        Dim planilla As New DocumentosEntregados
        planilla.Show()
        Try
            NuevaPlanilla(planilla, 9091, 9092, 9091, "TextBox2=C9", "TextBox3=PL9", "TextBox4=77", "Fecha1=02/03/2031", "TxtMoneda1=1", "TextBox9=F9", "TextBox6=001-9091", "TextBox5=2")
            Assert.Equal(1, CType(CType(Campo(planilla, "dgDetalle"), DataGrid).DataSource, DataTable).Rows.Count)
            Campo(planilla, "TextBox12").Tag = 9091
            Escribir(planilla, "TextBox12=9091", "Fecha4=01/04/2031", "TxtMoneda2=150000")
            Respondiendo(DialogResult.Yes, Sub() Pulsar(planilla, "cmdGrabar"))

            Dim lineas As DataTable = Leer("SELECT CODVENTA, CODNUMEROCUOTA, IMPORTE, CODCOBRADOR, CODPAGARE FROM DOCUMENTOSENTREGADOS WHERE CODEMPRESA = 909 AND NUMEROPLANILLA = '77'")
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal(2D, CDec(lineas.Rows(0)("CODNUMEROCUOTA")))
            Assert.Equal(150000D, CDec(lineas.Rows(0)("IMPORTE")))
            Dim pagare As DataTable = Leer("SELECT CODCLIENTE, SALDOPAGARE FROM PAGARE WHERE CODPAGARE = @p0", lineas.Rows(0)("CODPAGARE"))
            Assert.Equal(9091D, CDec(pagare.Rows(0)("CODCLIENTE")))
            Dim informe As DataTable = Informado()
            Assert.Equal("001-9091", informe.Rows.Cast(Of DataRow)().Single()("Campo5"))
        Finally
            planilla.Close()
        End Try
    End Sub

    ''' <summary>
    ''' With the currencies the program reads from its OndaNet.xml, on a company of its own (952) whose
    ''' currencies are named as the seed's.
    ''' </summary>
    <Fact>
    Public Sub DocumentosEntregados_SavesThePagareInTheLocalCurrency()
        Principal.Iniciar()
        Principal.EmpCodigo = 952
        Principal.SucCodigo = 952
        Principal.UsuCodigo = 952
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9521, 952, 'GS', 'GUARANIES', 0, 1)",
                 "INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9522, 952, 'US$', 'DOLARES', 2, 0)",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (952, 952, 'S52', 'SUCURSAL CINCUENTA')",
                 "INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (9521, 952, 'C52', 'COBRADOR CINCUENTA')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODCOBRADOR) VALUES (9521, 952, '9521', 'PRUEBA', 'CINCUENTA', 9521)",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9521, 952, 'F52', 'FACTURA CREDITO')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9522, 952, 'PL52', 'PLANILLA')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9523, 952, 'PAG', 'PAGARE')",
                 "INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODMONEDA, CODCOMPROBANTE, NUMVENTA, FECHAVENTA, COTIZACION1) VALUES (9521, 952, 952, 9521, 9521, 9521, '001-9521', '2031-03-02', 1)",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9521, 952, 1, 150000, 150000, '2031-04-10')")
        Dim planilla As New DocumentosEntregados
        planilla.Show()
        Try
            NuevaPlanilla(planilla, 9521, 9522, 9521, "TextBox2=C52", "TextBox3=PL52", "TextBox4=52", "Fecha1=02/03/2031", "TxtMoneda1=1", "TextBox9=F52", "TextBox6=001-9521", "TextBox5=1")
            Campo(planilla, "TextBox12").Tag = 9521
            Escribir(planilla, "TextBox12=9521", "Fecha4=01/04/2031", "TxtMoneda2=1")
            Respondiendo(DialogResult.No, Sub() Pulsar(planilla, "cmdGrabar"))
        Finally
            planilla.Close()
        End Try
        Assert.Equal(9521D, CDec(Leer("SELECT CODMONEDA FROM PAGARE WHERE CODEMPRESA = 952").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Pagare_GeneratesTheNoteOverTheInvoiceAndPrintsIt()
        Dim pagare As New Pagare
        pagare.Show()
        Try
            Pulsar(pagare, "cmdNuevo")
            Escribir(pagare, "TextBox2=9091", "TextBox13=PAG", "TextBox4=G9", "TextBox14=10/04/2031")
            Campo(pagare, "TextBox2").Tag = 9091
            Campo(pagare, "TextBox13").Tag = 9093
            Campo(pagare, "TextBox4").Tag = 9091
            Pulsar(pagare, "cmdSustituir")
            Escribir(pagare, "TextBox5=F9", "TextBox6=001-9091")
            Pulsar(pagare, "Acepta1")
            Assert.Equal("300.000", Campo(pagare, "TxtMoneda3").Text)
            CType(Campo(pagare, "CheckedListBox3"), CheckedListBox).SetItemChecked(2, True)
            CType(Campo(pagare, "NumericUpDown1"), NumericUpDown).Value = 2
            Respondiendo(DialogResult.OK, Sub() Pulsar(pagare, "cmdGrabar"))

            Dim cuotas As DataTable = Leer("SELECT PC.NUMEROCUOTA, PC.IMPORTE, P.CODOPERACION FROM PAGARECUOTAS PC INNER JOIN PAGARE P ON P.CODPAGARE = PC.CODPAGARE WHERE P.CODEMPRESA = 909 ORDER BY PC.NUMEROCUOTA")
            Assert.Equal(New Decimal() {150000D, 150000D}, cuotas.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("IMPORTE"))).ToArray())
            Assert.Equal(0D, CDec(Leer("SELECT SUM(SALDOCUOTA) AS SALDO FROM FACTURACOBRAR WHERE CODVENTA = 9091").Rows(0)("SALDO")))
            Assert.Equal(cuotas.Rows(0)("CODOPERACION").ToString, Campo(pagare, "TextBox1").Text)
            Pulsar(pagare, "cmdImprimir")
            Dim informe As DataTable = Informado()
            Assert.Equal(2, informe.Rows.Count)
            Assert.Equal("PRUEBA NUEVE", informe.Rows(0)("Campo4"))
        Finally
            pagare.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ImpresionPagare_PrintsOneNoteAnInstalment()
        Dim impresion As New ImpresionPagare
        impresion.Show()
        Try
            Escribir(impresion, "TextBox2=9091", "TextBox3=02/03/2031", "TextBox4=G9", "TxtMoneda3=200000")
            Campo(impresion, "TextBox2").Tag = 9091
            CType(Campo(impresion, "CheckedListBox3"), CheckedListBox).SetItemChecked(1, True)
            Assert.True(Campo(impresion, "cmdCuotas").Visible)
            Escribir(impresion, "TextBox9=1", "TextBox10=02/04/2031", "TxtMoneda5=120000")
            Pulsar(impresion, "Acepta2")
            Escribir(impresion, "TextBox10=02/05/2031", "TxtMoneda5=80000")
            Pulsar(impresion, "Acepta2")
            Pulsar(impresion, "cmdImprimir")
            Dim informe As DataTable = Informado()
            Assert.Equal(New String() {"1/2", "2/2"}, informe.Rows.Cast(Of DataRow)().Select(Function(r) r("Campo1").ToString()).ToArray())
            Assert.Equal("02/05/2031", informe.Rows(1)("Campo3"))
            Assert.Equal("909100", informe.Rows(0)("Campo5"))
        Finally
            impresion.Close()
        End Try
    End Sub

    <Fact>
    Public Sub IngresoCheques_TakesTheChequeInAndShowsItAgain()
        Dim ingreso As New IngresoCheques
        ingreso.Show()
        Try
            Pulsar(ingreso, "cmdNuevo")
            Assert.Equal("E9", Campo(ingreso, "TextBox5").Text)
            Escribir(ingreso, "TextBox1=B9", "TextBox2=CH-77", "TextBox3=9091", "TextBox4=C9", "TextBox6=CH9", "TextBox7=LIBRADOR NUEVE", "Fecha3=20/03/2031", "TxtMoneda1=75000")
            For Each codigo As String In New String() {"TextBox1", "TextBox3", "TextBox4", "TextBox6"}
                Campo(ingreso, codigo).Focus()
                Campo(ingreso, "TextBox2").Focus()
            Next
            Respondiendo(DialogResult.OK, Sub() Pulsar(ingreso, "cmdGrabar"))

            Dim cheque As DataTable = Leer("SELECT CR.IMPORTE, CR.LIBRADOR, C.CODCLIENTE, C.IMPORTECOBRO FROM CHEQUERECIBIDO CR INNER JOIN COBRANZAS C ON C.CODCOBRANZA = CR.CODCOBRANZA WHERE CR.CODEMPRESA = 909 AND CR.NUMCHEQUE = 'CH-77'")
            Assert.Equal(75000D, CDec(cheque.Rows(0)("IMPORTE")))
            Assert.Equal(9091D, CDec(cheque.Rows(0)("CODCLIENTE")))
            Escribir(ingreso, "TextBox7=")
            Pulsar(ingreso, "cmdPrimero")
            Assert.Equal("LIBRADOR NUEVE", Campo(ingreso, "TextBox7").Text)
            Assert.Equal("PRUEBA, NUEVE", Campo(ingreso, "Label22").Text)
        Finally
            ingreso.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Browsing, on a company of its own (951) with two cheques.
    ''' </summary>
    <Fact>
    Public Sub IngresoCheques_FirstIsStillTheLowestNumberAfterItWasChanged()
        Principal.EmpCodigo = 951
        Principal.SucCodigo = 951
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9511, 951, 'G51', 'GUARANI', 0, 1)",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (951, 951, 'S51', 'SUCURSAL CINCUENTA')",
                 "INSERT INTO BANCO (CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES (9511, 951, 'B51', 'BANCO CINCUENTA')",
                 "INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (9511, 951, 'C51', 'COBRADOR CINCUENTA')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODCOBRADOR) VALUES (9511, 951, '9511', 'PRUEBA', 'CINCUENTA', 9511)",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO, PRIORIDAD) VALUES (9511, 951, 'E51', 'EN CARTERA', 1)",
                 "INSERT INTO TIPOFORMACOBRO (CODFORCOBRO, CODEMPRESA, NUMFORCOBRO, DESFORCOBRO) VALUES (9511, 951, 'CH51', 'CHEQUE')",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOBRADOR, CODFORCOBRO, CODMONEDA, MON_CODMONEDA, FECHACOBRO, FECHAPROCESO, IMPORTECOBRO) " &
                 "VALUES (9511001, 951, 951, 9511, 9511, 9511, 9511, 9511, '2031-03-02', '2031-03-02', 100000), (9511002, 951, 951, 9511, 9511, 9511, 9511, 9511, '2031-03-02', '2031-03-02', 100000)",
                 "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODSUCURSAL, CODESTADO, CODFORCOBRO, CODMONEDA, FECHAVCTO, IMPORTE, COTIZACION1, COTIZACION2, LIBRADOR) " &
                 "VALUES ('1001', 9511, 9511001, 951, 951, 9511, 9511, 9511, '2031-04-02', 100000, 1, 1, 'LIBRADOR 1001'), ('1002', 9511, 9511002, 951, 951, 9511, 9511, 9511, '2031-04-02', 100000, 1, 1, 'LIBRADOR 1002')")
        Dim ingreso As New IngresoCheques
        ingreso.Show()
        Try
            Pulsar(ingreso, "cmdPrimero")
            Assert.Equal("1001", Campo(ingreso, "TextBox2").Text)
            Pulsar(ingreso, "cmdModificar")
            Campo(ingreso, "TextBox7").Text = "LIBRADOR CAMBIADO"
            Pulsar(ingreso, "cmdGrabar")
            Pulsar(ingreso, "cmdPrimero")
            Assert.Equal("1001", Campo(ingreso, "TextBox2").Text)
            Assert.Equal("LIBRADOR CAMBIADO", Campo(ingreso, "TextBox7").Text)
        Finally
            ingreso.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the report screen, types each "Control=value" criterion, clicks Mostrar and returns the
    ''' Detalle rows the viewer shows.
    ''' </summary>
    Private Shared Function Informe(ByVal pantalla As Form, ByVal ParamArray criterios() As String) As DataTable
        pantalla.Show()
        Try
            Escribir(pantalla, criterios)
            Pulsar(pantalla, "cmdMostrar")
            Return Informado()
        Finally
            pantalla.Close()
        End Try
    End Function

    Private Shared Function Columna(ByVal filas As DataTable, ByVal campo As String) As String()
        Return filas.Rows.Cast(Of DataRow)().Select(Function(r) r(campo).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub RangoClientes_ListsTheClientsOfTheRange()
        Assert.Equal(New String() {"PRUEBA NUEVE"}, Columna(Informe(New RangoClientes, "TextBox1=9091", "TextBox2=9091"), "Campo2"))
        Assert.Equal(0, Informe(New RangoClientes, "TextBox1=9092", "TextBox2=9099").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoAntiguedad_PutsEachBalanceUnderItsAge()
        Dim saldos As DataTable = Informe(New RangoAntiguedad, "Fecha1=20/03/2031", "TextBox1=9091", "TextBox2=9091")
        Assert.Equal(New String() {"150000", "0"}, Columna(saldos, "Campo9").Select(Function(v) CDec(v).ToString("0")).ToArray())
        Assert.Equal(New String() {"0", "150000"}, Columna(saldos, "Campo8").Select(Function(v) CDec(v).ToString("0")).ToArray())
        Assert.Equal(0, Informe(New RangoAntiguedad, "Fecha1=01/03/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoDebitoTipoComprobante_ListsTheDebitsOfTheType()
        Dim debitos As DataTable = Informe(New RangoDebitoTipoComprobante, "TextBox1=F9", "TextBox2=F9", "Fecha1=01/03/2031", "Fecha2=31/03/2031")
        Assert.Equal(New String() {"001-9091"}, Columna(debitos, "Campo3"))
        Assert.Equal(327273D, CDec(debitos.Rows(0)("Campo8")))
        Assert.Equal(0, Informe(New RangoDebitoTipoComprobante, "TextBox1=F9", "TextBox2=F9", "Fecha1=01/05/2031", "Fecha2=31/05/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoDocumentosNoDevueltos_LeavesOutWhatCameBack()
        Ejecutar("INSERT INTO DOCUMENTOSENTREGADOS (CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR, CODVENTA, IMPORTE, CODEMPRESA, CODNUMEROCUOTA) VALUES (9092, '5', '2031-03-05', 9091, 9091, 150000, 909, 1)",
                 "INSERT INTO DOCUMENTOSENTREGADOS (CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR, CODVENTA, IMPORTE, CODEMPRESA, CODNUMEROCUOTA) VALUES (9092, '5', '2031-03-05', 9091, 9091, 150000, 909, 2)",
                 "INSERT INTO DOCUMENTOSDEVUELTOS (CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR, CODVENTA, CODEMPRESA, NUMEROPLANILLA_ENTREGA, CODNUMEROCUOTA) VALUES (9092, '6', '2031-03-06', 9091, 9091, 909, '5', 1)")
        Dim fuera As DataTable = Informe(New RangoDocumentosNoDevueltos, "TextBox1=C9", "TextBox2=C9", "Fecha1=01/03/2031", "Fecha2=31/03/2031")
        Assert.Equal(New String() {"2"}, Columna(fuera, "Campo6"))
        Assert.Equal(0, Informe(New RangoDocumentosNoDevueltos, "Fecha1=01/05/2031", "Fecha2=31/05/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoDocumentosPendientes_ListsTheInstalmentsWithABalance()
        Assert.Equal(New String() {"1", "2"}, Columna(Informe(New RangoDocumentosPendientes, "TextBox1=9091", "TextBox2=9091", "Fecha1=01/03/2031", "Fecha2=31/03/2031"), "Campo6"))
        Assert.Equal(0, Informe(New RangoDocumentosPendientes, "Fecha1=01/05/2031", "Fecha2=31/05/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoDocumentosPendientesCOPIA_ListsThemBySeller()
        Assert.Equal(New String() {"VENDEDOR NUEVE", "VENDEDOR NUEVE"}, Columna(Informe(New RangoDocumentosPendientesCOPIA, "TextBox1=V9", "TextBox2=V9"), "Campo1"))
        Assert.Equal(0, Informe(New RangoDocumentosPendientesCOPIA, "TextBox1=V8", "TextBox2=V8").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoDocumentosVencer_ListsWhatFallsDueBetweenTheDates()
        Assert.Equal(New String() {"2"}, Columna(Informe(New RangoDocumentosVencer, "Fecha1=01/04/2031", "Fecha2=30/04/2031"), "Campo6"))
        Assert.Equal(0, Informe(New RangoDocumentosVencer, "Fecha1=01/05/2031", "Fecha2=31/05/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoDocumentosVencidos_ListsWhatIsPastDueAtTheDate()
        Assert.Equal(New String() {"1"}, Columna(Informe(New RangoDocumentosVencidos, "Fecha1=20/03/2031", "TextBox1=9091", "TextBox2=9091"), "Campo5"))
        Assert.Equal(0, Informe(New RangoDocumentosVencidos, "Fecha1=01/03/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoFacturasaCobrarporFecha_ListsTheInstalmentsOfTheSales()
        Assert.Equal(New String() {"1", "2"}, Columna(Informe(New RangoFacturasaCobrarporFecha, "Fecha1=01/03/2031", "Fecha2=31/03/2031", "TextBox1=F9", "TextBox2=F9"), "Campo6"))
        Assert.Equal(0, Informe(New RangoFacturasaCobrarporFecha, "Fecha1=01/05/2031", "Fecha2=31/05/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoMonedaCotizacion_ListsTheRatesOfTheDates()
        Ejecutar("INSERT INTO COTIZACION (CODCOTIZACION, CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1COMPRA, COTIZACION1VENTA, COTIZACION2COMPRA, COTIZACION2VENTA) VALUES (9091, 909, 9091, '2031-03-05', 7000, 7100, 1, 1)")
        Dim cotizaciones As DataTable = Informe(New RangoMonedaCotizacion, "TextBox1=G9", "TextBox2=G9", "Fecha1=01/03/2031", "Fecha2=31/03/2031")
        Assert.Equal(New String() {"05/03/2031"}, Columna(cotizaciones, "Campo1"))
        Assert.Equal(7100D, CDec(cotizaciones.Rows(0)("Campo5")))
        Assert.Equal(0, Informe(New RangoMonedaCotizacion, "Fecha1=01/05/2031", "Fecha2=31/05/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub RangoResumenIVA_SumsUpTheTaxOfTheInvoices()
        Dim facturas As DataTable = Informe(New RangoResumenIVA, "Fecha1=01/03/2031", "Fecha2=31/03/2031")
        Assert.Equal(New String() {"001-9091"}, Columna(facturas, "Campo3"))
        Assert.Equal(27273D, CDec(facturas.Rows(0)("Campo7")))
        Assert.Equal(0, Informe(New RangoResumenIVA, "Fecha1=01/05/2031", "Fecha2=31/05/2031").Rows.Count)
    End Sub

    <Fact>
    Public Sub DocumentosDevueltos_KeepsTheLinesThatCameBack()
        Ejecutar("INSERT INTO DOCUMENTOSENTREGADOS (CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR, CODVENTA, IMPORTE, CODEMPRESA, CODNUMEROCUOTA) VALUES (9092, '5', '2031-03-05', 9091, 9091, 150000, 909, 1)",
                 "INSERT INTO DOCUMENTOSENTREGADOS (CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR, CODVENTA, IMPORTE, CODEMPRESA, CODNUMEROCUOTA) VALUES (9092, '5', '2031-03-05', 9091, 9091, 150000, 909, 2)")
        Dim devolucion As New DocumentosDevueltos
        devolucion.Show()
        Try
            Pulsar(devolucion, "cmdNuevo")
            Campo(devolucion, "TextBox1").Tag = 9092
            Campo(devolucion, "TextBox3").Tag = 9092
            Escribir(devolucion, "TextBox1=PL9", "TextBox2=6", "Fecha1=06/03/2031", "TextBox3=PL9", "TextBox4=5")
            Tecla(devolucion, "TextBox4", ChrW(13))
            Marcar(devolucion, 0)
            Pulsar(devolucion, "cmdGrabar")
            ' The save shows the lines again on the read-only grid; the second is ticked after that.
            Pulsar(devolucion, "cmdModificar")
            Marcar(devolucion, 1)
            Pulsar(devolucion, "cmdGrabar")
            Dim devueltas As DataTable = Leer("SELECT CODNUMEROCUOTA, NUMEROPLANILLA_ENTREGA, CODCOBRADOR FROM DOCUMENTOSDEVUELTOS WHERE CODEMPRESA = 909 AND NUMEROPLANILLA = '6' ORDER BY CODNUMEROCUOTA")
            Assert.Equal(New String() {"1", "2"}, Columna(devueltas, "CODNUMEROCUOTA"))
            Assert.Equal("5", devueltas.Rows(0)("NUMEROPLANILLA_ENTREGA").ToString)
            Assert.Equal(9091D, CDec(devueltas.Rows(0)("CODCOBRADOR")))
        Finally
            devolucion.Close()
        End Try
        Dim otra As New DocumentosDevueltos
        otra.Show()
        Try
            Pulsar(otra, "cmdPrimero")
            Assert.Equal(New Boolean() {True, True}, New Boolean() {Marcada(otra, 0), Marcada(otra, 1)})
        Finally
            otra.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConsultaDebitoCliente_ShowsTheDebitWithItsInstalmentsAndSheets()
        Ejecutar("INSERT INTO DOCUMENTOSENTREGADOS (CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, CODCOBRADOR, CODVENTA, IMPORTE, CODEMPRESA, CODNUMEROCUOTA) VALUES (9092, '5', '2031-03-05', 9091, 9091, 150000, 909, 1)")
        Dim consulta As New ConsultaDebitoCliente
        consulta.Show()
        Try
            Campo(consulta, "TextBox1").Tag = 9091
            Escribir(consulta, "TextBox1=F9", "TextBox2=001-9091")
            Pulsar(consulta, "cmdMovimiento")
            Assert.Equal("9091 - PRUEBA NUEVE", Campo(consulta, "TextBox3").Text)
            Assert.Equal("300.000,00", Campo(consulta, "TextBox10").Text)
            Assert.Equal("PL9 5 COBRADOR NUEVE", Campo(consulta, "TextBox12").Text)
            Assert.Equal(2, CType(CType(Campo(consulta, "dgCuotas"), DataGrid).DataSource, DataTable).Rows.Count)
            Assert.Equal(1, CType(CType(Campo(consulta, "dgMovimientos"), DataGrid).DataSource, DataTable).Rows.Count)
        Finally
            consulta.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RangodeComprobantes_KeepsTheRangeOfTheVoucherType()
        Dim rango As New RangodeComprobantes
        rango.Show()
        Try
            Pulsar(rango, "cmdNuevo")
            Assert.Equal("S9", Campo(rango, "TextBox2").Text)
            Campo(rango, "TextBox1").Tag = 9092
            Escribir(rango, "TextBox1=PL9", "TextBox3=007", "TextBox4=101", "TextBox5=500")
            Pulsar(rango, "cmdGrabar")
            Dim detpc As DataTable = Leer("SELECT DESDE, HASTA, ULTIMO, CODSUCURSAL FROM DETPC WHERE CODEMPRESA = 909 AND CODCOMPROBANTE = 9092 AND IP = '007'")
            Assert.Equal(New Decimal() {101D, 500D, 100D, 909D}, detpc.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) CDec(v)).ToArray())
        Finally
            rango.Close()
        End Try
    End Sub

    ''' <summary>
    ''' From the program's start (the company, user and system of OndaNet.xml), each entry of
    ''' MDIClientes2.MovimientosPlanillaFacturas.vb opens its screen: inside the main window, or as a dialog for the two sheets.
    ''' </summary>
    <Fact>
    Public Sub Menu_MovimientosPlanillaInformesFacturas_OpensEachScreen()
        Principal.Iniciar()
        Dim dialogos As New List(Of String)
        Dim reloj As New System.Windows.Forms.Timer
        reloj.Interval = 50
        AddHandler reloj.Tick, Sub()
                                   For Each abierta As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If abierta.Modal AndAlso abierta.Visible AndAlso (abierta.Name = "DocumentosEntregados" Or abierta.Name = "DocumentosDevueltos") Then
                                           If Not dialogos.Contains(abierta.Name) Then dialogos.Add(abierta.Name)
                                           abierta.DialogResult = DialogResult.Cancel
                                       End If
                                   Next
                               End Sub
        Using m As New MDIClientes2
            m.Show()
            reloj.Start()
            Try
                For Each item As ToolStripMenuItem In New ToolStripMenuItem() {m.ToolStripMenuItem39, m.ToolStripMenuItem41, m.ToolStripMenuItem42, m.ClientesToolStripMenuItem1,
                        m.CodeudoresToolStripMenuItem, m.CréditoAutomáticoToolStripMenuItem, m.AsignarPermisosToolStripMenuItem, m.MonitoreoDeSucesosToolStripMenuItem,
                        m.CotizaciónDeMonedasToolStripMenuItem, m.ClientesToolStripMenuItem2, m.ControlDeDocumentosToolStripMenuItem, m.ResumenDeIVAToolStripMenuItem,
                        m.DébitosPorTipoDeComprobanteToolStripMenuItem, m.DocumentosPendientesToolStripMenuItem, m.DocumentosPendientesNuevoToolStripMenuItem,
                        m.DocumentosAVencerToolStripMenuItem, m.DocumentosVencidosToolStripMenuItem, m.AntigüedadDeSaldosToolStripMenuItem}
                    item.PerformClick()
                Next
            Finally
                reloj.Stop()
                reloj.Dispose()
            End Try
            Assert.Equal(New String() {"DocumentosDevueltos", "DocumentosEntregados"}, dialogos.ToArray())
            Dim esperadas As String() = {"ConsultaDebitoCliente", "ImpresionPagare", "IngresoCheques", "Pagare", "RangoAntiguedad", "RangoClientes", "RangoDebitoTipoComprobante",
                "RangoDocumentosNoDevueltos", "RangoDocumentosPendientes", "RangoDocumentosPendientesCOPIA", "RangoDocumentosVencer", "RangoDocumentosVencidos",
                "RangoFacturasaCobrarporFecha", "RangoMonedaCotizacion", "RangoResumenIVA", "RangodeComprobantes"}
            Assert.Equal(esperadas.OrderBy(Function(n) n, StringComparer.Ordinal), m.MdiChildren.Select(Function(f) f.Name).OrderBy(Function(n) n, StringComparer.Ordinal))
        End Using
    End Sub

End Class

Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' The Planilla's pagaré over guaraní and dollar lines, the ageing without what went into a
''' pagaré, the collection statistics by currency and the row order a table screen browses, each
''' through its screen, on rows of companies of their own (971, 972) in March 2031.
''' </summary>
Public Class PlanillaAntiguedadEstadisticosPaisTests
    Implements IDisposable

    Private ReadOnly empresa As Long = Principal.EmpCodigo
    Private ReadOnly moneda1 As String = Principal.MONEDA1
    Private ReadOnly moneda2 As String = Principal.MONEDA2

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 971
        Principal.SucCodigo = 971
        Principal.UsuCodigo = 971
        Principal.MONEDA1 = "G71"
        Principal.MONEDA2 = "D71"
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (97101, 971, 'G71', 'GUARANI', 0, 1)",
                 "INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (97102, 971, 'D71', 'DOLAR', 2, 0)",
                 "INSERT INTO COTIZACION (CODCOTIZACION, CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA, COTIZACION2VENTA, COTIZACION2COMPRA) VALUES (97101, 971, 97101, '2026-01-01', 1, 1, 1, 1)",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (971, 971, 'S71', 'SUCURSAL SETENTA')",
                 "INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (97101, 971, 'C71', 'COBRADOR SETENTA')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODCOBRADOR) VALUES (97101, 971, '97101', 'PRUEBA', 'SETENTA', 97101)",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (97101, 971, 'F71', 'FACTURA CREDITO')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (97102, 971, 'PL71', 'PLANILLA')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (97103, 971, 'PAG', 'PAGARE')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (97104, 971, 'R71', 'RECIBO')",
                 "INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODMONEDA, CODCOMPROBANTE, NUMVENTA, FECHAVENTA, COTIZACION1) VALUES (97101, 971, 971, 97101, 97101, 97101, '001-97101', '2031-03-02', 1)",
                 "INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODMONEDA, CODCOMPROBANTE, NUMVENTA, FECHAVENTA, COTIZACION1) VALUES (97102, 971, 971, 97101, 97102, 97101, '001-97102', '2031-03-02', 7300)",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (97101, 971, 1, 150000, 0, '2031-04-10')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (97101, 971, 2, 2200000, 2200000, '2031-04-10')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (97102, 971, 1, 500, 500, '2031-04-10')",
                 "INSERT INTO PAGARE (CODPAGARE, CODEMPRESA, CODCLIENTE, CODMONEDA, NUMPAGARE, FECHAEMISION, FECHAVCTO, IMPORTE, SALDOPAGARE) VALUES (97101, 971, 97101, 97101, 'P71', '2031-03-05', '2031-06-05', 150000, 150000)",
                 "INSERT INTO PAGAREFACTURA (CODPAGARE, NUMEROCUOTAPAGARE, CODVENTA, CODNUMEROCUOTA, IMPORTE, CODEMPRESA) VALUES (97101, '1', 97101, 1, 150000, 971)",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODCOBRADOR, CODCOMPROBANTE, CODMONEDA, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO) VALUES (97101, 971, 97101, 97101, 97104, 97101, 'REC-97101', '2031-03-06', 350000, 0)",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODCOBRADOR, CODCOMPROBANTE, CODMONEDA, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO) VALUES (97102, 971, 97101, 97101, 97104, 97102, 'REC-97102', '2031-03-07', 100, 0)",
                 "INSERT INTO PAIS (CODPAIS, CODEMPRESA, NUMPAIS, DESPAIS) VALUES (97201, 972, 'P71', 'PAIS UNO')",
                 "INSERT INTO PAIS (CODPAIS, CODEMPRESA, NUMPAIS, DESPAIS) VALUES (97202, 972, 'P72', 'PAIS DOS')",
                 "INSERT INTO PAIS (CODPAIS, CODEMPRESA, NUMPAIS, DESPAIS) VALUES (97203, 972, 'P73', 'PAIS TRES')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
        Principal.EmpCodigo = empresa
        Principal.MONEDA1 = moneda1
        Principal.MONEDA2 = moneda2
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM DOCUMENTOSENTREGADOS WHERE CODEMPRESA = 971", "DELETE FROM DETPC WHERE CODEMPRESA = 971",
                "DELETE FROM PAGARECUOTAS WHERE CODPAGARE IN (SELECT CODPAGARE FROM PAGARE WHERE CODEMPRESA = 971)",
                "DELETE FROM PAGAREFACTURA WHERE CODEMPRESA = 971", "DELETE FROM PAGARE WHERE CODEMPRESA = 971", "DELETE FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = 971",
                "DELETE FROM COBRANZAS WHERE CODEMPRESA = 971", "DELETE FROM FACTURACOBRAR WHERE CODEMPRESA = 971", "DELETE FROM VENTAS WHERE CODEMPRESA = 971",
                "DELETE FROM CLIENTES WHERE CODEMPRESA = 971", "DELETE FROM COBRADOR WHERE CODEMPRESA = 971", "DELETE FROM TIPOCOMPROBANTE WHERE CODEMPRESA = 971",
                "DELETE FROM SUCURSAL WHERE CODEMPRESA = 971", "DELETE FROM COTIZACION WHERE CODEMPRESA = 971", "DELETE FROM MONEDA WHERE CODEMPRESA = 971", "DELETE FROM PAIS WHERE CODEMPRESA = 972"}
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

    Private Shared Function Campo(ByVal pantalla As Form, ByVal nombre As String) As Control
        Return pantalla.Controls.Find(nombre, True)(0)
    End Function

    ''' <summary>
    ''' Clicks the named button of the screen (also the image buttons, which are no Button).
    ''' </summary>
    Private Shared Sub Pulsar(ByVal pantalla As Form, ByVal nombre As String)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Campo(pantalla, nombre), New Object() {EventArgs.Empty})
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
    ''' Opens the report screen, types each "Control=value" criterion, clicks Mostrar and returns the
    ''' Detalle rows the viewer shows, closing it.
    ''' </summary>
    Private Shared Function Informe(ByVal pantalla As Form, ByVal ParamArray criterios() As String) As DataTable
        pantalla.Show()
        Try
            Escribir(pantalla, criterios)
            Pulsar(pantalla, "cmdMostrar")
            Dim ver As VerInformes = Application.OpenForms.OfType(Of VerInformes)().Last()
            Dim visor As Control = ver.Controls.Find("MyCrystalReportViewer1", True)(0)
            Dim pagina As TabPage = visor.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)().Single(Function(p) p.Text.StartsWith("Detalle"))
            Dim datos As DataTable = CType(pagina.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
            ver.Close()
            Return datos
        Finally
            pantalla.Close()
        End Try
    End Function

    Private Shared Function Filas(ByVal datos As DataTable, ByVal ParamArray campos() As String) As String()
        Return datos.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", campos.Select(Function(c) r(c).ToString()))).ToArray()
    End Function

    <Fact>
    Public Sub DocumentosEntregados_PagareTotalsTheLinesInTheMainCurrency()
        Dim planilla As New DocumentosEntregados
        planilla.Show()
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
        ' Says No to printing the sheet.
        AddHandler reloj.Tick, Sub()
                                   For Each abierta As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If abierta.Modal AndAlso abierta.GetType().Name = "MessageBoxForm" Then abierta.DialogResult = DialogResult.No
                                   Next
                               End Sub
        Try
            Pulsar(planilla, "cmdNuevo")
            CType(Campo(planilla, "RadioButton1"), RadioButton).Checked = True
            Campo(planilla, "TextBox2").Tag = 97101
            Campo(planilla, "TextBox3").Tag = 97102
            Campo(planilla, "TextBox9").Tag = 97101
            Escribir(planilla, "TextBox2=C71", "TextBox3=PL71", "TextBox4=71", "Fecha1=02/03/2031", "TxtMoneda1=7300", "TextBox9=F71", "TextBox6=001-97101", "TextBox5=2")
            Pulsar(planilla, "CmdGrabar1")
            Escribir(planilla, "TextBox6=001-97102", "TextBox5=1")
            Pulsar(planilla, "CmdGrabar1")
            Assert.Equal(2, CType(CType(Campo(planilla, "dgDetalle"), DataGrid).DataSource, DataTable).Rows.Count)
            Campo(planilla, "TextBox12").Tag = 97101
            Escribir(planilla, "TextBox12=97101", "Fecha4=01/04/2031", "TxtMoneda2=1")
            reloj.Start()
            Pulsar(planilla, "cmdGrabar")
            ' 2.200.000 Gs and 500 US$ at the dollar sale's rate of 7.300.
            Assert.Equal(5850000D, CDec(Principal.funcion.Descripcion_Tabla_Especial("IMPORTE", "PAGARE", "CODPAGARE",
                Principal.funcion.Descripcion_Tabla("MAX(CODPAGARE)", "DOCUMENTOSENTREGADOS", "NUMEROPLANILLA", "71", 971)).Replace(".", ",")))
        Finally
            reloj.Dispose()
            planilla.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RangoAntiguedadSaldo_LeavesOutWhatWentIntoAPagare()
        Dim saldos As DataTable = Informe(New RangoAntiguedadSaldo, "Fecha1=31/03/2031", "TextBox3=97101", "TextBox4=97101")
        Assert.Equal(New String() {"001-97101 2", "001-97102 1"}, Filas(saldos, "Campo5", "Campo6").OrderBy(Function(f) f).ToArray())
    End Sub

    <Fact>
    Public Sub RangoEstadisticoPagosClientes_KeepsTheCurrenciesApart()
        Dim pagos As DataTable = Informe(New RangoEstadisticoPagosClientes, "Fecha1=01/03/2031", "Fecha2=31/03/2031")
        Assert.Equal(New String() {"DOLAR 100", "GUARANI 350000"}, Filas(pagos, "Campo8", "Campo4").Select(Function(f) f.Replace(",00", "")).OrderBy(Function(f) f).ToArray())
    End Sub

    <Fact>
    Public Sub RangoEstadisticoRecibosClientes_KeepsTheCurrenciesApart()
        Dim recibos As DataTable = Informe(New RangoEstadisticoRecibosClientes, "Fecha1=01/03/2031", "Fecha2=31/03/2031")
        Assert.Equal(New String() {"DOLAR 100", "GUARANI 350000"}, Filas(recibos, "Campo7", "Campo6").Select(Function(f) f.Replace(",00", "")).OrderBy(Function(f) f).ToArray())
    End Sub

    ''' <summary>
    ''' A country changed through the screen keeps its place: Primero and Siguiente walk the codes in
    ''' order, as SQL Server gives a table's rows in the order of its key.
    ''' </summary>
    <Fact>
    Public Sub Pais_BrowsesInCodeOrderAfterAChange()
        Principal.EmpCodigo = 972
        Dim pais As New Pais
        pais.Show()
        Try
            Pulsar(pais, "cmdPrimero")
            Assert.Equal("P71", Campo(pais, "TextBox2").Text)
            Pulsar(pais, "cmdModificar")
            Escribir(pais, "TextBox3=PAIS UNO CAMBIADO")
            Pulsar(pais, "cmdGrabar")
            Pulsar(pais, "cmdPrimero")
            Assert.Equal("PAIS UNO CAMBIADO", Campo(pais, "TextBox3").Text)
            Pulsar(pais, "cmdSiguiente")
            Assert.Equal("P72", Campo(pais, "TextBox2").Text)
        Finally
            pais.Close()
        End Try
    End Sub
End Class

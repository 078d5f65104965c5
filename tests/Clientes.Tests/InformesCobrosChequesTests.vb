Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Informes > Cobros, Cheques and Extracto de Cuenta: each screen's Mostrar on rows written in the
''' setup for a company of its own (910), in March 2031. A range over March must hand the report
''' those rows; a range over a month without movements must hand it none.
''' </summary>
Public Class InformesCobrosChequesTests
    Implements IDisposable

    Private Const Marzo As String = "01/03/2031"
    Private Const FinMarzo As String = "31/03/2031"
    Private Const Mayo As String = "01/05/2031"
    Private Const FinMayo As String = "31/05/2031"

    Private ReadOnly empresa As Long = Principal.EmpCodigo
    Private ReadOnly empresaDescripcion As String = Principal.EmpDescripcion

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 910
        Principal.EmpDescripcion = "EMPRESA 910"
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9101, 910, 'G10', 'GUARANI', 0, 1)",
                 "INSERT INTO COTIZACION (CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA, COTIZACION2VENTA, COTIZACION2COMPRA) VALUES (910, 9101, '2026-01-01', 1, 1, 1, 1)",
                 "INSERT INTO TIPOCLIENTE (CODTIPOCLIENTE, CODEMPRESA, NUMTIPOCLIENTE, DESTIPOCLIENTE) VALUES (9101, 910, 'T10', 'MINORISTA')",
                 "INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (9101, 910, 'C10', 'COBRADOR DIEZ')",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES (9101, 910, 'V10', 'VENDEDOR DIEZ')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODTIPOCLIENTE, CODVENDEDOR, CODCOBRADOR) VALUES (9101, 910, '9101', 'PRUEBA', 'COBROS', 9101, 9101, 9101)",
                 "INSERT INTO TIPOFORMACOBRO (CODFORCOBRO, CODEMPRESA, NUMFORCOBRO, DESFORCOBRO) VALUES (9101, 910, 'F10', 'RETENCION')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9101, 910, 'R10', 'RECIBO DIEZ')",
                 "INSERT INTO BANCO (CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES (9101, 910, 'B10', 'BANCO DIEZ')",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO) VALUES (9101, 910, 'E10', 'EN CARTERA')",
                 "INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODCLIENTE, CODVENDEDOR, CODMONEDA, CODCOMPROBANTE, NUMVENTA, FECHAVENTA, TOTALEXENTA, TOTALGRAVADA, TOTALIVA, COTIZACION1, CODUSUARIO) VALUES (9101, 910, 9101, 9101, 9101, 9101, '001-9101', '2031-03-02', 0, 300000, 27273, 7000, 1)",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9101, 910, 1, 150000, 50000, '2031-03-10')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9101, 910, 2, 150000, 150000, '2031-04-10')",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODCOBRADOR, CODFORCOBRO, CODCOMPROBANTE, CODMONEDA, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO, COTIZACION1, CODUSUARIO) VALUES (9101, 910, 9101, 9101, 9101, 9101, 9101, 'REC-9101', '2031-03-05', 100000, 0, 7100, 1)",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODCOBRADOR, CODFORCOBRO, CODCOMPROBANTE, CODMONEDA, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO, COTIZACION1, CODUSUARIO) VALUES (9102, 910, 9101, 9101, 9101, 9101, 9101, 'REC-9102', '2031-03-20', 80000, 80000, 7000, 1)",
                 "INSERT INTO FACTURAAFECTADA (CODAFECTADA, CODEMPRESA, CODCOBRANZA, CODVENTA, CODNUMEROCUOTA, IMPORTE) VALUES (9101, 910, 9101, 9101, 1, 100000)",
                 "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, IMPORTE, LIBRADOR) VALUES ('CH9101', 9101, 9102, 910, 9101, 9101, '2031-03-25', 80000, 'LIBRADOR DIEZ')",
                 "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, IMPORTE, LIBRADOR) VALUES ('CH9102', 9101, 9101, 910, 9101, 9101, '2031-03-05', 100000, 'LIBRADOR DIEZ')",
                 "INSERT INTO PAGARE (CODPAGARE, CODEMPRESA, CODCLIENTE, CODMONEDA, NUMPAGARE, FECHAEMISION, FECHAVCTO, IMPORTE, SALDOPAGARE) VALUES (9101, 910, 9101, 9101, 'P9101', '2031-03-02', '2031-06-02', 300000, 300000)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
        Principal.EmpCodigo = empresa
        Principal.EmpDescripcion = empresaDescripcion
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM FACTURAAFECTADA WHERE CODEMPRESA = 910", "DELETE FROM CHEQUERECIBIDO WHERE CODEMPRESA = 910",
                "DELETE FROM COBRANZAS WHERE CODEMPRESA = 910", "DELETE FROM FACTURACOBRAR WHERE CODEMPRESA = 910", "DELETE FROM VENTAS WHERE CODEMPRESA = 910",
                "DELETE FROM PAGARE WHERE CODEMPRESA = 910", "DELETE FROM CLIENTES WHERE CODEMPRESA = 910", "DELETE FROM COBRADOR WHERE CODEMPRESA = 910",
                "DELETE FROM VENDEDOR WHERE CODEMPRESA = 910", "DELETE FROM TIPOCLIENTE WHERE CODEMPRESA = 910", "DELETE FROM TIPOFORMACOBRO WHERE CODEMPRESA = 910",
                "DELETE FROM ESTADOCHEQUE WHERE CODEMPRESA = 910", "DELETE FROM MONEDA WHERE CODEMPRESA = 910", "DELETE FROM COTIZACION WHERE CODEMPRESA = 910",
                "DELETE FROM TIPOCOMPROBANTE WHERE CODEMPRESA = 910", "DELETE FROM BANCO WHERE CODEMPRESA = 910"}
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

    ''' <summary>
    ''' Opens the screen, types each "Control=value" criterion, clicks Mostrar and returns the
    ''' Detalle rows handed to the report, as the viewer shows them.
    ''' </summary>
    Private Shared Function Mostrar(ByVal pantalla As Form, ByVal ParamArray criterios() As String) As DataTable
        pantalla.Show()
        Try
            For Each criterio As String In criterios
                Dim partes() As String = criterio.Split("="c)
                pantalla.Controls.Find(partes(0), True)(0).Text = partes(1)
            Next
            Dim abiertas As Integer = Application.OpenForms.OfType(Of VerInformes)().Count()
            CType(pantalla.Controls.Find("cmdMostrar", True)(0), Button).PerformClick()
            Dim ver As VerInformes = Application.OpenForms.OfType(Of VerInformes)().Last()
            Assert.Equal(abiertas + 1, Application.OpenForms.OfType(Of VerInformes)().Count())
            ' The viewer shows each table of the report's data set in a tab of its own.
            Dim visor As Control = ver.Controls.Find("MyCrystalReportViewer1", True)(0)
            Dim detalle As TabPage = visor.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)().Single(Function(p) p.Text.StartsWith("Detalle"))
            Dim filas As DataTable = CType(CType(detalle.Controls(0), DataGridView).DataSource, DataTable)
            ver.Close()
            Return filas
        Finally
            pantalla.Close()
        End Try
    End Function

    Private Shared Function EnMarzo(ByVal pantalla As Func(Of Form)) As DataTable
        Return Mostrar(pantalla(), "Fecha1=" & Marzo, "Fecha2=" & FinMarzo)
    End Function

    Private Shared Sub SinFilasEnMayo(ByVal pantalla As Func(Of Form))
        Assert.Equal(0, Mostrar(pantalla(), "Fecha1=" & Mayo, "Fecha2=" & FinMayo).Rows.Count)
    End Sub

    ''' <summary>
    ''' From the program's start (the company, user and system of OndaNet.xml), each entry of
    ''' Informes > Cobros, Cheques and Extracto de Cuenta opens its screen inside the main window. The
    ''' ageing screen asks for the rate of the default currency as it opens: one is there.
    ''' </summary>
    <Fact>
    Public Sub Menu_InformesCobrosChequesExtracto_OpensEachScreen()
        Principal.Iniciar()
        Ejecutar("INSERT INTO COTIZACION (CODCOTIZACION, CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA, COTIZACION2VENTA, COTIZACION2COMPRA) VALUES (9101, 1, 1, '2026-01-01', 1, 1, 1, 1)")
        Try
            Using m As New MDIClientes2
                m.Show()
                For Each item As ToolStripMenuItem In New ToolStripMenuItem() {m.ProyecciónDeAntigüedadDeSaldoToolStripMenuItem, m.RangoDeAntigüedadDeSaldoToolStripMenuItem,
                        m.PorFechaToolStripMenuItem, m.FormaDeCobroToolStripMenuItem, m.RetencionesToolStripMenuItem, m.EstadísticoDeCobrosAClientesToolStripMenuItem,
                        m.EstadísticosDeRecibosPorClientesToolStripMenuItem, m.PorFechaToolStripMenuItem1, m.PorCobradorToolStripMenuItem, m.RendiciónDeCobranzasToolStripMenuItem,
                        m.AnticiposPendientesDeAplicaciónToolStripMenuItem, m.AnticiposAplicadosToolStripMenuItem, m.DiferenciaDeCambioToolStripMenuItem,
                        m.ControlDeDocumentosToolStripMenuItem1, m.MovimientosRegistradosToolStripMenuItem, m.DiferidosToolStripMenuItem, m.PorFechaDeIngresToolStripMenuItem,
                        m.PorEstadoToolStripMenuItem, m.DetalleDeChequesToolStripMenuItem, m.DisponiblesToolStripMenuItem, m.ControlDeMovimientosToolStripMenuItem,
                        m.MovimientosPorClienteToolStripMenuItem}
                    item.PerformClick()
                Next
                Dim nombres As String() = m.MdiChildren.Select(Function(f) f.Name).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
                Assert.Equal(New String() {"MontoCobranzas", "RangoAnticiposAplicados", "RangoAntiguedadSaldo", "RangoChequeRecibido", "RangoChequesDiferidos",
                    "RangoChequesDisponibles", "RangoChequesaEnviar", "RangoCobroAdelantadoNoAplicados", "RangoCobroClienteDifCam", "RangoCobroFecha",
                    "RangoCobrosRealizados", "RangoCobrosRetenciones", "RangoControlDocumentos", "RangoEstadisticoPagosClientes", "RangoEstadisticoRecibosClientes",
                    "RangoEstadoChequeClientes", "RangoFacturasAcobrar", "RangoMovimientoExtractoClientes", "RangoMovimientosClientes", "RangoMovimientosRegistrados",
                    "RangoPagareporFecha", "RangoRendicionCobranzas"}, nombres)
            End Using
        Finally
            Ejecutar("DELETE FROM COTIZACION WHERE CODCOTIZACION = 9101")
        End Try
    End Sub

    <Fact>
    Public Sub Cobros_ShowTheCollectionsOfTheDates()
        Dim cobros As DataTable = EnMarzo(Function() New RangoCobroFecha)
        Assert.Equal(New String() {"REC-9101", "REC-9102"}, cobros.Rows.Cast(Of DataRow)().Select(Function(r) r("Campo2").ToString()).ToArray())
        Assert.Equal("PRUEBA COBROS", cobros.Rows(0)("Campo4"))
        SinFilasEnMayo(Function() New RangoCobroFecha)

        Dim porCobrador As DataTable = EnMarzo(Function() New MontoCobranzas)
        Assert.Equal(1, porCobrador.Rows.Count)
        Assert.Equal("2", porCobrador.Rows(0)("Campo4").ToString())
        Assert.Equal(180000D, CDec(porCobrador.Rows(0)("Campo5")))
        SinFilasEnMayo(Function() New MontoCobranzas)

        Assert.Equal(2, EnMarzo(Function() New RangoCobrosRealizados).Rows.Count)
        Assert.Equal(0, Mostrar(New RangoCobrosRealizados, "Fecha1=" & Marzo, "Fecha2=" & FinMarzo, "TextBox1=F99").Rows.Count)
        Assert.Equal(2, EnMarzo(Function() New RangoRendicionCobranzas).Rows.Count)
        SinFilasEnMayo(Function() New RangoRendicionCobranzas)

        Dim pagos As DataTable = EnMarzo(Function() New RangoEstadisticoPagosClientes)
        Assert.Equal(90000D, CDec(pagos.Rows(0)("Campo5")))
        SinFilasEnMayo(Function() New RangoEstadisticoPagosClientes)
        Assert.Equal("2", EnMarzo(Function() New RangoEstadisticoRecibosClientes).Rows(0)("Campo5").ToString())
        SinFilasEnMayo(Function() New RangoEstadisticoRecibosClientes)
    End Sub

    <Fact>
    Public Sub Anticipos_PendingAndAppliedAndTheirExchangeDifference()
        Dim pendientes As DataTable = EnMarzo(Function() New RangoCobroAdelantadoNoAplicados)
        Assert.Equal("REC-9102", pendientes.Rows.Cast(Of DataRow)().Single()("Campo2"))
        SinFilasEnMayo(Function() New RangoCobroAdelantadoNoAplicados)

        Dim aplicados As DataTable = EnMarzo(Function() New RangoAnticiposAplicados)
        Assert.Equal("001-9101", aplicados.Rows.Cast(Of DataRow)().Single()("Campo6"))
        SinFilasEnMayo(Function() New RangoAnticiposAplicados)

        Assert.Equal("001-9101", EnMarzo(Function() New RangoCobrosRetenciones).Rows.Cast(Of DataRow)().Single()("Campo6"))
        SinFilasEnMayo(Function() New RangoCobrosRetenciones)

        ' 100000 collected at 7100 on an invoice issued at 7000.
        Assert.Equal(10000000D, CDec(EnMarzo(Function() New RangoCobroClienteDifCam).Rows.Cast(Of DataRow)().Single()("Campo9")))
        SinFilasEnMayo(Function() New RangoCobroClienteDifCam)
    End Sub

    <Fact>
    Public Sub Cheques_ByIngresoDueDateAndState()
        Assert.Equal(2, EnMarzo(Function() New RangoChequeRecibido).Rows.Count)
        SinFilasEnMayo(Function() New RangoChequeRecibido)
        ' CH9101 falls due after the collection that brought it in, CH9102 on the same day.
        Assert.Equal("CH9101", EnMarzo(Function() New RangoChequesDiferidos).Rows.Cast(Of DataRow)().Single()("Campo4"))
        SinFilasEnMayo(Function() New RangoChequesDiferidos)
        Assert.Equal("CH9102", EnMarzo(Function() New RangoChequesDisponibles).Rows.Cast(Of DataRow)().Single()("Campo4"))
        SinFilasEnMayo(Function() New RangoChequesDisponibles)
        Assert.Equal(2, EnMarzo(Function() New RangoChequesaEnviar).Rows.Count)
        SinFilasEnMayo(Function() New RangoChequesaEnviar)
        Assert.Equal(2, Mostrar(New RangoEstadoChequeClientes, "TextBox1=E10", "TextBox2=E10").Rows.Count)
        Assert.Equal(0, Mostrar(New RangoEstadoChequeClientes, "TextBox1=E99").Rows.Count)
    End Sub

    <Fact>
    Public Sub Documentos_ToCollectAndPagares()
        Dim documentos As DataTable = EnMarzo(Function() New RangoControlDocumentos)
        Assert.Equal(200000D, CDec(documentos.Rows.Cast(Of DataRow)().Single()("Campo7")))
        SinFilasEnMayo(Function() New RangoControlDocumentos)
        Assert.Equal(50000D, CDec(EnMarzo(Function() New RangoFacturasAcobrar).Rows.Cast(Of DataRow)().Single()("Campo8")))
        SinFilasEnMayo(Function() New RangoFacturasAcobrar)
        Assert.Equal("P9101", EnMarzo(Function() New RangoPagareporFecha).Rows.Cast(Of DataRow)().Single()("Campo2"))
        SinFilasEnMayo(Function() New RangoPagareporFecha)

        ' At the end of March the first instalment owes 50000 for 21 days, the second is not due.
        Dim antiguedad As DataTable = Mostrar(New RangoAntiguedadSaldo, "Fecha1=" & FinMarzo, "TextBox3=9101", "TextBox4=9101")
        Assert.Equal(50000D, CDec(antiguedad.Rows(0)("Campo9")))
        Assert.Equal(150000D, CDec(antiguedad.Rows(1)("Campo8")))
        ' On the first of March the sale was not yet made.
        Assert.Equal(0, Mostrar(New RangoAntiguedadSaldo, "Fecha1=" & Marzo, "TextBox3=9101", "TextBox4=9101").Rows.Count)
    End Sub

    <Fact>
    Public Sub Extracto_MovementsAndBalances()
        Assert.Equal(3, EnMarzo(Function() New RangoMovimientosRegistrados).Rows.Count)
        SinFilasEnMayo(Function() New RangoMovimientosRegistrados)
        Dim extracto As DataTable = EnMarzo(Function() New RangoMovimientoExtractoClientes)
        Assert.Equal(New Decimal() {300000D, 200000D, 120000D}, extracto.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("Campo7"))).ToArray())
        SinFilasEnMayo(Function() New RangoMovimientoExtractoClientes)
        Assert.Equal(120000D, CDec(EnMarzo(Function() New RangoMovimientosClientes).Rows.Cast(Of DataRow)().Single()("Campo5")))
        SinFilasEnMayo(Function() New RangoMovimientosClientes)
    End Sub
End Class

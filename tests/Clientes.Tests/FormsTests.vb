Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' The screens outside the main window's menus, each job through the screen's own code, on rows
''' of a company of their own (920) written here and removed afterwards.
''' </summary>
Public Class FormsTests
    Implements IDisposable

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 920
        Principal.EmpDescripcion = "EMPRESA FORMS"
        Principal.UsuCodigo = 1
        Ejecutar(Borrado)
        Ejecutar({"INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9201, 920, 'G92', 'GUARANI', 0, 1)",
                 "INSERT INTO COTIZACION (CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA, COTIZACION2VENTA, COTIZACION2COMPRA) VALUES (920, 9201, '2026-01-01', 1, 1, 1, 1)",
                 "INSERT INTO PLANCUENTAS (CODPLANCUENTA, CODEMPRESA, NUMPLANCUENTA, DESPLANCUENTA) VALUES (9201, 920, '1.1.01', 'DEUDORES')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9201, 920, 'R92', 'RECIBO')",
                 "INSERT INTO BANCO (CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES (9201, 920, 'B92', 'BANCO NOVENTA')",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO) VALUES (9201, 920, 'E92', 'EN CARTERA')",
                 "INSERT INTO PREPARADOR (CODPREPARADOR, NUMPREPARADOR, DESPREPARADOR) VALUES (9201, 'P92', 'PREPARADOR')",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODMONEDA, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO) VALUES (9201, 920, 9201, 9201, 9201, 'REC-92', '2026-03-05', 100000, 40000)",
                 "INSERT INTO FACTURAAFECTADA (CODAFECTADA, CODEMPRESA, CODCOBRANZA, CODVENTA, CODNUMEROCUOTA, IMPORTE, CODUSUARIO, FECGRA) VALUES (9201, 920, 9201, 9201, 1, 60000, 1, '2026-03-06')",
                 "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, FECHA_INGRESO, IMPORTE, LIBRADOR, CODLIBRADOR) VALUES ('CH92', 9201, 9201, 920, 9201, 9201, '2026-06-01', '2026-03-05', 70000, 'LIBRADOR UNO', 9201)",
                 "INSERT INTO LIBRADOR (CODLIBRADOR, CODEMPRESA, NUMLIBRADOR, DESLIBRADOR) VALUES (9201, 920, 'L91', 'LIBRADOR UNO')",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO) VALUES (9202, 920, 'E93', 'DEPOSITADO')",
                 "INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCAMBIO, FECHACAMBIO, NUMCHEQUE, CODBANCO) VALUES (9201, 920, 'CC92', '2026-03-10', 'CH92', 9201)",
                 "INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, CODBANCO, NUMCHEQUE, FECHAVCTO, IMPORTE, INTERES) VALUES (9201, 9201, 'CH93', '2026-04-10', 30000, 0)",
                 "INSERT INTO PAGARE (CODPAGARE, CODEMPRESA, CODCLIENTE, CODMONEDA, NUMPAGARE, IMPORTE, SALDOPAGARE) VALUES (9201, 920, 9202, 9201, 'P92', 25000, 25000)",
                 "INSERT INTO PAGARECUOTAS (CODPAGARE, NUMEROCUOTA, FECVENCIMIENTO, IMPORTE, SALDO) VALUES (9201, '1', '2026-05-01', 25000, 25000)",
                 "INSERT INTO TINTOMETRICO (CODTINTOMETRICO, CODEMPRESA, CODCLIENTE, CODPREPARADOR, CODIGOCOLOR, FECHATINTOMETRICO, MONTO) VALUES (9201, 920, 9203, 9201, 'AZ-1', '2026-03-02', 10)",
                 "INSERT INTO DEVOLUCION (CODDEVOLUCION, CODEMPRESA, CODCLIENTE, CODCOMPROBANTE, CODMONEDA, NUMDEVOLUCION, FECHADEVOLUCION, IMPORTE, SALDO) VALUES (9201, 920, 9202, 9201, 9201, 'D92', '2026-03-12', 15000, 15000)",
                 "INSERT INTO POSEEDORCHEQUES (CODPOSEEDOR_CHEQUES, CODEMPRESA, NOMBRE) VALUES (9201, 920, 'FINANCIERA')",
                 "INSERT INTO CIRCUITO (CODCIRCUITO, CODEMPRESA, NUMCIRCUITO, DESCIRCUITO) VALUES (9201, 920, 'CI92', 'CIRCUITO NORTE')",
                 "INSERT INTO CIRCUITODIAS (CODDIAS, CODEMPRESA, NUMDIAS, DESDIAS) VALUES (9201, 920, 'D1', 'LUNES')",
                 "INSERT INTO PAIS (CODPAIS, CODEMPRESA, NUMPAIS, DESPAIS, CODUSUARIO) VALUES (9201, 920, 'PY', 'PARAGUAY', 1)",
                 "INSERT INTO DEPARTAMENTO (CODDEPARTAMENTO, CODEMPRESA, CODPAIS, NUMDEPARTAMENTO, DESDEPARTAMENTO, CODUSUARIO) VALUES (9201, 920, 9201, 'D11', 'CENTRAL', 1)",
                 "INSERT INTO CIUDAD (CODCIUDAD, CODEMPRESA, CODDEPARTAMENTO, NUMCIUDAD, DESCIUDAD, CODUSUARIO) VALUES (9201, 920, 9201, 'C11', 'LUQUE', 1)",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES (9201, 920, 'V1', 'VENDEDOR UNO')",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES (9202, 920, 'V2', 'VENDEDOR DOS')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODVENDEDOR, RUC, CODPLANCUENTA) VALUES (9201, 920, 'C1', 'PRIMERO', 'ANA', 9201, '800-1', 9201)",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODVENDEDOR, RUC, CODPLANCUENTA) VALUES (9202, 920, 'C2', 'SEGUNDO', 'LUIS', 9202, '800-2', 9201)",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODVENDEDOR, RUC, CODPLANCUENTA) VALUES (9203, 920, 'C3', 'TERCERO', 'EVA', 9201, '800-3', 9201)",
                 "INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODCLIENTE, CODVENDEDOR, CODMONEDA, NUMVENTA, FECHAVENTA) VALUES (9201, 920, 9203, 9201, 9201, '001-9201', '2026-03-02')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9201, 920, 1, 150000, 50000, '2026-03-10')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9201, 920, 2, 150000, 150000, '2026-04-10')"})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM FACTURACOBRAR WHERE CODEMPRESA = 920", "DELETE FROM VENTAS WHERE CODEMPRESA = 920",
                "DELETE FROM CLIENTES WHERE CODEMPRESA = 920", "DELETE FROM VENDEDOR WHERE CODEMPRESA = 920", "DELETE FROM MONEDA WHERE CODEMPRESA = 920", "DELETE FROM COTIZACION WHERE CODEMPRESA = 920",
                "DELETE FROM PLANCUENTAS WHERE CODEMPRESA = 920", "DELETE FROM TIPOCOMPROBANTE WHERE CODCOMPROBANTE = 9201", "DELETE FROM BANCO WHERE CODBANCO = 9201",
                "DELETE FROM ESTADOCHEQUE WHERE CODEMPRESA = 920", "DELETE FROM PREPARADOR WHERE CODPREPARADOR = 9201", "DELETE FROM COBRANZAS WHERE CODEMPRESA = 920",
                "DELETE FROM FACTURAAFECTADA WHERE CODEMPRESA = 920", "DELETE FROM CHEQUERECIBIDO WHERE CODEMPRESA = 920", "DELETE FROM CAMBIOCHEQUEDET WHERE CODCAMBIO = 9201",
                "DELETE FROM CAMBIOCHEQUE WHERE CODEMPRESA = 920", "DELETE FROM PAGARECUOTAS WHERE CODPAGARE = 9201", "DELETE FROM PAGARE WHERE CODEMPRESA = 920",
                "DELETE FROM TINTOMETRICO WHERE CODEMPRESA = 920", "DELETE FROM LIBRADOR WHERE CODEMPRESA = 920", "DELETE FROM CIRCUITOVISITAS WHERE CODEMPRESA = 920",
                "DELETE FROM AUDITORIATABLAS WHERE EMPRESA = 920", "DELETE FROM DEVOLUCION WHERE CODEMPRESA = 920", "DELETE FROM POSEEDORCHEQUES WHERE CODEMPRESA = 920", "DELETE FROM CIRCUITO WHERE CODEMPRESA = 920", "DELETE FROM CIRCUITODIAS WHERE CODEMPRESA = 920", "DELETE FROM CIUDAD WHERE CODEMPRESA = 920", "DELETE FROM DEPARTAMENTO WHERE CODEMPRESA = 920", "DELETE FROM PAIS WHERE CODEMPRESA = 920", "DELETE FROM IVA WHERE CODEMPRESA = 920",
                "DELETE FROM METAS WHERE CODEMPRESA = 920", "DELETE FROM COMISIONADMINISTRATIVA WHERE CODEMPRESA = 920"}
        End Get
    End Property

    Private Shared Sub Ejecutar(ByVal sentencias() As String, ByVal ParamArray valores() As Object)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    For i As Integer = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the screen, types each "Control=value" criterion, clicks the button and returns the
    ''' Detalle rows the report was handed, as the viewer shows them.
    ''' </summary>
    Private Shared Function Mostrar(ByVal pantalla As Form, ByVal boton As String, ByVal ParamArray criterios() As String) As DataTable
        pantalla.Show()
        Try
            For Each criterio As String In criterios
                Dim partes() As String = criterio.Split("="c)
                pantalla.Controls.Find(partes(0), True)(0).Text = partes(1)
            Next
            Dim abiertas As Integer = Application.OpenForms.OfType(Of VerInformes)().Count()
            CType(pantalla.Controls.Find(boton, True)(0), Button).PerformClick()
            Assert.Equal(abiertas + 1, Application.OpenForms.OfType(Of VerInformes)().Count())
            Dim ver As VerInformes = Application.OpenForms.OfType(Of VerInformes)().Last()
            Dim visor As Control = ver.Controls.Find("MyCrystalReportViewer1", True)(0)
            Dim detalle As TabPage = visor.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)().Single(Function(p) p.Text.StartsWith("Detalle"))
            Dim filas As DataTable = CType(CType(detalle.Controls(0), DataGridView).DataSource, DataTable)
            ver.Close()
            Return filas
        Finally
            pantalla.Close()
        End Try
    End Function

    Private Shared Function Columna(ByVal filas As DataTable, ByVal nombre As String) As String()
        Return filas.Rows.Cast(Of DataRow)().Select(Function(r) r(nombre).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub MuestraRespuesta_OpensWhereItsCallerPlacesIt()
        Dim f As New frmMuestraRespuesta(New System.Drawing.Point(40, 30), "RESPUESTA")
        f.Show()
        Try
            Assert.Equal(New System.Drawing.Point(40, 30), f.Location)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RangoClientesVendedor_HandsTheReportTheClientsOfTheSellerRange()
        Dim filas As DataTable = Mostrar(New RangoClientesVendedor, "cmdMostrar", "TextBox4=V1", "TextBox6=V1")
        Assert.Equal(New String() {"C1", "C3"}, Columna(filas, "Campo3"))
        Assert.Equal("TERCERO EVA", filas.Rows(1)("Campo4"))
        Assert.Equal(200000D, CDec(filas.Rows(1)("Campo8")))
        Assert.Equal(New String() {"C2"}, Columna(Mostrar(New RangoClientesVendedor, "cmdMostrar", "TextBox1=C2", "TextBox2=C3", "TextBox4=V2"), "Campo3"))
    End Sub
    ''' <summary>
    ''' Closes the message boxes the screen opens (Principal.Mensaje is a MsgBox) while it runs.
    ''' </summary>
    Private Shared Function CerrarMensajes() As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.GetType().Name.Contains("MessageBox") Then f.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Types account 1 in both account boxes of the screen and makes it the clients' account.
    ''' </summary>
    Private Shared Function Cuenta(ByVal pantalla As Form) As String
        Dim cuentaDigitada As String = ""
        For Each nombre As String In New String() {"TxtConta1", "TxtConta2"}
            Dim caja As TextConta.TxtConta = CType(pantalla.Controls.Find(nombre, True)(0), TextConta.TxtConta)
            caja.SetText("1")
            cuentaDigitada = caja.Cuenta
        Next
        Ejecutar({"UPDATE PLANCUENTAS SET NUMPLANCUENTA = @p0 WHERE CODPLANCUENTA = 9201"}, cuentaDigitada)
        Return cuentaDigitada
    End Function

    <Fact>
    Public Sub RangoClientesDeuda_HandsTheReportWhatEachClientOwes()
        Dim filas As DataTable = Mostrar(New RangoClientesDeuda, "cmdMostrar")
        Assert.Equal(New String() {"C2", "C3"}, Columna(filas, "Campo1"))
        Assert.Equal(25000D, CDec(filas.Rows(0)("Campo4")))
        Assert.Equal(200000D, CDec(filas.Rows(1)("Campo4")))
    End Sub

    <Fact>
    Public Sub CobroAplicacion_PendingIsWhatTheApplicationsLeftAndEachApplicationIsListed()
        Dim pendientes As DataTable = Mostrar(New RangoCobroAplicacion, "cmdMostrar")
        Assert.Equal(New String() {"REC-92"}, Columna(pendientes, "Campo3"))
        Assert.Equal(40000D, CDec(pendientes.Rows(0)("Campo7")))
        ' With the account boxes left empty every account is listed.
        Assert.Equal(New String() {"1.1.01"}, Columna(Mostrar(New RangoCobroAplicacionCtaContable, "cmdMostrar"), "Campo1"))
        Dim pantalla As New RangoCobroAplicacionCtaContable
        pantalla.Show()
        Dim cuentaDigitada As String = Cuenta(pantalla)
        Assert.Equal(New String() {cuentaDigitada}, Columna(Mostrar(pantalla, "cmdMostrar"), "Campo1"))
        Dim aplicaciones As DataTable = Mostrar(New RangoCobroAplicacionN, "cmdMostrar")
        Assert.Equal(New String() {"001-9201"}, Columna(aplicaciones, "Campo7"))
        Assert.Equal(60000D, CDec(aplicaciones.Rows(0)("Campo9")))
    End Sub

    <Fact>
    Public Sub SaldoClientesCtaContable_AddsTheBalancesOfEachAccount()
        Dim t As System.Windows.Forms.Timer = CerrarMensajes()
        Try
            ' With the account boxes left empty every account is listed.
            Assert.Equal(New String() {"1.1.01"}, Columna(Mostrar(New SaldoClientesCtaContable, "cmdMostrar", "TextBox7=G92", "TxtMoneda1=1"), "Campo1"))
            Dim pantalla As New SaldoClientesCtaContable
            pantalla.Show()
            Dim cuentaDigitada As String = Cuenta(pantalla)
            Dim filas As DataTable = Mostrar(pantalla, "cmdMostrar", "TextBox7=G92", "TxtMoneda1=1")
            Assert.Equal(New String() {cuentaDigitada}, Columna(filas, "Campo1"))
            Assert.Equal(200000D, CDec(filas.Rows(0)("Campo3")))
        Finally
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OtherReports_DrawerStatesExchangedChequesTintometricRecordsAndReturns()
        Dim t As System.Windows.Forms.Timer = CerrarMensajes()
        Dim libradores As DataTable = Mostrar(New RangoEstadoChequeLibrador, "cmdMostrar")
        Assert.Equal("LIBRADOR UNO", libradores.Rows.Cast(Of DataRow)().Single()("Campo1"))
        Assert.Equal(70000D, CDec(libradores.Rows(0)("Campo4")))
        Dim cambio As New ImprimirChequesCambiados
        cambio.Show()
        cambio.Controls.Find("TextBox1", True)(0).Tag = 9201
        Assert.Equal(New String() {"CH93"}, Columna(Mostrar(cambio, "cmdMostrar"), "Campo4"))
        Assert.Equal(New String() {"AZ-1"}, Columna(Mostrar(New ReporteTintometrico, "cmdMostrar"), "Campo4"))
        Assert.Equal(New String() {"AZ-1"}, Columna(Mostrar(New Tintometrico, "cmdReporte"), "Campo4"))
        Assert.Equal(New String() {"D92"}, Columna(Mostrar(New RangoDevolucionesVentas, "cmdMostrar", "TextBox3=C2", "TextBox4=C2", "TextBox19=G92", "TxtMoneda1=1", "Fecha1=01/03/2026", "Fecha2=31/03/2026"), "Campo1"))
        t.Dispose()
    End Sub

    <Fact>
    Public Sub CambioPoseedorCheque_HandsTheMarkedChequesToTheHolder()
        Dim t As System.Windows.Forms.Timer = CerrarMensajes()
        Dim f As New CambioPoseedorCheque
        Try
            f.Show()
            f.Controls.Find("txtNombrePoseedor", True)(0).Text = "9201"
            CType(f.Controls.Find("RadioButton1", True)(0), RadioButton).Checked = True
            CType(f.Controls.Find("cmdModificar", True)(0), Button).PerformClick()
            Assert.Equal("9201", Principal.funcion.Descripcion_Tabla("CODPOSEEDOR_CHEQUES", "CHEQUERECIBIDO", "NUMCHEQUE", "CH92", 920))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CambioPoseedorCheque_TotalsTheMarkedChequesOfTheGridRowsClicked()
        Ejecutar({"INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, FECHA_INGRESO, IMPORTE, LIBRADOR, CODLIBRADOR) VALUES ('CH95', 9201, 9201, 920, 9201, 9201, '2026-07-01', '2026-03-05', 1500000000, 'LIBRADOR UNO', 9201)",
                  "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, FECHA_INGRESO, IMPORTE, LIBRADOR, CODLIBRADOR) VALUES ('CH96', 9201, 9201, 920, 9201, 9201, '2026-08-01', '2026-03-05', 1000000000, 'LIBRADOR UNO', 9201)"})
        Dim f As New CambioPoseedorCheque
        Try
            f.Show()
            Dim grilla As DataGridView = CType(f.Controls.Find("dgCheques", True)(0), DataGridView)
            Dim total As Control = f.Controls.Find("TxtMoneda4", True)(0)
            ' A click on a row's Convertir cell marks or unmarks it, as the user's click does.
            Dim clic As Action(Of Integer) = Sub(fila) GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grilla, New Object() {New DataGridViewCellEventArgs(grilla.Columns("Convertir").Index, fila)})
            Assert.Equal(New String() {"CH92", "CH95", "CH96"}, grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("NroCheque").Value.ToString()).ToArray())
            clic(1)
            clic(2)
            Assert.Equal("2.500.000.000", total.Text)
            ' Sorted by amount, the first grid row is CH95: unmarking it leaves CH96 alone.
            grilla.Sort(grilla.Columns("Monto"), System.ComponentModel.ListSortDirection.Descending)
            Assert.Equal("CH95", grilla.Rows(0).Cells("NroCheque").Value.ToString())
            clic(0)
            Assert.Equal("1.000.000.000", total.Text)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Picks, in the search dialog the screen opens, the row that texto filters to.
    ''' </summary>
    Private Shared Function Elegir(ByVal texto As String) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim buscar As Form = Application.OpenForms.OfType(Of Buscar)().FirstOrDefault()
                               If buscar Is Nothing Then Exit Sub
                               buscar.Controls.Find("txtFiltro", True)(0).Text = texto
                               CType(buscar.Controls.Find("cmdAceptar", True)(0), Button).PerformClick()
                           End Sub
        t.Start()
        Return t
    End Function

    ' The goals picked in the search are loaded, not those of the year the screen showed before.
    <Fact>
    Public Sub Metas_SearchLoadsTheGoalsOfTheYearPicked()
        Ejecutar({"INSERT INTO COMISIONADMINISTRATIVA (CODCOMISIONADMINISTRATIVA, CODEMPRESA, NUMCOMISIONADMINISTRATIVA, DESCOMISIONADMINISTRATIVA) VALUES (9201, 920, 'CS92', 'CENTRO SUR')",
                  "INSERT INTO METAS (CODANHO, CODCOMISIONADMINISTRATIVA, CODEMPRESA, MES, DESMES, VERDE, AMARILLO, ROJO) VALUES (2025, 9201, 920, '1', 'ENERO', 1000, 800, 500), (2025, 9201, 920, '2', 'FEBRERO', 1100, 800, 500)"})
        Dim f As New Metas
        Dim t As System.Windows.Forms.Timer = Elegir("CS92")
        Try
            f.Show()
            f.Controls.Find("TextBox2", True)(0).Text = "2026"
            CType(f.Controls.Find("cmdbuscar", True)(0), Button).PerformClick()
            Assert.Equal("2025", f.Controls.Find("TextBox2", True)(0).Text)
            Dim metas As DataTable = CType(CType(f.Controls.Find("DataGrid1", True)(0), DataGrid).DataSource, DataTable)
            Assert.Equal({"ENERO", "FEBRERO"}, metas.Rows.Cast(Of DataRow)().Select(Function(r) r("DESMES").ToString()).ToArray())
        Finally
            t.Dispose()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CambioEstadoChequeRecibido2018_ChangesTheStateOfTheChosenCheque()
        Dim f As New CambioEstadoChequeRecibido2018
        Dim t As System.Windows.Forms.Timer = Elegir("CH92")
        Try
            f.Show()
            CType(f.Controls.Find("cmdBuscarCodigo", True)(0), Button).PerformClick()
            Assert.Equal("B92", f.Controls.Find("TextBox1", True)(0).Text.Trim)
            CType(f.Controls.Find("cmdModificar", True)(0), Button).PerformClick()
            Dim estado As Control = f.Controls.Find("TextBox8", True)(0)
            estado.Text = "E93"
            estado.Tag = 9202
            f.Controls.Find("TextBox7", True)(0).Text = "01/07/2026"
            CType(f.Controls.Find("cmdGrabar", True)(0), Button).PerformClick()
            Assert.Equal("9202", Principal.funcion.Descripcion_Tabla("CODESTADO", "CHEQUERECIBIDO", "NUMCHEQUE", "CH92", 920))
            Assert.Equal("01/07/2026", Principal.funcion.Descripcion_Tabla("CONVERT(VARCHAR(10), FECHAVCTO, 103)", "CHEQUERECIBIDO", "NUMCHEQUE", "CH92", 920))
        Finally
            t.Dispose()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CambioEstadoChequeRecibido2018_AfterCancelarSavesTheChequeOnShow()
        Ejecutar({"INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, FECHA_INGRESO, IMPORTE, LIBRADOR, CODLIBRADOR) VALUES ('CH94', 9201, 9201, 920, 9201, 9201, '2026-06-15', '2026-03-05', 80000, 'LIBRADOR UNO', 9201)"})
        Dim f As New CambioEstadoChequeRecibido2018
        Dim t As System.Windows.Forms.Timer = Elegir("CH94")
        Try
            f.Show()
            CType(f.Controls.Find("cmdBuscarCodigo", True)(0), Button).PerformClick()
            Assert.Equal("CH94", f.Controls.Find("TextBox2", True)(0).Text.Trim)
            ' Cancelar shows the list's first cheque instead of the one picked.
            CType(f.Controls.Find("cmdModificar", True)(0), Button).PerformClick()
            CType(f.Controls.Find("cmdCancelar", True)(0), Button).PerformClick()
            Assert.Equal("CH92", f.Controls.Find("TextBox2", True)(0).Text.Trim)
            CType(f.Controls.Find("cmdModificar", True)(0), Button).PerformClick()
            Dim estado As Control = f.Controls.Find("TextBox8", True)(0)
            estado.Text = "E93"
            estado.Tag = 9202
            f.Controls.Find("TextBox7", True)(0).Text = "01/07/2026"
            Dim librador As Control = f.Controls.Find("TextBox12", True)(0)
            librador.Text = "L91"
            librador.Tag = 9201
            CType(f.Controls.Find("cmdGrabar", True)(0), Button).PerformClick()
            Assert.Equal("9202", Principal.funcion.Descripcion_Tabla("CODESTADO", "CHEQUERECIBIDO", "IMPORTE", 70000, 920))
            Assert.Equal("CH92", Principal.funcion.Descripcion_Tabla("NUMCHEQUE", "CHEQUERECIBIDO", "IMPORTE", 70000, 920))
            Assert.Equal("9201", Principal.funcion.Descripcion_Tabla("CODESTADO", "CHEQUERECIBIDO", "IMPORTE", 80000, 920))
            Assert.Equal("CH94", Principal.funcion.Descripcion_Tabla("NUMCHEQUE", "CHEQUERECIBIDO", "IMPORTE", 80000, 920))
        Finally
            t.Dispose()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MagicIVA_EnterWithTheTaxBoxEmptyAddsNoLine()
        Ejecutar({"INSERT INTO IVA (CODIVA, CODEMPRESA, NUMIVA, DESIVA, PORCENTAJEIVA, COHEFICIENTE) VALUES (9201, 920, 'I10', 'IVA 10', 10, 1.1)"})
        Dim f As New frmmagicIVA
        Try
            f.Show()
            Dim codigo As Control = f.Controls.Find("TextBox1", True)(0)
            codigo.Text = "I10"
            GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(codigo, New Object() {EventArgs.Empty})
            Assert.Equal("IVA 10", f.Controls.Find("TextBox2", True)(0).Text)
            f.Controls.Find("TxtMoneda1", True)(0).Text = "1100"
            ' Enter in the amount box, then in the tax box left empty.
            Dim enter As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            enter.Invoke(f.Controls.Find("TxtMoneda1", True)(0), New Object() {New KeyPressEventArgs(ChrW(13))})
            Dim impuesto As Control = f.Controls.Find("TxtMoneda3", True)(0)
            Assert.Equal("", impuesto.Text)
            enter.Invoke(impuesto, New Object() {New KeyPressEventArgs(ChrW(13))})
            Assert.Equal(0, f.mIva.Rows.Count)
            Assert.Equal("I10", codigo.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CircuitoVisitas_AddsTheDayToTheCircuitAndHistorialTablasShowsItsAudit()
        Dim t As System.Windows.Forms.Timer = CerrarMensajes()
        Dim f As New CircuitoVisitas
        Try
            f.Show()
            Assert.Equal("CI92", f.Controls.Find("TextBox2", True)(0).Text.Trim)
            Dim dia As Control = f.Controls.Find("TextBox3", True)(0)
            dia.Text = "D1"
            dia.Tag = 9201
            ' cmdGrabarPre is a picture: its Click is raised as a mouse click would.
            Dim grabar As Control = f.Controls.Find("cmdGrabarPre", True)(0)
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grabar, New Object() {EventArgs.Empty})
            Assert.Equal("9201", Principal.funcion.Descripcion_Tabla("CODDIAS", "CIRCUITOVISITAS", "CODCIRCUITO", 9201, 920))
        Finally
            f.Close()
            t.Dispose()
        End Try
        ' Historial de Tablas shows the day's audit of the change.
        Dim historial As New HistorialTablas
        historial.Show()
        Dim auditoria As DataTable = CType(CType(historial.Controls.Find("dgDetalle", True)(0), DataGrid).DataSource, DataTable)
        Assert.Equal(New String() {"CIRCUITOVISITAS"}, Columna(auditoria, "ARCHIVO"))
        historial.Close()
    End Sub

    <Fact>
    Public Sub RangoGeografia_ListsTheDepartmentsOfTheCountryAndTheCitiesOfTheDepartment()
        Dim f As New RangoGeografia
        Try
            f.Show()
            ' Choosing a country, then a department, opens the next list, as the user's choice does.
            Dim elegido As Reflection.MethodInfo = GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            elegido.Invoke(f.Controls.Find("ComboBox1", True)(0), New Object() {EventArgs.Empty})
            elegido.Invoke(f.Controls.Find("ComboBox2", True)(0), New Object() {EventArgs.Empty})
            Dim abiertas As Integer = Application.OpenForms.OfType(Of VerInformes)().Count()
            CType(f.Controls.Find("cmdRango", True)(0), Button).PerformClick()
            Dim informes As VerInformes() = Application.OpenForms.OfType(Of VerInformes)().Skip(abiertas).ToArray()
            Dim listas As New List(Of String)
            For Each ver As VerInformes In informes
                Dim visor As Control = ver.Controls.Find("MyCrystalReportViewer1", True)(0)
                Dim detalle As TabPage = visor.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)().Single(Function(p) p.Text.StartsWith("Detalle"))
                listas.Add(String.Join(",", Columna(CType(CType(detalle.Controls(0), DataGridView).DataSource, DataTable), "Campo2")))
                ver.Close()
            Next
            Assert.Equal(New String() {"CENTRAL", "LUQUE"}, listas.ToArray())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LibradorMostrador_RegistersTheDrawer()
        Dim f As New LibradorMostrador
        f.Show()
        f.TextBox2.Text = "L92"
        f.TextBox1.Text = "NUEVO LIBRADOR"
        f.cmdGrabar.PerformClick()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal("NUEVO LIBRADOR", Principal.funcion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", "L92", 920))
        f.Close()
    End Sub

    <Fact>
    Public Sub ConfiguracionEmail_KeepsTheSettings()
        Ejecutar({"DELETE FROM CONFIGURACION_EMAIL"})
        Dim t As System.Windows.Forms.Timer = CerrarMensajes()
        Try
            For Each host As String In New String() {"smtp.uno", "smtp.dos"}
                Dim f As New frmConfiguracionEmail
                f.Show()
                For Each campo As String() In New String()() {New String() {"txtPuerto", "25"}, New String() {"txtHost", host}, New String() {"txtCredencial", "yo"}, New String() {"txtCredencialPassw", "clave"}}
                    f.Controls.Find(campo(0), True)(0).Text = campo(1)
                Next
                CType(f.Controls.Find("btnGrabar", True)(0), Button).PerformClick()
                f.Close()
            Next
            Dim leida As New frmConfiguracionEmail
            leida.Show()
            Assert.Equal("smtp.dos", leida.Controls.Find("txtHost", True)(0).Text)
            leida.Close()
        Finally
            t.Dispose()
            Ejecutar({"DELETE FROM CONFIGURACION_EMAIL"})
        End Try
    End Sub
End Class

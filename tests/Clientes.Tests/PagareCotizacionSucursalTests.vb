Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Pagarés generated one after another, Cotización de Monedas' number boxes (bound and cleared)
''' and its search, and Sucursal's browse, each through its screen, on rows of a
''' company of their own (961).
''' </summary>
Public Class PagareCotizacionSucursalTests
    Implements IDisposable

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 961
        Principal.SucCodigo = 961
        Principal.UsuCodigo = 961
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9611, 961, 'G96', 'GUARANI', 0, 1)",
                 "INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9612, 961, 'U96', 'DOLAR', 2, 0)",
                 "INSERT INTO COTIZACION (CODCOTIZACION, CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA) VALUES (9612, 961, 9611, '2031-03-01', 1, 1)",
                 "INSERT INTO COTIZACION (CODCOTIZACION, CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA) VALUES (9611, 961, 9612, '2031-03-02', 7300, 7250)",
                 "INSERT INTO COTIZACION (CODCOTIZACION, CODEMPRESA, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA) VALUES (9613, 961, 9611, '2020-01-02', 1, 1)",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9611, 961, 'PAG', 'PAGARE')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, NUMCEDULA, RUC) VALUES (9611, 961, '9611', 'PRUEBA', 'SESENTA', '961100', '961100-1')",
                 "INSERT INTO ZONA (CODZONA, CODEMPRESA, NUMZONA, DESZONA) VALUES (9611, 961, 'Z96', 'ZONA SESENTA')",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL, DIRECCION, CODZONA) VALUES (9611, 961, 'S961', 'CON ZONA', 'CALLE 961', 9611)",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (9612, 961, 'S962', 'SIN ZONA')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM PAGARECUOTAS WHERE CODPAGARE IN (SELECT CODPAGARE FROM PAGARE WHERE CODEMPRESA = 961)",
                "DELETE FROM PAGAREFACTURA WHERE CODEMPRESA = 961", "DELETE FROM PAGAREDEUDORES WHERE CODEMPRESA = 961", "DELETE FROM PAGARE WHERE CODEMPRESA = 961",
                "DELETE FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = 961", "DELETE FROM CLIENTES WHERE CODEMPRESA = 961", "DELETE FROM TIPOCOMPROBANTE WHERE CODEMPRESA = 961",
                "DELETE FROM SUCURSAL WHERE CODEMPRESA = 961", "DELETE FROM ZONA WHERE CODEMPRESA = 961",
                "DELETE FROM COTIZACION WHERE CODEMPRESA = 961", "DELETE FROM MONEDA WHERE CODEMPRESA = 961"}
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

    Private Shared Function Leer(ByVal sentencia As String) As DataTable
        Dim datos As New DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using da As New SqlDataAdapter(sentencia, cnn)
                da.Fill(datos)
            End Using
        Finally
            cnn.Close()
        End Try
        Return datos
    End Function

    Private Shared Function Campo(ByVal pantalla As Form, ByVal nombre As String) As Control
        Return pantalla.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Pulsar(ByVal pantalla As Form, ByVal nombre As String)
        CType(Campo(pantalla, nombre), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs accion picking, in the search it opens, the row that texto filters to.
    ''' </summary>
    Private Shared Sub Eligiendo(ByVal texto As String, ByVal accion As Action)
        Using reloj As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       For Each abierta As Buscar In Application.OpenForms.OfType(Of Buscar)().ToArray()
                                           Campo(abierta, "txtFiltro").Text = texto
                                           Pulsar(abierta, "cmdAceptar")
                                       Next
                                   End Sub
            reloj.Start()
            accion()
        End Using
    End Sub

    <Fact>
    Public Sub Pagare_TwoGeneratedInARowAfterOneNumberedByHandGetCodesOfTheirOwn()
        Ejecutar("INSERT INTO PAGARE (CODPAGARE, CODEMPRESA, CODCLIENTE, CODMONEDA, NUMPAGARE, IMPORTE, SALDOPAGARE) VALUES (9611, 961, 9611, 9611, '961/1', 50000, 50000)")
        Dim pagare As New Pagare
        pagare.Show()
        Try
            For Each importe As String In New String() {"100.000", "200.000"}
                Pulsar(pagare, "cmdNuevo")
                Campo(pagare, "TextBox2").Text = "9611"
                Campo(pagare, "TextBox2").Tag = 9611
                Campo(pagare, "TxtMoneda3").Text = importe
                Pulsar(pagare, "cmdGrabar")
            Next
        Finally
            pagare.Close()
        End Try
        Dim pagares As DataTable = Leer("SELECT CODPAGARE, NUMPAGARE, (SELECT COUNT(*) FROM PAGARECUOTAS C WHERE C.CODPAGARE = P.CODPAGARE) AS CUOTAS FROM PAGARE P WHERE CODEMPRESA = 961 AND CODPAGARE <> 9611 ORDER BY IMPORTE")
        Assert.Equal(2, pagares.Rows.Count)
        Assert.Equal(CDec(pagares.Rows(0)("CODPAGARE")) + 1, CDec(pagares.Rows(1)("CODPAGARE")))
        Assert.DoesNotContain("", pagares.Rows.Cast(Of DataRow)().Select(Function(r) r("NUMPAGARE").ToString))
        Assert.Equal(New Integer() {1, 1}, pagares.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("CUOTAS"))).ToArray())
    End Sub

    <Fact>
    Public Sub Cotizacion_AmountsWithDecimalCommaOrEmptyCanBeLeftSavedAndTheWindowCloses()
        Dim cotizacion As New Cotizacion
        cotizacion.Show()
        Pulsar(cotizacion, "cmdUltimo")
        Assert.Equal("7300,00", Campo(cotizacion, "TextBox4").Text)
        Pulsar(cotizacion, "cmdModificar")
        Campo(cotizacion, "TextBox4").Text = "7.310,50"
        Campo(cotizacion, "TextBox5").Text = ""
        Assert.True(cotizacion.ValidateChildren())
        Pulsar(cotizacion, "cmdGrabar")
        Dim guardada As DataRow = Leer("SELECT COTIZACION1VENTA, COTIZACION1COMPRA FROM COTIZACION WHERE CODCOTIZACION = 9611").Rows(0)
        Assert.Equal(7310.5D, CDec(guardada("COTIZACION1VENTA")))
        Assert.Equal(0D, CDec(guardada("COTIZACION1COMPRA")))
        cotizacion.Close()
        Assert.True(cotizacion.IsDisposed)
    End Sub

    <Fact>
    Public Sub Cotizacion_SearchOpensTheRateChosen()
        Dim cotizacion As New Cotizacion
        cotizacion.Show()
        Try
            Eligiendo("U96", Sub() Pulsar(cotizacion, "cmdBuscar"))
            Assert.Equal("U96", Campo(cotizacion, "TextBox2").Text)
            Assert.Equal("7300,00", Campo(cotizacion, "TextBox4").Text)
        Finally
            cotizacion.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Sucursal_ABranchTheBrowseDoesNotReturnLeavesNoOtherBranchsValues()
        Dim sucursal As New Sucursal
        sucursal.Show()
        Try
            Eligiendo("CON ZONA", Sub() Pulsar(sucursal, "cmdBuscar"))
            Assert.Equal("CALLE 961", Campo(sucursal, "TextBox4").Text)
            Assert.Equal("Z96", Campo(sucursal, "TextBox6").Text)
            Eligiendo("SIN ZONA", Sub() Pulsar(sucursal, "cmdBuscar"))
            Assert.Equal("9612", Campo(sucursal, "TextBox1").Text)
            Assert.Equal(New String() {"", "", "", ""}, {"TextBox3", "TextBox4", "TextBox6", "Label6"}.Select(Function(n) Campo(sucursal, n).Text).ToArray())
        Finally
            sucursal.Close()
        End Try
    End Sub

End Class

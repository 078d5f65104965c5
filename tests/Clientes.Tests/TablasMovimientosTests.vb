Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms

' Archivos > Tablas (cont.) and Movimientos: each screen of MDIClientes2.TablasMovimientos.vb does its job on the
' database, driven through its own buttons and fields. The rows a job needs (customer, seller,
' voucher type ...) are written first with SQL under codes of their own ("T8...").
Public Class TablasMovimientosTests

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Clientes.Principal.EmpCodigo = 1
        Clientes.Principal.UsuCodigo = 1
        Clientes.Principal.SucCodigo = 1
        Clientes.Principal.CANDECIMALESIMPORTE = 2
    End Sub

#Region "Ayudas"
    Private Shared Function Escalar(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        Finally
            cnn.Close()
        End Try
    End Function

    Private Shared Sub Ejecutar(ByVal ParamArray sentencias() As String)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sql As String In sentencias
                Call New SqlCommand(sql, cnn).ExecuteNonQuery()
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Shared Function Ctl(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls(nombre)
    End Function

    Private Shared Sub Escribir(ByVal f As Form, ByVal nombre As String, ByVal texto As String)
        f.Controls(nombre).Text = texto
    End Sub

    Private Shared Sub Pulsar(ByVal f As Form, ByVal nombre As String)
        CType(f.Controls(nombre), Button).PerformClick()
    End Sub

    ' Walks the screen's records with its own buttons, at most once over the rows of tabla, until
    ' the field shows the value.
    Private Shared Function Ubicar(ByVal f As Form, ByVal tabla As String, ByVal campo As String, ByVal valor As String) As Boolean
        Dim filas As Long = CLng(Escalar("SELECT COUNT(*) FROM " & tabla & " WHERE CODEMPRESA = 1"))
        Pulsar(f, "cmdPrimero")
        For i As Long = 0 To filas
            If Ctl(f, campo).Text = valor Then Return True
            Pulsar(f, "cmdSiguiente")
        Next
        Return False
    End Function

    ' Runs accion answering Yes to the confirmation (frmMensaje) it shows.
    Private Shared Sub ConfirmandoSi(ByVal accion As Action)
        Using reloj As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler reloj.Tick, Sub()
                                       For Each abierta As Form In Application.OpenForms.Cast(Of Form).ToArray
                                           If TypeOf abierta Is Clientes.frmMensaje Then CType(abierta, Clientes.frmMensaje).cmdSi.PerformClick()
                                       Next
                                   End Sub
            reloj.Start()
            accion()
        End Using
    End Sub

    ' Customer T81 with no debits or payments yet, and what its movements name: currency T8G
    ' (no decimals), voucher type T8F, seller T8V, collector T8C, form of collection T8E, branch 1.
    Private Shared Sub DatosDeCliente()
        Ejecutar("DELETE FROM FACTURAAFECTADA WHERE CODVENTA IN (SELECT CODVENTA FROM VENTAS WHERE CODCLIENTE = 8801)",
                 "DELETE FROM COBRANZAS WHERE CODCLIENTE = 8801",
                 "DELETE FROM FACTURACOBRAR WHERE CODVENTA IN (SELECT CODVENTA FROM VENTAS WHERE CODCLIENTE = 8801)",
                 "DELETE FROM VENTAS WHERE CODCLIENTE = 8801",
                 "DELETE FROM CLIENTES WHERE CODCLIENTE = 8801",
                 "DELETE FROM MONEDA WHERE CODMONEDA = 8801",
                 "DELETE FROM TIPOCOMPROBANTE WHERE CODCOMPROBANTE = 8801",
                 "DELETE FROM VENDEDOR WHERE CODVENDEDOR = 8801",
                 "DELETE FROM COBRADOR WHERE CODCOBRADOR = 8801",
                 "DELETE FROM TIPOFORMACOBRO WHERE CODFORCOBRO = 8801",
                 "INSERT INTO CLIENTES (CODCLIENTE, NUMCLIENTE, NOMBRE, APELLIDO, CODEMPRESA) VALUES (8801, 'T81', 'ANA', 'PRUEBA', 1)",
                 "INSERT INTO MONEDA (CODMONEDA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD, CODEMPRESA) VALUES (8801, 'T8G', 'GUARANI PRUEBA', 0, 0, 1)",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, NUMTIPOCOMPRO, DESCOMPROBANTE, CODEMPRESA) VALUES (8801, 'T8F', 'FACTURA PRUEBA', 1)",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, NUMVENDEDOR, DESVENDEDOR, CODEMPRESA) VALUES (8801, 'T8V', 'VENDEDOR PRUEBA', 1)",
                 "INSERT INTO COBRADOR (CODCOBRADOR, NUMCOBRADOR, DESCOBRADOR, CODEMPRESA) VALUES (8801, 'T8C', 'COBRADOR PRUEBA', 1)",
                 "INSERT INTO TIPOFORMACOBRO (CODFORCOBRO, NUMFORCOBRO, DESFORCOBRO, CODEMPRESA) VALUES (8801, 'T8E', 'EFECTIVO PRUEBA', 1)")
        If CLng(Escalar("SELECT COUNT(*) FROM SUCURSAL WHERE CODSUCURSAL = 1")) = 0 Then
            Ejecutar("INSERT INTO SUCURSAL (CODSUCURSAL, NUMSUCURSAL, DESSUCURSAL, CODEMPRESA) VALUES (1, '1', 'CASA CENTRAL', 1)")
        End If
    End Sub

    ' A debit of the customer through the debit library, as DebitosClientes saves it.
    Private Shared Function Debito(ByVal numero As String, ByVal ParamArray cuotas() As String) As Long
        Dim dt As New DataTable
        dt.Columns.Add("cuota") : dt.Columns.Add("vencimiento") : dt.Columns.Add("importe")
        Dim total As Decimal = 0
        For i As Integer = 0 To cuotas.Length - 1
            dt.Rows.Add(i + 1, New Date(2026, 1 + i, 10).ToString("dd/MM/yyyy"), cuotas(i))
            total += Decimal.Parse(cuotas(i), New CultureInfo("es-PY"))
        Next
        Return New SentDebitosCliente.DebitosCliente().Insertar(0, 8801, 1, 1, 1, 8801, 8801, numero, "05/01/2026", "1", "1",
                                                              total.ToString(CultureInfo.InvariantCulture), "0", "0", "0", 8801, 0, dt)
    End Function

    Private Shared Function Saldo(ByVal codventa As Long, ByVal cuota As Integer) As Decimal
        Return CDec(Escalar("SELECT SALDOCUOTA FROM FACTURACOBRAR WHERE CODVENTA = @p0 AND CODNUMEROCUOTA = @p1", codventa, cuota))
    End Function
#End Region

#Region "Archivos > Tablas"
    <Fact>
    Public Sub TipoFormaCobro_GrabaUnaFormaNuevaYLaMuestra()
        Ejecutar("DELETE FROM TIPOFORMACOBRO WHERE NUMFORCOBRO = 'T8A'")
        Using f As New Clientes.TipoFormaCobro
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8A")
            Escribir(f, "TextBox3", "TRANSFERENCIA")
            CType(Ctl(f, "CheckBox1"), CheckBox).Checked = True
            Pulsar(f, "cmdGrabar")
            Assert.True(Ubicar(f, "TIPOFORMACOBRO", "TextBox2", "T8A"))
            Assert.Equal("TRANSFERENCIA", Ctl(f, "TextBox3").Text)
            Assert.True(CType(Ctl(f, "CheckBox1"), CheckBox).Checked)
            Assert.False(CType(Ctl(f, "CheckBox2"), CheckBox).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub TipoTarjeta_GrabaYModificaUnaTarjeta()
        Ejecutar("DELETE FROM TIPOTARJETA WHERE NUMTARJETA = 'T8T'")
        Using f As New Clientes.tipotarjeta
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8T")
            Escribir(f, "TextBox3", "VISA")
            Pulsar(f, "cmdGrabar")
            Assert.True(Ubicar(f, "TIPOTARJETA", "TextBox2", "T8T"))
            Pulsar(f, "cmdModificar")
            Escribir(f, "TextBox3", "VISA CREDITO")
            Pulsar(f, "cmdGrabar")
        End Using
        Assert.Equal("VISA CREDITO", Escalar("SELECT DESTARJETA FROM TIPOTARJETA WHERE NUMTARJETA = 'T8T'"))
    End Sub

    <Fact>
    Public Sub Monedas_LaPredeterminadaEsUnaSola()
        Ejecutar("DELETE FROM MONEDA WHERE NUMMONEDA IN ('T8U', 'T8E')")
        Dim predeterminada As Object = Escalar("SELECT MAX(CODMONEDA) FROM MONEDA WHERE PRIORIDAD = 1 AND CODEMPRESA = 1")
        Try
            Using f As New Clientes.Tablas.Monedas
                f.Show()
                For Each moneda As String In New String() {"T8U", "T8E"}
                    Pulsar(f, "cmdNuevo")
                    Escribir(f, "TextBox2", moneda)
                    Escribir(f, "TextBox3", "MONEDA " & moneda)
                    Escribir(f, "TextBox4", "2")
                    CType(Ctl(f, "Si"), RadioButton).Checked = True
                    Pulsar(f, "cmdGrabar")
                Next
                Assert.True(Ubicar(f, "MONEDA", "TextBox2", "T8U"))
                Assert.True(CType(Ctl(f, "No"), RadioButton).Checked)
                Assert.True(Ubicar(f, "MONEDA", "TextBox2", "T8E"))
                Assert.True(CType(Ctl(f, "Si"), RadioButton).Checked)
            End Using
            Assert.Equal(1L, CLng(Escalar("SELECT COUNT(*) FROM MONEDA WHERE PRIORIDAD = 1 AND CODEMPRESA = 1")))
        Finally
            ' The company's default currency is given back to the one it had.
            Ejecutar("DELETE FROM MONEDA WHERE NUMMONEDA IN ('T8U', 'T8E')")
            If Not IsDBNull(predeterminada) Then Escalar("UPDATE MONEDA SET PRIORIDAD = 1 WHERE CODMONEDA = @p0", predeterminada)
        End Try
    End Sub

    <Fact>
    Public Sub Cotizacion_LaCotizacionGrabadaEsLaQueUsanLosMovimientos()
        DatosDeCliente()
        Ejecutar("DELETE FROM COTIZACION WHERE CODMONEDA = 8801")
        Using f As New Clientes.Cotizacion
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8G")
            Escribir(f, "TextBox3", "01/12/2026")
            Escribir(f, "TextBox4", "7.350,50")
            Pulsar(f, "cmdGrabar")
        End Using
        Dim ds As DataSet = New Funcion.Funcion().Moneda_Cotizacion(1, 8801, "15/12/2026")
        Assert.Equal(7350.5D, CDec(ds.Tables(0).Rows(0).Item("Cotizacion1Venta")))
    End Sub

    <Fact>
    Public Sub Choferes_GrabaUnChoferConSusDatos()
        Ejecutar("DELETE FROM CHOFERES WHERE NUMCHOFER = 'T8H'")
        Using f As New Clientes.formChoferes
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8H")
            Escribir(f, "TextBox3", "JUAN PEREZ")
            Escribir(f, "TextBox4", "1234567")
            Escribir(f, "TextBox5", "RUTA 2 KM 20")
            Pulsar(f, "cmdGrabar")
            Assert.True(Ubicar(f, "CHOFERES", "TextBox2", "T8H"))
            Assert.Equal("1234567", Ctl(f, "TextBox4").Text)
            Assert.Equal("RUTA 2 KM 20", Ctl(f, "TextBox5").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Rutas_GrabaUnaRuta()
        Ejecutar("DELETE FROM RUTAS WHERE NUMRUTA = 'T8R'")
        Using f As New Clientes.frmRutas
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8R")
            Escribir(f, "TextBox3", "ZONA NORTE")
            Pulsar(f, "cmdGrabar")
            Assert.True(Ubicar(f, "RUTAS", "TextBox2", "T8R"))
            Assert.Equal("ZONA NORTE", Ctl(f, "TextBox3").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TipoListaPrecio_GrabaLaListaConSuMonedaYListaBase()
        DatosDeCliente()
        Ejecutar("DELETE FROM TIPOLISTA WHERE NUMLISTA IN ('T8B', 'T8L')")
        Using f As New Clientes.TipoListaPrecio
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8B")
            Escribir(f, "TextBox3", "LISTA BASE")
            Pulsar(f, "cmdGrabar")
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8L")
            Escribir(f, "TextBox3", "MAYORISTA")
            Escribir(f, "TextBox4", "T8G")
            Escribir(f, "TextBox5", "T8B")
            Escribir(f, "TextBox6", "12,5")
            Pulsar(f, "cmdGrabar")
            Assert.True(Ubicar(f, "TIPOLISTA", "TextBox2", "T8L"))
            Assert.Equal("GUARANI PRUEBA", Ctl(f, "Label7").Text)
            Assert.Equal("LISTA BASE", Ctl(f, "Label8").Text)
        End Using
        Assert.Equal(12.5D, CDec(Escalar("SELECT PORCENTAJE FROM TIPOLISTA WHERE NUMLISTA = 'T8L'")))
    End Sub

    <Fact>
    Public Sub TipoNotificaciones_GrabaUnTipo()
        Ejecutar("DELETE FROM TIPONOTIFICACION WHERE NUMTIPONOTIFICACION = 'T8N'")
        Using f As New Clientes.TipoNotificaciones
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8N")
            Escribir(f, "TextBox3", "AVISO DE VENCIMIENTO")
            Pulsar(f, "cmdGrabar")
            Assert.True(Ubicar(f, "TIPONOTIFICACION", "TextBox2", "T8N"))
            Assert.Equal("AVISO DE VENCIMIENTO", Ctl(f, "TextBox3").Text)
        End Using
    End Sub
#End Region

#Region "Movimientos"
    <Fact>
    Public Sub CambioEstadoCheque_CambiaEstadoYVencimiento()
        DatosDeCliente()
        Ejecutar("DELETE FROM CHEQUERECIBIDO WHERE NUMCHEQUE = 'T8-0001'",
                 "DELETE FROM BANCO WHERE CODBANCO = 8801",
                 "DELETE FROM ESTADOCHEQUE WHERE CODESTADO IN (8801, 8802)",
                 "INSERT INTO BANCO (CODBANCO, NUMBANCO, DESBANCO) VALUES (8801, 'T8K', 'BANCO PRUEBA')",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, NUMESTADO, DESESTADO, CODEMPRESA) VALUES (8801, 'T8P', 'EN CARTERA', 1)",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, NUMESTADO, DESESTADO, CODEMPRESA) VALUES (8802, 'T8D', 'DEPOSITADO', 1)",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, NUMCOMPROBANTE, CODCLIENTE, CODEMPRESA, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO) VALUES (88801, 'T8-R1', 8801, 1, '10/12/2026', 100000, 0)",
                 "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODMONEDA, CODESTADO, CODEMPRESA, IMPORTE, LIBRADOR, FECHAVCTO) VALUES ('T8-0001', 8801, 88801, 8801, 8801, 1, 100000, 'LIBRADOR PRUEBA', '20/12/2026')")
        Using f As New Clientes.CambioEstadoChequeRecibido
            f.Show()
            Assert.True(Ubicar(f, "CHEQUERECIBIDO", "TextBox2", "T8-0001"))
            Assert.Equal("EN CARTERA", Ctl(f, "Label13").Text)
            Pulsar(f, "cmdModificar")
            Escribir(f, "TextBox8", "T8D")
            Escribir(f, "Fecha1", "31/12/2026")
            Pulsar(f, "cmdGrabar")
            Assert.Equal("DEPOSITADO", Ctl(f, "Label13").Text)
        End Using
        Assert.Equal(8802L, CLng(Escalar("SELECT CODESTADO FROM CHEQUERECIBIDO WHERE NUMCHEQUE = 'T8-0001'")))
        Assert.Equal("31/12/2026", Escalar("SELECT CONVERT(VARCHAR(10), FECHAVCTO, 103) FROM CHEQUERECIBIDO WHERE NUMCHEQUE = 'T8-0001'"))
    End Sub

    <Fact>
    Public Sub DebitosClientes_GrabaLaVentaEnCuotasQueSumanElTotal()
        DatosDeCliente()
        Using f As New Clientes.DebitosClientes
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8F")
            Escribir(f, "TextBox3", "001-001-0000100")
            Escribir(f, "Fecha1", "01/12/2026")
            Escribir(f, "TextBox4", "T81")
            Escribir(f, "TextBox5", "T8G")
            Escribir(f, "TextBox6", "T8V")
            CType(Ctl(f, "TxtMoneda3"), TxtMoneda.TxtMoneda).TextoText("1.000.000")
            CType(Ctl(f, "NumericUpDown1"), NumericUpDown).Value = 3
            Escribir(f, "Fecha2", "10/01/2027")
            Pulsar(f, "cmdGrabar")
            Assert.NotEqual("", Ctl(f, "TextBox1").Text)
            Assert.Equal("PRUEBA, ANA", Ctl(f, "Label12").Text)
            Assert.Equal(3, CType(Ctl(f, "DataGridView1"), DataGridView).Rows.Count)
        End Using
        Dim cuotas As DataTable = New SentDebitosCliente.DebitosCliente().DsRecorrerCuotas(CLng(Escalar("SELECT CODVENTA FROM VENTAS WHERE NUMVENTA = '001-001-0000100' AND CODCLIENTE = 8801")))
        Assert.Equal(333333D, CDec(cuotas.Rows(0)("importe")))
        Assert.Equal(333334D, CDec(cuotas.Rows(2)("importe")))
        Assert.Equal("10/03/2027", cuotas.Rows(2)("vencimiento"))
    End Sub

    <Fact>
    Public Sub CobroCliente_PagaLasCuotasMasAntiguasPrimero()
        DatosDeCliente()
        Dim venta1 As Long = Debito("T8-1", "100.000", "100.000", "100.000")
        Using f As New Clientes.CobroCliente
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8F")
            Escribir(f, "TextBox3", "REC-0001")
            Escribir(f, "TextBox4", "T81")
            Escribir(f, "TextBox5", "T8C")
            Escribir(f, "TextBox6", "T8E")
            Escribir(f, "TextBox7", "T8G")
            CType(Ctl(f, "TxtMoneda2"), TxtMoneda.TxtMoneda).TextoText("150.000")
            Pulsar(f, "cmdGrabar")
            Assert.Equal("REC-0001", Ctl(f, "TextBox3").Text)
            Assert.Equal(2, CType(Ctl(f, "DataGridView1"), DataGridView).Rows.Count)
        End Using
        Assert.Equal(0D, Saldo(venta1, 1))
        Assert.Equal(50000D, Saldo(venta1, 2))
        Assert.Equal(100000D, Saldo(venta1, 3))
        Assert.Equal(0D, CDec(Escalar("SELECT SALDOCOBRO FROM COBRANZAS WHERE NUMCOMPROBANTE = 'REC-0001'")))
    End Sub

    <Fact>
    Public Sub CobroCliente_EliminarDevuelveElSaldoALasCuotas()
        DatosDeCliente()
        Dim venta1 As Long = Debito("T8-4", "100.000")
        Dim pendientes As DataTable = New SentCobroRetencion.CobroRetencion().DsFacturasPendientes(8801, 8801, 1)
        pendientes.Rows(0)("apagar") = 60000
        Call New SentCobroRetencion.CobroRetencion().Insertar("REC-0004", 1, 1, 1, 8801, 8801, 8801, 8801, 8801, "1", 60000, 0, 0, 1, 1, "01/12/2026", pendientes)
        Assert.Equal(40000D, Saldo(venta1, 1))
        Using f As New Clientes.CobroCliente
            f.Show()
            Assert.True(Ubicar(f, "COBRANZAS", "TextBox3", "REC-0004"))
            ConfirmandoSi(Sub() Pulsar(f, "cmdEliminar"))
        End Using
        Assert.Equal(100000D, Saldo(venta1, 1))
        Assert.Equal(0L, CLng(Escalar("SELECT COUNT(*) FROM FACTURAAFECTADA WHERE CODVENTA = @p0", venta1)))
        Assert.Equal(0L, CLng(Escalar("SELECT COUNT(*) FROM COBRANZAS WHERE NUMCOMPROBANTE = 'REC-0004'")))
    End Sub

    <Fact>
    Public Sub CobroAutomatico_LoQueSobraQuedaComoAnticipo()
        DatosDeCliente()
        Dim venta1 As Long = Debito("T8-2", "100.000", "100.000")
        Using f As New Clientes.CobroAutomaticoCliente
            f.Show()
            Pulsar(f, "cmdNuevo")
            Escribir(f, "TextBox2", "T8F")
            Escribir(f, "TextBox3", "REC-0002")
            Escribir(f, "TextBox4", "T81")
            Escribir(f, "TextBox5", "T8C")
            Escribir(f, "TextBox6", "T8E")
            Escribir(f, "TextBox7", "T8G")
            CType(Ctl(f, "TxtMoneda2"), TxtMoneda.TxtMoneda).TextoText("250.000")
            Pulsar(f, "cmdGrabar")
        End Using
        Assert.Equal(0D, Saldo(venta1, 1))
        Assert.Equal(0D, Saldo(venta1, 2))
        Assert.Equal(50000D, CDec(Escalar("SELECT SALDOCOBRO FROM COBRANZAS WHERE NUMCOMPROBANTE = 'REC-0002'")))
    End Sub

    <Fact>
    Public Sub AplicarRecibo_AplicaElAnticipoALasCuotasPendientes()
        DatosDeCliente()
        Dim anticipo As Long = New SentCobroRetencion.CobroRetencion().Insertar("REC-0003", 1, 1, 1, 8801, 8801, 8801, 8801, 8801, "1", 80000, 80000, 0, 1, 1, "01/12/2026", New DataTable)
        Dim venta1 As Long = Debito("T8-3", "50.000", "50.000")
        Using f As New Clientes.AplicarReciboCliente
            f.Show()
            Assert.True(Ubicar(f, "COBRANZAS", "TextBox3", "REC-0003"))
            Pulsar(f, "cmdNuevo")
            Pulsar(f, "cmdGrabar")
            Assert.Equal("0", CType(Ctl(f, "TxtMoneda2"), TxtMoneda.TxtMoneda).TxtMonedaBase)
        End Using
        Assert.Equal(0D, Saldo(venta1, 1))
        Assert.Equal(20000D, Saldo(venta1, 2))
        Assert.Equal(0D, CDec(Escalar("SELECT SALDOCOBRO FROM COBRANZAS WHERE CODCOBRANZA = @p0", anticipo)))
    End Sub
#End Region

#Region "Menú"
    <Fact>
    Public Sub Menu_AbreCadaPantallaDeTablasYMovimientos()
        Clientes.Principal.NumSistemas = 1
        Using m As New Clientes.MDIClientes2
            m.Show()
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {m.ToolStripMenuItem24, m.ToolStripMenuItem25, m.ToolStripMenuItem26, m.ToolStripMenuItem27,
                    m.ToolStripMenuItem28, m.ToolStripMenuItem29, m.ToolStripMenuItem30, m.ToolStripMenuItem31, m.ToolStripMenuItem38}
                item.PerformClick()
            Next
            Dim nombres As New List(Of String)
            For Each hijo As Form In m.MdiChildren
                nombres.Add(hijo.Name)
            Next
            Assert.Equal(New String() {"TipoFormaCobro", "tipotarjeta", "Monedas", "Cotizacion", "formChoferes", "TipoListaPrecio", "frmRutas", "TipoNotificaciones",
                                       "CambioEstadoChequeRecibido"}, nombres.ToArray)
            m.ToolStripMenuItem11.PerformClick()

            ' The movement screens open modal: a timer closes each one once it is up.
            Dim modales As New List(Of String)
            Using reloj As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler reloj.Tick, Sub()
                                           For Each abierta As Form In Application.OpenForms.Cast(Of Form).ToArray
                                               If abierta.Modal Then
                                                   modales.Add(abierta.Name)
                                                   abierta.Close()
                                               End If
                                           Next
                                       End Sub
                reloj.Start()
                For Each item As ToolStripMenuItem In New ToolStripMenuItem() {m.ToolStripMenuItem33, m.ToolStripMenuItem34, m.ToolStripMenuItem35, m.ToolStripMenuItem36}
                    item.PerformClick()
                Next
            End Using
            Assert.Equal(New String() {"DebitosClientes", "AplicarReciboCliente", "CobroAutomaticoCliente", "CobroCliente"}, modales.ToArray)
        End Using
    End Sub
#End Region

End Class

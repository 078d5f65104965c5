Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' The jobs only the older main windows (MdiClientes, MDI) offer: the security screens write their
''' rows through Nuevo and Grabar, the range screens hand their report the rows of the ranges.
''' </summary>
Public Class AnterioresTests

    ' A mark no earlier run used, for numbers that must be new.
    Private ReadOnly marca As String = (DateTime.Now.Ticks \ 10000 Mod 100000).ToString("00000")

    Public Sub New()
        Clientes.Principal.EmpCodigo = 1
        Clientes.Principal.UsuCodigo = 1
        Clientes.Principal.EmpDescripcion = "EMPRESA"
        Clientes.Principal.NumSistemas = 1
    End Sub

    Private Shared Function Leer(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Dim tabla As New DataTable
            tabla.Load(cmd.ExecuteReader())
            Return tabla
        Finally
            cnn.Close()
        End Try
    End Function

    ' Clicks the range screen's Mostrar and hands back the rows of the report it opened.
    Private Shared Function Mostrar(ByVal f As Form, ByVal boton As Button) As DataTable
        Dim antes As Integer = Application.OpenForms.Count
        boton.PerformClick()
        Assert.Equal(antes + 1, Application.OpenForms.Count)
        Dim v As Clientes.VerInformes = CType(Application.OpenForms(Application.OpenForms.Count - 1), Clientes.VerInformes)
        Dim informe As DataSet = CType(GetType(CrystalDecisions.CrystalReports.Engine.ReportDocument).GetProperty("DataSource", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(v.MyCrystalReportViewer1.ReportSource), DataSet)
        v.Close()
        Return informe.Tables("Detalle")
    End Function

    ' A customer of a new seller: an invoice of 1.000.000 on 01/12/2026 in two instalments of
    ' 500.000 (due 05/12/2026 and 05/01/2027), a receipt of 300.000 on 10/12/2026, a credit limit of
    ' 500.000. Returns the customer's number; the seller's is "V" & marca.
    Private Function ClienteConMovimientos() As String
        Dim num As String = "A" & marca
        Dim vendedor As Long = CLng(Leer("SELECT ISNULL(MAX(CODVENDEDOR), 0) + 1 AS C FROM VENDEDOR").Rows(0)(0))
        Leer("INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES (@p0, 1, @p1, 'VENDEDOR')", vendedor, "V" & marca)
        Dim cod As Integer = New SentClientes.Clientes().Insertar(num, "ANA", "RIOS", 1, 1, "0", 0, 0, CInt(vendedor), 0, "", "", "CALLE 1", "", "", "", "", "", "500000", "01/01/2026", "0", "", 30, "CREDITO")
        Dim venta As Long = CLng(Leer("SELECT ISNULL(MAX(CODVENTA), 0) + 1 AS C FROM VENTAS").Rows(0)(0))
        Leer("INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODCLIENTE, NUMVENTA, FECHAVENTA, ESTADO) VALUES (@p0, 1, @p1, @p2, @p3, 1)", venta, cod, "F" & marca, New Date(2026, 12, 1))
        Leer("INSERT INTO FACTURACOBRAR (CODVENTA, CODNUMEROCUOTA, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA) VALUES (@p0, 1, 1, @p1, 500000, 500000)", venta, New Date(2026, 12, 5))
        Leer("INSERT INTO FACTURACOBRAR (CODVENTA, CODNUMEROCUOTA, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA) VALUES (@p0, 2, 1, @p1, 500000, 500000)", venta, New Date(2027, 1, 5))
        Leer("INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO) SELECT ISNULL(MAX(CODCOBRANZA), 0) + 1, 1, @p0, @p1, @p2, 300000 FROM COBRANZAS",
             cod, "X" & marca, New Date(2026, 12, 10))
        Return num
    End Function

    <Fact>
    Public Sub Usuario_NuevoGrabar_GuardaElUsuarioConSuNivel()
        Using f As New Clientes.Usuario
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox1.Text = "U" & marca
            f.TextBox2.Text = "ANA RIOS"
            f.TextBox3.Text = "clave"
            f.TextBox4.Text = "2"
            f.cmdGrabar.PerformClick()
            Dim fila As DataRow = Leer("SELECT DESUSUARIO, PASSUSUARIO, NIVELCUENTA FROM USUARIO WHERE NUMUSUARIO = @p0 AND CODEMPRESA = 1", "U" & marca).Rows(0)
            Assert.Equal("ANA RIOS", fila("DESUSUARIO").ToString.Trim)
            Assert.Equal("clave", fila("PASSUSUARIO").ToString.Trim)
            Assert.Equal(2, CInt(fila("NIVELCUENTA")))
            Assert.False(f.cmdGrabar.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Modulos_Grabar_GuardaElModuloDelSistemaTecleadoYRechazaUnoInexistente()
        Using f As New Clientes.Modulos
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox1.Text = "M" & marca
            f.TextBox2.Text = "MODULO " & marca
            f.TextBox3.Text = "NOEXISTE"
            Assert.False(f.Grabar())
            f.TextBox3.Text = Leer("SELECT RTRIM(NUMSISTEMAS) AS N FROM SISTEMAS WHERE CODSISTEMAS = 1").Rows(0)(0).ToString
            Assert.True(f.Grabar())
            Assert.Equal(1, CInt(Leer("SELECT CODSISTEMAS FROM MODULOS WHERE NUMMODULO = @p0", "M" & marca).Rows(0)(0)))
        End Using
    End Sub

    <Fact>
    Public Sub SISTEMAS_NuevoYModificar_GuardanElSistema()
        Using f As New Clientes.SISTEMAS
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox1.Text = "S" & marca
            f.TextBox2.Text = "SISTEMA"
            f.cmdGrabar.PerformClick()
            f.cmdModificar.PerformClick()
            f.TextBox2.Text = "SISTEMA NUEVO"
            f.cmdGrabar.PerformClick()
            Assert.Equal("SISTEMA NUEVO", Leer("SELECT DESSISTEMAS FROM SISTEMAS WHERE NUMSISTEMAS = @p0", "S" & marca).Rows(0)(0).ToString.Trim)
        End Using
    End Sub

    <Fact>
    Public Sub Pc_Grabar_HabilitaLaMaquinaYRechazaUnNumeroRepetido()
        Dim numero As String = (CInt(marca) Mod 1000).ToString("000")
        Leer("DELETE FROM PC WHERE NUMPC = @p0", numero)
        Using f As New Clientes.Pc
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox1.Text = numero
            f.TextBox2.Text = "CAJA"
            Assert.True(f.Grabar())
            f.cmdNuevo.PerformClick()
            f.TextBox1.Text = numero
            f.TextBox2.Text = "OTRA"
            Assert.False(f.Grabar())
            Assert.Equal(1, Leer("SELECT DESPC FROM PC WHERE NUMPC = @p0", numero).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub RangoCargoContacto_Mostrar_ListaLosCargosDelRango()
        Dim cod As Long = CLng(Leer("SELECT ISNULL(MAX(CODCARGO), 0) + 1 AS C FROM CARGOCONTACTO").Rows(0)(0))
        Leer("INSERT INTO CARGOCONTACTO (CODCARGO, CODEMPRESA, CODUSUARIO, NUMCARGO, DESCARGO) VALUES (@p0, 1, 1, @p1, 'GERENTE')", cod, "C" & marca)
        Using f As New Clientes.RangoCargoContacto
            f.Show()
            f.TextBox1.Text = "C" & marca
            f.TextBox2.Text = "C" & marca
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, det.Rows.Count)
            Assert.Equal("GERENTE", det.Rows(0)("DESCRIPCION").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub RangoTipoFormadeCobro_Mostrar_ListaLasFormasDeCobro()
        Dim cod As Long = CLng(Leer("SELECT ISNULL(MAX(CODFORCOBRO), 0) + 1 AS C FROM TIPOFORMACOBRO").Rows(0)(0))
        Leer("INSERT INTO TIPOFORMACOBRO (CODFORCOBRO, CODEMPRESA, CODUSUARIO, NUMFORCOBRO, DESFORCOBRO, PRIORIDAD, COBRANZAS, CAJA) VALUES (@p0, 1, 1, @p1, 'EFECTIVO', '0', '1', '0')", cod, "T" & marca)
        Using f As New Clientes.RangoTipoFormadeCobro
            f.Show()
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal("EFECTIVO", det.Select("Campo1 = 'T" & marca & "'")(0)("Campo2").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub ClientesCredito_Mostrar_DaElDisponibleDeLosClientesDelVendedor()
        ClienteConMovimientos()
        Using f As New Clientes.ClientesCredito
            f.Show()
            f.TextBox1.Text = "V" & marca
            f.TextBox2.Text = "V" & marca
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, det.Rows.Count)
            Assert.Equal(-200000D, CDec(det.Rows(0)("DISPONIBLE")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoClientesSinMovimiento_Mostrar_DaSoloLosQueNoSeMovieron()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoClientesSinMovimiento
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "11/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(New Date(2026, 12, 10), CDate(det.Rows(0)("ULTIMOMOVIMIENTO")))
            f.Fecha1.Text = "01/12/2026"
            Assert.Equal(0, Mostrar(f, f.cmdMostrar).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub RangoEstadisticoComprasClientes_Mostrar_CuentaLasFacturasEntreLasFechas()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoEstadisticoComprasClientes
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "01/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, CInt(det.Rows(0)("CANTIDAD")))
            Assert.Equal(1000000D, CDec(det.Rows(0)("TOTAL")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoExtractoResumen_Mostrar_DaElSaldoYElNuevoDejaFueraLosClientesSinNada()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoExtractoResumenClientes
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "05/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1000000D, CDec(det.Rows(0)("SALDOANTERIOR")))
            Assert.Equal(700000D, CDec(det.Rows(0)("SALDO")))
            f.Fecha1.Text = "01/11/2026"
            f.Fecha2.Text = "30/11/2026"
            Assert.Equal(1, Mostrar(f, f.cmdMostrar).Rows.Count)
        End Using
        Using f As New Clientes.RangoExtractoResumenClientesNuevo
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "01/11/2026"
            f.Fecha2.Text = "30/11/2026"
            Assert.Equal(0, Mostrar(f, f.cmdMostrar).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub RangoExtractoCuentaResumenVendedor_Mostrar_DaElSaldoDeLosClientesDelVendedor()
        ClienteConMovimientos()
        Using f As New Clientes.RangoExtractoCuentaResumenVendedor
            f.Show()
            f.TextBox1.Text = "V" & marca
            f.TextBox2.Text = "V" & marca
            f.Fecha1.Text = "01/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, det.Rows.Count)
            Assert.Equal(700000D, CDec(det.Rows(0)("SALDO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoExtractoCuentaClientesOtro_Mostrar_DaElExtractoDelCliente()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoExtractoCuentaClientesOtro
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "05/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(700000D, CDec(det.Rows(det.Rows.Count - 1)("SALDO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoChequesCobrados_Mostrar_SeparaLosCobradosDeLosNoCobrados()
        Dim fecha As New Date(2030, 1, 1 + CInt(marca) Mod 28)
        For Each confirmado As Integer In New Integer() {0, 1}
            Leer("INSERT INTO CHEQUERECIBIDO (CODEMPRESA, NUMCHEQUE, LIBRADOR, FECHAVCTO, IMPORTE, CONFIRMADO) VALUES (1, @p0, 'LIBRADOR', @p1, 1000, @p2)", "Q" & confirmado & marca, fecha, confirmado)
        Next
        Using f As New Clientes.RangoChequesCobrados
            f.Show()
            f.Fecha1.Text = fecha.ToString("dd/MM/yyyy")
            f.Fecha2.Text = fecha.ToString("dd/MM/yyyy")
            f.RadioButton1.Checked = True
            Assert.Equal(1, Mostrar(f, f.cmdMostrar).Select("NUMCHEQUE = 'Q1" & marca & "'").Length)
            f.RadioButton2.Checked = True
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, det.Select("NUMCHEQUE = 'Q0" & marca & "'").Length)
            Assert.Equal(0, det.Select("NUMCHEQUE = 'Q1" & marca & "'").Length)
        End Using
    End Sub

    <Fact>
    Public Sub ChequesCambiados_DetalleYResumen_DanLosChequesDeCadaCambio()
        Dim fecha As New Date(2031, 1, 1 + CInt(marca) Mod 28)
        Dim cambio As Long = CLng(Leer("SELECT ISNULL(MAX(CODCAMBIO), 0) + 1 AS C FROM CAMBIOCHEQUE").Rows(0)(0))
        Leer("INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCAMBIO, FECHACAMBIO, INTERES, TOTAL) VALUES (@p0, 1, @p1, @p2, 50, 1950)", cambio, "K" & marca, fecha)
        For i As Integer = 1 To 2
            Leer("INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, NUMCHEQUE, FECHAVCTO, IMPORTE, INTERES) VALUES (@p0, @p1, @p2, 1000, 25)", cambio, "D" & i, fecha)
        Next
        Using f As New Clientes.RangoChequesCambiados
            f.Show()
            f.Fecha1.Text = fecha.ToString("dd/MM/yyyy")
            f.Fecha2.Text = fecha.ToString("dd/MM/yyyy")
            Assert.Equal(2, Mostrar(f, f.cmdMostrar).Select("NUMCAMBIO = 'K" & marca & "'").Length)
        End Using
        Using f As New Clientes.ResumenChequesCambiados
            f.Show()
            f.Fecha1.Text = fecha.ToString("dd/MM/yyyy")
            f.Fecha2.Text = fecha.ToString("dd/MM/yyyy")
            Dim fila As DataRow = Mostrar(f, f.cmdMostrar).Select("NUMCAMBIO = 'K" & marca & "'")(0)
            Assert.Equal(2, CInt(fila("CHEQUES")))
            Assert.Equal(1950D, CDec(fila("TOTAL")))
        End Using
    End Sub

    ' Varios Cheques por Varios saves one CAMBIOCHEQUE row per cheque it takes in, under one code
    ' and each with the exchange's total: two of 1.000.000 for two new ones of 1.000.000.
    <Fact>
    Public Sub ChequesCambiados_VariosPorVarios_DanCadaChequeUnaVezYElTotalDelCambio()
        Dim fecha As New Date(2031, 2, 1 + CInt(marca) Mod 28)
        Dim cambio As Long = CLng(Leer("SELECT ISNULL(MAX(CODCAMBIO), 0) + 1 AS C FROM CAMBIOCHEQUE").Rows(0)(0))
        For i As Integer = 1 To 2
            Leer("INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCAMBIO, NUMCHEQUE, FECHACAMBIO, INTERES, TOTAL) VALUES (@p0, 1, @p1, @p2, @p3, 0, 2000000)", cambio, "W" & marca, "V" & i, fecha)
            Leer("INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, NUMCHEQUE, FECHAVCTO, IMPORTE, INTERES) VALUES (@p0, @p1, @p2, 1000000, 0)", cambio, "N" & i, fecha)
        Next
        Dim filtro As String = "NUMCAMBIO = 'W" & marca & "'"
        Using f As New Clientes.RangoChequesCambiados
            f.Show()
            f.Fecha1.Text = fecha.ToString("dd/MM/yyyy")
            f.Fecha2.Text = fecha.ToString("dd/MM/yyyy")
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(2, det.Select(filtro).Length)
            Assert.Equal(2000000D, CDec(det.Compute("SUM(IMPORTE)", filtro)))
        End Using
        Using f As New Clientes.ResumenChequesCambiados
            f.Show()
            f.Fecha1.Text = fecha.ToString("dd/MM/yyyy")
            f.Fecha2.Text = fecha.ToString("dd/MM/yyyy")
            Dim filas() As DataRow = Mostrar(f, f.cmdMostrar).Select(filtro)
            Assert.Equal(1, filas.Length)
            Assert.Equal(2000000D, CDec(filas(0)("TOTAL")))
        End Using
        Using f As New Clientes.ImprimirChequesCambiados
            f.Show()
            f.TextBox1.Tag = cambio
            Dim comprobante As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(2, comprobante.Rows.Count)
            Assert.Equal(2000000D, CDec(comprobante.Compute("SUM(Campo6)", "")))
        End Using
    End Sub

    <Fact>
    Public Sub MigraCuentaCorriente_Migrar_EscribeLasCuotasPendientes()
        Dim num As String = ClienteConMovimientos()
        Dim archivo As String = Path.GetTempFileName()
        Try
            Using f As New Clientes.MigraCuentaCorriente
                f.Show()
                f.TextBox1.Text = archivo
                f.Button1.PerformClick()
            End Using
            Dim lineas() As String = File.ReadAllLines(archivo)
            Assert.Equal(2, Array.FindAll(lineas, Function(l) l.StartsWith(num & ";")).Length)
        Finally
            File.Delete(archivo)
        End Try
    End Sub

    ' The older main window MdiClientes: a menu item opens its screen inside the window and applies
    ' the user's rights in the module to its buttons.
    <Fact>
    Public Sub MdiClientes_Sistemas_AbreLaPantallaConLosDerechosDelUsuario()
        Leer("UPDATE MODULOUSUARIO SET ELIMINAR = 0 WHERE CODUSUARIO = 1 AND CODMODULO = (SELECT CODMODULO FROM MODULOS WHERE DESMODULO = 'Sistemas' AND CODEMPRESA = 1)")
        Try
            Using m As New Clientes.MdiClientes
                m.Show()
                m.MenuItem84.PerformClick()
                m.MenuItem84.PerformClick()
                Assert.Equal(1, m.MdiChildren.Length)
                Dim f As Clientes.SISTEMAS = CType(m.MdiChildren(0), Clientes.SISTEMAS)
                Assert.False(f.cmdEliminar.Visible)
                Assert.True(f.cmdNuevo.Visible)
            End Using
        Finally
            Leer("UPDATE MODULOUSUARIO SET ELIMINAR = 1 WHERE CODUSUARIO = 1")
        End Try
    End Sub

    ' Por Vendedor (Créditos) and Geografía > Departamento open their screens under their own modules:
    ' a user who may not print them sees no Mostrar.
    <Fact>
    Public Sub MdiClientes_CreditosYGeografia_DanLosDerechosDeSuModulo()
        Leer("UPDATE MODULOUSUARIO SET INFORME = 0 WHERE CODUSUARIO = 1 AND CODMODULO IN (SELECT CODMODULO FROM MODULOS WHERE DESMODULO IN (@p0, @p1) AND CODEMPRESA = 1)",
             "Listado de Clientes por Vendedor (Créditos)", "Rango de Geografía")
        Try
            Using m As New Clientes.MdiClientes
                m.Show()
                m.MenuItem115.PerformClick()
                m.MenuInformeDepartamento.PerformClick()
                Assert.False(CType(Array.Find(m.MdiChildren, Function(f) TypeOf f Is Clientes.ClientesCredito), Clientes.ClientesCredito).cmdMostrar.Visible)
                Assert.False(CType(Array.Find(m.MdiChildren, Function(f) TypeOf f Is Clientes.RangoGeografia), Clientes.RangoGeografia).cmdRango.Visible)
            End Using
        Finally
            Leer("UPDATE MODULOUSUARIO SET INFORME = 1 WHERE CODUSUARIO = 1")
        End Try
    End Sub

    <Fact>
    Public Sub MdiClientes_InformeZona_ListaLasZonasDeLaEmpresa()
        Dim cod As Long = CLng(Leer("SELECT ISNULL(MAX(CODZONA), 0) + 1 AS C FROM ZONA").Rows(0)(0))
        Leer("INSERT INTO ZONA (CODZONA, CODEMPRESA, CODUSUARIO, NUMZONA, DESZONA) VALUES (@p0, 1, 1, @p1, 'CENTRO')", cod, "Z" & marca)
        Using m As New Clientes.MdiClientes
            m.MenuInformeZona.PerformClick()
            Dim v As Clientes.VerInformes = Clientes.Principal.Ver
            Dim det As DataTable = CType(GetType(CrystalDecisions.CrystalReports.Engine.ReportDocument).GetProperty("DataSource", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(v.MyCrystalReportViewer1.ReportSource), DataSet).Tables("Detalle")
            v.Close()
            Assert.Equal("CENTRO", det.Select("NUMERO = 'Z" & marca & "'")(0)("DESCRIPCION").ToString)
        End Using
    End Sub

    ' The older main window MDI: a menu leaf whose handler is in MDI.Menus.vb opens its screen once.
    <Fact>
    Public Sub MDI_CargoDelContacto_AbreLaPantallaUnaVez()
        Using m As New Clientes.MDI
            m.Show()
            m.MenuItem22.PerformClick()
            m.MenuItem22.PerformClick()
            Assert.Equal(1, m.MdiChildren.Length)
            Assert.Equal("CargoContacto", m.MdiChildren(0).Name)
        End Using
    End Sub

End Class

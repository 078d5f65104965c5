Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' The screens the main window's first two menu pieces open, each driven through its own buttons
''' against the database stand-in (scripts/db.sh start), company 1 and user 1 of the seed.
''' </summary>
Public Class VentanaPrincipalTests
    Implements IDisposable

    Private ReadOnly marca As String = Now.ToString("HHmmssff")

    Public Sub New()
        Clientes.Principal.EmpCodigo = 1
        Clientes.Principal.UsuCodigo = 1
        Clientes.Principal.EmpDescripcion = "EMPRESA"
        Clientes.Principal.NumSistemas = 1
    End Sub

    ' The collection sheet's line has no voucher type, so no sheet screen can show it: each test takes its own away.
    Public Sub Dispose() Implements IDisposable.Dispose
        Leer("DELETE FROM DOCUMENTOSENTREGADOS WHERE CODEMPRESA = 1 AND NUMEROPLANILLA = @p0", "PL" & marca)
    End Sub

    ' A customer on account: an invoice of 1.000.000 on 01/12/2026 in two instalments of 500.000
    ' (due 05/12/2026 and 05/01/2027), a receipt of 300.000 on 10/12/2026 by a new collector, a
    ' credit limit of 500.000 and a collection sheet of 09/12/2026 carrying the first instalment.
    Private Function ClienteConMovimientos() As String
        Dim num As String = "R" & marca
        Dim cod As Integer = New SentClientes.Clientes().Insertar(num, "ANA", "RIOS", 1, 1, "0", 0, 0, 0, 0, "", "", "CALLE 1", "", "", "", "", "", "500000", "01/01/2026", "0", "", 30, "CREDITO")
        Dim venta As Long = CLng(Leer("SELECT ISNULL(MAX(CODVENTA), 0) + 1 AS C FROM VENTAS").Rows(0)(0))
        Leer("INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODCLIENTE, NUMVENTA, FECHAVENTA, ESTADO) VALUES (@p0, 1, @p1, @p2, @p3, 1)", venta, cod, "F" & marca, New Date(2026, 12, 1))
        Leer("INSERT INTO FACTURACOBRAR (CODVENTA, CODNUMEROCUOTA, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA) VALUES (@p0, 1, 1, @p1, 500000, 500000)", venta, New Date(2026, 12, 5))
        Leer("INSERT INTO FACTURACOBRAR (CODVENTA, CODNUMEROCUOTA, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA) VALUES (@p0, 2, 1, @p1, 500000, 500000)", venta, New Date(2027, 1, 5))
        Dim cobrador As Long = CLng(Leer("SELECT ISNULL(MAX(CODCOBRADOR), 0) + 1 AS C FROM COBRADOR").Rows(0)(0))
        Leer("INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (@p0, 1, @p1, 'COBRADOR')", cobrador, "B" & marca)
        Leer("INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODCOBRADOR, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO) SELECT ISNULL(MAX(CODCOBRANZA), 0) + 1, 1, @p0, @p1, @p2, @p3, 300000 FROM COBRANZAS",
             cod, cobrador, "X" & marca, New Date(2026, 12, 10))
        Leer("INSERT INTO DOCUMENTOSENTREGADOS (CODEMPRESA, CODCOBRADOR, CODVENTA, CODNUMEROCUOTA, NUMEROPLANILLA, FECHAPLANILLA, IMPORTE, RENDIDO) VALUES (1, @p0, @p1, 1, @p2, @p3, 500000, 'NO')",
             cobrador, venta, "PL" & marca, New Date(2026, 12, 9))
        Return num
    End Function

    ' Clicks the range screen's Mostrar and hands back the rows of the report it opened.
    Private Shared Function Mostrar(ByVal f As Form, ByVal boton As Button) As DataTable
        Dim antes As Integer = Application.OpenForms.Count
        boton.PerformClick()
        Assert.Equal(antes + 1, Application.OpenForms.Count)
        Dim v As Clientes.VerInformes = CType(Application.OpenForms(Application.OpenForms.Count - 1), Clientes.VerInformes)
        Dim informe As DataSet = Datos(v.MyCrystalReportViewer1.ReportSource)
        v.Close()
        Return informe.Tables("Detalle")
    End Function

    ' The data set a report was handed (the Crystal stand-in keeps it for its viewer only).
    Private Shared Function Datos(ByVal reporte As Object) As DataSet
        Return CType(GetType(CrystalDecisions.CrystalReports.Engine.ReportDocument).GetProperty("DataSource", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(reporte), DataSet)
    End Function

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

    <Fact>
    Public Sub Pais_NuevoGrabarYModificar_GuardaElPaisDeLaEmpresa()
        Using f As New Clientes.Pais
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox2.Text = "P" & marca
            f.TextBox3.Text = "PARAGUAY"
            f.cmdGrabar.PerformClick()
            Dim codigo As Long = Val(f.TextBox1.Text)
            Assert.NotEqual(0L, codigo)
            f.cmdModificar.PerformClick()
            f.TextBox3.Text = "PARAGUAY MOD"
            f.cmdGrabar.PerformClick()
            Dim filas As DataTable = Leer("SELECT RTRIM(DESPAIS) AS D, CODEMPRESA FROM PAIS WHERE NUMPAIS = @p0", "P" & marca)
            Assert.Equal(1, filas.Rows.Count)
            Assert.Equal("PARAGUAY MOD", filas.Rows(0)("D").ToString)
            Assert.Equal(1L, CLng(filas.Rows(0)("CODEMPRESA")))
        End Using
    End Sub

    <Fact>
    Public Sub Departamento_Grabar_GuardaElDepartamentoConElPaisTecleado()
        Dim codPais As Long = New SentPais.Pais().Insertar(0, 1, "1", "DP" & marca, "PAIS DEL DEPARTAMENTO", "0")
        Using f As New Clientes.Departamento
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox2.Text = "D" & marca
            f.TextBox3.Text = "CENTRAL"
            f.TextBox4.Text = "DP" & marca
            f.cmdGrabar.PerformClick()
            Assert.Equal("PAIS DEL DEPARTAMENTO", f.Label5.Text)
        End Using
        Dim filas As DataTable = Leer("SELECT RTRIM(DESDEPARTAMENTO) AS D, CODPAIS FROM DEPARTAMENTO WHERE NUMDEPARTAMENTO = @p0", "D" & marca)
        Assert.Equal("CENTRAL", filas.Rows(0)("D").ToString)
        Assert.Equal(codPais, CLng(filas.Rows(0)("CODPAIS")))
    End Sub

    <Fact>
    Public Sub Codeudores_Grabar_GuardaElCodeudorPorCedula()
        Dim civil As String = "C" & marca
        Leer("INSERT INTO ESTADOCIVIL (CODCIVIL, CODEMPRESA, NUMCIVIL, DESCIVIL) SELECT ISNULL(MAX(CODCIVIL), 0) + 1, 1, @p0, 'CASADO' FROM ESTADOCIVIL", civil)
        Using f As New Clientes.Codeudores
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox1.Text = "9" & marca
            f.TextBox2.Text = "JUAN"
            f.TextBox3.Text = "PEREZ"
            f.TextBox4.Text = "ASUNCION"
            f.Fecha1.Text = "05/03/1980"
            f.TextBox5.Text = civil
            f.cmdGrabar.PerformClick()
            Assert.Equal("CASADO", f.Label7.Text)
        End Using
        Dim filas As DataTable = New SentCodeudores.SentCodeudores().DsRecorrerDescripcion("9" & marca, 1).Tables(0)
        Assert.Equal("PEREZ", filas.Rows(0)("APELLIDO").ToString)
        Assert.Equal(New Date(1980, 3, 5), CDate(filas.Rows(0)("FECHANACIMIENTO")).Date)
    End Sub

    <Fact>
    Public Sub Cliente_NuevoYModificar_GuardaLosDatosDelCliente()
        Using f As New Clientes.Cliente
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox2.Text = "K" & marca
            f.TextBox3.Text = "ANA"
            f.TextBox4.Text = "GOMEZ"
            f.TextBox6.Text = "80012345-6"
            f.TextBox18.Text = "1.500.000"
            f.Fecha1.Text = "01/02/2026"
            f.ComboBox1.Text = "CREDITO"
            f.cmdGrabar.PerformClick()
            Dim codigo As Long = Val(f.TextBox1.Text)
            Assert.NotEqual(0L, codigo)
            f.cmdModificar.PerformClick()
            f.TextBox7.Text = "MCAL LOPEZ 123"
            f.cmdGrabar.PerformClick()
            Dim fila As DataRow = New SentClientes.Clientes().DsRecorrerDescripcion(codigo, 1).Tables(0).Rows(0)
            Assert.Equal("MCAL LOPEZ 123", fila("DIRECCION").ToString)
            Assert.Equal(1500000D, CDec(fila("LIMCREDITO")))
            Assert.Equal("01/02/2026", fila("FECHAINGRESO").ToString)
            Assert.Equal("CREDITO", fila("CONDICIONVENTA").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Menu_AbreCadaPantallaUnaVezYCerrarTodasLasCierra()
        Using m As New Clientes.MDIClientes2
            Clientes.Principal.IpMaquina = "007"
            m.Show()
            Assert.Equal("PC 007", m.MetroLink1.Text)
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {m.ToolStripMenuItem4, m.ToolStripMenuItem5, m.PaísToolStripMenuItem, m.DepartamentoToolStripMenuItem,
                    m.PorClienteToolStripMenuItem, m.ParaClienteToolStripMenuItem, m.ALaFechaToolStripMenuItem, m.ResumenToolStripMenuItem, m.DébitosYCréditosToolStripMenuItem,
                    m.ControlDeCréditosToolStripMenuItem, m.PlanillaCobranzaYCajaToolStripMenuItem, m.MigraciónToolStripMenuItem, m.ToolStripMenuItem4}
                item.PerformClick()
            Next
            Dim nombres As New List(Of String)
            For Each hijo As Form In m.MdiChildren
                nombres.Add(hijo.Name)
            Next
            nombres.Sort()
            Assert.Equal(New String() {"Cliente", "Codeudores", "Departamento", "Empresa", "Pais", "RangoControlCreditoClientes", "RangoControlPlanilla", "RangoDebitosCreditos",
                                       "RangoExtractoCuentaClientes", "RangoExtractoCuentaParaClientes", "RangoExtractoCuentasClientes", "RangoExtractoResumenHasta"}, nombres.ToArray)
            m.ToolStripMenuItem11.PerformClick()
            Assert.Empty(m.MdiChildren)
        End Using
    End Sub

    <Fact>
    Public Sub Empresa_Grabar_GuardaLaEmpresa()
        Using f As New Clientes.Empresa
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox2.Text = "E" & marca
            f.TextBox3.Text = "OTRA EMPRESA SA"
            f.TextBox4.Text = "80000001-1"
            f.cmdGrabar.PerformClick()
        End Using
        Dim filas As DataTable = Leer("SELECT RTRIM(DESEMPRESA) AS D, RTRIM(RUC) AS R FROM EMPRESA WHERE NUMEMPRESA = @p0", "E" & marca)
        Assert.Equal("OTRA EMPRESA SA", filas.Rows(0)("D").ToString)
        Assert.Equal("80000001-1", filas.Rows(0)("R").ToString)
    End Sub

    <Fact>
    Public Sub RangoExtractoCuentaClientes_Mostrar_DaElSaldoAnteriorYCadaMovimientoConSuSaldo()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoExtractoCuentaClientes
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "05/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(2, det.Rows.Count)
            Assert.Equal(1000000D, CDec(det.Rows(0)("SALDO")))
            Assert.Equal("RECIBO", det.Rows(1)("COMPROBANTE"))
            Assert.Equal(700000D, CDec(det.Rows(1)("SALDO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoExtractoCuentaParaClientes_Mostrar_DaElExtractoDelCliente()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoExtractoCuentaParaClientes
            f.Show()
            f.TextBox1.Text = num
            f.Fecha1.Text = "01/12/2026"
            f.Fecha2.Text = "09/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(2, det.Rows.Count)
            Assert.Equal("FACTURA", det.Rows(1)("COMPROBANTE"))
            Assert.Equal(1000000D, CDec(det.Rows(1)("SALDO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoExtractoCuentasClientes_Mostrar_AgrupaPorTipoDeCliente()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoExtractoCuentasClientes
            f.Show()
            f.Fecha1.Text = "01/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim fila As DataRow = Mostrar(f, f.cmdMostrar).Select("NUMCLIENTE = '" & num & "'")(0)
            Assert.Equal("SIN TIPO", fila("TIPOCLIENTE"))
            Assert.Equal(1000000D, CDec(fila("DEBITO")))
            Assert.Equal(300000D, CDec(fila("CREDITO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoExtractoResumenHasta_Mostrar_DaElSaldoALaFecha()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoExtractoResumenHasta
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "09/12/2026"
            Assert.Equal(1000000D, CDec(Mostrar(f, f.cmdMostrar).Rows(0)("SALDO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoDebitosCreditos_Mostrar_ListaSoloLosMovimientosEntreLasFechas()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoDebitosCreditos
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "02/12/2026"
            f.Fecha2.Text = "31/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, det.Rows.Count)
            Assert.Equal(300000D, CDec(det.Rows(0)("CREDITO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoControlCreditoClientes_Mostrar_DaElExcesoSobreElLimite()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.RangoControlCreditoClientes
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.CheckBox1.Checked = True
            Assert.Equal(-200000D, CDec(Mostrar(f, f.cmdMostrar).Rows(0)("DISPONIBLE")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoControlPlanilla_Mostrar_DaLosDocumentosDeLaPlanilla()
        ClienteConMovimientos()
        Using f As New Clientes.RangoControlPlanilla
            f.Show()
            f.TextBox1.Text = "B" & marca
            f.TextBox2.Text = "B" & marca
            f.Fecha1.Text = "01/12/2026"
            f.Fecha2.Text = "10/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal("PL" & marca, det.Rows(0)("PLANILLA").ToString)
            Assert.Equal("F" & marca, det.Rows(0)("FACTURA").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Notificaciones_Mostrar_DaSoloLasCuotasVencidas()
        Dim num As String = ClienteConMovimientos()
        Using f As New Clientes.Notificaciones
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.Fecha1.Text = "15/12/2026"
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, det.Rows.Count)
            Assert.Equal(10, CInt(det.Rows(0)("DIASATRASO")))
        End Using
    End Sub

    <Fact>
    Public Sub RangoUsoNCE_Mostrar_DaSoloLasNotasUsadas()
        Dim num As String = ClienteConMovimientos()
        Dim cod As Long = CLng(Leer("SELECT CODCLIENTE FROM CLIENTES WHERE NUMCLIENTE = @p0", num).Rows(0)(0))
        Leer("INSERT INTO DEVOLUCION (CODDEVOLUCION, CODEMPRESA, CODCLIENTE, NUMDEVOLUCION, FECHADEVOLUCION, IMPORTE, SALDO) SELECT ISNULL(MAX(CODDEVOLUCION), 0) + 1, 1, @p0, 'NC1', @p1, 100000, 0 FROM DEVOLUCION", cod, Now.Date)
        Leer("INSERT INTO DEVOLUCION (CODDEVOLUCION, CODEMPRESA, CODCLIENTE, NUMDEVOLUCION, FECHADEVOLUCION, IMPORTE, SALDO) SELECT ISNULL(MAX(CODDEVOLUCION), 0) + 1, 1, @p0, 'NC2', @p1, 50000, 50000 FROM DEVOLUCION", cod, Now.Date)
        Using f As New Clientes.RangoUsoNCE
            f.Show()
            f.TextBox1.Text = num
            f.TextBox2.Text = num
            f.MetroRadioButton1.Checked = True
            Dim det As DataTable = Mostrar(f, f.cmdMostrar)
            Assert.Equal(1, det.Rows.Count)
            Assert.Equal("NC1", det.Rows(0)("NOTACREDITO").ToString)
        End Using
    End Sub

    ' Uso de Notas de Créditos opens its screen under its own module: a user who may not print it sees no Mostrar.
    <Fact>
    Public Sub Menu_UsoDeNotasDeCreditos_DaLosDerechosDeSuModulo()
        Leer("UPDATE MODULOUSUARIO SET INFORME = 0 WHERE CODUSUARIO = 1 AND CODMODULO = (SELECT CODMODULO FROM MODULOS WHERE DESMODULO = @p0 AND CODEMPRESA = 1)", "Rango Nota Crédito Por cliente")
        Try
            Using m As New Clientes.MDIClientes2
                m.Show()
                m.UsoDeNotasDeCréditosToolStripMenuItem.PerformClick()
                Assert.False(CType(m.MdiChildren(0), Clientes.RangoUsoNCE).cmdMostrar.Visible)
            End Using
        Finally
            Leer("UPDATE MODULOUSUARIO SET INFORME = 1 WHERE CODUSUARIO = 1")
        End Try
    End Sub

    <Fact>
    Public Sub InformeReciboMigrados_MuestraLosRecibosPorCobrador()
        ClienteConMovimientos()
        Using m As New Clientes.MDIClientes2
            GetType(Clientes.MDIClientes2).GetMethod("InformeReciboMigradosToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, New Object() {Nothing, EventArgs.Empty})
            Dim det As DataTable = Datos(Clientes.Principal.reporte).Tables("Detalle")
            Clientes.Principal.Ver.Close()
            Assert.Equal(300000D, CDec(det.Select("RECIBO = 'X" & marca & "'")(0)("IMPORTE")))
        End Using
    End Sub

    <Fact>
    Public Sub Modulos_DaLosDerechosDelUsuarioEnCadaModulo()
        Using m As New Clientes.MDIClientes2
            Dim fila As DataRow = m.DsModulos().Tables("Modulos").Select("MODULO = 'Pais'")(0)
            Assert.Equal(1, CInt(fila("INSERTAR")))
        End Using
    End Sub

    <Fact>
    Public Sub Configuracion_Grabar_EscribeElArchivoYLeeDeNuevoLosValores()
        Dim archivo As String = Path.GetTempFileName()
        File.WriteAllText(archivo, "<configuration><Usuario><add key=""IpMaquina"" value=""001"" /></Usuario></configuration>")
        Try
            Using f As New Clientes.Configuracion
                f.Archivo = archivo
                f.Show()
                f.DataGridView1.Rows(0).Cells(1).Value = "042"
                f.cmdGrabar.PerformClick()
            End Using
            Assert.Equal("042", Clientes.Principal.IpMaquina)
            Assert.Contains("value=""042""", File.ReadAllText(archivo))
        Finally
            File.Delete(archivo)
        End Try
    End Sub

    <Fact>
    Public Sub Madre_Maximizar_AlternaLosBotones()
        Using f As New Clientes.Madre
            f.Show()
            f.btnMaximizar1.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.btnMaximizar1, New Object() {EventArgs.Empty})
            Assert.True(f.btnMaximizar2.Visible)
            Assert.False(f.btnMaximizar1.Visible)
        End Using
    End Sub

End Class

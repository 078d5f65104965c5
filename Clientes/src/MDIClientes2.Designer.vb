Partial Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    'NOTE: The following procedure is required by the MDI Form Designer
    'It can be modified using the MDI Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIClientes2))
        Me.MenuLateral = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaísToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZonaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CiudadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SucursalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodeudoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréditoAutomáticoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsignarPermisosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonitoreoDeSucesosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PermisosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CotizaciónDeMonedasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlDeDocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumenDeIVAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DébitosPorTipoDeComprobanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentosPendientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentosPendientesNuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentosAVencerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentosVencidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AntigüedadDeSaldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProyecciónDeAntigüedadDeSaldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RangoDeAntigüedadDeSaldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsoDeNotasDeCréditosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagaréToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorFechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CobrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormaDeCobroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadísticoDeCobrosAClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadísticosDeRecibosPorClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorFechaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorCobradorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendiciónDeCobranzasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnticiposPendientesDeAplicaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnticiposAplicadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiferenciaDeCambioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlDeDocumentosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosRegistradosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiferidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorFechaDeIngresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorEstadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetalleDeChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisponiblesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtractoDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlDeMovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosPorClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParaClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ALaFechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DébitosYCréditosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LímitesDeCréditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlDeCréditosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanillaCobranzaYCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotificaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SistemaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MadreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SistemasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MigraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarDeEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeReciboMigradosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetroLink1 = New MetroFramework.Controls.MetroLink()
        Me.MetroLink2 = New MetroFramework.Controls.MetroLink()
        Me.MetroLabel1 = New MetroFramework.Controls.MetroLabel()
        Me.MetroLink4 = New MetroFramework.Controls.MetroLink()
        Me.NotifyPedido = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuLateral.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuLateral
        '
        Me.MenuLateral.BackColor = System.Drawing.Color.Transparent
        Me.MenuLateral.BackgroundImage = CType(resources.GetObject("MenuLateral.BackgroundImage"), System.Drawing.Image)
        Me.MenuLateral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuLateral.Dock = System.Windows.Forms.DockStyle.Left
        Me.MenuLateral.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.MenuLateral.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuLateral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem32, Me.ToolStripMenuItem1, Me.ArchivosMenuItem, Me.InformesMenuItem, Me.ConfiguracionMenuItem, Me.ToolStripMenuItem11, Me.AToolStripMenuItem1})
        Me.MenuLateral.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuLateral.Location = New System.Drawing.Point(0, 61)
        Me.MenuLateral.Name = "MenuLateral"
        Me.MenuLateral.Padding = New System.Windows.Forms.Padding(3, 2, 0, 0)
        Me.MenuLateral.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuLateral.Size = New System.Drawing.Size(218, 644)
        Me.MenuLateral.TabIndex = 301
        Me.MenuLateral.Text = "MenuStrip1"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Padding = New System.Windows.Forms.Padding(0, 15, 0, 15)
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(211, 51)
        Me.ToolStripMenuItem3.Text = "Archivos"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem4.Text = "Clientes"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem5.Text = "Codeudores"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28, Me.ToolStripMenuItem29, Me.ToolStripMenuItem30, Me.ToolStripMenuItem31})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem6.Text = "Tablas"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaísToolStripMenuItem, Me.DepartamentoToolStripMenuItem, Me.ZonaToolStripMenuItem, Me.CiudadToolStripMenuItem, Me.SucursalToolStripMenuItem})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem7.Text = "Geografía"
        '
        'PaísToolStripMenuItem
        '
        Me.PaísToolStripMenuItem.Name = "PaísToolStripMenuItem"
        Me.PaísToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.PaísToolStripMenuItem.Text = "País"
        '
        'DepartamentoToolStripMenuItem
        '
        Me.DepartamentoToolStripMenuItem.Name = "DepartamentoToolStripMenuItem"
        Me.DepartamentoToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DepartamentoToolStripMenuItem.Text = "Departamento"
        '
        'ZonaToolStripMenuItem
        '
        Me.ZonaToolStripMenuItem.Name = "ZonaToolStripMenuItem"
        Me.ZonaToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ZonaToolStripMenuItem.Text = "Zona"
        '
        'CiudadToolStripMenuItem
        '
        Me.CiudadToolStripMenuItem.Name = "CiudadToolStripMenuItem"
        Me.CiudadToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CiudadToolStripMenuItem.Text = "Ciudad "
        '
        'SucursalToolStripMenuItem
        '
        Me.SucursalToolStripMenuItem.Name = "SucursalToolStripMenuItem"
        Me.SucursalToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SucursalToolStripMenuItem.Text = "Sucursal"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem8.Text = "Cargo del Contacto"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem9.Text = "Contacto de Cliente"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem10.Text = "Datos Cta Bancaria - Clientes"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem17.Text = "Estado Civil"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem18.Text = "Tipos de Clientes"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem19.Text = "Cobrador "
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem20.Text = "Vendedor"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem21.Text = "Estado de Cheques"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem22.Text = "Bancos"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem23.Text = "Tipos de Comprobantes"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem24.Text = "Tipos de Forma de Cobro"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem25.Text = "Tipos de Tarjeta de Crédito"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem26.Text = "Moneda"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem27.Text = "Cotización de Monedas "
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem28.Text = "Chofer"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem29.Text = "Tipo Lista de Precio"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem30.Text = "Rutas"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem31.Text = "Tipos de Notificaciones"
        Me.ToolStripMenuItem31.Visible = False
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem33, Me.ToolStripMenuItem34, Me.ToolStripMenuItem35, Me.ToolStripMenuItem36, Me.ToolStripMenuItem37, Me.ToolStripMenuItem40})
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Padding = New System.Windows.Forms.Padding(0, 15, 0, 15)
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(211, 51)
        Me.ToolStripMenuItem32.Text = "Movimientos"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem33.Text = "Débitos"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem34.Text = "Aplicar Recibo Anticipos"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem35.Text = "Crédito Automático"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem36.Text = "Créditos"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem38, Me.ToolStripMenuItem39})
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem37.Text = "Cheques"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMenuItem38.Text = "Cambio de Estado"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMenuItem39.Text = "Ingreso"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem41, Me.ToolStripMenuItem42})
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem40.Text = "Pagarés"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem41.Text = "Generación"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem42.Text = "Impresión"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem1, Me.CodeudoresToolStripMenuItem, Me.CréditoAutomáticoToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(0, 15, 0, 15)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(211, 51)
        Me.ToolStripMenuItem1.Text = "Planilla"
        '
        'ClientesToolStripMenuItem1
        '
        Me.ClientesToolStripMenuItem1.Name = "ClientesToolStripMenuItem1"
        Me.ClientesToolStripMenuItem1.Size = New System.Drawing.Size(225, 22)
        Me.ClientesToolStripMenuItem1.Text = "Documentos Devueltos"
        '
        'CodeudoresToolStripMenuItem
        '
        Me.CodeudoresToolStripMenuItem.Name = "CodeudoresToolStripMenuItem"
        Me.CodeudoresToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CodeudoresToolStripMenuItem.Text = "Consulta de Documentos"
        '
        'CréditoAutomáticoToolStripMenuItem
        '
        Me.CréditoAutomáticoToolStripMenuItem.Name = "CréditoAutomáticoToolStripMenuItem"
        Me.CréditoAutomáticoToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CréditoAutomáticoToolStripMenuItem.Text = "Documentos No Devueltos"
        '
        'ArchivosMenuItem
        '
        Me.ArchivosMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AsignarPermisosToolStripMenuItem, Me.MonitoreoDeSucesosToolStripMenuItem})
        Me.ArchivosMenuItem.Name = "ArchivosMenuItem"
        Me.ArchivosMenuItem.Padding = New System.Windows.Forms.Padding(0, 15, 0, 15)
        Me.ArchivosMenuItem.Size = New System.Drawing.Size(211, 51)
        Me.ArchivosMenuItem.Text = "Procesos"
        '
        'AsignarPermisosToolStripMenuItem
        '
        Me.AsignarPermisosToolStripMenuItem.Name = "AsignarPermisosToolStripMenuItem"
        Me.AsignarPermisosToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.AsignarPermisosToolStripMenuItem.Text = "Rango de Comprobantes"
        '
        'MonitoreoDeSucesosToolStripMenuItem
        '
        Me.MonitoreoDeSucesosToolStripMenuItem.Name = "MonitoreoDeSucesosToolStripMenuItem"
        Me.MonitoreoDeSucesosToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MonitoreoDeSucesosToolStripMenuItem.Text = "Planilla de Cobranza y Caja"
        '
        'InformesMenuItem
        '
        Me.InformesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PermisosToolStripMenuItem, Me.FacturasToolStripMenuItem, Me.PagaréToolStripMenuItem, Me.CobrosToolStripMenuItem, Me.MovimientosRegistradosToolStripMenuItem, Me.ChequesToolStripMenuItem, Me.ExtractoDeCuentaToolStripMenuItem, Me.LímitesDeCréditoToolStripMenuItem, Me.PlanillaCobranzaYCajaToolStripMenuItem, Me.NotificaciónToolStripMenuItem})
        Me.InformesMenuItem.Name = "InformesMenuItem"
        Me.InformesMenuItem.Padding = New System.Windows.Forms.Padding(0, 15, 0, 15)
        Me.InformesMenuItem.Size = New System.Drawing.Size(211, 51)
        Me.InformesMenuItem.Text = "Informes"
        '
        'PermisosToolStripMenuItem
        '
        Me.PermisosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CotizaciónDeMonedasToolStripMenuItem, Me.ClientesToolStripMenuItem2})
        Me.PermisosToolStripMenuItem.Name = "PermisosToolStripMenuItem"
        Me.PermisosToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PermisosToolStripMenuItem.Text = "Listados"
        '
        'CotizaciónDeMonedasToolStripMenuItem
        '
        Me.CotizaciónDeMonedasToolStripMenuItem.Name = "CotizaciónDeMonedasToolStripMenuItem"
        Me.CotizaciónDeMonedasToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.CotizaciónDeMonedasToolStripMenuItem.Text = "Cotización de Monedas"
        '
        'ClientesToolStripMenuItem2
        '
        Me.ClientesToolStripMenuItem2.Name = "ClientesToolStripMenuItem2"
        Me.ClientesToolStripMenuItem2.Size = New System.Drawing.Size(206, 22)
        Me.ClientesToolStripMenuItem2.Text = "Clientes"
        '
        'FacturasToolStripMenuItem
        '
        Me.FacturasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ControlDeDocumentosToolStripMenuItem, Me.ResumenDeIVAToolStripMenuItem, Me.DébitosPorTipoDeComprobanteToolStripMenuItem, Me.DocumentosPendientesToolStripMenuItem, Me.DocumentosPendientesNuevoToolStripMenuItem, Me.DocumentosAVencerToolStripMenuItem, Me.DocumentosVencidosToolStripMenuItem, Me.AntigüedadDeSaldosToolStripMenuItem, Me.ProyecciónDeAntigüedadDeSaldoToolStripMenuItem, Me.RangoDeAntigüedadDeSaldoToolStripMenuItem, Me.UsoDeNotasDeCréditosToolStripMenuItem})
        Me.FacturasToolStripMenuItem.Name = "FacturasToolStripMenuItem"
        Me.FacturasToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.FacturasToolStripMenuItem.Text = "Facturas"
        '
        'ControlDeDocumentosToolStripMenuItem
        '
        Me.ControlDeDocumentosToolStripMenuItem.Name = "ControlDeDocumentosToolStripMenuItem"
        Me.ControlDeDocumentosToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.ControlDeDocumentosToolStripMenuItem.Text = "Control de Documentos"
        '
        'ResumenDeIVAToolStripMenuItem
        '
        Me.ResumenDeIVAToolStripMenuItem.Name = "ResumenDeIVAToolStripMenuItem"
        Me.ResumenDeIVAToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.ResumenDeIVAToolStripMenuItem.Text = "Resumen de IVA"
        '
        'DébitosPorTipoDeComprobanteToolStripMenuItem
        '
        Me.DébitosPorTipoDeComprobanteToolStripMenuItem.Name = "DébitosPorTipoDeComprobanteToolStripMenuItem"
        Me.DébitosPorTipoDeComprobanteToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.DébitosPorTipoDeComprobanteToolStripMenuItem.Text = "Débitos por Tipo de Comprobante"
        '
        'DocumentosPendientesToolStripMenuItem
        '
        Me.DocumentosPendientesToolStripMenuItem.Name = "DocumentosPendientesToolStripMenuItem"
        Me.DocumentosPendientesToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.DocumentosPendientesToolStripMenuItem.Text = "Documentos  Pendientes"
        '
        'DocumentosPendientesNuevoToolStripMenuItem
        '
        Me.DocumentosPendientesNuevoToolStripMenuItem.Name = "DocumentosPendientesNuevoToolStripMenuItem"
        Me.DocumentosPendientesNuevoToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.DocumentosPendientesNuevoToolStripMenuItem.Text = "Documentos Pendientes - Nuevo"
        '
        'DocumentosAVencerToolStripMenuItem
        '
        Me.DocumentosAVencerToolStripMenuItem.Name = "DocumentosAVencerToolStripMenuItem"
        Me.DocumentosAVencerToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.DocumentosAVencerToolStripMenuItem.Text = "Documentos a Vencer"
        '
        'DocumentosVencidosToolStripMenuItem
        '
        Me.DocumentosVencidosToolStripMenuItem.Name = "DocumentosVencidosToolStripMenuItem"
        Me.DocumentosVencidosToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.DocumentosVencidosToolStripMenuItem.Text = "Documentos Vencidos"
        '
        'AntigüedadDeSaldosToolStripMenuItem
        '
        Me.AntigüedadDeSaldosToolStripMenuItem.Name = "AntigüedadDeSaldosToolStripMenuItem"
        Me.AntigüedadDeSaldosToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.AntigüedadDeSaldosToolStripMenuItem.Text = "Antigüedad de Saldos"
        '
        'ProyecciónDeAntigüedadDeSaldoToolStripMenuItem
        '
        Me.ProyecciónDeAntigüedadDeSaldoToolStripMenuItem.Name = "ProyecciónDeAntigüedadDeSaldoToolStripMenuItem"
        Me.ProyecciónDeAntigüedadDeSaldoToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.ProyecciónDeAntigüedadDeSaldoToolStripMenuItem.Text = "Proyección de Antigüedad de Saldo"
        '
        'RangoDeAntigüedadDeSaldoToolStripMenuItem
        '
        Me.RangoDeAntigüedadDeSaldoToolStripMenuItem.Name = "RangoDeAntigüedadDeSaldoToolStripMenuItem"
        Me.RangoDeAntigüedadDeSaldoToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.RangoDeAntigüedadDeSaldoToolStripMenuItem.Text = "Rango de Antigüedad de Saldo"
        '
        'UsoDeNotasDeCréditosToolStripMenuItem
        '
        Me.UsoDeNotasDeCréditosToolStripMenuItem.Name = "UsoDeNotasDeCréditosToolStripMenuItem"
        Me.UsoDeNotasDeCréditosToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.UsoDeNotasDeCréditosToolStripMenuItem.Text = "Uso de Notas de Créditos"
        Me.UsoDeNotasDeCréditosToolStripMenuItem.Visible = False
        '
        'PagaréToolStripMenuItem
        '
        Me.PagaréToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorFechaToolStripMenuItem})
        Me.PagaréToolStripMenuItem.Name = "PagaréToolStripMenuItem"
        Me.PagaréToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PagaréToolStripMenuItem.Text = "Pagaré "
        '
        'PorFechaToolStripMenuItem
        '
        Me.PorFechaToolStripMenuItem.Name = "PorFechaToolStripMenuItem"
        Me.PorFechaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PorFechaToolStripMenuItem.Text = "Por Fecha"
        '
        'CobrosToolStripMenuItem
        '
        Me.CobrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormaDeCobroToolStripMenuItem, Me.RetencionesToolStripMenuItem, Me.EstadísticoDeCobrosAClientesToolStripMenuItem, Me.EstadísticosDeRecibosPorClientesToolStripMenuItem, Me.PorFechaToolStripMenuItem1, Me.PorCobradorToolStripMenuItem, Me.RendiciónDeCobranzasToolStripMenuItem, Me.AnticiposPendientesDeAplicaciónToolStripMenuItem, Me.AnticiposAplicadosToolStripMenuItem, Me.DiferenciaDeCambioToolStripMenuItem, Me.ControlDeDocumentosToolStripMenuItem1})
        Me.CobrosToolStripMenuItem.Name = "CobrosToolStripMenuItem"
        Me.CobrosToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.CobrosToolStripMenuItem.Text = "Cobros"
        '
        'FormaDeCobroToolStripMenuItem
        '
        Me.FormaDeCobroToolStripMenuItem.Name = "FormaDeCobroToolStripMenuItem"
        Me.FormaDeCobroToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.FormaDeCobroToolStripMenuItem.Text = "Forma de Cobro"
        '
        'RetencionesToolStripMenuItem
        '
        Me.RetencionesToolStripMenuItem.Name = "RetencionesToolStripMenuItem"
        Me.RetencionesToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.RetencionesToolStripMenuItem.Text = "Retenciones"
        '
        'EstadísticoDeCobrosAClientesToolStripMenuItem
        '
        Me.EstadísticoDeCobrosAClientesToolStripMenuItem.Name = "EstadísticoDeCobrosAClientesToolStripMenuItem"
        Me.EstadísticoDeCobrosAClientesToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.EstadísticoDeCobrosAClientesToolStripMenuItem.Text = "Estadístico de Cobros a Clientes"
        '
        'EstadísticosDeRecibosPorClientesToolStripMenuItem
        '
        Me.EstadísticosDeRecibosPorClientesToolStripMenuItem.Name = "EstadísticosDeRecibosPorClientesToolStripMenuItem"
        Me.EstadísticosDeRecibosPorClientesToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.EstadísticosDeRecibosPorClientesToolStripMenuItem.Text = "Estadísticos de Recibos por Clientes"
        '
        'PorFechaToolStripMenuItem1
        '
        Me.PorFechaToolStripMenuItem1.Name = "PorFechaToolStripMenuItem1"
        Me.PorFechaToolStripMenuItem1.Size = New System.Drawing.Size(273, 22)
        Me.PorFechaToolStripMenuItem1.Text = "Por Fecha"
        '
        'PorCobradorToolStripMenuItem
        '
        Me.PorCobradorToolStripMenuItem.Name = "PorCobradorToolStripMenuItem"
        Me.PorCobradorToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.PorCobradorToolStripMenuItem.Text = "Por Cobrador"
        '
        'RendiciónDeCobranzasToolStripMenuItem
        '
        Me.RendiciónDeCobranzasToolStripMenuItem.Name = "RendiciónDeCobranzasToolStripMenuItem"
        Me.RendiciónDeCobranzasToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.RendiciónDeCobranzasToolStripMenuItem.Text = "Rendición de Cobranzas"
        '
        'AnticiposPendientesDeAplicaciónToolStripMenuItem
        '
        Me.AnticiposPendientesDeAplicaciónToolStripMenuItem.Name = "AnticiposPendientesDeAplicaciónToolStripMenuItem"
        Me.AnticiposPendientesDeAplicaciónToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.AnticiposPendientesDeAplicaciónToolStripMenuItem.Text = "Anticipos pendientes de Aplicación"
        '
        'AnticiposAplicadosToolStripMenuItem
        '
        Me.AnticiposAplicadosToolStripMenuItem.Name = "AnticiposAplicadosToolStripMenuItem"
        Me.AnticiposAplicadosToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.AnticiposAplicadosToolStripMenuItem.Text = "Anticipos aplicados"
        '
        'DiferenciaDeCambioToolStripMenuItem
        '
        Me.DiferenciaDeCambioToolStripMenuItem.Name = "DiferenciaDeCambioToolStripMenuItem"
        Me.DiferenciaDeCambioToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.DiferenciaDeCambioToolStripMenuItem.Text = "Diferencia de Cambio"
        '
        'ControlDeDocumentosToolStripMenuItem1
        '
        Me.ControlDeDocumentosToolStripMenuItem1.Name = "ControlDeDocumentosToolStripMenuItem1"
        Me.ControlDeDocumentosToolStripMenuItem1.Size = New System.Drawing.Size(273, 22)
        Me.ControlDeDocumentosToolStripMenuItem1.Text = "Control de Documentos"
        '
        'MovimientosRegistradosToolStripMenuItem
        '
        Me.MovimientosRegistradosToolStripMenuItem.Name = "MovimientosRegistradosToolStripMenuItem"
        Me.MovimientosRegistradosToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.MovimientosRegistradosToolStripMenuItem.Text = "Movimientos Registrados"
        '
        'ChequesToolStripMenuItem
        '
        Me.ChequesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiferidosToolStripMenuItem, Me.PorFechaDeIngresToolStripMenuItem, Me.PorEstadoToolStripMenuItem, Me.DetalleDeChequesToolStripMenuItem, Me.DisponiblesToolStripMenuItem})
        Me.ChequesToolStripMenuItem.Name = "ChequesToolStripMenuItem"
        Me.ChequesToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ChequesToolStripMenuItem.Text = "Cheques"
        '
        'DiferidosToolStripMenuItem
        '
        Me.DiferidosToolStripMenuItem.Name = "DiferidosToolStripMenuItem"
        Me.DiferidosToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DiferidosToolStripMenuItem.Text = "Diferidos"
        '
        'PorFechaDeIngresToolStripMenuItem
        '
        Me.PorFechaDeIngresToolStripMenuItem.Name = "PorFechaDeIngresToolStripMenuItem"
        Me.PorFechaDeIngresToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.PorFechaDeIngresToolStripMenuItem.Text = "Por Fecha de Ingreso"
        '
        'PorEstadoToolStripMenuItem
        '
        Me.PorEstadoToolStripMenuItem.Name = "PorEstadoToolStripMenuItem"
        Me.PorEstadoToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.PorEstadoToolStripMenuItem.Text = "Por Estado"
        '
        'DetalleDeChequesToolStripMenuItem
        '
        Me.DetalleDeChequesToolStripMenuItem.Name = "DetalleDeChequesToolStripMenuItem"
        Me.DetalleDeChequesToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DetalleDeChequesToolStripMenuItem.Text = "Detalle de Cheques"
        '
        'DisponiblesToolStripMenuItem
        '
        Me.DisponiblesToolStripMenuItem.Name = "DisponiblesToolStripMenuItem"
        Me.DisponiblesToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DisponiblesToolStripMenuItem.Text = "Disponibles"
        '
        'ExtractoDeCuentaToolStripMenuItem
        '
        Me.ExtractoDeCuentaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ControlDeMovimientosToolStripMenuItem, Me.MovimientosPorClienteToolStripMenuItem, Me.PorClienteToolStripMenuItem, Me.ParaClienteToolStripMenuItem, Me.ALaFechaToolStripMenuItem, Me.ResumenToolStripMenuItem, Me.DébitosYCréditosToolStripMenuItem})
        Me.ExtractoDeCuentaToolStripMenuItem.Name = "ExtractoDeCuentaToolStripMenuItem"
        Me.ExtractoDeCuentaToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ExtractoDeCuentaToolStripMenuItem.Text = "Extracto de Cuenta"
        '
        'ControlDeMovimientosToolStripMenuItem
        '
        Me.ControlDeMovimientosToolStripMenuItem.Name = "ControlDeMovimientosToolStripMenuItem"
        Me.ControlDeMovimientosToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ControlDeMovimientosToolStripMenuItem.Text = "Control de Movimientos"
        '
        'MovimientosPorClienteToolStripMenuItem
        '
        Me.MovimientosPorClienteToolStripMenuItem.Name = "MovimientosPorClienteToolStripMenuItem"
        Me.MovimientosPorClienteToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.MovimientosPorClienteToolStripMenuItem.Text = "Movimientos Por Cliente"
        '
        'PorClienteToolStripMenuItem
        '
        Me.PorClienteToolStripMenuItem.Name = "PorClienteToolStripMenuItem"
        Me.PorClienteToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.PorClienteToolStripMenuItem.Text = "Por Cliente"
        '
        'ParaClienteToolStripMenuItem
        '
        Me.ParaClienteToolStripMenuItem.Name = "ParaClienteToolStripMenuItem"
        Me.ParaClienteToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ParaClienteToolStripMenuItem.Text = "Para Cliente"
        '
        'ALaFechaToolStripMenuItem
        '
        Me.ALaFechaToolStripMenuItem.Name = "ALaFechaToolStripMenuItem"
        Me.ALaFechaToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ALaFechaToolStripMenuItem.Text = "A la Fecha"
        '
        'ResumenToolStripMenuItem
        '
        Me.ResumenToolStripMenuItem.Name = "ResumenToolStripMenuItem"
        Me.ResumenToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ResumenToolStripMenuItem.Text = "Resumen"
        '
        'DébitosYCréditosToolStripMenuItem
        '
        Me.DébitosYCréditosToolStripMenuItem.Name = "DébitosYCréditosToolStripMenuItem"
        Me.DébitosYCréditosToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DébitosYCréditosToolStripMenuItem.Text = "Débitos y Créditos"
        '
        'LímitesDeCréditoToolStripMenuItem
        '
        Me.LímitesDeCréditoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ControlDeCréditosToolStripMenuItem})
        Me.LímitesDeCréditoToolStripMenuItem.Name = "LímitesDeCréditoToolStripMenuItem"
        Me.LímitesDeCréditoToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.LímitesDeCréditoToolStripMenuItem.Text = "Límites de Crédito "
        '
        'ControlDeCréditosToolStripMenuItem
        '
        Me.ControlDeCréditosToolStripMenuItem.Name = "ControlDeCréditosToolStripMenuItem"
        Me.ControlDeCréditosToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ControlDeCréditosToolStripMenuItem.Text = "Control de Créditos"
        '
        'PlanillaCobranzaYCajaToolStripMenuItem
        '
        Me.PlanillaCobranzaYCajaToolStripMenuItem.Name = "PlanillaCobranzaYCajaToolStripMenuItem"
        Me.PlanillaCobranzaYCajaToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PlanillaCobranzaYCajaToolStripMenuItem.Text = "Planilla Cobranza y Caja"
        '
        'NotificaciónToolStripMenuItem
        '
        Me.NotificaciónToolStripMenuItem.Name = "NotificaciónToolStripMenuItem"
        Me.NotificaciónToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.NotificaciónToolStripMenuItem.Text = "Notificación"
        Me.NotificaciónToolStripMenuItem.Visible = False
        '
        'ConfiguracionMenuItem
        '
        Me.ConfiguracionMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguraciónToolStripMenuItem, Me.MadreToolStripMenuItem, Me.SistemasToolStripMenuItem, Me.MigraciónToolStripMenuItem, Me.CambiarDeEmpresaToolStripMenuItem, Me.InformeReciboMigradosToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ConfiguracionMenuItem.Name = "ConfiguracionMenuItem"
        Me.ConfiguracionMenuItem.Padding = New System.Windows.Forms.Padding(0, 15, 0, 15)
        Me.ConfiguracionMenuItem.Size = New System.Drawing.Size(211, 51)
        Me.ConfiguracionMenuItem.Text = "Clientes"
        '
        'ConfiguraciónToolStripMenuItem
        '
        Me.ConfiguraciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SistemaToolStripMenuItem1})
        Me.ConfiguraciónToolStripMenuItem.Name = "ConfiguraciónToolStripMenuItem"
        Me.ConfiguraciónToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ConfiguraciónToolStripMenuItem.Text = "Configuración"
        '
        'SistemaToolStripMenuItem1
        '
        Me.SistemaToolStripMenuItem1.Name = "SistemaToolStripMenuItem1"
        Me.SistemaToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.SistemaToolStripMenuItem1.Text = "Sistema"
        '
        'MadreToolStripMenuItem
        '
        Me.MadreToolStripMenuItem.Name = "MadreToolStripMenuItem"
        Me.MadreToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.MadreToolStripMenuItem.Text = "Madre"
        Me.MadreToolStripMenuItem.Visible = False
        '
        'SistemasToolStripMenuItem
        '
        Me.SistemasToolStripMenuItem.Name = "SistemasToolStripMenuItem"
        Me.SistemasToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.SistemasToolStripMenuItem.Text = "Módulos"
        '
        'MigraciónToolStripMenuItem
        '
        Me.MigraciónToolStripMenuItem.Name = "MigraciónToolStripMenuItem"
        Me.MigraciónToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.MigraciónToolStripMenuItem.Text = "Empresa"
        '
        'CambiarDeEmpresaToolStripMenuItem
        '
        Me.CambiarDeEmpresaToolStripMenuItem.Name = "CambiarDeEmpresaToolStripMenuItem"
        Me.CambiarDeEmpresaToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.CambiarDeEmpresaToolStripMenuItem.Text = "Cambiar de Empresa"
        '
        'InformeReciboMigradosToolStripMenuItem
        '
        Me.InformeReciboMigradosToolStripMenuItem.Name = "InformeReciboMigradosToolStripMenuItem"
        Me.InformeReciboMigradosToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.InformeReciboMigradosToolStripMenuItem.Text = "Informe Recibo Migrados"
        Me.InformeReciboMigradosToolStripMenuItem.Visible = False
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Padding = New System.Windows.Forms.Padding(0, 15, 0, 15)
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(211, 51)
        Me.ToolStripMenuItem11.Text = "Cerrar Todas Las Pestañas"
        Me.ToolStripMenuItem11.Visible = False
        '
        'AToolStripMenuItem1
        '
        Me.AToolStripMenuItem1.AutoSize = False
        Me.AToolStripMenuItem1.Name = "AToolStripMenuItem1"
        Me.AToolStripMenuItem1.Size = New System.Drawing.Size(215, 100)
        '
        'MetroLink1
        '
        Me.MetroLink1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroLink1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLink1.BackgroundImage = CType(resources.GetObject("MetroLink1.BackgroundImage"), System.Drawing.Image)
        Me.MetroLink1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MetroLink1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MetroLink1.Location = New System.Drawing.Point(930, 12)
        Me.MetroLink1.Name = "MetroLink1"
        Me.MetroLink1.Size = New System.Drawing.Size(142, 44)
        Me.MetroLink1.TabIndex = 305
        Me.MetroLink1.Text = "PC 001"
        Me.MetroLink1.UseSelectable = True
        '
        'MetroLink2
        '
        Me.MetroLink2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroLink2.BackColor = System.Drawing.Color.Transparent
        Me.MetroLink2.BackgroundImage = CType(resources.GetObject("MetroLink2.BackgroundImage"), System.Drawing.Image)
        Me.MetroLink2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MetroLink2.ForeColor = System.Drawing.Color.AliceBlue
        Me.MetroLink2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MetroLink2.Location = New System.Drawing.Point(654, 12)
        Me.MetroLink2.Name = "MetroLink2"
        Me.MetroLink2.Size = New System.Drawing.Size(279, 43)
        Me.MetroLink2.TabIndex = 306
        Me.MetroLink2.Text = "Sucursal"
        Me.MetroLink2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MetroLink2.UseSelectable = True
        '
        'MetroLabel1
        '
        Me.MetroLabel1.AutoSize = True
        Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.MetroLabel1.Location = New System.Drawing.Point(334, 25)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(257, 19)
        Me.MetroLabel1.TabIndex = 304
        Me.MetroLabel1.Text = "Elrivo - Stock - Version : 31.12.2018.1545"
        '
        'MetroLink4
        '
        Me.MetroLink4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroLink4.AutoSize = True
        Me.MetroLink4.BackColor = System.Drawing.Color.Transparent
        Me.MetroLink4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MetroLink4.FontSize = MetroFramework.MetroLinkSize.Tall
        Me.MetroLink4.FontWeight = MetroFramework.MetroLinkWeight.Regular
        Me.MetroLink4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.MetroLink4.Location = New System.Drawing.Point(0, 13)
        Me.MetroLink4.Name = "MetroLink4"
        Me.MetroLink4.Size = New System.Drawing.Size(183, 45)
        Me.MetroLink4.TabIndex = 307
        Me.MetroLink4.Text = "Empresa"
        Me.MetroLink4.UseCustomBackColor = True
        Me.MetroLink4.UseCustomForeColor = True
        Me.MetroLink4.UseSelectable = True
        Me.MetroLink4.Visible = False
        '
        'NotifyPedido
        '
        Me.NotifyPedido.Icon = CType(resources.GetObject("NotifyPedido.Icon"), System.Drawing.Icon)
        Me.NotifyPedido.Text = "Elrivo"
        Me.NotifyPedido.Visible = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(218, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 309
        Me.PictureBox1.TabStop = False
        '
        'MDIClientes2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BackImagePadding = New System.Windows.Forms.Padding(200, 0, 0, 0)
        Me.BackMaxSize = 1100
        Me.ClientSize = New System.Drawing.Size(1244, 705)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MetroLink4)
        Me.Controls.Add(Me.MetroLink1)
        Me.Controls.Add(Me.MetroLink2)
        Me.Controls.Add(Me.MetroLabel1)
        Me.Controls.Add(Me.MenuLateral)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MDIClientes2"
        Me.Padding = New System.Windows.Forms.Padding(0, 61, 0, 0)
        Me.TransparencyKey = System.Drawing.Color.Empty
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuLateral.ResumeLayout(False)
        Me.MenuLateral.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

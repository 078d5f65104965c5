Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports Funcion.Fecha
Imports vb = Microsoft.VisualBasic
Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MdiClientes))
        Me.TimerOptimizar = New System.Windows.Forms.Timer(Me.components)
        Me.menuMDICliente = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menuconfiguarcion = New System.Windows.Forms.MenuItem
        Me.MenuItem69 = New System.Windows.Forms.MenuItem
        Me.MenuItem81 = New System.Windows.Forms.MenuItem
        Me.MenuItem82 = New System.Windows.Forms.MenuItem
        Me.MenuItem83 = New System.Windows.Forms.MenuItem
        Me.MenuItem84 = New System.Windows.Forms.MenuItem
        Me.MenuItem129 = New System.Windows.Forms.MenuItem
        Me.MenuItem85 = New System.Windows.Forms.MenuItem
        Me.MenuItem57 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem75 = New System.Windows.Forms.MenuItem
        Me.MenuSalir = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem87 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem91 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem92 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem93 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem86 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.MenuItem117 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem67 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem58 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem126 = New System.Windows.Forms.MenuItem
        Me.MenuItem68 = New System.Windows.Forms.MenuItem
        Me.MenuItem123 = New System.Windows.Forms.MenuItem
        Me.MenuItem124 = New System.Windows.Forms.MenuItem
        Me.MenuItem125 = New System.Windows.Forms.MenuItem
        Me.MenuItem130 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem65 = New System.Windows.Forms.MenuItem
        Me.MenuItem66 = New System.Windows.Forms.MenuItem
        Me.MenuItem95 = New System.Windows.Forms.MenuItem
        Me.MenuItem97 = New System.Windows.Forms.MenuItem
        Me.MenuItem98 = New System.Windows.Forms.MenuItem
        Me.MenuItem99 = New System.Windows.Forms.MenuItem
        Me.MenuItem100 = New System.Windows.Forms.MenuItem
        Me.MenuItem101 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuPc = New System.Windows.Forms.MenuItem
        Me.MenuItem74 = New System.Windows.Forms.MenuItem
        Me.MenuItem76 = New System.Windows.Forms.MenuItem
        Me.MenuItem102 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem111 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem112 = New System.Windows.Forms.MenuItem
        Me.MenuItem115 = New System.Windows.Forms.MenuItem
        Me.MenuItem116 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem63 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.MenuItem122 = New System.Windows.Forms.MenuItem
        Me.MenuItem127 = New System.Windows.Forms.MenuItem
        Me.MenuItem128 = New System.Windows.Forms.MenuItem
        Me.MenuItem131 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MenuItem104 = New System.Windows.Forms.MenuItem
        Me.MenuItem106 = New System.Windows.Forms.MenuItem
        Me.MenuItem109 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem64 = New System.Windows.Forms.MenuItem
        Me.MenuItem105 = New System.Windows.Forms.MenuItem
        Me.MenuItem107 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem108 = New System.Windows.Forms.MenuItem
        Me.MenuItem113 = New System.Windows.Forms.MenuItem
        Me.MenuItem114 = New System.Windows.Forms.MenuItem
        Me.MenuItem121 = New System.Windows.Forms.MenuItem
        Me.MenuItem132 = New System.Windows.Forms.MenuItem
        Me.MenuItem120 = New System.Windows.Forms.MenuItem
        Me.MenuItem119 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.MenuItem110 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem62 = New System.Windows.Forms.MenuItem
        Me.MenuItem73 = New System.Windows.Forms.MenuItem
        Me.MenuItem103 = New System.Windows.Forms.MenuItem
        Me.MenuItem90 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem71 = New System.Windows.Forms.MenuItem
        Me.MenuItem61 = New System.Windows.Forms.MenuItem
        Me.MenuItem60 = New System.Windows.Forms.MenuItem
        Me.MenuItem72 = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.MenuInformeCiudad = New System.Windows.Forms.MenuItem
        Me.MenuInformeDepartamento = New System.Windows.Forms.MenuItem
        Me.MenuInformePais = New System.Windows.Forms.MenuItem
        Me.MenuInformeZona = New System.Windows.Forms.MenuItem
        Me.MenuItem89 = New System.Windows.Forms.MenuItem
        Me.MenuItem70 = New System.Windows.Forms.MenuItem
        Me.MenuItem79 = New System.Windows.Forms.MenuItem
        Me.MenuItem80 = New System.Windows.Forms.MenuItem
        Me.MenuItem118 = New System.Windows.Forms.MenuItem
        Me.MenuItem88 = New System.Windows.Forms.MenuItem
        Me.MenuCerrar = New System.Windows.Forms.MenuItem
        Me.MenuItem94 = New System.Windows.Forms.MenuItem
        Me.MenuCascada = New System.Windows.Forms.MenuItem
        Me.MenuItem96 = New System.Windows.Forms.MenuItem
        Me.MenuHorizontal = New System.Windows.Forms.MenuItem
        Me.MenuVertical = New System.Windows.Forms.MenuItem
        Me.MenuItem77 = New System.Windows.Forms.MenuItem
        Me.MenuItem78 = New System.Windows.Forms.MenuItem
        Me.VsNetMenuProvider1 = New vbWindowsUI.VSNetMenuProvider(Me.components)
        Me.Hora = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TimerOptimizar
        '
        Me.TimerOptimizar.Interval = 2500
        '
        'menuMDICliente
        '
        Me.menuMDICliente.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3, Me.MenuItem6, Me.MenuItem95, Me.MenuItem2, Me.MenuItem9, Me.MenuItem88, Me.MenuItem77})
        '
        'MenuItem1
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem1, -1)
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuconfiguarcion, Me.MenuItem69, Me.MenuItem81, Me.MenuItem85, Me.MenuItem57, Me.MenuItem13, Me.MenuItem75, Me.MenuSalir})
        Me.MenuItem1.OwnerDraw = True
        Me.MenuItem1.Text = "&Clientes"
        '
        'Menuconfiguarcion
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.Menuconfiguarcion, -1)
        Me.Menuconfiguarcion.Index = 0
        Me.Menuconfiguarcion.OwnerDraw = True
        Me.Menuconfiguarcion.Text = "Configuración del Sistema"
        '
        'MenuItem69
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem69, -1)
        Me.MenuItem69.Index = 1
        Me.MenuItem69.OwnerDraw = True
        Me.MenuItem69.Text = "Madre"
        '
        'MenuItem81
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem81, -1)
        Me.MenuItem81.Index = 2
        Me.MenuItem81.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem82, Me.MenuItem83, Me.MenuItem84, Me.MenuItem129})
        Me.MenuItem81.OwnerDraw = True
        Me.MenuItem81.Text = "Seguridad"
        '
        'MenuItem82
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem82, -1)
        Me.MenuItem82.Index = 0
        Me.MenuItem82.OwnerDraw = True
        Me.MenuItem82.Text = "Usuarios"
        '
        'MenuItem83
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem83, -1)
        Me.MenuItem83.Index = 1
        Me.MenuItem83.OwnerDraw = True
        Me.MenuItem83.Text = "Módulos"
        '
        'MenuItem84
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem84, -1)
        Me.MenuItem84.Index = 2
        Me.MenuItem84.OwnerDraw = True
        Me.MenuItem84.Text = "Sistemas"
        '
        'MenuItem129
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem129, -1)
        Me.MenuItem129.Index = 3
        Me.MenuItem129.OwnerDraw = True
        Me.MenuItem129.Text = "Cambiar PC"
        '
        'MenuItem85
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem85, -1)
        Me.MenuItem85.Index = 3
        Me.MenuItem85.OwnerDraw = True
        Me.MenuItem85.Text = "-"
        '
        'MenuItem57
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem57, -1)
        Me.MenuItem57.Index = 4
        Me.MenuItem57.OwnerDraw = True
        Me.MenuItem57.Text = "Empresa"
        '
        'MenuItem13
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem13, -1)
        Me.MenuItem13.Index = 5
        Me.MenuItem13.OwnerDraw = True
        Me.MenuItem13.Text = "Cambiar de Empresa"
        '
        'MenuItem75
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem75, -1)
        Me.MenuItem75.Index = 6
        Me.MenuItem75.OwnerDraw = True
        Me.MenuItem75.Text = "-"
        '
        'MenuSalir
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuSalir, -1)
        Me.MenuSalir.Index = 7
        Me.MenuSalir.OwnerDraw = True
        Me.MenuSalir.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuSalir.Text = "Salir"
        '
        'MenuItem3
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem3, -1)
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem27, Me.MenuItem87, Me.MenuItem4})
        Me.MenuItem3.OwnerDraw = True
        Me.MenuItem3.Text = "&Archivos"
        '
        'MenuItem5
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem5, -1)
        Me.MenuItem5.Index = 0
        Me.MenuItem5.OwnerDraw = True
        Me.MenuItem5.Text = "Clientes"
        '
        'MenuItem27
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem27, -1)
        Me.MenuItem27.Index = 1
        Me.MenuItem27.OwnerDraw = True
        Me.MenuItem27.Text = "Codeudores"
        '
        'MenuItem87
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem87, -1)
        Me.MenuItem87.Index = 2
        Me.MenuItem87.OwnerDraw = True
        Me.MenuItem87.Text = "-"
        '
        'MenuItem4
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem4, -1)
        Me.MenuItem4.Index = 3
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem40, Me.MenuItem22, Me.MenuItem91, Me.MenuItem34, Me.MenuItem21, Me.MenuItem20, Me.MenuItem92, Me.MenuItem23, Me.MenuItem41, Me.MenuItem93, Me.MenuItem15, Me.MenuItem25, Me.MenuItem86, Me.MenuItem14, Me.MenuItem24, Me.MenuItem42, Me.MenuItem45, Me.MenuItem117})
        Me.MenuItem4.OwnerDraw = True
        Me.MenuItem4.Text = "Tablas "
        '
        'MenuItem40
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem40, -1)
        Me.MenuItem40.Index = 0
        Me.MenuItem40.OwnerDraw = True
        Me.MenuItem40.Text = "Bancos"
        '
        'MenuItem22
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem22, -1)
        Me.MenuItem22.Index = 1
        Me.MenuItem22.OwnerDraw = True
        Me.MenuItem22.Text = "Cargo del Contacto"
        '
        'MenuItem91
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem91, -1)
        Me.MenuItem91.Index = 2
        Me.MenuItem91.OwnerDraw = True
        Me.MenuItem91.Text = "-"
        '
        'MenuItem34
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem34, -1)
        Me.MenuItem34.Index = 3
        Me.MenuItem34.OwnerDraw = True
        Me.MenuItem34.Text = "Contacto de Cliente"
        '
        'MenuItem21
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem21, -1)
        Me.MenuItem21.Index = 4
        Me.MenuItem21.OwnerDraw = True
        Me.MenuItem21.Text = "Cobrador"
        '
        'MenuItem20
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem20, -1)
        Me.MenuItem20.Index = 5
        Me.MenuItem20.OwnerDraw = True
        Me.MenuItem20.Text = "Vendedor"
        '
        'MenuItem92
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem92, -1)
        Me.MenuItem92.Index = 6
        Me.MenuItem92.OwnerDraw = True
        Me.MenuItem92.Text = "-"
        '
        'MenuItem23
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem23, -1)
        Me.MenuItem23.Index = 7
        Me.MenuItem23.OwnerDraw = True
        Me.MenuItem23.Text = "Estado Civil"
        '
        'MenuItem41
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem41, -1)
        Me.MenuItem41.Index = 8
        Me.MenuItem41.OwnerDraw = True
        Me.MenuItem41.Text = "Estado de Cheques"
        '
        'MenuItem93
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem93, -1)
        Me.MenuItem93.Index = 9
        Me.MenuItem93.OwnerDraw = True
        Me.MenuItem93.Text = "-"
        '
        'MenuItem15
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem15, -1)
        Me.MenuItem15.Index = 10
        Me.MenuItem15.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19})
        Me.MenuItem15.OwnerDraw = True
        Me.MenuItem15.Text = "Geografía"
        '
        'MenuItem16
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem16, -1)
        Me.MenuItem16.Index = 0
        Me.MenuItem16.OwnerDraw = True
        Me.MenuItem16.Text = "País"
        '
        'MenuItem17
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem17, -1)
        Me.MenuItem17.Index = 1
        Me.MenuItem17.OwnerDraw = True
        Me.MenuItem17.Text = "Departamento"
        '
        'MenuItem18
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem18, -1)
        Me.MenuItem18.Index = 2
        Me.MenuItem18.OwnerDraw = True
        Me.MenuItem18.Text = "Ciudad"
        '
        'MenuItem19
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem19, -1)
        Me.MenuItem19.Index = 3
        Me.MenuItem19.OwnerDraw = True
        Me.MenuItem19.Text = "Zona"
        '
        'MenuItem25
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem25, -1)
        Me.MenuItem25.Index = 11
        Me.MenuItem25.OwnerDraw = True
        Me.MenuItem25.Text = "Sucursal"
        '
        'MenuItem86
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem86, -1)
        Me.MenuItem86.Index = 12
        Me.MenuItem86.OwnerDraw = True
        Me.MenuItem86.Text = "-"
        '
        'MenuItem14
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem14, -1)
        Me.MenuItem14.Index = 13
        Me.MenuItem14.OwnerDraw = True
        Me.MenuItem14.Text = "Tipos de Clientes"
        '
        'MenuItem24
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem24, -1)
        Me.MenuItem24.Index = 14
        Me.MenuItem24.OwnerDraw = True
        Me.MenuItem24.Text = "Tipos de Forma de Cobro"
        '
        'MenuItem42
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem42, -1)
        Me.MenuItem42.Index = 15
        Me.MenuItem42.OwnerDraw = True
        Me.MenuItem42.Text = "Tipos de Comprobantes"
        '
        'MenuItem45
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem45, -1)
        Me.MenuItem45.Index = 16
        Me.MenuItem45.OwnerDraw = True
        Me.MenuItem45.Text = "Tipos de Tarjeta de Credito"
        '
        'MenuItem117
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem117, -1)
        Me.MenuItem117.Index = 17
        Me.MenuItem117.OwnerDraw = True
        Me.MenuItem117.Text = "Tipos de Notificaciones"
        '
        'MenuItem6
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem6, -1)
        Me.MenuItem6.Index = 2
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem67, Me.MenuItem47, Me.MenuItem8, Me.MenuItem7, Me.MenuItem58, Me.MenuItem32, Me.MenuItem26})
        Me.MenuItem6.OwnerDraw = True
        Me.MenuItem6.Text = "&Movimientos"
        '
        'MenuItem67
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem67, -1)
        Me.MenuItem67.Index = 0
        Me.MenuItem67.OwnerDraw = True
        Me.MenuItem67.Text = "Aplicar Recibo Anticipos"
        '
        'MenuItem47
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem47, -1)
        Me.MenuItem47.Index = 1
        Me.MenuItem47.OwnerDraw = True
        Me.MenuItem47.Text = "Crédito Automático"
        '
        'MenuItem8
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem8, -1)
        Me.MenuItem8.Index = 2
        Me.MenuItem8.OwnerDraw = True
        Me.MenuItem8.Text = "Créditos"
        '
        'MenuItem7
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem7, -1)
        Me.MenuItem7.Index = 3
        Me.MenuItem7.OwnerDraw = True
        Me.MenuItem7.Text = "Débitos"
        '
        'MenuItem58
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem58, -1)
        Me.MenuItem58.Index = 4
        Me.MenuItem58.OwnerDraw = True
        Me.MenuItem58.Text = "-"
        '
        'MenuItem32
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem32, -1)
        Me.MenuItem32.Index = 5
        Me.MenuItem32.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem33, Me.MenuItem126, Me.MenuItem68, Me.MenuItem123})
        Me.MenuItem32.OwnerDraw = True
        Me.MenuItem32.Text = "Cheques"
        '
        'MenuItem33
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem33, -1)
        Me.MenuItem33.Index = 0
        Me.MenuItem33.OwnerDraw = True
        Me.MenuItem33.Text = "Cambio de Estado"
        '
        'MenuItem126
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem126, -1)
        Me.MenuItem126.Index = 1
        Me.MenuItem126.OwnerDraw = True
        Me.MenuItem126.Text = "Cambio de Estado - Comisión"
        '
        'MenuItem68
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem68, -1)
        Me.MenuItem68.Index = 2
        Me.MenuItem68.OwnerDraw = True
        Me.MenuItem68.Text = "Ingreso"
        '
        'MenuItem123
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem123, -1)
        Me.MenuItem123.Index = 3
        Me.MenuItem123.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem124, Me.MenuItem125, Me.MenuItem130})
        Me.MenuItem123.OwnerDraw = True
        Me.MenuItem123.Text = "Cambio de Cheques"
        '
        'MenuItem124
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem124, -1)
        Me.MenuItem124.Index = 0
        Me.MenuItem124.OwnerDraw = True
        Me.MenuItem124.Text = "Un Cheque por Varios"
        '
        'MenuItem125
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem125, -1)
        Me.MenuItem125.Index = 1
        Me.MenuItem125.OwnerDraw = True
        Me.MenuItem125.Text = "Varios Cheques por Varios"
        '
        'MenuItem130
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem130, -1)
        Me.MenuItem130.Index = 2
        Me.MenuItem130.OwnerDraw = True
        Me.MenuItem130.Text = "Imprimir Comprobante de Cambio"
        '
        'MenuItem26
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem26, -1)
        Me.MenuItem26.Index = 6
        Me.MenuItem26.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem65, Me.MenuItem66})
        Me.MenuItem26.OwnerDraw = True
        Me.MenuItem26.Text = "Pagarés"
        '
        'MenuItem65
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem65, -1)
        Me.MenuItem65.Index = 0
        Me.MenuItem65.OwnerDraw = True
        Me.MenuItem65.Text = "Generación"
        '
        'MenuItem66
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem66, -1)
        Me.MenuItem66.Index = 1
        Me.MenuItem66.OwnerDraw = True
        Me.MenuItem66.Text = "Impresión"
        '
        'MenuItem95
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem95, -1)
        Me.MenuItem95.Index = 3
        Me.MenuItem95.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem97, Me.MenuItem98, Me.MenuItem99, Me.MenuItem100})
        Me.MenuItem95.OwnerDraw = True
        Me.MenuItem95.Text = "Seguimiento"
        '
        'MenuItem97
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem97, -1)
        Me.MenuItem97.Index = 0
        Me.MenuItem97.OwnerDraw = True
        Me.MenuItem97.Text = "Documentos Entregados"
        '
        'MenuItem98
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem98, -1)
        Me.MenuItem98.Index = 1
        Me.MenuItem98.OwnerDraw = True
        Me.MenuItem98.Text = "Documentos Devueltos"
        '
        'MenuItem99
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem99, -1)
        Me.MenuItem99.Index = 2
        Me.MenuItem99.OwnerDraw = True
        Me.MenuItem99.Text = "Consulta de Documentos"
        '
        'MenuItem100
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem100, -1)
        Me.MenuItem100.Index = 3
        Me.MenuItem100.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem101})
        Me.MenuItem100.OwnerDraw = True
        Me.MenuItem100.Text = "Informes"
        '
        'MenuItem101
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem101, -1)
        Me.MenuItem101.Index = 0
        Me.MenuItem101.OwnerDraw = True
        Me.MenuItem101.Text = "Documentos no devueltos"
        '
        'MenuItem2
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem2, -1)
        Me.MenuItem2.Index = 4
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuPc, Me.MenuItem74, Me.MenuItem76, Me.MenuItem102})
        Me.MenuItem2.OwnerDraw = True
        Me.MenuItem2.Text = "&Procesos"
        '
        'MenuItem12
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem12, -1)
        Me.MenuItem12.Index = 0
        Me.MenuItem12.OwnerDraw = True
        Me.MenuItem12.Text = "Monedas y Cotización"
        '
        'MenuPc
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuPc, -1)
        Me.MenuPc.Index = 1
        Me.MenuPc.OwnerDraw = True
        Me.MenuPc.Text = "Habilitar Máquinas"
        '
        'MenuItem74
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem74, -1)
        Me.MenuItem74.Index = 2
        Me.MenuItem74.OwnerDraw = True
        Me.MenuItem74.Text = "-"
        '
        'MenuItem76
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem76, -1)
        Me.MenuItem76.Index = 3
        Me.MenuItem76.OwnerDraw = True
        Me.MenuItem76.Text = "Optimizar Memoria"
        '
        'MenuItem102
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem102, -1)
        Me.MenuItem102.Index = 4
        Me.MenuItem102.OwnerDraw = True
        Me.MenuItem102.Text = "Migración de Cuenta Corriente"
        Me.MenuItem102.Visible = False
        '
        'MenuItem9
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem9, -1)
        Me.MenuItem9.Index = 5
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem111, Me.MenuItem43, Me.MenuItem37, Me.MenuItem35, Me.MenuItem28, Me.MenuItem49, Me.MenuItem51, Me.MenuItem30, Me.MenuItem11, Me.MenuItem118})
        Me.MenuItem9.OwnerDraw = True
        Me.MenuItem9.Text = "&Informes"
        '
        'MenuItem111
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem111, -1)
        Me.MenuItem111.Index = 0
        Me.MenuItem111.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem112, Me.MenuItem115, Me.MenuItem116})
        Me.MenuItem111.OwnerDraw = True
        Me.MenuItem111.Text = "Clientes"
        '
        'MenuItem10
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem10, -1)
        Me.MenuItem10.Index = 0
        Me.MenuItem10.OwnerDraw = True
        Me.MenuItem10.Text = "Listado"
        '
        'MenuItem112
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem112, -1)
        Me.MenuItem112.Index = 1
        Me.MenuItem112.OwnerDraw = True
        Me.MenuItem112.Text = "Por Vendedor"
        '
        'MenuItem115
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem115, -1)
        Me.MenuItem115.Index = 2
        Me.MenuItem115.OwnerDraw = True
        Me.MenuItem115.Text = "Por Vendedor (Créditos)"
        '
        'MenuItem116
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem116, -1)
        Me.MenuItem116.Index = 3
        Me.MenuItem116.OwnerDraw = True
        Me.MenuItem116.Text = "Sin Movimientos"
        '
        'MenuItem43
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem43, -1)
        Me.MenuItem43.Index = 1
        Me.MenuItem43.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem63, Me.MenuItem44, Me.MenuItem54, Me.MenuItem122, Me.MenuItem127, Me.MenuItem128, Me.MenuItem131})
        Me.MenuItem43.OwnerDraw = True
        Me.MenuItem43.Text = "Cheques"
        '
        'MenuItem63
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem63, -1)
        Me.MenuItem63.Index = 0
        Me.MenuItem63.OwnerDraw = True
        Me.MenuItem63.Text = "Diferidos"
        '
        'MenuItem44
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem44, -1)
        Me.MenuItem44.Index = 1
        Me.MenuItem44.OwnerDraw = True
        Me.MenuItem44.Text = "Por Fecha de Ingreso"
        '
        'MenuItem54
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem54, -1)
        Me.MenuItem54.Index = 2
        Me.MenuItem54.OwnerDraw = True
        Me.MenuItem54.Text = "Por Estado"
        '
        'MenuItem122
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem122, -1)
        Me.MenuItem122.Index = 3
        Me.MenuItem122.OwnerDraw = True
        Me.MenuItem122.Text = "Por Librador"
        Me.MenuItem122.Visible = False
        '
        'MenuItem127
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem127, -1)
        Me.MenuItem127.Index = 4
        Me.MenuItem127.OwnerDraw = True
        Me.MenuItem127.Text = "Cobrados / No Cobrados"
        '
        'MenuItem128
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem128, -1)
        Me.MenuItem128.Index = 5
        Me.MenuItem128.OwnerDraw = True
        Me.MenuItem128.Text = "Detalle Cheques Cambiados"
        '
        'MenuItem131
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem131, -1)
        Me.MenuItem131.Index = 6
        Me.MenuItem131.OwnerDraw = True
        Me.MenuItem131.Text = "Resumen de Cheques Cambiados"
        '
        'MenuItem37
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem37, -1)
        Me.MenuItem37.Index = 2
        Me.MenuItem37.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem39, Me.MenuItem53, Me.MenuItem38, Me.MenuItem56, Me.MenuItem59, Me.MenuItem104, Me.MenuItem106, Me.MenuItem109})
        Me.MenuItem37.OwnerDraw = True
        Me.MenuItem37.Text = "Cobros"
        '
        'MenuItem39
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem39, -1)
        Me.MenuItem39.Index = 0
        Me.MenuItem39.OwnerDraw = True
        Me.MenuItem39.Text = "Forma de Cobro"
        '
        'MenuItem53
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem53, -1)
        Me.MenuItem53.Index = 1
        Me.MenuItem53.OwnerDraw = True
        Me.MenuItem53.Text = "Pagos por Cliente"
        '
        'MenuItem38
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem38, -1)
        Me.MenuItem38.Index = 2
        Me.MenuItem38.OwnerDraw = True
        Me.MenuItem38.Text = "Por Fecha "
        '
        'MenuItem56
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem56, -1)
        Me.MenuItem56.Index = 3
        Me.MenuItem56.OwnerDraw = True
        Me.MenuItem56.Text = "Por Cobrador"
        '
        'MenuItem59
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem59, -1)
        Me.MenuItem59.Index = 4
        Me.MenuItem59.OwnerDraw = True
        Me.MenuItem59.Text = "Rendición de Cobranzas"
        '
        'MenuItem104
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem104, -1)
        Me.MenuItem104.Index = 5
        Me.MenuItem104.OwnerDraw = True
        Me.MenuItem104.Text = "Anticipos pendientes de aplicación"
        '
        'MenuItem106
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem106, -1)
        Me.MenuItem106.Index = 6
        Me.MenuItem106.OwnerDraw = True
        Me.MenuItem106.Text = "Diferencia de Cambio"
        '
        'MenuItem109
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem109, -1)
        Me.MenuItem109.Index = 7
        Me.MenuItem109.OwnerDraw = True
        Me.MenuItem109.Text = "Control de Documentos"
        '
        'MenuItem35
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem35, -1)
        Me.MenuItem35.Index = 3
        Me.MenuItem35.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem48, Me.MenuItem64, Me.MenuItem105, Me.MenuItem107, Me.MenuItem36, Me.MenuItem108, Me.MenuItem113, Me.MenuItem114, Me.MenuItem121, Me.MenuItem132})
        Me.MenuItem35.OwnerDraw = True
        Me.MenuItem35.Text = "Extracto de Cuenta"
        '
        'MenuItem48
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem48, -1)
        Me.MenuItem48.Index = 0
        Me.MenuItem48.OwnerDraw = True
        Me.MenuItem48.Text = "Control de Movimientos"
        Me.MenuItem48.Visible = False
        '
        'MenuItem64
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem64, -1)
        Me.MenuItem64.Index = 1
        Me.MenuItem64.OwnerDraw = True
        Me.MenuItem64.Text = "Movimientos por Cliente"
        Me.MenuItem64.Visible = False
        '
        'MenuItem105
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem105, -1)
        Me.MenuItem105.Index = 2
        Me.MenuItem105.OwnerDraw = True
        Me.MenuItem105.Text = "Por Cliente"
        '
        'MenuItem107
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem107, -1)
        Me.MenuItem107.Index = 3
        Me.MenuItem107.OwnerDraw = True
        Me.MenuItem107.Text = "Para Cliente"
        '
        'MenuItem36
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem36, -1)
        Me.MenuItem36.Index = 4
        Me.MenuItem36.OwnerDraw = True
        Me.MenuItem36.Text = "Resumen"
        '
        'MenuItem108
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem108, -1)
        Me.MenuItem108.Index = 5
        Me.MenuItem108.OwnerDraw = True
        Me.MenuItem108.Text = "Débitos y Créditos"
        '
        'MenuItem113
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem113, -1)
        Me.MenuItem113.Index = 6
        Me.MenuItem113.OwnerDraw = True
        Me.MenuItem113.Text = "Resumen Saldo - Cliente"
        '
        'MenuItem114
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem114, -1)
        Me.MenuItem114.Index = 7
        Me.MenuItem114.OwnerDraw = True
        Me.MenuItem114.Text = "Resumen Saldo Cliente - Vendedor"
        '
        'MenuItem121
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem121, -1)
        Me.MenuItem121.Index = 8
        Me.MenuItem121.OwnerDraw = True
        Me.MenuItem121.Text = "Por Cliente - Nuevo"
        '
        'MenuItem132
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem132, -1)
        Me.MenuItem132.Index = 9
        Me.MenuItem132.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem120, Me.MenuItem119})
        Me.MenuItem132.OwnerDraw = True
        Me.MenuItem132.Text = "Extras"
        '
        'MenuItem120
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem120, -1)
        Me.MenuItem120.Index = 0
        Me.MenuItem120.OwnerDraw = True
        Me.MenuItem120.Text = "Resumen Saldo  - Cliente - Nuevo"
        '
        'MenuItem119
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem119, -1)
        Me.MenuItem119.Index = 1
        Me.MenuItem119.OwnerDraw = True
        Me.MenuItem119.Text = "Resumen - Nuevo"
        Me.MenuItem119.Visible = False
        '
        'MenuItem28
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem28, -1)
        Me.MenuItem28.Index = 4
        Me.MenuItem28.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem29, Me.MenuItem52, Me.MenuItem110, Me.MenuItem46, Me.MenuItem62, Me.MenuItem73, Me.MenuItem103, Me.MenuItem90})
        Me.MenuItem28.OwnerDraw = True
        Me.MenuItem28.Text = "Facturas"
        '
        'MenuItem29
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem29, -1)
        Me.MenuItem29.Index = 0
        Me.MenuItem29.OwnerDraw = True
        Me.MenuItem29.Text = "Control de Documentos"
        '
        'MenuItem52
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem52, -1)
        Me.MenuItem52.Index = 1
        Me.MenuItem52.OwnerDraw = True
        Me.MenuItem52.Text = "Débitos por Cliente"
        '
        'MenuItem110
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem110, -1)
        Me.MenuItem110.Index = 2
        Me.MenuItem110.OwnerDraw = True
        Me.MenuItem110.Text = "Débitos por Tipo de Comprobante"
        '
        'MenuItem46
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem46, -1)
        Me.MenuItem46.Index = 3
        Me.MenuItem46.OwnerDraw = True
        Me.MenuItem46.Text = "Documentos Pendientes"
        '
        'MenuItem62
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem62, -1)
        Me.MenuItem62.Index = 4
        Me.MenuItem62.OwnerDraw = True
        Me.MenuItem62.Text = "Documentos a Vencer"
        '
        'MenuItem73
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem73, -1)
        Me.MenuItem73.Index = 5
        Me.MenuItem73.OwnerDraw = True
        Me.MenuItem73.Text = "Documentos Vencidos"
        '
        'MenuItem103
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem103, -1)
        Me.MenuItem103.Index = 6
        Me.MenuItem103.OwnerDraw = True
        Me.MenuItem103.Text = "Antiguedad de Saldos"
        '
        'MenuItem90
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem90, -1)
        Me.MenuItem90.Index = 7
        Me.MenuItem90.OwnerDraw = True
        Me.MenuItem90.Text = "Proyección de Documentos a Cobrar"
        '
        'MenuItem49
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem49, -1)
        Me.MenuItem49.Index = 5
        Me.MenuItem49.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem50})
        Me.MenuItem49.OwnerDraw = True
        Me.MenuItem49.Text = "Limites de Credito"
        '
        'MenuItem50
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem50, -1)
        Me.MenuItem50.Index = 0
        Me.MenuItem50.OwnerDraw = True
        Me.MenuItem50.Text = "Control de Créditos"
        '
        'MenuItem51
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem51, -1)
        Me.MenuItem51.Index = 6
        Me.MenuItem51.OwnerDraw = True
        Me.MenuItem51.Text = "Movimientos Registrados"
        '
        'MenuItem30
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem30, -1)
        Me.MenuItem30.Index = 7
        Me.MenuItem30.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem31})
        Me.MenuItem30.OwnerDraw = True
        Me.MenuItem30.Text = "Pagaré"
        '
        'MenuItem31
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem31, -1)
        Me.MenuItem31.Index = 0
        Me.MenuItem31.OwnerDraw = True
        Me.MenuItem31.Text = "Por Fecha"
        '
        'MenuItem11
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem11, -1)
        Me.MenuItem11.Index = 8
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem71, Me.MenuItem61, Me.MenuItem60, Me.MenuItem72, Me.MenuItem55, Me.MenuItem89, Me.MenuItem70, Me.MenuItem79, Me.MenuItem80})
        Me.MenuItem11.OwnerDraw = True
        Me.MenuItem11.Text = "Tablas"
        '
        'MenuItem71
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem71, -1)
        Me.MenuItem71.Index = 0
        Me.MenuItem71.OwnerDraw = True
        Me.MenuItem71.Text = "Cargo del Contacto"
        '
        'MenuItem61
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem61, -1)
        Me.MenuItem61.Index = 1
        Me.MenuItem61.OwnerDraw = True
        Me.MenuItem61.Text = "Cobrador"
        '
        'MenuItem60
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem60, -1)
        Me.MenuItem60.Index = 2
        Me.MenuItem60.OwnerDraw = True
        Me.MenuItem60.Text = "Vendedor"
        '
        'MenuItem72
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem72, -1)
        Me.MenuItem72.Index = 3
        Me.MenuItem72.OwnerDraw = True
        Me.MenuItem72.Text = "Estado Civil"
        '
        'MenuItem55
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem55, -1)
        Me.MenuItem55.Index = 4
        Me.MenuItem55.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuInformeCiudad, Me.MenuInformeDepartamento, Me.MenuInformePais, Me.MenuInformeZona})
        Me.MenuItem55.OwnerDraw = True
        Me.MenuItem55.Text = "Geografía"
        '
        'MenuInformeCiudad
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuInformeCiudad, -1)
        Me.MenuInformeCiudad.Index = 0
        Me.MenuInformeCiudad.OwnerDraw = True
        Me.MenuInformeCiudad.Text = "Ciudad"
        '
        'MenuInformeDepartamento
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuInformeDepartamento, -1)
        Me.MenuInformeDepartamento.Index = 1
        Me.MenuInformeDepartamento.OwnerDraw = True
        Me.MenuInformeDepartamento.Text = "Departamento"
        '
        'MenuInformePais
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuInformePais, -1)
        Me.MenuInformePais.Index = 2
        Me.MenuInformePais.OwnerDraw = True
        Me.MenuInformePais.Text = "País"
        '
        'MenuInformeZona
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuInformeZona, -1)
        Me.MenuInformeZona.Index = 3
        Me.MenuInformeZona.OwnerDraw = True
        Me.MenuInformeZona.Text = "Zona"
        '
        'MenuItem89
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem89, -1)
        Me.MenuItem89.Index = 5
        Me.MenuItem89.OwnerDraw = True
        Me.MenuItem89.Text = "-"
        '
        'MenuItem70
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem70, -1)
        Me.MenuItem70.Index = 6
        Me.MenuItem70.OwnerDraw = True
        Me.MenuItem70.Text = "Tipo de Cliente"
        '
        'MenuItem79
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem79, -1)
        Me.MenuItem79.Index = 7
        Me.MenuItem79.OwnerDraw = True
        Me.MenuItem79.Text = "Tipos de Forma de Cobro"
        '
        'MenuItem80
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem80, -1)
        Me.MenuItem80.Index = 8
        Me.MenuItem80.OwnerDraw = True
        Me.MenuItem80.Text = "Tipos de Comprobantes"
        '
        'MenuItem118
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem118, -1)
        Me.MenuItem118.Index = 9
        Me.MenuItem118.OwnerDraw = True
        Me.MenuItem118.Text = "Notificacion"
        '
        'MenuItem88
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem88, -1)
        Me.MenuItem88.Index = 6
        Me.MenuItem88.MdiList = True
        Me.MenuItem88.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuCerrar, Me.MenuItem94})
        Me.MenuItem88.OwnerDraw = True
        Me.MenuItem88.Text = "&Ventana"
        '
        'MenuCerrar
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuCerrar, -1)
        Me.MenuCerrar.Index = 0
        Me.MenuCerrar.OwnerDraw = True
        Me.MenuCerrar.Text = "Cerrar Todas"
        '
        'MenuItem94
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem94, -1)
        Me.MenuItem94.Index = 1
        Me.MenuItem94.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuCascada, Me.MenuItem96})
        Me.MenuItem94.OwnerDraw = True
        Me.MenuItem94.Text = "Organizar"
        '
        'MenuCascada
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuCascada, -1)
        Me.MenuCascada.Index = 0
        Me.MenuCascada.OwnerDraw = True
        Me.MenuCascada.Text = "Cascada"
        '
        'MenuItem96
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem96, -1)
        Me.MenuItem96.Index = 1
        Me.MenuItem96.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHorizontal, Me.MenuVertical})
        Me.MenuItem96.OwnerDraw = True
        Me.MenuItem96.Text = "Mosaico"
        '
        'MenuHorizontal
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuHorizontal, -1)
        Me.MenuHorizontal.Index = 0
        Me.MenuHorizontal.OwnerDraw = True
        Me.MenuHorizontal.Text = "Horizontal"
        '
        'MenuVertical
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuVertical, -1)
        Me.MenuVertical.Index = 1
        Me.MenuVertical.OwnerDraw = True
        Me.MenuVertical.Text = "Vertical"
        '
        'MenuItem77
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem77, -1)
        Me.MenuItem77.Index = 7
        Me.MenuItem77.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem78})
        Me.MenuItem77.OwnerDraw = True
        Me.MenuItem77.Text = "Ayuda"
        '
        'MenuItem78
        '
        Me.VsNetMenuProvider1.SetImageIndex(Me.MenuItem78, -1)
        Me.MenuItem78.Index = 0
        Me.MenuItem78.OwnerDraw = True
        Me.MenuItem78.Text = "Acerca de..."
        '
        'Hora
        '
        Me.Hora.Enabled = True
        Me.Hora.Interval = 1
        '
        'MdiClientes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(736, 557)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.menuMDICliente
        Me.Name = "MdiClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MdiClientes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class

' A workshop menu form that opens customer, history, credit-note and reprint screens for the
' chosen document type, passing each one the shared database connection, the utilities object and
' the employee's permissions. Only one instance exists at a time: Instance creates it on the first
' call, and FormClosing clears it so that the next call builds a new one. Construction reads the
' store id, builds and scales the controls, colours them, and picks the software name and flags
' from the connection string. On load it shows pending electronic-invoice sends if there are any,
' then reads an alternative menu path and clicks the buttons it names. Reprint buttons check the
' employee's restriction list before opening.
Imports Utilidades
Imports System.Data.OleDb
Imports Redimensionar
Imports Tools
Imports PermisosEmpleado

Partial Public Class frmMenuTalleres

    ''' <summary>
    ''' Set from the constructor argument; the parameterless constructor always sets it to False.
    ''' </summary>
    Dim vieneCaja As Boolean = False

    Private miPermisoEmpleado As PermisosEmpleado.PermisosEmpleado


    Private ut As Utilidades.Utilidades1

    ''' <summary>
    ''' Only a default. CodigoColores replaces it according to which company name the connection
    ''' string contains.
    ''' </summary>
    Dim NombreSoftware As String = NombresSoftware.Garvavik
    ''' <summary>
    ''' Filled by ObtenerIdTienda at the start of CodigoColores, before the controls exist.
    ''' </summary>
    Dim idTienda As Long = 0
    Dim tiendaActiva As Boolean = False
    Dim recuperarP As Boolean = False
    Dim conexionInformes As OleDbConnection
    Dim colorear As Redimensionar.Colorear
    ''' <summary>
    ''' Shared across the application, so every caller of Instance gets the same window while it is
    ''' open.
    ''' </summary>
    Private Shared instancia As frmMenuTalleres
    Private visor As VisorRegistros.frmVisorRegistros
    Private bd As ConexionBD.ConexionBD
    ''' <summary>
    ''' The main constructor always overwrites this with _tipo_Venta. When that argument is omitted
    ''' it is "", not this default.
    ''' </summary>
    Private tipo_venta As String = ProcedimientosAlmacenados.Proc_presupuesto
    Dim clientes_abierto As Boolean = False
    Private companyia As String = ""
    ''' <summary>
    ''' -1 means no customer. The parameterless constructor replaces it with one of two static
    ''' codes, chosen by company.
    ''' </summary>
    Public codigo As Long = -1
    Private botonSeleccionado As Button
    Dim Nombre_BD_Global As String
    Dim tiendaBotella As Boolean = False
    Private vb_enviar_SMS_fidelizacion As Boolean = False
    Private ImporteCajaRegalos As Double = 0
    Private parEstadoFac806 As Integer = 0
    Private parEstadoFacAlb806 As Integer = 0
    Private par_SMS_TrabajoFinalizado As Boolean = False
    Private idEstadoPteCobroOT As Integer = 0
    Private parTiendaPrincipalGenera_OT As Integer = 0
    ''' <summary>
    ''' Holds the alternative menu path read in Load. Its "="-separated segments name the buttons to
    ''' click.
    ''' </summary>
    Dim RUTAMENU As String


    ''' <summary>
    ''' Every argument is used only on the first call. Later calls just bring the open window
    ''' forward and ignore the connection, permissions and customer code passed in, until the form
    ''' is closed.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, ByVal _vieneCaja As Boolean, Optional ByVal _codCliente As Long = -1, Optional ByVal _tipo_Venta As String = "") As frmMenuTalleres
        Get
            If instancia Is Nothing Then
                instancia = New frmMenuTalleres(_bd, _ut, _empleadoAcceso, _vieneCaja, _codCliente, _tipo_Venta)
            Else
                instancia.Activate()
            End If
            Return instancia
        End Get
    End Property


    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, ByVal _vieneCaja As Boolean, Optional ByVal _codCliente As Long = -1, Optional ByVal _tipo_Venta As String = "")

        ' bd must be assigned before CodigoColores runs, because ObtenerIdTienda and Colorear both
        ' query through it.
        bd = _bd
        ut = _ut
        Me.codigo = _codCliente
        Me.miPermisoEmpleado = _empleadoAcceso

        Me.vieneCaja = _vieneCaja

        Me.tipo_venta = _tipo_Venta

        ' The report connection is only created here and is not opened. CodigoColores then calls
        ' InitializeComponent, so no control may be touched before that call.
        AbroConexionInformes()


        CodigoColores()
    End Sub

    Public Sub New()

        ' Opens its own connection and builds its own utilities and permissions, so this form can
        ' run without a caller that supplies them.
        bd = ConexionBD.ConexionBD.AbrirConexion
        ut = New Utilidades1(bd.conexion, ProcedimientosAlmacenados.ps_ut_obtenerCorrecto, ProcedimientosAlmacenados.Procedimiento.ps_ut_delZeroDisco, ProcedimientosAlmacenados.Procedimiento.psf_ut_insertarProcesoDisco, Application.StartupPath)

        Me.miPermisoEmpleado = New PermisosEmpleado.PermisosEmpleado(Parametros.ps_EmpleadoAcceso, ProcedimientosAlmacenados.ps_ut_obtenerProCliTal)
        vieneCaja = False
        ' Matches lowercased company names inside the connection string; the same test chooses the
        ' table settings in CodigoColores.
        If LCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Telneza) Or LCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Tortarel) Or LCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Velmelor) Then
            codigo = Valores.codCliEstatico
        Else
            codigo = Valores.valorEstatico
        End If
        AbroConexionInformes()
        CodigoColores()
    End Sub


    'Uso el CodigoColores para poner los valores de todos los formularios
    Private Sub CodigoColores()
        ' Runs before InitializeComponent, which is fine because it needs only bd and no controls.
        idTienda = ObtenerIdTienda()
        InitializeComponent()

        Dim redimension As New Redimensionar.Redimensionar
        ' Scales the form and its controls from the designer size to the primary screen's working
        ' area.
        redimension.CambiarTamaño(Me, Width, Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        AjustarControles()

        ' Must stay here. Load reads colorear.ObtenerColor_Barras, so without this step Load would
        ' fail on a null reference.
        colorear = New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        colorear.ColorearFormulario(Me)

        ' The branches are tested in order and the first match wins. The second branch compares an
        ' uppercased string, while the others compare lowercased ones.
        If LCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Norvafen) Then
            NombreSoftware = NombresSoftware.Garvavik_Talleres
            tiendaBotella = (Parametros.ps_parametro_tienda_Botellas = SiNO.Si)
        ElseIf UCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Gas) Then
            tiendaBotella = Parametros.ps_parametro_tienda_Botellas = SiNO.Si
            NombreSoftware = NombresSoftware.Garvavik_Electro
        ElseIf LCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Telneza) Or LCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Tortarel) Or LCase(bd.conexion.ConnectionString).Contains(NombresEmpresa.Velmelor) Then
            ' Switches the customer table to the workshop system and keeps the same value as the
            ' initial one, so both start equal.
            Tabla_cliente = NombresSistemas.Talleres
            Tabla_cliente_inicial = Tabla_cliente
            NombreSoftware = NombresSoftware.Garvavik_Talleres
            tiendaBotella = Parametros.ps_parametro_tienda_Botellas = SiNO.Si
            ' Only this company branch reads the purchase price-per-kilo parameter; the other
            ' branches leave recuperarP False.
            recuperarP = Parametros.ps_parametro_recuperar_precio_kilo_compra = SiNO.Si

        Else
            NombreSoftware = NombresSoftware.Garvavik
        End If
        ComprobacionPropiedades()
    End Sub

    ''' <summary>
    ''' Reads the first row of PARAMETROS3. With no rows, it returns the static default value.
    ''' </summary>
    Private Function ObtenerIdTienda() As Long
        Dim idTiendaLeido As Long = Valores.valorEstatico

        Dim SQL As String = "SELECT idTienda FROM PARAMETROS3"
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)

        If dr.Read Then
            idTiendaLeido = dr("idTienda")
        End If
        dr.Close()

        Return idTiendaLeido
    End Function

    Private Sub ComprobacionPropiedades()

    End Sub

    ''' <summary>
    ''' The connection string is the fixed prefix, the application's startup folder and the fixed
    ''' suffix, joined in that order.
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim rutaAccess As String = Nombres.rutaInformesDorrizoFP & Application.StartupPath & Nombres.rutaInformesDorrizoFPAMDB
        conexionInformes = New OleDbConnection(rutaAccess)
    End Sub

    Private Sub frmMenuTalleres_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing the shared reference lets the next Instance call create a new form instead of
        ' activating a disposed one.
        instancia = Nothing
    End Sub

    Private Sub frmMenuTalleres_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = colorear.ObtenerColor_Barras
        ' The reprint panel overlays GroupBox1 and spans both group boxes plus a 10-pixel gap. For
        ' example, widths of 300 and 400 give 710.
        frReimprimir.Location = GroupBox1.Location
        frReimprimir.Width = GroupBox1.Width + GroupBox2.Width + 10
        frReimprimir.Height = GroupBox1.Height

        Dim conexionNet As New FacturacionElectronicaPV.ConexionNet(bd.conexion)
        ' TicketBAI data is loaded, and pending sends are checked, only when the feature is
        ' active.
        TieneActivadoTicketBai = FacturacionElectronicaPV.FuncionesComunes.TieneActivadoTicketbai(conexionNet)

        If TieneActivadoTicketBai Then

            FacturacionElectronicaPV.FuncionesComunes.CargarDatosTicketBai(conexionNet)
            HayEnviosPendientesTicketBai = FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesTicketBai(conexionNet)


        End If


        ' Both flags must be true. Pending sends are only refreshed when TicketBAI is active, so
        ' the value from another state is not relied on.
        If TieneActivadoTicketBai And HayEnviosPendientesTicketBai Then
            If PuedoMostrarEnviadosPendientesTicketBai() Then
                ' Fixed position and size. ShowDialog is modal, so the rest of Load waits until
                ' the user closes the pending-sends window.
                Dim posicion_formulario As New Point(150, 150)
                Dim tamaño_formulario As New Size(1000, 500)
                Dim frm As New FacturacionElectronicaPV.frmEnviosPendientes(bd.conexion, ut.disco_num, ut.proc, "Menú Talleres", posicion_formulario, tamaño_formulario)
                frm.ShowDialog()
            End If

        End If

        RUTAMENU = ObtenerRutaMenu()
        ' Paths of two characters or fewer are ignored. For "x=cmdReimprimir=y=cmdReimpresionOT",
        ' segment 1 is cmdReimprimir and segment 3 is cmdReimpresionOT.
        If RUTAMENU.Length > 2 Then
            Dim parte1 As String = obtenerPartesdelMenu(RUTAMENU, 1)
            Dim parte3 As String = obtenerPartesdelMenu(RUTAMENU, 3)
            ' Compares case-insensitively against the control names. A segment that matches no
            ' button does nothing.
            Select Case LCase(parte1)
                Case LCase(cmdReimprimir.Name)
                    ' Opens the reprint panel first, then lets segment 3 choose which reprint
                    ' button to click.
                    cmdReimprimir.PerformClick()
                    Me.ManejarParte3Reimprimir(parte3)


                Case LCase(cmdHistAbono.Name)
                    cmdHistAbono.PerformClick()

                Case LCase(cmdHistRecepcion.Name)
                    cmdHistRecepcion.PerformClick()

                Case LCase(cmdHistOTrabajo.Name)
                    cmdHistOTrabajo.PerformClick()

                Case LCase(cmdHistFacturas.Name)
                    cmdHistFacturas.PerformClick()

                Case LCase(cmHistPresu.Name)
                    cmHistPresu.PerformClick()

                Case LCase(cmdAbonos.Name)
                    cmdAbonos.PerformClick()

                Case LCase(cmdRecogidas.Name)
                    cmdRecogidas.PerformClick()

                Case LCase(cmdOrdenesTrabajo.Name)
                    cmdOrdenesTrabajo.PerformClick()

                Case LCase(cmdFactura.Name)
                    cmdFactura.PerformClick()

                Case LCase(cmdPresupuesto.Name)
                    cmdPresupuesto.PerformClick()

            End Select
        End If

        ' Runs the duplicate work-order procedure for "Usuario" on each load, after any automatic
        ' navigation. Its Integer result is only stored in retorno.
        Dim retorno As Integer = bd.Delete_BD_Local(ProcedimientosAlmacenados.ps_OT_duplicadas, "Usuario")
    End Sub

    ''' <summary>
    ''' Only the five listed reprint buttons can be reached this way. A path naming
    ''' cmdReimprimirAlbaranes matches nothing here.
    ''' </summary>
    Public Sub ManejarParte3Reimprimir(parte3 As String)
        Select Case LCase(parte3)
            Case LCase(cmdReimpresionAbonos.Name)
                cmdReimpresionAbonos.PerformClick()
            Case LCase(cmdReimpresionRecepcion.Name)
                cmdReimpresionRecepcion.PerformClick()

            Case LCase(cmdReimpresionFacturas.Name)
                cmdReimpresionFacturas.PerformClick()

            Case LCase(cmdReimpresionOT.Name)
                cmdReimpresionOT.PerformClick()

            Case LCase(cmdReimpresionPresupuestos.Name)
                cmdReimpresionPresupuestos.PerformClick()

        End Select
    End Sub
    ''' <summary>
    ''' parte is a zero-based segment index. It returns "" when the path is too short or has too few
    ''' segments; for example, "a=b" with parte 3 gives "".
    ''' </summary>
    Private Function obtenerPartesdelMenu(ByVal RUTAMENU As String, ByVal parte As Integer) As String
        If RUTAMENU.Length > 2 Then
            Dim delimitadores() As Char = {"="c}
            Dim separadas() As String = RUTAMENU.Split(delimitadores)
            If separadas.Length > parte Then
                Return separadas(parte)
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function


    ''' <summary>
    ''' The customer filter is added only when idCliente is positive, and the store filter only
    ''' inside it. With no filter, the first row of the whole table is used.
    ''' </summary>
    Public Function ObtenerRutaMenu() As String
        Dim ruta As String = ""
        Dim sql As String = "select menu_alternativo from clientes"

        If bd.idCliente > 0 Then
            sql = sql & " where codigoCliente= " & bd.idCliente

            If bd.tienda > 0 Then
                sql = sql & " and idTienda= " & bd.tienda
            End If
        End If

        Dim RDR As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If RDR.Read Then
            ' A NULL value leaves ruta as "", which Load then ignores because of its length check.
            If IsDBNull(RDR.Item("menu_alternativo")) = False Then
                ruta = RDR.Item("menu_alternativo")
            End If
        End If
        RDR.Close()
        Return ruta
    End Function

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdRecogidas_Click(sender As System.Object, e As System.EventArgs) Handles cmdRecogidas.Click
        ' Each document-type button opens the same single customer window. They differ only in the
        ' document type passed, and all use customer code 0.
        Dim cliTal As frmClientesTalleres = frmClientesTalleres.Instance(bd, ut, miPermisoEmpleado, True, 0, ProcedimientosAlmacenados.Proc_recogidas, False)
        cliTal.Show()
    End Sub

    Private Sub cmdPresupuesto_Click(sender As System.Object, e As System.EventArgs) Handles cmdPresupuesto.Click
        Dim cliTal As frmClientesTalleres = frmClientesTalleres.Instance(bd, ut, miPermisoEmpleado, True, 0, ProcedimientosAlmacenados.Proc_presupuesto, False)
        cliTal.Show()
    End Sub

    Private Sub cmdOrdenesTrabajo_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenesTrabajo.Click
        Dim cliTal As frmClientesTalleres = frmClientesTalleres.Instance(bd, ut, miPermisoEmpleado, True, 0, ProcedimientosAlmacenados.Proc_ordenTrabajo, False)
        cliTal.Show()
    End Sub

    Private Sub cmdFactura_Click(sender As System.Object, e As System.EventArgs) Handles cmdFactura.Click
        Dim cliTal As frmClientesTalleres = frmClientesTalleres.Instance(bd, ut, miPermisoEmpleado, True, 0, NombresSistemas.SyvavanWin, False)
        cliTal.Show()
    End Sub



    Private Sub cmdHistRecepcion_Click(sender As Object, e As EventArgs) Handles cmdHistRecepcion.Click
        ' History buttons share one history window and differ only in the document type passed.
        Dim hitorico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(bd, ut, ProcedimientosAlmacenados.Proc_recogidas, miPermisoEmpleado, True, True, True, 0)
        hitorico.Show()
    End Sub

    Private Sub cmdHistFacturas_Click(sender As Object, e As EventArgs) Handles cmdHistFacturas.Click
        Dim hitorico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(bd, ut, NombresSistemas.SyvavanWin, miPermisoEmpleado, True, True, True, 0)
        hitorico.Show()
    End Sub
    Private Sub cmdHistOTrabajo_Click(sender As Object, e As EventArgs) Handles cmdHistOTrabajo.Click
        Dim hitorico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(bd, ut, ProcedimientosAlmacenados.Proc_ordenTrabajo, miPermisoEmpleado, True, True, True, 0)
        hitorico.Show()
    End Sub

    Private Sub cmHistPresu_Click(sender As Object, e As EventArgs) Handles cmHistPresu.Click
        Dim hitorico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(bd, ut, ProcedimientosAlmacenados.Proc_presupuesto, miPermisoEmpleado, True, True, True, 0)
        hitorico.Show()
    End Sub
    Private Sub cmdAbonos_Click(sender As Object, e As EventArgs) Handles cmdAbonos.Click
        ' The credit-note screen only opens after a sale has been chosen, using its number and
        ' customer.
        Dim buscarAbono As New Ventas.frmBuscarVentas("Abono", bd, ut, ProcedimientosAlmacenados.Proc_abono, True)


        ' Any result other than OK closes the search without opening the credit-note window.
        If buscarAbono.ShowDialog() = DialogResult.OK Then
            Dim numFactura As Long = buscarAbono.numSeleccionado
            Dim codCliente As Long = buscarAbono.codCliente
            Dim cliTal As New Ventas.frmAbono(bd, ut, numFactura, codCliente, NombresSistemas.SyvavanWin, miPermisoEmpleado)
            cliTal.ShowDialog()
        End If
    End Sub

    Private Sub cmdHistAbono_Click(sender As Object, e As EventArgs) Handles cmdHistAbono.Click
        ' Credit-note history uses its own window, keyed to the same invoice system as the invoice
        ' buttons.
        Dim hitorico As Ventas.frmHistoricoDevoluciones = Ventas.frmHistoricoDevoluciones.Instance(bd, ut, miPermisoEmpleado, NombresSistemas.SyvavanWin)
        hitorico.Show()
    End Sub

    Private Sub cmdCierra_Click(sender As Object, e As EventArgs) Handles cmdCierra.Click
        'activa los botones de abajo
        Me.frReimprimir.Visible = False
        ' cmdSalir is shown again only once the reprint panel is hidden, so exactly one of the two
        ' is visible.
        Me.cmdSalir.Visible = True
    End Sub

    Private Sub cmdReimprimir_Click(sender As Object, e As EventArgs) Handles cmdReimprimir.Click
        'desactiva los botones de abajo

        Me.frReimprimir.Visible = True
        ' Hiding cmdSalir while the panel is open means the user must close the panel through
        ' cmdCierra.
        Me.cmdSalir.Visible = False
    End Sub


    Private Sub cmdReimpresionPresupuestos_Click(sender As Object, e As EventArgs) Handles cmdReimpresionPresupuestos.Click
        ' The button's own name is the permission key. The numbers passed to frmReimpresion map
        ' presupuestos 1, recepción 2, OT 3, facturas 4, abonos 5 and albaranes 6.
        If permisoConcedido(sender.Name) = True Then
            Dim reimpresion As ImpresionVentas.frmReimpresion = ImpresionVentas.frmReimpresion.Instance(bd, ut, 1, ut.disco_num & ut.proc)
            reimpresion.Show()
        End If
    End Sub

    Private Sub cmdReimpresionRecepcion_Click(sender As Object, e As EventArgs) Handles cmdReimpresionRecepcion.Click
        If permisoConcedido(sender.Name) = True Then
            Dim reimpresion As ImpresionVentas.frmReimpresion = ImpresionVentas.frmReimpresion.Instance(bd, ut, 2, ut.disco_num & ut.proc)
            reimpresion.Show()
        End If
    End Sub

    Private Sub cmdReimpresionOT_Click(sender As Object, e As EventArgs) Handles cmdReimpresionOT.Click
        If permisoConcedido(sender.Name) = True Then
            Dim reimpresion As ImpresionVentas.frmReimpresion = ImpresionVentas.frmReimpresion.Instance(bd, ut, 3, ut.disco_num & ut.proc)
            reimpresion.Show()
        End If
    End Sub

    Private Sub cmdReimpresionFacturas_Click(sender As Object, e As EventArgs) Handles cmdReimpresionFacturas.Click
        If permisoConcedido(sender.Name) = True Then
            Dim reimpresion As ImpresionVentas.frmReimpresion = ImpresionVentas.frmReimpresion.Instance(bd, ut, 4, ut.disco_num & ut.proc)
            reimpresion.Show()
        End If
    End Sub

    Private Sub cmdReimpresionAbonos_Click(sender As Object, e As EventArgs) Handles cmdReimpresionAbonos.Click
        If permisoConcedido(sender.Name) = True Then
            Dim reimpresion As ImpresionVentas.frmReimpresion = ImpresionVentas.frmReimpresion.Instance(bd, ut, 5, ut.disco_num & ut.proc)
            reimpresion.Show()
        End If
    End Sub

    ''' <summary>
    ''' Allowed by default. When either the permission object or its restriction list is Nothing,
    ''' access is granted without a check.
    ''' </summary>
    Private Function permisoConcedido(ByVal stringFormulario As String) As Boolean
        Dim noEsta_denegado As Boolean = True

        If miPermisoEmpleado Is Nothing = False Then
            If miPermisoEmpleado.ListaRestricciones Is Nothing = False Then
                ' A restriction is built from the web workshop system, the reprint action and the
                ' button name. The lookup depends on how Permisos compares entries in Contains.
                Dim permiso As New PermisosEmpleado.Permisos(NombresSistemas.Talleres_Web, AccionesPermitidas.Talleres_web_reimpresion, stringFormulario)
                If miPermisoEmpleado.ListaRestricciones.Contains(permiso) = True Then
                    ' A denial shows a modal notice before returning False, so the caller opens
                    ' nothing.
                    Dim frmDenegado As New Avisos.frmPermisoDenegado
                    frmDenegado.ShowDialog()

                    noEsta_denegado = False
                End If
            End If
        End If

        Return noEsta_denegado
    End Function

    Private Sub cmdHistoricoAlbaranes_Click(sender As Object, e As EventArgs) Handles cmdHistoricoAlbaranes.Click
        ' Delivery-note history uses the shared history window with the delivery-note document
        ' type.
        Dim hitorico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(bd, ut, ProcedimientosAlmacenados.Proc_albaran, miPermisoEmpleado, True, True, True, 0)
        hitorico.Show()
    End Sub

    Private Sub cmdAlbaranes_Click(sender As Object, e As EventArgs) Handles cmdAlbaranes.Click
        ' Uses the same single customer window as the other document buttons, passing the
        ' delivery-note type.
        Dim cliTal As frmClientesTalleres = frmClientesTalleres.Instance(bd, ut, miPermisoEmpleado, True, 0, ProcedimientosAlmacenados.Proc_albaran, False)
        cliTal.Show()
    End Sub

    Private Sub cmdReimprimirAlbaranes_Click(sender As Object, e As EventArgs) Handles cmdReimprimirAlbaranes.Click
        ' Uses the same permission check and reprint window as the other reprint buttons, with
        ' code 6 for delivery notes.
        If permisoConcedido(sender.Name) = True Then
            Dim reimpresion As ImpresionVentas.frmReimpresion = ImpresionVentas.frmReimpresion.Instance(bd, ut, 6, ut.disco_num & ut.proc)
            reimpresion.Show()
        End If
    End Sub


End Class

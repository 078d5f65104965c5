' The rest of frmClientesTalleres (Clientes/src/frmClientesTalleres*.vb): members its pieces use and
' no piece holds, written from their callers. The per-piece names of the connection, the utilities and
' the employee are the ones the constructors assign (cf, C_ut, _PermisoEmpleado).
Partial Public Class frmClientesTalleres

    ' Names under which the pieces read the connection.
    Private ReadOnly Property FichaCliente As ConexionBD.ConexionBD
        Get
            Return cf
        End Get
    End Property

    ' Points the pieces' own fields for the connection, utilities and employee at the ones assigned.
    Private Sub UnirAlias()
        conn = cf : BD = cf : dbLocal = cf : obj = C_ut : objPermisos = _PermisoEmpleado : permisos = _PermisoEmpleado : util = C_ut : cbd = cf : miUtilidades = C_ut : cUtilidades = C_ut : Utilidades = C_ut
        PermisosParaUsuario = _PermisoEmpleado : FormOrigen = tipo_Venta
    End Sub

    ' Employee of a stand-alone start (New()).
    Private idUsuario As String = Parametros.ps_EmpleadoAcceso
    Private usuarioSS As String = ""
    Private usuarioSSoma As String = ""

    ' State of the customer on screen: set while MostrarCliente fills the controls, and what it loaded.
    Private MostrandoCliente As Boolean
    Private anteriorCodigo As Long = -1
    Private anteriorNombre As String = ""
    Private anteriorNCliente As String = ""

    ' Values a customer without them takes.
    Private NuevaZonaArea As Object = Nothing
    Private NuevoTipoCliente As Object = Nothing
    Private miPais_CodigoDefecto As Object = Nothing
    Private miFormaPago_CodigoDefecto As Object = Nothing
    Private miVencimiento_CodigoDefecto As Object = Nothing
    Private miTransportista_CodigoDefecto As Object = Nothing
    Private miTarifa_CodigoDefecto As Object = Nothing
    Private miEmpleado_CodigoDefecto As Object = Nothing

    ' Notices of the customer's header.
    Private Const NingunRecargoTraducido As String = "Ninguno"
    Private Const ClienteVIPTraducido As String = "¡¡¡CLIENTE VIP!!!"
    Private Const DescuentoTraducido As String = "¡¡¡DESCUENTO DEL "
    Private Const AvisoNoAtenderTraducido As String = "¡¡¡NO ATENDER A ESTE CLIENTE!!!"
    Private Const ClienteMuertoTraducido As String = "¡¡¡CLIENTE INACTIVO!!!"
    Private Const DistribuidorAdscritoTraducido As String = "Distribuidor adscrito: "
    ' The notice blinks (tmrResaltoMensaje) while it is shown.
    Private FormatoTextoResaltado As Boolean = True

    ' Which document tab opens with a customer: "Ninguno", "Facturas", "Albaranes", "Orden Trabajo" ...
    Private opcionDefaultBotones As String = "Ninguno"
    Private CbusquedaPresupuesto As Boolean = False
    Private presupuestos_facturas As Boolean = False
    Private RellenarAutomatico As Boolean = False

    ' Load: the row of the toolbar buttons and how far the chosen one rises.
    Private vTamañoOrigen As Integer
    Private Const GlobalDesplazarInicio As Integer = 6
    Private multiempresa As Boolean
    Private UsaTicketBai As Boolean
    Private UsaVeriFactu As Boolean
    Private PendientesTicketBai As Integer
    Private PendientesVeriFactu As Integer
    Private gIdConfiguracion As Integer
    Private gTextoConfiguracion As String = ""
    Private usaOpcionMultiempresa As Boolean
    Private Pagado_gv As Boolean
    ' The right to modify that Load reads is the one ModoCambios asks (VerRestriccionModificacion).
    Private Property PermisoEditarModificar As Boolean
        Get
            Return VerRestriccionModificacion
        End Get
        Set(ByVal value As Boolean)
            VerRestriccionModificacion = value
        End Set
    End Property
    ' Licence copies the service reports as valid (ServiceReference1.CambiarEstadoLicenciasCaducadas).
    Private Const glb_clave As Integer = 1
    ' The host's marker of the active form, set back on closing.
    Private FormularioActivo As String = ""
    Private Const glb_formularioActivo As String = ""
    Private Const NOMBRE_PRODUCCION As String = "PRODUCCION"

    ' The colour of the bars of this machine's scheme.
    Private ReadOnly Property ObtenerColor_Barras As Color
        Get
            Return ColorLllamadas.ObtenerColor_Barras
        End Get
    End Property

    ' The control whose rights the work orders follow.
    Private ReadOnly Property CtrOT As Control
        Get
            Return btnOrdenTrabajo
        End Get
    End Property

    ' Reports connection: no password of its own.
    Private Pwd As Object = 0

    Private Function ObtenerRestriccionModificar(ByVal bd As ConexionBD.ConexionBD, ByVal formulario As String, ByVal control As String) As Boolean
        Return _PermisoEmpleado.ObtenerRestriccionModificar(bd, formulario, control)
    End Function

    Private Sub ObtenerListaRestricciones(ByVal bd As ConexionBD.ConexionBD)
        _PermisoEmpleado.ObtenerListaRestricciones(bd)
    End Sub

    ' After the form is built, before it is fitted to the screen: the button bar spans the form.
    Private Sub redimensiones()
        frBotonera.Width = ClientSize.Width
    End Sub

    ' Ties the connection's aliases, makes the vehicles' binding source and loads the customer handed in, if any.
    Private Sub cargarControles()
        UnirAlias()
        UnirAliasPiezas()
        bsVehiculos = New BindingSource
        If codigo > 0 Then MostrarCliente()
    End Sub

    ' No setting of this installation turns printing off: the print buttons stay as they are.
    Private Sub InhabilitarImpresionesSegunConfiguracion()
    End Sub

    Private Sub AplicarConfiguracionFormulario()
        cmdNuevo.Visible = Not ocultarBotones
    End Sub

    ' The card has no serial-number or guarantee control to enable.
    Private Sub HabilitaNumSerieGarantia()
    End Sub

    ' True when the installation keeps its payments on the server (a shop of a multi-company one).
    Private Function ComprobarDestinoServidor(ByVal bd As ConexionBD.ConexionBD) As Boolean
        Return bd.tienda > 0
    End Function

    Private Sub CargarDatosCliente()
        MostrarCliente()
    End Sub

    Private Sub LimpiarDatosCliente()
        For Each c As Control In Controls
            If TypeOf c Is TextBox Then c.Text = ""
        Next
        gridHistoricoVehiculos.DataSource = Nothing
    End Sub

    ' Highlights the chosen document button: the others go back to the bar's colour.
    Private Sub DeshabilitarBotones(ByVal boton As Button)
        For Each b As Button In New Button() {cmdMenosDatos, cmdAlbaranes, cmdPresupuestos, cmdFacturas, btnOrdenTrabajo, btnRecogida}
            b.BackColor = If(b Is boton, Color.White, SystemColors.Control)
        Next
    End Sub

    ' Web page of the distributor the customer belongs to.
    Private Function ObtenerWebDistribuidorAdscrito(ByVal distribuidor As Object) As String
        Dim cmd As New SqlClient.SqlCommand("SELECT Web FROM Clientes WHERE Codigo = @codigo")
        cmd.Parameters.AddWithValue("@codigo", CLng(distribuidor))
        Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(cmd)
        Dim web As String = ""
        If dr.Read AndAlso Not IsDBNull(dr("Web")) Then web = CStr(dr("Web"))
        dr.Close()
        Return web
    End Function

    ' The customer's quotes and invoices into gridVentas (the sales of the filter's dates).
    Private Sub CargarPresupuestosFacturasCliente()
        cmdFiltroVentas_Click(cmdFiltroVentas, EventArgs.Empty)
    End Sub

    ' The history of one vehicle (CargarHistoricoVehiculosEstadistica lists it).
    Private Sub CargarHistorico(ByVal idVehiculo As Long)
        CargarHistoricoVehiculosEstadistica(idVehiculo)
    End Sub

End Class

' Stand-in for the host program of the "Talleres" family (see TalleresHost.vbproj): the names of the
' host that only frmMenuTalleres, frmClientesTalleres and frmBuscarClientesTalleres call (Clientes/src).
' Called members only. The host's own windows (sales histories, reprints, vehicles ...) are not
' rebuilt: each is a plain window with its title that lets the screens' code run; a search window
' of the host returns Cancel, as it does when nothing is chosen.

' Names of the host's documents and programs that the workshop menu passes to the customer screen
' and to the host's windows; the customer screen's own history buttons use the same codes.
Public Module ProcedimientosAlmacenados
    Public Const Proc_recogidas As String = "Rec"
    Public Const Proc_presupuesto As String = "Pre"
    Public Const Proc_ordenTrabajo As String = "Tra"
    Public Const Proc_albaran As String = "Alb"
    Public Const Proc_abono As String = "Buscar Abonos"
    ' Table of work orders saved twice; the menu empties the rows marked Usuario when it opens.
    Public Const ps_OT_duplicadas As String = "OT_duplicadas"
    ' Arguments of Utilidades1 and PermisosEmpleado when the menu opens on its own.
    Public Const ps_ut_obtenerCorrecto As String = "Talleres"
    Public Const ps_ut_obtenerProCliTal As String = "Talleres"
    Public Class Procedimiento
        Public Const ps_ut_delZeroDisco As String = "No tiene acceso a este módulo"
        Public Const psf_ut_insertarProcesoDisco As String = "Permiso denegado"
    End Class
End Module

' Installations, told apart by a text in the connection string.
Public Module NombresEmpresa
    Public Const Gas As String = "GAS"
    Public Const Norvafen As String = "norvafen"
    Public Const Telneza As String = "telneza"
    Public Const Tortarel As String = "tortarel"
    Public Const Velmelor As String = "velmelor"
End Module

Public Module NombresSoftware
    Public Const Garvavik As String = "Garvavik"
    Public Const Garvavik_Electro As String = "Garvavik Electro"
    Public Const Garvavik_Talleres As String = "Garvavik Talleres"
End Module

Public Module NombresSistemas
    Public Const SyvavanWin As String = "Fac"
    Public Const Talleres As String = "Talleres"
    Public Const Talleres_Web As String = "Talleres_Web"
End Module

Public Module AccionesPermitidas
    Public Const Talleres_web_reimpresion As String = "Reimpresion"
End Module

Public Module SiNO
    Public Const Si As String = "S"
    Public Const No As String = "N"
End Module

' The host's settings that the workshop menu reads: the employee of a stand-alone start and two
' shop parameters (not set in this installation).
Public Module Parametros
    Public ps_EmpleadoAcceso As String = "0"
    Public ps_parametro_tienda_Botellas As String = SiNO.No
    Public ps_parametro_recuperar_precio_kilo_compra As String = SiNO.No
End Module

' Customer code of a stand-alone start (0: no customer).
Public Module Valores
    Public Const codCliEstatico As Long = 0
    Public Const valorEstatico As Long = 0
End Module

' The two parts of the reports database's connection string, around the install folder.
Public Module Nombres
    Public Const rutaInformesDorrizoFP As String = "Provider=Microsoft.Ace.OLEDB.12.0;Data Source="
    Public Const rutaInformesDorrizoFPAMDB As String = "/Informes/bbdd.accdb"
End Module

' Plain window of the host: its title only.
Public Class VentanaAnfitrionTalleres
    Inherits Form
    Public Sub New(ByVal titulo As String)
        Text = titulo
        Size = New Size(600, 400)
    End Sub
End Class

Namespace Ventas

    Public Class frmHistoricoTalleres
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal tipo As String)
            MyBase.New("Histórico " & tipo)
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal tipo As String, ByVal permisos As PermisosEmpleado.PermisosEmpleado,
                                        ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal codigo As Long) As frmHistoricoTalleres
            Return New frmHistoricoTalleres(tipo)
        End Function
    End Class

    Public Class frmHistoricoDevoluciones
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Histórico de devoluciones")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal tipo As String) As frmHistoricoDevoluciones
            Return New frmHistoricoDevoluciones()
        End Function
    End Class

    Public Class frmBuscarVentas
        Inherits VentanaAnfitrionTalleres
        Public numSeleccionado As Long
        Public codCliente As Long
        Public Sub New(ByVal tipo As String, ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal titulo As String, ByVal b As Boolean)
            MyBase.New(titulo)
        End Sub
    End Class

    Public Class frmAbono
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal numFactura As Long, ByVal codCliente As Long, ByVal tipo As String, ByVal permisos As PermisosEmpleado.PermisosEmpleado)
            MyBase.New("Abono " & numFactura)
        End Sub
    End Class

    Public Class frmPagoFactura
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Pago de facturas")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal b As Boolean, ByVal texto As String, ByVal tipo As String, ByVal permisos As PermisosEmpleado.PermisosEmpleado) As frmPagoFactura
            Return New frmPagoFactura()
        End Function
    End Class

End Namespace

Namespace ImpresionVentas

    Public Class frmReimpresion
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal tipo As Integer)
            MyBase.New("Reimpresión " & tipo)
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal tipo As Integer, ByVal equipo As String) As frmReimpresion
            Return New frmReimpresion(tipo)
        End Function
    End Class

    ' Prints the customer's envelope: the host's printing is not rebuilt.
    Public Class MostrarSobre
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal codigo As Long)
        End Sub
    End Class

End Namespace

Namespace Revisiones
    Public Class frmPrincipal
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Revisiones")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal codCoche As Object, ByVal info As Object) As frmPrincipal
            Return New frmPrincipal()
        End Function
    End Class
End Namespace

Namespace Vehiculos
    Public Class frmPrincipal
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Vehículos")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal codigo As Long, ByVal b As Boolean) As frmPrincipal
            Return New frmPrincipal()
        End Function
    End Class
End Namespace

' Licence kinds of the installation, told apart by a text in the connection string
' (frmBuscarClientesTalleres).
Public Module TiposInstalacion
    Public Const Instancia As String = "instancia"
    Public Const Labores As String = "labores"
    Public Const Agencia As String = "agencia"
    Public Const StrServicios As String = "servicios"
    Public Const Retail As String = "RETAIL"
End Module

Partial Public Module MiEmpresa
    Public codigo As Long
    Public nombre As String = ""
End Module

Namespace FacturacionElectronicaPV

    Partial Module FuncionesComunes
        ' Issuer's data of TicketBAI (none: no invoicing system is active).
        Public CiudadTicketbai As String = ""
        Public ProvinciaTicketbai As String = ""
        Public RazonTicketbai As String = ""
        Public dniTicketbai As String = ""
        Public tlfTicketbai As String = ""

        ' A Spanish NIF: eight digits and the letter of their remainder by 23.
        Public Function Verificar_NIF(ByVal dni As String) As Boolean
            Dim d As String = UCase(Trim(dni))
            If d.Length <> 9 OrElse Not IsNumeric(d.Substring(0, 8)) Then Return False
            Return "TRWAGMYFPDXBNJZSQVHLCKE"(CInt(d.Substring(0, 8)) Mod 23) = d(8)
        End Function

        ' A NIE: X, Y or Z (0, 1, 2) before seven digits, then the NIF letter of the whole number.
        Public Function Verificar_NIE(ByVal dni As String) As Boolean
            Dim d As String = UCase(Trim(dni))
            If d.Length <> 9 OrElse "XYZ".IndexOf(d(0)) < 0 Then Return False
            Return Verificar_NIF("XYZ".IndexOf(d(0)) & d.Substring(1))
        End Function
    End Module

    ' The host's notices of electronic invoicing: not rebuilt; a plain window with its title.
    Public Class frmEnviosPendientes
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal cn As Object, ByVal disco As String, ByVal proc As String, ByVal titulo As String, ByVal posicion As Point, ByVal tamano As Size)
            MyBase.New(titulo)
        End Sub
    End Class

    Public Class frmAvisoClienteIncompleto
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal cn As Object, ByVal disco As String, ByVal proc As String, ByVal titulo As String, ByVal posicion As Point, ByVal tamano As Size, ByVal codigo As Long)
            MyBase.New("Cliente incompleto " & codigo)
        End Sub
    End Class

    Public Class frmAvisoVeriFactu
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal cn As Object, ByVal disco As String, ByVal proc As String, ByVal titulo As String, ByVal posicion As Point, ByVal tamano As Size)
            MyBase.New("VeriFactu")
        End Sub
    End Class

    Public Class frmAvisoTicketbai
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal cn As Object, ByVal disco As String, ByVal proc As String, ByVal fichero As String, ByVal posicion As Point, ByVal tamano As Size)
            MyBase.New("TicketBAI")
        End Sub
    End Class

End Namespace

Namespace EnvioEmail
    Public Class frmEnviosGarraVio
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal codigo As Long)
            MyBase.New("Envíos")
        End Sub
    End Class
    Public Class frmEnvioEnlaces
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal codigo As Long)
            MyBase.New("Envío de enlaces")
        End Sub
    End Class
End Namespace

Namespace VisorRegistros
    ' The host's choice of program for the registration viewer: nothing to choose here (Cancel).
    Public Class frmSelPrograma
        Inherits VentanaAnfitrionTalleres
        Public codPrograma As Long
        Public nomPrograma As String = ""
        Public versionPrograma As String = ""
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal permisos As PermisosEmpleado.PermisosEmpleado)
            MyBase.New("Programas")
        End Sub
    End Class
    Public Class frmModificarRegistro
        Inherits VentanaAnfitrionTalleres
        Public txtEstado As New TextBox
        Public txtTipoLicencia As New TextBox
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal ParamArray datos() As Object)
            MyBase.New("Registro")
        End Sub
    End Class
End Namespace

' The host's constants that frmClientesTalleres reads.
Public Module Constantes
    Public ReadOnly FECHA_NULA As Date = New Date(1900, 1, 1)
    ' Customers above this id are shops of their own, filtered by id and shop.
    Public Const IDCLIENTE_TIENDAS_FARMACIAS As Long = 1
    Public Const TIENDA_TODAS As Long = 0
    ' Where the customer screen was opened from (the document it opens for a vehicle).
    Public Const PresupuestoTalleresString As String = ProcedimientosAlmacenados.Proc_presupuesto
    Public Const RecogidaString As String = ProcedimientosAlmacenados.Proc_recogidas
    Public Const VentaTalleresString As String = ProcedimientosAlmacenados.Proc_ordenTrabajo
    Public Const VentasString As String = NombresSistemas.SyvavanWin
End Module

' Names of the local database's tables and columns for the workshops' customers and their messages.
Public Module ConstantesBBDDLocal
    Public Const c_TablaTallereresClientes As String = "TalleresClientes"
    Public Const c_TablaEnvioMensajesHisto As String = "EnvioMensajesHisto"
    Public Const c_CampoId_MensajesConexionMovil As String = "Id"
    Public Const c_Campo_ClientesTalleres_ABierto As String = "Abierto"
    Public Const c_Campo_ClientesTalleres_Accesos As String = "Accesos"
    Public Const c_Campo_ClientesTalleres_Comentarios As String = "Comentarios"
    Public Const c_Campo_ClientesTalleres_Email As String = "Email"
    Public Const c_Campo_ClientesTalleres_EmailContacto As String = "EmailContacto"
    Public Const c_Campo_ClientesTalleres_FechaInteresado As String = "FechaInteresado"
    Public Const c_Campo_ClientesTalleres_Idmensajemovil As String = "IdMensajeMovil"
    Public Const c_Campo_ClientesTalleres_Interesado As String = "Interesado"
    Public Const c_Campo_ClientesTalleres_Telefono1 As String = "Telefono1"
    Public Const c_Campo_ClientesTalleres_Telefono2 As String = "Telefono2"
    Public Const c_Campo_ClientesTalleres_Telefono3 As String = "Telefono3"
    Public Const c_Campo_TallereresClientes_Contacto As String = "Contacto"
    Public Const c_Campo_TallereresClientes_IdCliente As String = "IdCliente"
    Public Const c_Campo_TallereresClientes_Movil As String = "Movil"
    Public Const c_Campo_ConexionUsuariosPCMensajes_AbierTo As String = "Abierto"
    Public Const c_Campo_ConexionUsuariosPCMensajes_ComentariosCliente As String = "ComentariosCliente"
    Public Const c_Campo_ConexionUsuariosPCMensajes_ContactoPC As String = "ContactoPC"
    Public Const c_Campo_ConexionUsuariosPCMensajes_Email As String = "Email"
    Public Const c_Campo_ConexionUsuariosPCMensajes_FechaInteresado As String = "FechaInteresado"
    Public Const c_Campo_ConexionUsuariosPCMensajes_IdCliente As String = "IdCliente"
    Public Const c_Campo_ConexionUsuariosPCMensajes_IdUsuarioPCMensajes As String = "IdUsuarioPCMensajes"
    Public Const c_Campo_ConexionUsuariosPCMensajes_Interesado As String = "Interesado"
    Public Const c_Campo_ConexionUsuariosPCMensajes_Movil As String = "Movil"
    Public Const c_Campo_ConexionUsuariosPCMensajes_Telefono As String = "Telefono"
    Public Const c_Campo_ConexionUsuariosPCMensajes_Telefono2 As String = "Telefono2"
    Public Const c_Campo_ConexionUsuariosPCMensajes_Telefono3 As String = "Telefono3"
    Public Const c_Campo_ConexionUsuariosPCMensajes_email_contacto As String = "EmailContacto"
    Public Const c_Campo_ConexionUsuariosPC_MensajeUsuario As String = "MensajeUsuario"
    Public Const c_Campo_OClientes_CodigoClienteConexionLocal As String = "CodigoClienteConexionLocal"
    Public Const c_Campo_OperariosTb_Operario As String = "Operario"
    Public Const c_Consulta_Select_CamposTabla_CampoValor As String = "SELECT * FROM "
End Module

' Pieces of the SQL of the workshop registrations (RegistroAveriasTalleres joined to its shop).
Public Module constantesComunes
    Public Const consultaTienda As String = "Tiendas t ON t.idCliente = a.idCliente AND t.tienda = a.tienda"
    Public Const AND_IdCliente As String = " AND t.idCliente = "
    Public Const AND_Tienda As String = " AND t.tienda = "
    Public Const AND_Codigo As String = " WHERE a.codigo = "
    Public Const AND_IdClienteRegistro As String = " AND a.idCliente = "
    Public Const AND_TiendaRegistro As String = " AND a.tienda = "
    Public Const constante1 As String = "1"
    Public Const constante3 As String = "'"
    Public Const constante9 As String = "01/01/1900 0:00:00"
    Public Const constanteGuion As String = "',"
End Module

Public Module GestionInfoNuevos
    Public Enum Estado
        Urgente = 1
        NoUrgente1Mes = 2
        NoUrgente2Meses = 3
        NoUrgente3Meses = 4
        NoUrgente6Meses = 5
        NoUrgente12Meses = 6
        Venta = 7
    End Enum
End Module

' The host's electronic-invoicing switches of this session: none is on.
Public Module FuncionesGlobales
    Public TicketBaiActivado As Boolean = False
    Public TicketBaiActivo As Boolean = False
    Public VeriFactuActivado As Boolean = False
    Public VeriFactuActivo As Boolean = False
    Public Function UsarODBC() As Boolean
        Return False
    End Function
End Module

Public Module Base_De_Datos
    Public Const cAzure As String = "azure"
End Module

' Sales employees whose workshops are read from their own views.
Public Module EmpleadoActual
    Public Const VENTAS_SABADELL As String = "SABADELL"
    Public Const VENTAS_VALENCIA As String = "VALENCIA"
End Module

' Columns of the host's sales grids.
Public Module VentasGridView
    Public Const ColIdVehiculo As String = "idVehiculo"
End Module

Public Module clFunciones
    ' A date as a SQL literal 'yyyyMMdd'; no date is '19000101'.
    Public Function GetFechaNull(ByVal fecha As Object) As String
        If fecha Is Nothing OrElse IsDBNull(fecha) Then Return "'19000101'"
        Return "'" & CDate(fecha).ToString("yyyyMMdd") & "'"
    End Function
End Module

Public Module Funciones
    ' The text of a cell, "" for an empty one.
    Public Function TextoCelda(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return CStr(valor)
    End Function
End Module

Partial Public Module Globales
    ' A data set with no rows, for grids with nothing to show.
    Public ReadOnly emptyDS As New DataTable
End Module

Namespace Agenda
    ' The host's diary of appointments: not rebuilt.
    Public Class frm_General
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal asunto As String)
            MyBase.New("Agenda: " & asunto)
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal licencia As Object, ByVal asunto As String) As frm_General
            Return New frm_General(asunto)
        End Function
    End Class
End Namespace

Namespace VisorAzure
    ' The host's offer of an Azure server (hiring one is not possible here): a plain window.
    Public Class frmVisor
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, Optional ByVal licencia As String = "", Optional ByVal disco As String = "", Optional ByVal procesador As String = "")
            MyBase.New("Servidores Azure")
        End Sub
    End Class
End Namespace

Partial Public NotInheritable Class Clientes_Ventas
    Partial Public Class AbrirVentas
        ' Opens the workshop sale of a customer's vehicle: the host's sales window is not here.
        Public Sub AbreVentaTalleres(ByVal bd As Object, ByVal ut As Object, ByVal permisos As Object, ByVal origen As String, ByVal codigo As Long, ByVal codVehiculo As Object)
            MsgBox("Las ventas las abre el programa anfitrión, que no está aquí.")
        End Sub
    End Class
End Class

' The host's document windows of the workshop (budget / work order, pick-up): not rebuilt.
Public Class frmOrdenTrabajo
    Inherits VentanaAnfitrionTalleres
    Public Sub New(ByVal tipo As String)
        MyBase.New("Orden de trabajo " & tipo)
    End Sub
    Public Shared Function Instance(ByVal bd As Object, ByVal ut As Object, ByVal permisos As Object, ByVal tipo As String, ByVal codigo As Long, ByVal fila As Object) As frmOrdenTrabajo
        Return New frmOrdenTrabajo(tipo)
    End Function
End Class

Public Class frmRecogida
    Inherits VentanaAnfitrionTalleres
    Public Sub New(ByVal tipo As String)
        MyBase.New("Recogida " & tipo)
    End Sub
    Public Shared Function Instance(ByVal bd As Object, ByVal ut As Object, ByVal permisos As Object, ByVal tipo As String, ByVal codigo As Long, ByVal fila As Object) As frmRecogida
        Return New frmRecogida(tipo)
    End Function
End Class

' The host's windows that frmClientesTalleres opens from its buttons (statistics, incidents, the
' knowledge base, contacts): not rebuilt; each is a plain window with its title.
Namespace Estadisticas
    Public Class frmPrincipal
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Estadísticas")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal disco As String, ByVal proc As String) As frmPrincipal
            Return New frmPrincipal()
        End Function
    End Class
    Public Class fmVentasAnuales
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Ventas anuales")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado) As fmVentasAnuales
            Return New fmVentasAnuales()
        End Function
    End Class
    Public Class frmEstadXProducto
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Estadística por producto")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado) As frmEstadXProducto
            Return New frmEstadXProducto()
        End Function
    End Class
    Public Class frmVentasDia
        Inherits VentanaAnfitrionTalleres
        ' The customer chosen in the window (none).
        Public codClienteSeleccionado As Long
        Public Sub New()
            MyBase.New("Ventas por horas")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal porHoras As Boolean) As frmVentasDia
            Return New frmVentasDia()
        End Function
    End Class
End Namespace

Namespace Incidencias
    Public Class frmPrincipal
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Incidencias")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal codigo As Long, ByVal nueva As Boolean) As frmPrincipal
            Return New frmPrincipal()
        End Function
    End Class
End Namespace

Namespace GestionConocimiento
    Public Class frmPrincipal
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Gestión del conocimiento")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal codigo As Long) As frmPrincipal
            Return New frmPrincipal()
        End Function
    End Class
End Namespace

Namespace ContactBusiness
    Public Class frmPrincipal
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Contact Business")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado) As frmPrincipal
            Return New frmPrincipal()
        End Function
    End Class
End Namespace

Namespace ConexionODBC
    Public Class frmRegistroCliente
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal codigo As Long)
            MyBase.New("Registro del cliente " & codigo)
        End Sub
    End Class
End Namespace

Namespace VisorRegistros
    ' The host's search of licence registrations (a licence service): it finds none.
    Public Class Principal
        Public Sub BuscarLicencia(ByVal grid As DataGridView, ByVal idTienda As Object, ByVal tipo As String, ByVal filtro As String, ByVal otro As String)
            grid.DataSource = Nothing
        End Sub
        Public Sub BuscarLicenciaNuevo(ByVal grid As DataGridView, ByVal idTienda As Object, ByVal tipo As String, ByVal filtro As String, ByVal otro As String)
            grid.DataSource = Nothing
        End Sub
        Public Function BuscarXCriterio(ByVal tipo As Object, ByVal nombre As String, ByVal email As String, ByVal telefono As String, ByVal licencia As String) As DataTable
            Return Nothing
        End Function
    End Class
End Namespace

' The host's globals about how it runs: this stand-in is not one of the host's modules.
Public Module clasepublica
    Public Function comprobarEjecutandoDesdeModulos(ByVal bd As ConexionBD.ConexionBD) As Boolean
        Return False
    End Function
End Module

' Declares the fields of frmClientes, a Windows Forms form: Friend WithEvents references to its
' controls, grid columns, charts and timers, plus Private state such as flags, an OleDb connection
' and helper objects. WithEvents lets the class's methods attach to each control's events through
' Handles clauses, and Friend opens the controls to other code in the same assembly. No field has
' an initializer, so each Boolean starts False, each number at zero and each object reference as
' Nothing until code assigns it. The imports make names from ConexionBD, EnvioMensajes, Permisos,
' System.Data.OleDb and System.Math usable unqualified, for example Round rather than Math.Round.
Imports ConexionBD
Imports EnvioMensajes
Imports System.Net.WebRequestMethods
Imports System.Data.OleDb
Imports System.ServiceModel.Security.Tokens
Imports System.Math
Imports System.ComponentModel
Imports System.Security.Policy
Imports Permisos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These two flags have no initializer, so both start False when the form is constructed and
    ''' change only when code assigns them.
    ''' </summary>
    Private bLoading As Boolean
    Private bError As Boolean
    ''' <summary>
    ''' Holds a PermisosEmpleado.PermisosEmpleado object from the imported Permisos namespace; it is
    ''' Nothing until assigned, so reading any of its members before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private UsuarioActivo As PermisosEmpleado.PermisosEmpleado

    ''' <summary>
    ''' Starts as Nothing like every object field here, so it must be assigned before any of its
    ''' members are called.
    ''' </summary>
    Private Utilidad As Utilidades.Utilidades1

    Private QuienAccede As String ' Id de quien accede al programa

    ''' <summary>
    ''' A Long is 64-bit, so this can hold values up to 9,223,372,036,854,775,807; until code
    ''' assigns it the value is 0.
    ''' </summary>
    Private IdClientes As Long


    Private bSinPoblacion As Boolean  ' Saber si el cliente, a crear, no tiene poblaciones
    ''' <summary>
    ''' Declared next to bSinPoblacion with the same False default; the two are separate flags and
    ''' setting one does not change the other.
    ''' </summary>
    Private bSinProvincia As Boolean

    ''' <summary>
    ''' Declared Private and without WithEvents, so connection events such as StateChange cannot be
    ''' bound with a Handles clause; it stays Nothing until a connection object is assigned.
    ''' </summary>
    Private OleDbConnection1 As OleDbConnection   ' Conexion con la base de datos

    ''' <summary>
    ''' Holds a Redimensionar.Colorear object; Nothing until assigned.
    ''' </summary>
    Private Colorear As Redimensionar.Colorear
    ''' <summary>
    ''' Shared means there is one slot for the whole class, not one per form, so a reference stored
    ''' here from any frmClientes instance is what every other instance reads back.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmClientes


    ''' <summary>
    ''' In designer-generated forms this container holds non-visual components the designer creates,
    ''' so that disposing the container also disposes them.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field from here down is Friend WithEvents; assigning a new object to one of
    ''' them detaches Handles-bound handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtDescuento As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents chkVip As CheckBox
    Friend WithEvents chkClienteMuerto As CheckBox
    Friend WithEvents chkNoAtender As CheckBox
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents frDirEnt As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents txtCPEnt As TextBox
    Friend WithEvents txtProvEnt As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtPobEnt As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txtDirEnt As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtCif As TextBox
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents txtNomComercial As TextBox
    Friend WithEvents frDirFact As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents txtCPFact As TextBox
    Friend WithEvents txtProvFact As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtPobFact As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtDirFact As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cmdDirEnt As Button
    Friend WithEvents cmdDirFact As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtMovil As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents picClientesEmpleado As PictureBox
    Friend WithEvents Label46 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents txtLine As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents txtWhatsapp As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents txtTelefono2 As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents cbEmpleados As ComboBox
    Friend WithEvents lblnomEmp As Label
    ''' <summary>
    ''' Its two text columns below are separate column objects; a DataGridViewColumn can belong to
    ''' only one DataGridView at a time.
    ''' </summary>
    Friend WithEvents gridClientes As DataGridView
    Friend WithEvents Label54 As Label
    Friend WithEvents codigo_cli As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents frEnviarEmail As Panel
    Friend WithEvents cmdCancelarEmail As Button
    Friend WithEvents cmdEnviarEmail As Button
    Friend WithEvents txtMensajeCorreo As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents txtDirEnvio As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents txtAsunto As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents frListaClientes As Panel
    Friend WithEvents lblCaracteres As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents picYoutube As PictureBox
    Friend WithEvents txtYoutube As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents optDebito As RadioButton
    Friend WithEvents optCredito As RadioButton
    Friend WithEvents lblObligatorioCuenta As Label
    Friend WithEvents lblObligatorioBanco As Label
    Friend WithEvents txtVenc2 As TextBox
    Friend WithEvents lblVencimiento As Label
    Friend WithEvents txtPendiente As TextBox
    Friend WithEvents lblInfoPendiente As Label
    Friend WithEvents frPagos As Panel
    Friend WithEvents lblInfoSaldo As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents frEliminarPago As Panel
    Friend WithEvents frEliminacionFactura As Panel
    Friend WithEvents Button4 As Button
    Friend WithEvents Label62 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label63 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Label65 As Label
    Friend WithEvents Button6 As Button
    Friend WithEvents gridPagos As DataGridView
    Friend WithEvents lblTotalSaldo As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents lblNumFacturaCobro As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Label70 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents txtVenc3 As TextBox
    Friend WithEvents txtVenc1 As TextBox
    Friend WithEvents frVencimientos As Panel
    Friend WithEvents Label71 As Label
    Friend WithEvents cbZona As ComboBox
    Friend WithEvents cbPais_Fact As ComboBox
    Friend WithEvents cbPais_Ent As ComboBox
    Friend WithEvents frRegistros As Panel
    Friend WithEvents Button9 As Button
    Friend WithEvents Label72 As Label
    Friend WithEvents gridRegistros As DataGridView
    Friend WithEvents lblInfoCliente As Label
    Friend WithEvents cmdNuevoVentaTPV As Button
    Friend WithEvents Label10 As Label
    ''' <summary>
    ''' Typed as RegistroGarraVio and declared WithEvents, so the class can handle the events that
    ''' type raises.
    ''' </summary>
    Friend WithEvents regSM As RegistroGarraVio
    Friend WithEvents Button8 As Button
    Friend WithEvents frPasarelaCobros As Panel
    Friend WithEvents Label74 As Label
    Friend WithEvents txtPWPasarela As TextBox
    Friend WithEvents Label73 As Label
    Friend WithEvents txtIDPasarela As TextBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents lblInfoDistribucion As Label
    ''' <summary>
    ''' Declared WithEvents like the other timers here, so its timer event can be handled with a
    ''' Handles clause once an instance is assigned.
    ''' </summary>
    Friend WithEvents tmrDatafono As Timer
    ''' <summary>
    ''' Typed as PanelRedondeado rather than the standard Panel used for the other frames.
    ''' </summary>
    Friend WithEvents frBotonera As PanelRedondeado
    Friend WithEvents Label75 As Label
    Friend WithEvents Botonera1 As TableLayoutPanel
    Friend WithEvents Label81 As Label
    Friend WithEvents Label79 As Label
    Friend WithEvents Label78 As Label
    ''' <summary>
    ''' These text columns, all ending in _azure_1, plus TABLA_1, show each cell's value as text;
    ''' their names are used only as column identifiers here.
    ''' </summary>
    Friend WithEvents email_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents pais_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents licencia_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents FechaInicio_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents f_caducidad_Azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents ultimo_Acceso_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents HoraAcceso_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents NroAccesos_Azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents NroFacutar_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents estadoLicencia_Azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents cTipolicencia_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents tipoLicencia_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents version_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents disco_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents procesaador_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents codPrograma_azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents TABLA_1 As DataGridViewTextBoxColumn
    Friend WithEvents LicTemporal_Azure_1 As DataGridViewTextBoxColumn
    Friend WithEvents btnEnviarRenovaciones As Button
    Friend WithEvents btnEnviarActualizaciones As Button
    Friend WithEvents btnGuardarBoteAct As Button
    Friend WithEvents lblNumLlamadas As Label
    Friend WithEvents cmdTpv As Button
    Friend WithEvents cmdRecuperar As Button
    Friend WithEvents cmdComprobarAlbaranes As Button
    Friend WithEvents cmdComprobarRenovaciones As Button
    Friend WithEvents cmdEnviarPromos As Button
    ''' <summary>
    ''' Image columns such as Copiar, borrar and Modificar show a picture in each cell; clicks on
    ''' them arrive through the owning grid's cell click events, which report the column index.
    ''' </summary>
    Friend WithEvents Copiar As DataGridViewImageColumn
    Friend WithEvents borrar As DataGridViewImageColumn
    Friend WithEvents Modificar As DataGridViewImageColumn
    Friend WithEvents numero As DataGridViewTextBoxColumn
    Friend WithEvents tipoToString As DataGridViewTextBoxColumn
    Friend WithEvents codTipoAlbaran As DataGridViewTextBoxColumn
    Friend WithEvents fechaVenta As DataGridViewTextBoxColumn
    Friend WithEvents datoscliente As DataGridViewTextBoxColumn
    Friend WithEvents VerEstadistica As DataGridViewImageColumn
    Friend WithEvents Conceptos As DataGridViewTextBoxColumn
    Friend WithEvents MostrarFormaPago As DataGridViewImageColumn
    Friend WithEvents colCliente As DataGridViewTextBoxColumn ' the grid column "cliente"; the name cliente is the flag frmClientes.FiltroVentas.vb reads
    Friend WithEvents estado As DataGridViewTextBoxColumn
    Friend WithEvents totalPresupuesto As DataGridViewTextBoxColumn
    Friend WithEvents valirpf As DataGridViewTextBoxColumn
    Friend WithEvents irpf_porcentaje As DataGridViewTextBoxColumn
    Friend WithEvents valrEquiv As DataGridViewTextBoxColumn
    Friend WithEvents rEquiv_porcentaje As DataGridViewTextBoxColumn
    Friend WithEvents Ver As DataGridViewImageColumn
    Friend WithEvents Enviar As DataGridViewImageColumn
    Friend WithEvents movimientos As DataGridViewImageColumn
    Friend WithEvents frVerEstadisticas As GroupBox
    Friend WithEvents tmrTopBaja As Timer
    Friend WithEvents tmrTop As Timer
    Friend WithEvents frComparativa As Panel
    Friend WithEvents cbProductos As ComboBox
    Friend WithEvents frTotalGastos As GroupBox
    Friend WithEvents lblTotalGastos As Label
    Friend WithEvents frTotalFacturas As GroupBox
    Friend WithEvents lblTotalFacturas As Label
    Friend WithEvents cmdCerrarEstadistica As Button
    ''' <summary>
    ''' A Chart from the Windows Forms DataVisualization charting library; its plotted data lives in
    ''' the chart's Series collection, and chartFacturas below is a second, independent Chart.
    ''' </summary>
    Friend WithEvents chartComparativa As DataVisualization.Charting.Chart
    Friend WithEvents Label92 As Label
    Friend WithEvents lblMensajePrivado As Label
    Friend WithEvents btnEnviarMP As Button
    Friend WithEvents tmrMensajePrivado As Timer
    Friend WithEvents frPromo As Panel
    Friend WithEvents lblClientesPromo As Label
    Friend WithEvents chkClientesPromo As CheckBox
    Friend WithEvents cmdCargarIA As Button
    Friend WithEvents chkGenerico As CheckBox
    Friend WithEvents cmdAlbaranesAVellerel As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents chartFacturas As DataVisualization.Charting.Chart
    Friend WithEvents cmdVentasXMeses As Button
    Friend WithEvents Label95 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents frEstadisticaXMeses As GroupBox
    Friend WithEvents cmdGraficoFac As Button
    Friend WithEvents cmdGraficoAlb As Button
    Friend WithEvents cmdGraficoPresu As Button
    Friend WithEvents chkEsExtranjero As CheckBox
    Friend WithEvents cmdComprasWeb As Button
    Friend WithEvents cmdAsistenciaAzure As Button

    ''' <summary>
    ''' Private and not WithEvents, so the viewer form's events cannot be bound with Handles; the
    ''' reference is Nothing until a viewer instance is assigned.
    ''' </summary>
    Private frmVisor As VisorRegistros.frmVisorRegistros
    ''' <summary>
    ''' Fully qualified as ConexionBD.ConexionBD even though ConexionBD is imported; both spellings
    ''' name the same type.
    ''' </summary>
    Private Conexion As ConexionBD.ConexionBD
    Private sCadena As String
    ''' <summary>
    ''' From here to the end the Private fields are plain values with no initializer: strings start
    ''' as Nothing, Booleans False, numbers zero.
    ''' </summary>
    Private bActivo As Boolean
    Private sValor As String
    ''' <summary>
    ''' A Button reference without WithEvents, so storing a button here binds no handlers to it; it
    ''' only points at an existing control.
    ''' </summary>
    Private btnActivo As Button
    Private sTipo As String
    Private bCambios As Boolean
    Private bNuevo As Boolean
    ''' <summary>
    ''' A Double starts at 0.0 and holds fractional values, unlike the Integer fields that follow.
    ''' </summary>
    Private dValor As Double
    ''' <summary>
    ''' Integer is 32-bit; with VB's default integer overflow checking, arithmetic past
    ''' 2,147,483,647 raises OverflowException instead of wrapping.
    ''' </summary>
    Private iIndice As Integer
    Private iPosicion As Integer
    Private bMovimiento As Boolean
    Private iContador As Integer
    Private bResalte As Boolean
    Private sDestino As String
    ''' <summary>
    ''' Like the other Boolean fields in this group, bEnvio and bBusqueda start False and keep their
    ''' last assigned value for the life of the form instance.
    ''' </summary>
    Private bEnvio As Boolean
    Private bBusqueda As Boolean
End Class

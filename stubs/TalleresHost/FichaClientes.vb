' Stand-in for the host program of the "Talleres" family (see TalleresHost.vbproj): the names of the
' host that only frmClientes (Clientes/src/frmClientes*.vb) calls. Called members only. The
' host's own windows (viewers, mail, statistics, sales) are not rebuilt: each is a plain window.

' The host's names of its tables, columns and documents.
Public Class ConstantesVentas
    Public Class tablas
        Public Const clientes As String = "clientes"
        Public Const documentos As String = "documentos"
    End Class
    Public Class clientes
        Public Const codigo As String = "codigo"
    End Class
    Public Class columnas
        Public Const plantilla_reporting As String = "plantilla_reporting"
        Public Const tlfo_movil As String = "movil"
    End Class
    Public Class documentos
        Public Const contrato_de_venta As String = "contrato_de_venta"
    End Class
    Public Class consultas
        ' The printer and report template of a document of a shop: the statement, its values as parameters.
        Public Shared Function getImpresora_y_plantilla(tabla As String, documento As String, tienda As Object) As SqlClient.SqlCommand
            Dim cmd As New SqlClient.SqlCommand("SELECT impresora, plantilla_reporting FROM " & tabla & " WHERE documento = @documento AND tienda = @tienda")
            cmd.Parameters.AddWithValue("@documento", documento)
            cmd.Parameters.AddWithValue("@tienda", CLng(Val(tienda)))
            Return cmd
        End Function
    End Class
End Class

Public Class ConstantesIncidencia
    Public Class tipos
        Public Const MODIFICACION As String = "MODIFICACION"
    End Class
End Class

Public NotInheritable Class Clientes_Ventas
    Public Const nombre_tabla As String = "clientes"
    Public Class descripcion
        Public Const MODIFICACION As String = "Modificación del cliente"
    End Class
    ' The host's sales window: not rebuilt.
    Public Class AbrirVentas
        Public Sub AbreVentaTPV(bd As Object, ut As Object, permisos As Object, ruta As Object, codigo As Object)
            MsgBox("Las ventas las abre el programa anfitrión, que no está aquí.")
        End Sub
        Public Sub AbreVenta(bd As Object, permisos As Object, acceso As Object, iniciales As String, codigo As Long)
            MsgBox("Las ventas las abre el programa anfitrión, que no está aquí.")
        End Sub
    End Class
End Class

Public NotInheritable Class Imprimir
    Public Const vCierto As Boolean = True
End Class

Public NotInheritable Class Formatos
    Public Const FechaSQL As String = "yyyy-MM-dd HH:mm:ss"
End Class

Public NotInheritable Class Tablas
    Public Const estadisticas As String = "estadisticas"
End Class

' The host's globals about the connection in use.
Partial Public Module Globales
    Public tipoConexion As String = ""
    Public tipoConexionInicial As String = ""
End Module

' The host's signed-in session: the employee and the shop's pages.
Public NotInheritable Class Principal
    Public Shared codigo As Long
    Public Shared nombre As String = ""
    Public Shared webFacebook As String = "https://www.facebook.com/"
    Public Shared webTwitter As String = "https://twitter.com/"
    Public Shared WebYoutube As String = "https://www.youtube.com/"

    ' frmClientes searches the demos and licences through the session (frmClientes.DemosLicencias.vb): the search
    ' of licence registrations is VisorRegistros.Principal's.
    Public Function BuscarXCriterio(ByVal tipo As Object, ByVal nombre As String, ByVal email As String, ByVal telefono As String, ByVal licencia As String) As DataTable
        Return New VisorRegistros.Principal().BuscarXCriterio(tipo, nombre, email, telefono, licencia)
    End Function
End Class

' The host's company settings.
Partial Public Module MiEmpresa
    Public idCliente As Long
    Public Muestra_Consecionario_Recargo As Boolean
End Module

' The host's state of electronic invoicing (TicketBAI / VeriFactu) for this session.
Public NotInheritable Class FacturacionElectronicaEnProduccion
    Public Shared TieneActivadoVeriFactu As Boolean
    Public Shared TieneActivadoTicketBai As Boolean
    Public Shared TieneFacturacionElectronica As Boolean
    Public Shared EnviosPendientes As Integer
    Public Shared EnviosPendientesTicketBai As Integer
    Public Shared MiTicket As String = "0"
    Public Shared MiCadenaQR As String = ""

    ' True when the host's configuration marks electronic invoicing as on.
    Public Shared Function ObtenerFacturacionElectronica(bd As ConexionBD.ConexionBD) As Boolean
        Return TieneActivadoVeriFactu OrElse TieneActivadoTicketBai
    End Function
End Class

Namespace FacturacionElectronicaPV

    ' The host's electronic-invoicing library (it sends invoices to the tax offices' services, which
    ' can't be had here): no invoicing system is active, so nothing is ever sent.
    Public Class ConexionNet
        Public conexion As Object
        Public Sub New(cn As Object)
            conexion = cn
        End Sub
    End Class

    Partial Public Module FuncionesComunes
        Public claveCertificadoTicketbai As String = ""
        Public claveCertificadoVeriFactu As String = ""
        Public NombrecertificadoTicketbai As String = ""
        Public NombrecertificadoVeriFactu As String = ""

        Public Function TieneActivadoVeriFactu(cn As ConexionNet) As Boolean
            Return False
        End Function
        Public Function TieneActivadoTicketBai(cn As ConexionNet) As Boolean
            Return False
        End Function
        Public Sub CargarDatosVeriFactu(cn As ConexionNet)
        End Sub
        Public Sub CargarDatosTicketBai(cn As ConexionNet)
        End Sub
        Public Function EnviosPendientesVeriFactu(cn As ConexionNet) As Integer
            Return 0
        End Function
        Public Function EnviosPendientesTicketBai(cn As ConexionNet) As Integer
            Return 0
        End Function
        Public Sub GuardarFacturaElectronica(cn As ConexionNet, esBoleta As Boolean, serie As Long, numero As Long)
        End Sub
        Public Sub PonerEstadoPendiente(cn As ConexionNet)
        End Sub
        Public Sub PonerEstadoPendienteVeriFactu(cn As ConexionNet)
        End Sub

        ' A customer's last electronic invoice (its series, number, date, amount): with no invoicing
        ' system active there is none, and the series comes back empty.
        Public Function ObtenerDatosTicketBaiClienteXCodigo(cn As ConexionNet, codigo As Long, ByRef numeroVenta As String, ByRef fechaHora As String, ByRef importe As String, ByRef numeroFactura As String) As String
            Return ""
        End Function
        Public Function ObtenerDatosVeriFactuClienteXCodigo(cn As ConexionNet, codigo As Long, ByRef numeroVenta As String, ByRef fechaHora As String, ByRef importe As String, ByRef numeroFactura As String) As String
            Return ""
        End Function
    End Module

    Public Module FuncionesModificacionFacturas
        Public Function ObtenerNumFacConsecutivo(cn As ConexionNet) As Long
            Return 0
        End Function
    End Module

    Public Class EnviarFacturaPV_F
        Public Sub New(cn As ConexionNet, numero As String, esBoleta As Boolean)
        End Sub
        Public Sub Enviar()
        End Sub
    End Class

    Public Class EnviarFacturaVF_F
        Public Sub New(cn As ConexionNet, numero As String, esBoleta As Boolean)
        End Sub
        Public Sub Enviar()
        End Sub
    End Class

End Namespace

Namespace VisorRegistros

    ' The host's licence-registration viewer: not rebuilt; it opens empty and selects no customer.
    Public Class frmVisorRegistros
        Inherits Form
        Public Event SeleccionaCliente()
        Public codCliente As Long

        Public Sub New(bd As ConexionBD.ConexionBD, permisos As PermisosEmpleado.PermisosEmpleado, codPrograma As Object, nomPrograma As Object, versionPrograma As Object)
            Text = "Visor de registros"
        End Sub
    End Class

End Namespace

Namespace EnvioEmail

    ' The host's mail sender: sends through the SMTP server on this machine (Servidor) and keeps a
    ' history row of each message sent to a customer (historicoEnvios, the list frmClientes shows).
    Public Class EnviarCorreo
        Protected bd As ConexionBD.ConexionBD
        Public posicionEspera As Point
        Public tamEspera As Size

        Public Sub New(_bd As ConexionBD.ConexionBD, configuracion As Object, Optional esperar As Boolean = True)
            bd = _bd
        End Sub

        Public Sub EnviarMensajeSimple(destinatario As String, asunto As String, texto As String, remitente As String)
            Using smtp As System.Net.Mail.SmtpClient = Servidor()
                smtp.Send(New System.Net.Mail.MailMessage("crm@localhost", destinatario, asunto, texto & vbCrLf & remitente))
            End Using
        End Sub

        Public Sub EnviarMensajeNotificacionLicAnual(email As String, tipoCliente As String, contacto As String, clave As String, emailDenuncia As String)
            EnviarMensajeSimple(email, "Licencia anual " & tipoCliente, contacto & vbCrLf & emailDenuncia, "")
        End Sub

        Public Sub GuardarHistoricoEnvios(codigoDestino As Long, tipoDestino As String, direccion As String, texto As String, codigoEmpleado As Long)
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO historicoEnvios (codigoCliente, tipo, email, direccion, descripcion, codigoEmpleado, Fecha) " &
                                                "VALUES (@cliente, @tipo, @direccion, @direccion, @texto, @empleado, @fecha)")
            cmd.Parameters.AddWithValue("@cliente", codigoDestino)
            cmd.Parameters.AddWithValue("@tipo", tipoDestino)
            cmd.Parameters.AddWithValue("@direccion", direccion)
            cmd.Parameters.AddWithValue("@texto", texto)
            cmd.Parameters.AddWithValue("@empleado", codigoEmpleado)
            cmd.Parameters.AddWithValue("@fecha", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
            bd.GrabacionBD(cmd)
        End Sub
    End Class

End Namespace

Namespace ServicioCorreos

    Public Class EnviarCorreo
        Inherits EnvioEmail.EnviarCorreo
        Public Sub New(_bd As ConexionBD.ConexionBD, configuracion As Object)
            MyBase.New(_bd, configuracion)
        End Sub
    End Class

    ' The host's mail-management window: not rebuilt.
    Public Class frmServiciosEmailGestion
        Inherits Form
        Public Shared Function Instance(bd As ConexionBD.ConexionBD, ut As Utilidades.Utilidades1) As frmServiciosEmailGestion
            Return New frmServiciosEmailGestion With {.Text = "Gestión de correos"}
        End Function
    End Class

End Namespace

Namespace EnvioMensajes

    ' The host's SMS window: not rebuilt.
    Public Class frmMensaje
        Inherits Form
        Public Sub New(bd As ConexionBD.ConexionBD, ut As Utilidades.Utilidades1, codigoCliente As Integer, texto As String)
            Text = "Mensaje"
        End Sub
    End Class

End Namespace

Namespace ComprobacionQR

    Public Class CalculosCIFDNI
        ' A Spanish CIF: a letter, seven digits and a control digit or letter.
        Public Shared Function ValidarCIF(cif As String) As Boolean
            Dim c As String = UCase(Trim(cif))
            If Not System.Text.RegularExpressions.Regex.IsMatch(c, "^[ABCDEFGHJNPQRSUVW]\d{7}[0-9A-J]$") Then Return False
            Dim suma As Integer = 0
            For i As Integer = 1 To 7
                Dim d As Integer = Val(c.Substring(i, 1))
                If i Mod 2 = 1 Then d = (d * 2) \ 10 + (d * 2) Mod 10
                suma += d
            Next
            Dim control As Integer = (10 - suma Mod 10) Mod 10
            Return c.Substring(8) = CStr(control) OrElse c.Substring(8) = "JABCDEFGHI".Substring(control, 1)
        End Function
    End Class

End Namespace

' The host's main window, that shows the screens' messages.
Public NotInheritable Class TallerMDI
    Public Shared Sub muestraMensaje(titulo As String, texto As String)
        MsgBox(texto, MsgBoxStyle.Information, titulo)
    End Sub
End Class

Namespace ConexionODBC

    ' The host's windows of the web shop's purchases and of the remote assistance: not rebuilt.
    Public Class FrmComprasWeb
        Inherits Form
        Public Shared Function Instance(bd As ConexionBD.ConexionBD, ut As Utilidades.Utilidades1, permisos As PermisosEmpleado.PermisosEmpleado, tipo As Object) As FrmComprasWeb
            Return New FrmComprasWeb With {.Text = "Compras web"}
        End Function
    End Class

    Public Class frmAsistenciaAzure
        Inherits Form
        Public Shared Function Instance(bd As ConexionBD.ConexionBD, ut As Utilidades.Utilidades1, permisos As PermisosEmpleado.PermisosEmpleado, tipo As Object) As frmAsistenciaAzure
            Return New frmAsistenciaAzure With {.Text = "Asistencia"}
        End Function
    End Class

End Namespace

' The host's stock movements: where a movement comes from (sale, unusable stock, appliance, unusable
' stock of a customer).
Public Class GeneraMovimiento
    Public Enum GenMovStockOrigen
        MTO_VTA = 1
        MTO_INUT = 2
        MTO_APARATO = 3
        MTO_INUTC = 4
    End Enum
End Class

' The host's routines: the values an id lookup returns when it finds nothing or an empty id.
Public NotInheritable Class Rutinas
    Public Const NUMERO_ERROR As Integer = -1
    Public Const NUMERO_MINIMO As Integer = 0
End Class

' The host's values of kind: the zero an empty number column is read as.
Public NotInheritable Class Tipos
    Public Const Numero_Cero As Integer = 0

    ' The vehicle types: a public-service vehicle is "checked", a private one "revised"
    ' (frmClientes.HistoricoVehiculos.vb).
    Public Const VehiculoPrivado As Integer = 1, VehiculoPublico As Integer = 2
    Public Shared Function TipoPulicoPrivado(ByVal tipoVehiculo As Integer) As Boolean
        Return tipoVehiculo = VehiculoPublico
    End Function
End Class

' The kinds of check of a vehicle in its history.
Public Enum TiposComprobaciones
    Comprobacion = 1
    Baja = 2
End Enum

' The host's menu: the name of the signed-in user is the session's.
Public NotInheritable Class frmMenu
    Public Shared ReadOnly Property nombreusuario As String
        Get
            Return Principal.nombre
        End Get
    End Property
End Class

Namespace Agenda_ES

    ' The host's SQL pieces for the licences copied to Vellerel (frmClientesNuevos.vb): the licences
    ' of a customer, the table they are copied to, and the pieces a statement is joined with.
    Public NotInheritable Class Constantes
        Public Const c_TABLE_LICENCIAS_VELLEREL As String = "Licencias_Clientes"
        Public Const c_SQL_LICENCIAS_CLIENTES_VELLEREL As String = "SELECT * FROM Licencias_Clientes WHERE idCliente="
        Public Const c_WHERE As String = " WHERE "
        Public Const c_ComillaSimple As String = "'"

        Public NotInheritable Class Agenda
        End Class
    End Class

End Namespace

Namespace Incidencias
    ' frmClientes opens the incidents of a customer without saying whether a new one is started
    ' (frmClientes.CaducidadLicencias.vb): it opens them as they are.
    Partial Public Class frmPrincipal
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal codigo As Long) As frmPrincipal
            Return Instance(bd, ut, permisos, codigo, False)
        End Function
    End Class
End Namespace

Namespace GestionConocimiento
    ' The host's help window (frmClientes.CaducidadLicencias.vb, Label75).
    Public Class frmAyuda
        Inherits VentanaAnfitrionTalleres
        Public Sub New()
            MyBase.New("Ayuda")
        End Sub
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal permisos As PermisosEmpleado.PermisosEmpleado, ByVal codigo As Long) As frmAyuda
            Return New frmAyuda()
        End Function
    End Class
End Namespace

Namespace SMS

    ' The kinds of licence of a registration, with the words the registrations grid shows.
    Public NotInheritable Class TiposLicencia
        Public Const NADA As Integer = 0, FreeWeb As Integer = 1, BasicSMS As Integer = 2, PremiumSMS As Integer = 3
        Public Const BasicPaymonSMS As Integer = 4, PremiumPaymonSMS As Integer = 5, PromocionSMS As Integer = 6
        Public Const NADA_DESC As String = "Nada", FreeWeb_DESC As String = "Free Web", BasicSMS_DESC As String = "Basic SMS"
        Public Const PremiumSMS_DESC As String = "Premium SMS", BasicPaymonSMS_DESC As String = "Basic Paymon SMS"
        Public Const PremiumPaymonSMS_DESC As String = "Premium Paymon SMS", PromocionSMS_DESC As String = "Promoción SMS"
    End Class

    ' A promotion keeps one discount all along, or rises by steps.
    Public Enum TipoPromocion
        Constante = 0
        Escalonado = 1
    End Enum

    ' The host's choice of an SMS promotion (frmClientes.RegistrosPromociones.vb): dates, discount, hours, notes.
    Public Class frmSelPromocion
        Inherits VentanaAnfitrionTalleres
        Public optEscalonado As New RadioButton, dtpDesde As New DateTimePicker, dtpHasta As New DateTimePicker
        Public txtDescuento As New TextBox, txtHoras As New TextBox, txtObservaciones As New TextBox
        Public Sub New(ByVal color As Color)
            MyBase.New("Promoción")
            BackColor = color
        End Sub
    End Class

End Namespace

' What the host's notice of an incomplete customer answers when the user chooses to go on.
Public Enum resultadoAbrirFormularioAgenda
    abrirFormulario = DialogResult.OK
End Enum

Namespace VariablesGlobales
    ' The host's globals: the name of its company-data screen, which opens no sale (frmClientes.TicketbaiVerifactu.vb).
    Public NotInheritable Class Variables_globales
        Public Const DatosEmpresa As String = "DatosEmpresa"
    End Class
End Namespace

Namespace ImpresionVentas
    ' The host's print data (the company's row in EMPRESA), which the host fills when it prints.
    Public NotInheritable Class Clases
        Public Shared dtsImpresion As New DataSet
    End Class
End Namespace

' The host's permissions of the signed-in employee by screen (its permissions file, not here): an
' employee it restricts in nothing, as PermisosEmpleado does without rows.
Public Enum eTipoPermiso
    Consultar = 1
End Enum

Public NotInheritable Class NuestrosPermisosXML
    Public Shared Function TienePermiso(ByVal pantalla As Integer, ByVal tipo As eTipoPermiso) As Boolean
        Return True
    End Function
End Class

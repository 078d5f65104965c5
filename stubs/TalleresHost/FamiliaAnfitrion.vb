' Stand-in for the host program of the "Talleres" family (see TalleresHost.vbproj): the names of the
' host that the family's small screens and licence controls call (Clientes/src: BoteLicencias,
' REGISTROAZURE, RegistroGarraVio, frmAvisosTalleres, frmHistoricoConsumo, frmSelVehiculo ...).
' Called members only. The host's own windows are not rebuilt: each is a plain window with its title.

' Names of the host's databases that the private-message screen puts before its tables; dbo, the
' default schema: the connection's own database.
Public Module General
    Public Const BASE_DATOS As String = "dbo"
    Public Const BASE_DATOS_LOCAL As String = "dbo"
End Module

' The condition on the recipient employee of a private message: frmEnviarMensajePrivado puts it
' alone as the WHERE of its delete.
Public Module Modificaciones
    Public Const CODIGO_EMPLEADO As String = "idEmpleadoQueRecepciona="
End Module

' Kinds of sale the host opens for a vehicle (frmSelVehiculo's title), the vehicles of a customer
' and the values of an empty choice.
Public Module TiposVentaVehiculo
    Public Const SQL_valor As String = "Fac"
    Public Const Presupuesto_valor As String = "Pre"
    Public Const Albaran_valor As String = "Alb"
    Public Const TicketParking As String = "Par"
    Public Const Proforma As String = "Pro"
    Public Const EmpresaVehiculo As String = "SELECT idvehiculo AS codvehiculo, matricula, marca, modelo FROM vehiculos WHERE idcliente = "
    ' No row chosen; and the text that stands for an empty filter.
    Public Const Sin_datos As Integer = -1
    Public Const Puntos_Vacios As String = ".."
End Module

Namespace Vehiculos
    Partial Public Class frmPrincipal
        ' The host's vehicle file of a customer (frmSelVehiculo opens it to add a vehicle).
        Public Shared Function Instance(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal codigo As Long) As frmPrincipal
            Return New frmPrincipal()
        End Function
    End Class
End Namespace

Namespace EnvioEmail

    Partial Public Class EnviarCorreo
        ' The file EnviarVenta attaches and the address it goes to.
        Public nomArchivo As String = ""
        Public destinatario As String = ""

        Public Sub EnviarMensajeRegistroLicencia(ByVal email As String, ByVal programa As String, ByVal empresa As String, ByVal texto As String, ByVal cabecera As String, ByVal numRegistro As String)
            EnviarMensajeSimple(email, cabecera & " " & programa, empresa & vbCrLf & texto & vbCrLf & numRegistro, "")
        End Sub

        Public Sub EnviarMensajeRegistroLicencia_ConLicTemporal(ByVal email As String, ByVal programa As String, ByVal empresa As String, ByVal texto As String, ByVal cabecera As String, ByVal numRegistro As String)
            EnviarMensajeRegistroLicencia(email, programa, empresa, texto, cabecera, numRegistro)
        End Sub

        Public Sub EnviarMensajeActualizacion(ByVal email As String, ByVal tipo As String, ByVal fecha As Object, ByVal contacto As String, ByVal tipoCliente As Object)
            EnviarMensajeSimple(email, "Actualización " & tipo, contacto & vbCrLf & CStr(fecha), "")
        End Sub

        ' The SMTP server on this machine that the host sends through: port 25, or the one that the
        ' setting ELRIVO_SMTP_PORT (an environment variable) names.
        Friend Shared Function Servidor() As System.Net.Mail.SmtpClient
            Dim puerto As String = Environment.GetEnvironmentVariable("ELRIVO_SMTP_PORT")
            Return New System.Net.Mail.SmtpClient("127.0.0.1", If(String.IsNullOrEmpty(puerto), 25, CInt(puerto)))
        End Function

        ' Sends the sale's document (nomArchivo) to destinatario.
        Public Sub EnviarVenta(ByVal esFactura As Boolean)
            Using smtp As System.Net.Mail.SmtpClient = Servidor()
                Using m As New System.Net.Mail.MailMessage("crm@localhost", destinatario, If(esFactura, "Factura", "Venta"), "")
                    m.Attachments.Add(New System.Net.Mail.Attachment(nomArchivo))
                    smtp.Send(m)
                End Using
            End Using
        End Sub
    End Class

End Namespace

Namespace SMS
    ' The host's SMS window: not rebuilt.
    Public Class frmEnvioIndividual
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal posicion As Point, ByVal tamano As Size, ByVal codigoCliente As Long, ByVal texto As String)
            MyBase.New("SMS")
        End Sub
    End Class
End Namespace

Namespace ImpresionVentas
    ' The host's printout of a sale (its report layouts are not here, nothing is rendered): the preview
    ' is a plain window with its title; asked for a file, it writes there the report's data plainly,
    ' the title and then each column of the sale (ventas_cabecera) as "name: value".
    Public Class MostrarReport
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal titulo As String, ByVal idVenta As Long, ByVal rutaPdf As String, ByVal impresora As String, ByVal vistaPrevia As Boolean)
            If vistaPrevia Then
                Dim v As New VentanaAnfitrionTalleres(titulo & " " & idVenta)
                v.Show()
            End If
            If rutaPdf = "" Then Exit Sub
            Dim venta As New DataTable
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM ventas_cabecera WHERE numero = @numero", bd.conexion)
                da.SelectCommand.Parameters.AddWithValue("@numero", idVenta)
                da.Fill(venta)
            End Using
            Dim texto As New Text.StringBuilder()
            texto.AppendLine(titulo & " " & idVenta)
            For Each fila As DataRow In venta.Rows
                For Each columna As DataColumn In venta.Columns
                    texto.AppendLine(columna.ColumnName & ": " & Convert.ToString(fila(columna)))
                Next
            Next
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(rutaPdf))
            IO.File.WriteAllText(rutaPdf, texto.ToString())
        End Sub
    End Class
End Namespace

Namespace VisorRegistros
    Public Class frmFacturasXPaisesXMeses
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal b As Boolean)
            MyBase.New("Facturas por países y meses")
        End Sub
    End Class
    Public Class frmFacturasProgramasXPaises
        Inherits VentanaAnfitrionTalleres
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal b As Boolean)
            MyBase.New("Facturas de programas por países")
        End Sub
    End Class
End Namespace

Namespace ConexionODBC
    ' The host's copy of a renewal to its licence server (which can't be had here): the server refuses
    ' every call, so nothing is copied and the copy fails.
    Public Class frmEmailsDescargas
        Public Shared Function SincronizarRenovacionClienteAzureAsync(ByVal mostrarMensajes As Boolean, ByVal codCliente As Long, ByVal email As String,
                                                                     ByVal tipoCliente As String, ByVal tipoLicencia As String, ByVal fechaCompra As Date) As Threading.Tasks.Task
            Return Threading.Tasks.Task.FromException(New InvalidOperationException("El servidor de licencias no está disponible: la renovación del cliente " & codCliente & " no se copió."))
        End Function
    End Class
End Namespace

' The host's protected values, looked up by number (RegistroGarraVio): hidden from a reader and
' nobody has them, so every read fails and says so.
Namespace A
    Public Class ValoresProtegidos
        Public Shared Function Obtener(ByVal numero As Integer) As String
            Throw New Resources.MissingManifestResourceException("El valor protegido " & numero & " del programa anfitrión está oculto y no está disponible.")
        End Function
    End Class
End Namespace

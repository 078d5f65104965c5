' Stand-in for the host program of the "Talleres" family (see TalleresHost.vbproj): the host's windows
' that frmClientes and frmClientesTalleres open by their plain names and that no file of the
' repository holds (observations, card terminal, distributors, demos and licences, company data).
' They are not rebuilt: each is a plain window with its title and the members the screens read;
' closed, it answers Cancel, as it does when nothing is chosen.
Public Class frmObservaciones
    Inherits VentanaAnfitrionTalleres
    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal idObservacion As Long, ByVal codCliente As Long, ByVal nombre As String)
        MyBase.New("Observación de " & nombre)
    End Sub
End Class

Public Class frmInfoDatafono
    Inherits VentanaAnfitrionTalleres
    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal esAdministrador As Boolean)
        MyBase.New("Datáfono")
    End Sub
End Class

Public Class frmDistribucion
    Inherits VentanaAnfitrionTalleres
    Public AbrirFicha As Boolean
    Public codigoClienteMostrar As Long
    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal codigo As Long, ByVal nombre As String, ByVal esDistribuidor As Boolean, ByVal filtro As String)
        MyBase.New("Distribución de " & nombre)
    End Sub
End Class

Public Class frmBuscarDemos_Licencias
    Inherits VentanaAnfitrionTalleres
    Public drDemos_Lic As DataRow
    Public dtEmpresa As DataRow
    Public txtNombre As New TextBox, txtEmail As New TextBox, txtTelefono As New TextBox, txtLicencia As New TextBox
    Public txtDescuento As New TextBox, lblTipoPromocion As New Label, txtNumPromocion As New TextBox
    Public Sub New(ByVal codigo As Object, ByVal usuario As Object)
        MyBase.New("Demos y licencias")
    End Sub
End Class

Public Class frmComprobarDatosEmpresa
    Inherits VentanaAnfitrionTalleres
    Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1)
        MyBase.New("Datos de la empresa")
    End Sub
End Class

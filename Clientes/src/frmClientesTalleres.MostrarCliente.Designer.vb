Partial Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdBuscar As Button
    Friend WithEvents cmdVisor As Button
    Friend WithEvents bote As BoteLicencias
    Friend WithEvents lblInfoDistribucion As Label
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents lblInfoCliente As Label
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents btnLimpiarBD As Button
    Friend WithEvents cmdRegistroNew As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button15 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents frEliminar As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmdEliminarProducto As Button
    Friend WithEvents Label41 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents lblInfo As Label
    Friend WithEvents lblDescripcion As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents txtWhatsapp As TextBox
    Friend WithEvents regSM As RegistroGarraVio
    Friend WithEvents regAz As RegistroAzure
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents picEnviarCorreo1 As PictureBox
    Friend WithEvents chkDistribuidor As CheckBox
    Friend WithEvents frBotonera As PanelRedondeado
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Botonera2 As TableLayoutPanel
    Friend WithEvents Label90 As Label
    Friend WithEvents Label89 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents Botonera1 As TableLayoutPanel
    Friend WithEvents Label91 As Label
    Friend WithEvents Label88 As Label
    Friend WithEvents Label79 As Label
    Friend WithEvents Label78 As Label
End Class

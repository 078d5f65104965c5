Imports VisorRegistros
Partial Class frmClientes
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label76 As Label
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Botonera2 As TableLayoutPanel
    Friend WithEvents Label82 As Label
    Friend WithEvents tmrMovBotonera As Timer
    Friend WithEvents Label85 As Label
    Friend WithEvents chkDistribuidor As CheckBox
    Friend WithEvents cmdYoutube As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents cmdVisorAzure As System.Windows.Forms.Button
    Friend WithEvents cmdVersionAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdAnalytics As System.Windows.Forms.Button
    Friend WithEvents cmdMySQL As System.Windows.Forms.Button
    Friend WithEvents lblFormaPago As System.Windows.Forms.Label
    Friend WithEvents picEnviarCorreo1 As System.Windows.Forms.PictureBox
    Friend WithEvents EliminarRegistro As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents FechaRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NroLicencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Disco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Procesador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLicencia As System.Windows.Forms.DataGridViewTextBoxColumn ' the grid column "Licencia"; the name licencia is the licence frmClientes.LlamadasObservaciones.vb reads
    Friend WithEvents caducidad_Anual As DataGridViewTextBoxColumn
    Friend WithEvents caducidad_Mantenimiento As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Version As DataGridViewTextBoxColumn
    Friend WithEvents Quitar As DataGridViewTextBoxColumn
    Friend WithEvents Local As DataGridViewTextBoxColumn
    Friend WithEvents Quien As DataGridViewTextBoxColumn
    Friend WithEvents codPrograma As DataGridViewTextBoxColumn
    Friend WithEvents codRegistro As DataGridViewTextBoxColumn
    Friend WithEvents numEnvio As DataGridViewTextBoxColumn
    Friend WithEvents EliminarEnvio As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DireccionEnvio As DataGridViewTextBoxColumn
    Friend WithEvents Mostrar As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents respCorreo As DataGridViewTextBoxColumn
    Friend WithEvents codigoObs As DataGridViewTextBoxColumn
    Friend WithEvents Eliminar As DataGridViewImageColumn
    Friend WithEvents Fecha As DataGridViewTextBoxColumn
    Friend WithEvents Texto As DataGridViewTextBoxColumn
    Friend WithEvents picEnviarCorreo2 As PictureBox
    Friend WithEvents regAz As RegistroAzure
    Friend WithEvents Button12 As Button
    Friend WithEvents cmdVisor As Button
    Friend WithEvents idLlamada As DataGridViewTextBoxColumn
End Class

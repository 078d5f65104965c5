Partial Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProvFact As System.Windows.Forms.TextBox
    Friend WithEvents txtPobFact As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMovil As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tmrDatafono As System.Windows.Forms.Timer
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents frRecargo As System.Windows.Forms.GroupBox
    Friend WithEvents optNingunRecargo As System.Windows.Forms.RadioButton
    Friend WithEvents optREquiv As System.Windows.Forms.RadioButton
    Friend WithEvents optIRPF As System.Windows.Forms.RadioButton
    Friend WithEvents txtRecargo As System.Windows.Forms.TextBox
    Friend WithEvents lblRecargo As System.Windows.Forms.Label
    Friend WithEvents txtCif As System.Windows.Forms.TextBox
    Friend WithEvents txtNomComercial As System.Windows.Forms.TextBox
    Friend WithEvents frDirFact As System.Windows.Forms.Panel
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents tmrMovBotonera As System.Windows.Forms.Timer
    Friend WithEvents tmrResaltoNuevo As System.Windows.Forms.Timer
    Friend WithEvents tmrNoAtender As System.Windows.Forms.Timer
    Friend WithEvents tmrResaltoBoton As System.Windows.Forms.Timer
    Friend WithEvents tmrMenosDatos As System.Windows.Forms.Timer
    Friend WithEvents tmrMasDatos As System.Windows.Forms.Timer
    Friend WithEvents tmrResaltoMensaje As System.Windows.Forms.Timer
    Friend WithEvents cmdContConfi As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents frModificacion As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
End Class

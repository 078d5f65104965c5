Partial Class frmClientes
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label3 As Label
    Friend WithEvents txtTelefono As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtWeb As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdGuardar As Button
    Friend WithEvents cmdEliminar As Button
    Friend WithEvents cmdNuevo As Button
    Friend WithEvents gridObservaciones As DataGridView
    Friend WithEvents cmdSalir As Button
    Friend WithEvents cmdHistEnvios As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents cmdComunicacion As Button
    Friend WithEvents cmdMensaje As System.Windows.Forms.Button
    Friend WithEvents cmdFacturas As System.Windows.Forms.Button
    Friend WithEvents cmdPresupuestos As System.Windows.Forms.Button
    Friend WithEvents frTab As System.Windows.Forms.Panel
    Friend WithEvents frObservaciones As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents frPresupuestos As System.Windows.Forms.Panel
    Friend WithEvents txtContacto As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents cmdEliminarMensaje As System.Windows.Forms.Button
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents cmdNuevoMensaje As System.Windows.Forms.Button
    Friend WithEvents cmdGuardarMensaje As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarVenta As System.Windows.Forms.Button
    Friend WithEvents cmdNuevoPresupuesto As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gridVentas As System.Windows.Forms.DataGridView
    Friend WithEvents frModificacion As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents tmrResaltoMensaje As System.Windows.Forms.Timer
    Friend WithEvents lblIngMensaje As System.Windows.Forms.Label
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents frLlamadas As System.Windows.Forms.Panel
    Friend WithEvents lblLlaman As System.Windows.Forms.Label
    Friend WithEvents lblLlamamos As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents gridLlamadas As System.Windows.Forms.DataGridView

End Class

Partial Class frmClientes
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents dtpHasta As DateTimePicker
    Friend WithEvents Label39 As Label
    Friend WithEvents dtpDesde As DateTimePicker
    Friend WithEvents Label40 As Label
    Friend WithEvents cmdFiltroVentas As Button
    Friend WithEvents chartEstadisticas As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Mes As DataGridViewTextBoxColumn
    Friend WithEvents NumVentas As DataGridViewTextBoxColumn
    Friend WithEvents Neto As DataGridViewTextBoxColumn
    Friend WithEvents Descuento As DataGridViewTextBoxColumn
    Friend WithEvents Impuesto As DataGridViewTextBoxColumn
    Friend WithEvents Total As DataGridViewTextBoxColumn
    Friend WithEvents totalEntero As DataGridViewTextBoxColumn
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents frEliminar As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmdEliminarProducto As Button
    Friend WithEvents Label41 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents lblInfo As Label
    Friend WithEvents lblDescripcion As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents txtRecargo As TextBox
    Friend WithEvents lblRecargo As Label
    Friend WithEvents frRecargo As GroupBox
    Friend WithEvents optNingunRecargo As RadioButton
    Friend WithEvents optREquiv As RadioButton
    Friend WithEvents optIRPF As RadioButton
    Friend WithEvents tmrResaltoBoton As System.Windows.Forms.Timer
    Friend WithEvents frMensaje As Panel
    Friend WithEvents Label43 As Label
    Friend WithEvents tmrNoAtender As System.Windows.Forms.Timer
    Friend WithEvents tmrResaltoNuevo As System.Windows.Forms.Timer
    Friend WithEvents Label44 As Label
    Friend WithEvents cbTarifas As ComboBox
    Friend WithEvents cmdAlbaranes As Button
    Friend WithEvents frHistEnvios As Panel
    Friend WithEvents Label48 As Label
    Friend WithEvents gridHistEnvios As DataGridView
    Friend WithEvents frLlamaCliente As Panel
    Friend WithEvents frLlamamos As Panel
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents picTwitter As PictureBox
    Friend WithEvents picFacebook As PictureBox
    Friend WithEvents txtTwitter As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents txtFacebook As TextBox
    Friend WithEvents txtEmail2 As TextBox
#End Region
End Class

Partial Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnRespuestas As System.Windows.Forms.Button
    Friend WithEvents frVehiculo As System.Windows.Forms.Panel
    Friend WithEvents btnCitaVehiculo As System.Windows.Forms.Button
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents btnNuevoVehiculo As System.Windows.Forms.Button
    Friend WithEvents gridVehiculos As System.Windows.Forms.DataGridView
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDirEnt As System.Windows.Forms.Button
    Friend WithEvents frHistoricoVehiculos As System.Windows.Forms.Panel
    Friend WithEvents gridHistoricoVehiculos As System.Windows.Forms.DataGridView
    Friend WithEvents btSalirHistVehiculos As System.Windows.Forms.Button
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents btnRecogida As System.Windows.Forms.Button
    Friend WithEvents btnOrdenTrabajo As System.Windows.Forms.Button
    Friend WithEvents picEnviarCorreo2 As System.Windows.Forms.PictureBox
    Friend WithEvents picFacebook As System.Windows.Forms.PictureBox
    Friend WithEvents cmdHistOTrabajo As System.Windows.Forms.Button
    Friend WithEvents cmHistPresu As System.Windows.Forms.Button
    Friend WithEvents cmdHistRecepcion As System.Windows.Forms.Button
    Friend WithEvents cmdHistFacturas As System.Windows.Forms.Button
    Friend WithEvents cmdDevoluciones As System.Windows.Forms.Button
    Friend WithEvents cmdFacturasPendientes As System.Windows.Forms.Button
    Friend WithEvents cmdHistDevoluciones As System.Windows.Forms.Button
    Friend WithEvents cmdRevisiones As System.Windows.Forms.Button
    Friend WithEvents tmrResaltoVehiculos As System.Windows.Forms.Timer
    Friend WithEvents cmdAlertas As System.Windows.Forms.Button
    Friend WithEvents cmdHistEnvios2 As System.Windows.Forms.Button
    Friend WithEvents cmdComunicacion2 As System.Windows.Forms.Button
    Friend WithEvents lblTituloMenu As System.Windows.Forms.Label
    Friend WithEvents cmdRecogidas As System.Windows.Forms.Button
    Friend WithEvents cmdPresupuesto As System.Windows.Forms.Button
    Friend WithEvents cmdOrdenesTrabajo As System.Windows.Forms.Button
    Friend WithEvents cmdFactura As System.Windows.Forms.Button
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents cmdRecuperar As System.Windows.Forms.Button
    Friend WithEvents txtBuscarXMatricula As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents codigovehiculo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents matricula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nommarca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nommodelo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents borrar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Modificar As System.Windows.Forms.DataGridViewImageColumn

End Class

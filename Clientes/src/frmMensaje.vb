''' <summary>
''' Yes/No confirmation: the caller sets lblMensaje.Text, shows it with ShowDialog and goes on only
''' on DialogResult.Yes (cmdSi); cmdNo and Escape answer No.
''' </summary>
Public Class frmMensaje
End Class

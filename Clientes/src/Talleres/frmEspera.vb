' The family's wait notice (frmClientes and frmClientesTalleres show it before they print): a small
' window that says to wait and closes itself a moment later.
Public Class frmEspera
    Inherits Form

    Private WithEvents reloj As New Timer With {.Interval = 1000}

    Public Sub New()
        Name = "frmEspera"
        Text = "Espere"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(260, 70)
        ControlBox = False
        Controls.Add(New Label With {.Text = "Espere, por favor...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    Private Sub frmEspera_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        reloj.Stop()
        DialogResult = DialogResult.OK
    End Sub

End Class

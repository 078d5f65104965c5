''' <summary>
''' The skin window: a borderless form with the title strip (ImagenEncabezado, lblNombre), the
''' minimise, maximise/restore and close buttons and the bottom edge; the other screens' Skin()
''' reads these images from its resources. Opened from the menu it works as a window of its own.
''' </summary>
Public Class Madre
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnMinimizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnMaximizar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMaximizar1.Click
        Me.WindowState = FormWindowState.Maximized
        btnMaximizar1.Visible = False
        btnMaximizar2.Visible = True
    End Sub

    Private Sub btnMaximizar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMaximizar2.Click
        Me.WindowState = FormWindowState.Normal
        btnMaximizar2.Visible = False
        btnMaximizar1.Visible = True
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

End Class

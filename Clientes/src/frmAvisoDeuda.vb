''' <summary>
''' A debt notice that slides up into view from below the bottom-right corner of the primary
''' screen's working area, one pixel per tmrAparece tick. Once it reaches its resting position, it
''' turns on tmrCerrar, whose first tick closes the form. Button7 closes it earlier.
''' </summary>
Public Class frmAvisoDeuda

    Sub New(ByVal deuda As Double)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Starting at the working-area height places the form just below the visible area.
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width

        ' Shows the amount with g_Decimales decimal places.
        lblImporte.Text = FormatNumber(deuda, g_Decimales, , , )

        Me.TopMost = True
    End Sub

    ' Desplazarme hasta encontrar el Top ajustado en pantalla
    Private Sub tmrAparece_Tick(sender As Object, e As EventArgs) Handles tmrAparece.Tick
        ' The <= test plus the snap below keeps the form from overshooting its final position.
        If Me.Top <= Screen.PrimaryScreen.WorkingArea.Height - Me.Height Then
            tmrAparece.Enabled = False
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height

            ' The close countdown starts only after the slide-in ends.
            tmrCerrar.Enabled = True
        Else
            Me.Top -= 1
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim posicionX As Integer = 0
        Dim posicionY As Integer = 0
        Dim anchoPanel As Integer = sender.Width
        Dim altoPanel As Integer = sender.Height
        Dim primercolor As Color = Color.White
        Dim segundoColor As Color = Panel1.BackColor
        ' The gradient runs vertically, from white at the top to the panel's own BackColor at the
        ' bottom.
        Dim myLinearGradientBrush As New Drawing2D.LinearGradientBrush(New Point(posicionX, posicionY), New Point(posicionX, posicionY + altoPanel), primercolor, segundoColor)
        e.Graphics.FillRectangle(myLinearGradientBrush, posicionX, posicionY, anchoPanel, altoPanel) ' este es el rectangulo degradado.
        myLinearGradientBrush.Dispose()
    End Sub

    Private Sub Label66_Paint(sender As Object, e As PaintEventArgs) Handles Label66.Paint, lblImporte.Paint
        sender.BackColor = Color.Transparent
    End Sub

    Private Sub tmrCerrar_Tick(sender As Object, e As EventArgs) Handles tmrCerrar.Tick
        Me.Close()
    End Sub
End Class

''' <summary>
''' Confirmation dialog opened at a given screen position and resized to a given size, showing a
''' title, question and description; cmdGuardar closes it with Yes, Button1 with Cancel.
''' </summary>
Public Class frmEliminar
    Public Sub New(posicion As Point, tamaño As Size, titulo As String, pregunta As String, descripcion As String)
        InitializeComponent()
        Me.Location = posicion
        Dim redimen As Redimensionar.Redimensionar = New Redimensionar.Redimensionar
        redimen.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height)
        lblTitulo.Text = titulo
        lblInfo.Text = pregunta
        TextBox1.Text = descripcion

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        ' ShowDialog callers receive Yes, not OK, on confirmation.
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub
End Class

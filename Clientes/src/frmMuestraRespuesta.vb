Public Class frmMuestraRespuesta

    ''' <summary>
    ''' A Nothing texto leaves the box empty.
    ''' </summary>
    Public Sub New(ByVal posicion As Point, ByVal texto As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Me.Location = posicion
        ' Must follow InitializeComponent, which creates txtRespuesta; before it the field is
        ' Nothing.
        Me.txtRespuesta.Text = texto

    End Sub


    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click

        Me.Close()
    End Sub

    Private Sub frmMuestraRespuesta_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' limito a que seleccione el primer caracter, para que no quede seleccionado todo el texto el textbox en caso de que sea largo y se for primero
        Me.txtRespuesta.SelectionLength = 1

    End Sub
End Class

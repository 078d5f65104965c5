' Redimensionar: the maker's helper that fits a form to the screen. Written from its callers.
Public Class Redimensionar

    ' Shrinks the form (and its controls) when its designed size does not fit the screen's
    ' working area; a form that fits keeps its size.
    Public Sub CambiarTamaño(ByVal formulario As Form, ByVal ancho As Integer, ByVal alto As Integer, ByVal anchoPantalla As Integer, ByVal altoPantalla As Integer)
        If ancho <= 0 OrElse alto <= 0 Then Exit Sub
        Dim factor As Single = CSng(Math.Min(anchoPantalla / ancho, altoPantalla / alto))
        If factor < 1 Then formulario.Scale(New SizeF(factor, factor))
    End Sub

End Class

' Members of Colorear that the "Talleres" family's small screens call (Clientes/src:
' frmComprobarDatosCliente.vb), written from their callers.
Partial Public Class Colorear

    ' The colour of a text box without the focus: the window colour, as the forms keep their own.
    Public ReadOnly Property ObtenercolorTextBox As Color
        Get
            Return SystemColors.Window
        End Get
    End Property

End Class

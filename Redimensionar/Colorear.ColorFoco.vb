' Members of Colorear that frmClientesTalleres (Clientes/src) calls, written from its callers.
Partial Public Class Colorear

    ' The colour of the control that has the focus.
    Public ReadOnly Property ObtenerColor_Foco As Color
        Get
            Return Color.Yellow
        End Get
    End Property

End Class

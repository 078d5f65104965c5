''' <summary>
''' Crédito automático: el mismo cobro que CobroCliente, pero el importe se aplica siempre solo,
''' de la cuota más antigua a la más nueva, sin reparto a mano; lo que sobra queda como anticipo.
''' </summary>
Public Class CobroAutomaticoCliente
    Inherits CobroCliente

    Public Sub New()
        MyBase.New()
        Me.Name = "CobroAutomaticoCliente"
        Me.Text = "Crédito Automático"
    End Sub

    Protected Overrides ReadOnly Property DistribucionAutomatica() As Boolean
        Get
            Return True
        End Get
    End Property

End Class

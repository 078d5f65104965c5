' The rest of frmMenuTalleres (Clientes/src/frmMenuTalleres.vb): the members its code uses and
' no piece holds, written from their callers.
Partial Public Class frmMenuTalleres

    ' Customer table of the installation, and the one it started with (CodigoColores sets both).
    Private Tabla_cliente As String = ""
    Private Tabla_cliente_inicial As String = ""

    ' Electronic invoicing (TicketBai) state that Load reads from the host.
    Private TieneActivadoTicketBai As Boolean = False
    Private HayEnviosPendientesTicketBai As Boolean = False

    ' After the resize: the reprint panel lies over the menu, in front, hidden until cmdReimprimir.
    Private Sub AjustarControles()
        frReimprimir.BringToFront()
        frReimprimir.Visible = False
    End Sub

    ' The pending submissions are shown to an employee who may see the reprints of the workshop.
    Private Function PuedoMostrarEnviadosPendientesTicketBai() As Boolean
        Return permisoConcedido(cmdReimprimir.Name)
    End Function

End Class

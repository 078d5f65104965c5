' The name under which frmClientesTalleres (frmClientesTalleres.BotoneraModulos.vb) hands the licence pool its
' connection: the pool reads it as conLocal.
Partial Public Class BoteLicencias

    Public WriteOnly Property c As ConexionBD.ConexionBD
        Set(ByVal value As ConexionBD.ConexionBD)
            conLocal = value
        End Set
    End Property

End Class

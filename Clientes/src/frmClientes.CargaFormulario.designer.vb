Partial Class frmClientes
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel3 As Panel
End Class

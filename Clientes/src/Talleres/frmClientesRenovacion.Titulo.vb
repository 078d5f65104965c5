' frmClientesRenovacion's own member that its messages use and that is not in the repository.
Partial Public Class frmClientesRenovacion

    ' The title of the screen's messages: the window's.
    Private ReadOnly Property Titulo As String
        Get
            Return Text
        End Get
    End Property

End Class

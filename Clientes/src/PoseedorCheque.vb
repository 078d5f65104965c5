Public Class PoseedorCheque

    ''' <summary>
    ''' InitializeComponent must run first, since it creates DataGridView1 before use.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub PoseedorCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class

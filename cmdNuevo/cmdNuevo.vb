''' <summary>
''' Image button "nuevo" of the maintenance screens: a picture box that the screens give an Image,
''' a BorderStyle and a Click handler. Without an Image it draws its own sign.
''' </summary>
Public Class cmdNuevo
    Inherits PictureBox

    Public Sub New()
        MyBase.New()
        Cursor = Cursors.Hand
        SizeMode = PictureBoxSizeMode.CenterImage
    End Sub

    Public Sub New(ByVal container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        MyBase.OnPaint(pe)
        If Image IsNot Nothing Then Return
        Dim g As Graphics = pe.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim m As Integer = Math.Max(4, Math.Min(ClientSize.Width, ClientSize.Height) \ 5)
        Dim r As New Rectangle(m, m, ClientSize.Width - 2 * m - 1, ClientSize.Height - 2 * m - 1)
        If r.Width <= 0 OrElse r.Height <= 0 Then Return
        Using lapiz As New Pen(If(Enabled, Color.DarkGreen, SystemColors.GrayText), 2)
            g.DrawLine(lapiz, r.Left + r.Width \ 2, r.Top, r.Left + r.Width \ 2, r.Bottom)
            g.DrawLine(lapiz, r.Left, r.Top + r.Height \ 2, r.Right, r.Top + r.Height \ 2)
        End Using
    End Sub

End Class

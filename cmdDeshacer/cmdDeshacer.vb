''' <summary>
''' Image button "deshacer" of the maintenance screens: a picture box that the screens give an Image,
''' a BorderStyle and a Click handler. Without an Image it draws its own sign.
''' </summary>
Public Class cmdDeshacer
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
        Using lapiz As New Pen(If(Enabled, Color.DarkOrange, SystemColors.GrayText), 2)
            g.DrawArc(lapiz, r, 180, 270)
            g.DrawLine(lapiz, r.Left, r.Top + r.Height \ 2, r.Left - 2, r.Top + r.Height \ 2 - 4)
            g.DrawLine(lapiz, r.Left, r.Top + r.Height \ 2, r.Left + 4, r.Top + r.Height \ 2 - 3)
        End Using
    End Sub

End Class

''' <summary>
''' Panel with rounded corners: Edge is the corner radius in pixels and BorderColor the colour of
''' the line drawn round it. The corners outside the curve are cut from the panel.
''' </summary>
Public Class PanelRedondeado
    Inherits Panel

    Private _borderColor As Color = Color.Black
    Private _edge As Integer = 10

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    Public Property Edge() As Integer
        Get
            Return _edge
        End Get
        Set(ByVal value As Integer)
            _edge = Math.Max(0, value)
            AjustarRegion()
            Invalidate()
        End Set
    End Property

    Private Function Contorno(ByVal r As Rectangle) As Drawing2D.GraphicsPath
        Dim camino As New Drawing2D.GraphicsPath()
        Dim d As Integer = Math.Min(_edge * 2, Math.Min(r.Width, r.Height))
        If d <= 0 Then
            camino.AddRectangle(r)
            Return camino
        End If
        camino.AddArc(r.Left, r.Top, d, d, 180, 90)
        camino.AddArc(r.Right - d, r.Top, d, d, 270, 90)
        camino.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        camino.AddArc(r.Left, r.Bottom - d, d, d, 90, 90)
        camino.CloseFigure()
        Return camino
    End Function

    Private Sub AjustarRegion()
        If Width <= 0 OrElse Height <= 0 Then Return
        Using camino As Drawing2D.GraphicsPath = Contorno(New Rectangle(0, 0, Width, Height))
            Region = New Region(camino)
        End Using
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        AjustarRegion()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using camino As Drawing2D.GraphicsPath = Contorno(New Rectangle(0, 0, Width - 1, Height - 1)),
              lapiz As New Pen(_borderColor, 1)
            e.Graphics.DrawPath(lapiz, camino)
        End Using
    End Sub

End Class

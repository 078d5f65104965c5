' Stand-in for the MetroFormCustomControls library (not served by any registry): the label with a
' coloured border and the button with hover colours that the program's forms use.

' A label that draws a one-pixel border in BorderColor (no border while BorderColor is Empty).
Public Class CustomControl1
    Inherits Label

    Private _borderColor As Color = Color.Empty

    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Not _borderColor.IsEmpty AndAlso _borderColor <> Color.Transparent Then
            Using lapiz As New Pen(_borderColor)
                e.Graphics.DrawRectangle(lapiz, 0, 0, Width - 1, Height - 1)
            End Using
        End If
    End Sub

End Class

' A button that takes OnHoverBackground, OnHoverForeColor and OnHoverFont while the mouse is over it.
Public Class CustomButton
    Inherits Button

    Private _backNormal As Color
    Private _foreNormal As Color
    Private _fontNormal As Font
    Private _encima As Boolean

    Public Property OnHoverBackground() As Color = Color.Empty
    Public Property OnHoverForeColor() As Color = Color.Empty
    Public Property OnHoverFont() As Font

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        If Not _encima Then
            _encima = True
            _backNormal = BackColor : _foreNormal = ForeColor : _fontNormal = Font
            If Not OnHoverBackground.IsEmpty Then BackColor = OnHoverBackground
            If Not OnHoverForeColor.IsEmpty Then ForeColor = OnHoverForeColor
            If OnHoverFont IsNot Nothing Then Font = OnHoverFont
        End If
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        If _encima Then
            _encima = False
            BackColor = _backNormal : ForeColor = _foreNormal : Font = _fontNormal
        End If
        MyBase.OnMouseLeave(e)
    End Sub

End Class

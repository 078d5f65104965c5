' Stand-in for the LaMarvin ColorPicker control (not served by any registry): a small swatch of
' Color that opens the colour dialog when clicked and raises ColorChanged on every change.
' TextDisplayed shows the colour's name on the swatch.
Public Class ColorPicker
    Inherits Control

    Private _color As Color = SystemColors.Control
    Private _textDisplayed As Boolean = True

    Public Event ColorChanged As EventHandler

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        Size = New Size(100, 21)
    End Sub

    Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            If value = _color Then Return
            _color = value
            Invalidate()
            OnColorChanged(EventArgs.Empty)
        End Set
    End Property

    Public Property TextDisplayed() As Boolean
        Get
            Return _textDisplayed
        End Get
        Set(ByVal value As Boolean)
            _textDisplayed = value
            Invalidate()
        End Set
    End Property

    Protected Overridable Sub OnColorChanged(ByVal e As EventArgs)
        RaiseEvent ColorChanged(Me, e)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        Using dlg As New ColorDialog()
            dlg.Color = _color
            If dlg.ShowDialog(FindForm()) = DialogResult.OK Then Color = dlg.Color
        End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Using pincel As New SolidBrush(_color)
            e.Graphics.FillRectangle(pincel, r)
        End Using
        e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
        If _textDisplayed Then
            Dim texto As String = _color.Name
            Dim frente As Color = If(_color.GetBrightness() < 0.5, Color.White, Color.Black)
            TextRenderer.DrawText(e.Graphics, texto, Font, r, frente, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End If
    End Sub

End Class

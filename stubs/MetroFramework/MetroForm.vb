' Stand-in for MetroFramework.Forms.MetroForm (MetroFramework is not served by any registry).
' A plain Windows Forms form with the few Metro properties the program's designers set.
Namespace Forms

    Public Enum MetroFormBorderStyle
        None
        FixedSingle
    End Enum

    Public Class MetroForm
        Inherits Form

        Private _borderStyle As MetroFormBorderStyle = MetroFormBorderStyle.None
        Private _backImagePadding As Padding = Padding.Empty
        Private _backMaxSize As Integer = 0

        ' FixedSingle gives the window a fixed frame; None keeps the form's own frame.
        <DefaultValue(MetroFormBorderStyle.None)>
        Public Property BorderStyle() As MetroFormBorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As MetroFormBorderStyle)
                _borderStyle = value
                If value = MetroFormBorderStyle.FixedSingle Then
                    FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                End If
            End Set
        End Property

        ' Room kept free around the background image (MDIClientes2 keeps 200 px at the left).
        Public Property BackImagePadding() As Padding
            Get
                Return _backImagePadding
            End Get
            Set(ByVal value As Padding)
                _backImagePadding = value
                Invalidate()
            End Set
        End Property

        ' Largest width or height the background image is drawn at; 0 means no limit.
        Public Property BackMaxSize() As Integer
            Get
                Return _backMaxSize
            End Get
            Set(ByVal value As Integer)
                _backMaxSize = value
                Invalidate()
            End Set
        End Property

        ' With a padding or a size limit set, the background image is drawn inside the padded
        ' area, keeping its proportions, no larger than BackMaxSize.
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If BackgroundImage Is Nothing OrElse (_backImagePadding = Padding.Empty AndAlso _backMaxSize <= 0) Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            e.Graphics.Clear(BackColor)
            Dim area As New Rectangle(_backImagePadding.Left, _backImagePadding.Top,
                                      ClientSize.Width - _backImagePadding.Horizontal,
                                      ClientSize.Height - _backImagePadding.Vertical)
            If area.Width <= 0 OrElse area.Height <= 0 Then Return
            Dim escala As Double = Math.Min(area.Width / BackgroundImage.Width, area.Height / BackgroundImage.Height)
            If _backMaxSize > 0 Then
                escala = Math.Min(escala, _backMaxSize / Math.Max(BackgroundImage.Width, BackgroundImage.Height))
            End If
            Dim w As Integer = CInt(BackgroundImage.Width * escala)
            Dim h As Integer = CInt(BackgroundImage.Height * escala)
            e.Graphics.DrawImage(BackgroundImage, area.Left + (area.Width - w) \ 2, area.Top + (area.Height - h) \ 2, w, h)
        End Sub

    End Class

End Namespace

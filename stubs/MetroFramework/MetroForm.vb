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

        ' Where the Metro frame would place its background image. The stand-in keeps the values;
        ' the form's BackgroundImage is drawn the standard Windows Forms way.
        Public Property BackImagePadding() As Padding = Padding.Empty
        Public Property BackMaxSize() As Integer

    End Class

End Namespace

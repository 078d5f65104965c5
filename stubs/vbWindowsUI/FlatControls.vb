' Stand-in for the vbWindowsUI flat controls (the library is not served by any registry):
' the standard controls drawn flat, the check box with a coloured border.

Public Class FlatRadioButton
    Inherits RadioButton

    Public Sub New()
        FlatStyle = Windows.Forms.FlatStyle.Flat
    End Sub
End Class

Public Class FlatComboBox
    Inherits ComboBox

    Public Sub New()
        FlatStyle = Windows.Forms.FlatStyle.Flat
    End Sub
End Class

Public Class FlatCheckBox
    Inherits CheckBox

    Private _borderColor As Color = Color.Empty

    Public Sub New()
        FlatStyle = Windows.Forms.FlatStyle.Flat
    End Sub

    ' Colour of the box's frame; Empty keeps the standard frame, Transparent draws none (the flat
    ' frame takes no see-through colour).
    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            If value.A = 0 And Not value.IsEmpty Then
                FlatAppearance.BorderSize = 0
            ElseIf Not value.IsEmpty Then
                FlatAppearance.BorderColor = value
            End If
            Invalidate()
        End Set
    End Property
End Class

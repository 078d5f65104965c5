' Stand-in for the MetroFramework.Controls the program uses (MetroFramework is not served by
' any registry): standard Windows Forms controls carrying the Metro properties the designers set.
Namespace Controls

    ' A flat clickable link label.
    Public Class MetroLink
        Inherits Button

        Private _fontSize As MetroLinkSize = MetroLinkSize.Small
        Private _fontWeight As MetroLinkWeight = MetroLinkWeight.Bold

        Public Sub New()
            FlatStyle = Windows.Forms.FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            Cursor = Cursors.Hand
            AplicarFuente()
        End Sub

        Public Property FontSize() As MetroLinkSize
            Get
                Return _fontSize
            End Get
            Set(ByVal value As MetroLinkSize)
                _fontSize = value
                AplicarFuente()
            End Set
        End Property

        Public Property FontWeight() As MetroLinkWeight
            Get
                Return _fontWeight
            End Get
            Set(ByVal value As MetroLinkWeight)
                _fontWeight = value
                AplicarFuente()
            End Set
        End Property

        Public Property UseCustomBackColor() As Boolean
        Public Property UseCustomForeColor() As Boolean
        Public Property UseSelectable() As Boolean

        Private Sub AplicarFuente()
            Dim tam As Single = 9.0!
            If _fontSize = MetroLinkSize.Medium Then tam = 11.0!
            If _fontSize = MetroLinkSize.Tall Then tam = 13.0!
            Dim estilo As FontStyle = FontStyle.Regular
            If _fontWeight = MetroLinkWeight.Bold Then estilo = FontStyle.Bold
            Font = New Font(SystemFonts.DefaultFont.FontFamily, tam, estilo)
        End Sub

    End Class

    Public Class MetroLabel
        Inherits Label
    End Class

    Public Class MetroRadioButton
        Inherits RadioButton

        Public Property UseSelectable() As Boolean
    End Class

    Public Class MetroContextMenu
        Inherits ContextMenuStrip

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ' The button a MetroTextBox can show at its right; the program keeps it hidden.
    Public Class MetroTextButton
        Inherits Button

        Public Property Style() As MetroColorStyle
        Public Property Theme() As MetroThemeStyle
        Public Property UseSelectable() As Boolean
    End Class

    Public Class MetroTextBox
        Inherits TextBox

        Private ReadOnly _customButton As New MetroTextButton()

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property CustomButton() As MetroTextButton
            Get
                Return _customButton
            End Get
        End Property

        Public Property UseSelectable() As Boolean
        Public Property WaterMarkColor() As Color = Color.Gray
        Public Property WaterMarkFont() As Font
    End Class

End Namespace

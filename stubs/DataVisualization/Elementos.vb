' Stand-in for the look of a chart of System.Windows.Forms.DataVisualization.Charting (areas, axes,
' legends, titles, border and palette): the Chart stand-in draws no chart, so these only keep what
' the screens set.

Public Enum ChartColorPalette
    Pastel
End Enum

Public Enum AxisEnabled
    Auto
    [True]
    [False]
End Enum

Public Class ChartArea
    Public Property Name As String = ""
    Public Property BackColor As Color
    Public Property BackSecondaryColor As Color
    Public Property BorderColor As Color
    Public Property BorderWidth As Integer
    Public ReadOnly Property AxisX As New Axis()
    Public ReadOnly Property AxisX2 As New Axis()
    Public ReadOnly Property AxisY As New Axis()
    Public ReadOnly Property AxisY2 As New Axis()
End Class

Public Class Axis
    Public Property Enabled As AxisEnabled
    Public Property Interval As Double
    Public Property IsLabelAutoFit As Boolean = True
    Public Property LineColor As Color
    Public Property TitleForeColor As Color
    Public ReadOnly Property MajorGrid As New Grid()
    Public ReadOnly Property MinorGrid As New Grid()
    Public ReadOnly Property MajorTickMark As New TickMark()
    Public ReadOnly Property LabelStyle As New LabelStyle()
    Public ReadOnly Property ScaleBreakStyle As New AxisScaleBreakStyle()
End Class

Public Class Grid
    Public Property Enabled As Boolean = True
    Public Property LineColor As Color
End Class

Public Class TickMark
    Inherits Grid
End Class

Public Class LabelStyle
    Public Property Enabled As Boolean = True
End Class

Public Class AxisScaleBreakStyle
    Public Property Enabled As Boolean
    Public Property LineColor As Color
End Class

Public Class Legend
    Public Property Name As String = ""
End Class

Public Class Title
    Public Property Name As String = ""
    Public Property Font As Font
    Public ReadOnly Property Position As New ElementPosition()
End Class

' Where an element stands, in percent of the chart.
Public Class ElementPosition
    Public Property Auto As Boolean = True
    Public Property X As Single
    Public Property Y As Single
    Public Property Width As Single
    Public Property Height As Single
End Class

Public Class BorderSkin
    Public Property BackColor As Color
    Public Property BorderColor As Color
End Class

' Stand-in for the Chart control of System.Windows.Forms.DataVisualization.Charting (a renderer:
' Mono's assembly only throws "not implemented"). It draws no chart: it keeps its areas, series and
' points, and shows the points as a table, one row per point and one column per series, headed by
' the series' names, with the X label of each row.
Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    ' Set while a data source waits to be read into the series (on DataBind or when shown).
    Private porEnlazar As Boolean
    Private _dataSource As Object

    Public Sub New()
        Series.Grafico = Me
    End Sub

    Public ReadOnly Property ChartAreas As New ChartElementCollection(Of ChartArea)
    Public ReadOnly Property Legends As New ChartElementCollection(Of Legend)
    Public ReadOnly Property Titles As New ChartElementCollection(Of Title)
    Public ReadOnly Property Series As New SeriesCollection()
    Public ReadOnly Property BorderSkin As New BorderSkin()
    Public Property Palette As ChartColorPalette

    Public Property DataSource() As Object
        Get
            Return _dataSource
        End Get
        Set(ByVal value As Object)
            _dataSource = value
            porEnlazar = True
        End Set
    End Property

    ' Reads the rows of the data source (a DataTable) into each series that names its columns.
    Public Sub DataBind()
        porEnlazar = False
        Dim tabla As DataTable = TryCast(_dataSource, DataTable)
        If tabla Is Nothing Then Return
        For Each serie In Series.Where(Function(s) s.YValueMembers <> "")
            serie.Points.Clear()
            For Each fila As DataRow In tabla.Rows
                Dim y As Object = fila(serie.YValueMembers)
                serie.Points.AddXY(If(serie.XValueMember = "", "", fila(serie.XValueMember)), If(IsDBNull(y), 0, y))
            Next
        Next
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If porEnlazar Then DataBind()
        Dim alto As Integer = Font.Height + 6, ancho As Integer = Math.Max(120, (Width - 8) \ (Series.Count + 1))
        Using pincel As New SolidBrush(ForeColor)
            For c As Integer = 0 To Series.Count - 1
                e.Graphics.DrawString(Series(c).Name, Font, pincel, 4 + (c + 1) * ancho, 4)
                For f As Integer = 0 To Series(c).Points.Count - 1
                    Dim punto As DataPoint = Series(c).Points(f)
                    If c = 0 Then e.Graphics.DrawString(If(punto.AxisLabel <> "", punto.AxisLabel, punto.XValue.ToString()), Font, pincel, 4, 4 + (f + 1) * alto)
                    e.Graphics.DrawString(punto.YValues(0).ToString("N2"), Font, pincel, 4 + (c + 1) * ancho, 4 + (f + 1) * alto)
                Next
            Next
        End Using
    End Sub

End Class

' A list of the chart's elements; a change to it redraws the chart.
Public Class ChartElementCollection(Of T)
    Inherits Collection(Of T)

    Friend Grafico As Chart

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
        MyBase.InsertItem(index, item)
        If Grafico IsNot Nothing Then Grafico.Invalidate()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        If Grafico IsNot Nothing Then Grafico.Invalidate()
    End Sub

End Class

Public Class SeriesCollection
    Inherits ChartElementCollection(Of Series)

    Public Overloads Function Add(ByVal name As String) As Series
        Dim serie As New Series With {.Name = name}
        Add(serie)
        Return serie
    End Function

    Default Public Overloads ReadOnly Property Item(ByVal name As String) As Series
        Get
            Return Me.First(Function(s) s.Name = name)
        End Get
    End Property

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
        item.Points.Grafico = Grafico
        MyBase.InsertItem(index, item)
    End Sub

End Class

' A series of points, and the columns of the data source its points are read from.
Public Class Series
    Public Property Name As String = ""
    Public Property ChartArea As String = ""
    Public Property Legend As String = ""
    Public Property IsValueShownAsLabel As Boolean
    Public Property IsVisibleInLegend As Boolean = True
    Public Property LabelForeColor As Color = Color.Black
    Public Property XValueMember As String = ""
    Public Property YValueMembers As String = ""
    Public ReadOnly Property Points As New DataPointCollection()
End Class

Public Class DataPointCollection
    Inherits ChartElementCollection(Of DataPoint)

    ' A text X value labels the point; a Y value given as text is read with a decimal point.
    Public Sub AddXY(ByVal xValue As Object, ByVal yValue As Object)
        Dim punto As New DataPoint()
        If TypeOf xValue Is String Then punto.AxisLabel = CStr(xValue) Else punto.XValue = Convert.ToDouble(xValue, CultureInfo.InvariantCulture)
        punto.YValues = {Convert.ToDouble(yValue, CultureInfo.InvariantCulture)}
        Add(punto)
    End Sub

End Class

Public Class DataPoint
    Public Property AxisLabel As String = ""
    Public Property XValue As Double
    Public Property YValues As Double()
End Class

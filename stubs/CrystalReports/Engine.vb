' Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports is a Windows renderer that no
' registry serves). A report here is the data set its job computed: SetDataSource keeps it, and the
' CrystalReportViewer stand-in shows it. Layouts (.rpt) are not read.
Namespace CrystalReports.Engine

    ' One section of a report layout; the generated report classes hand them out by position.
    Public Class Section
        Private ReadOnly _name As String

        Public Sub New(ByVal name As String)
            _name = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property
    End Class

    ' The sections of a layout. With no layout to read, a section is made the first time its
    ' position is asked for.
    Public Class Sections
        Private ReadOnly _lista As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                If index < 0 Then Throw New ArgumentOutOfRangeException("index")
                While _lista.Count <= index
                    _lista.Add(New Section("Section" & (_lista.Count + 1).ToString()))
                End While
                Return _lista(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _lista.Count
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Private ReadOnly _sections As New Sections()

        Public ReadOnly Property Sections() As Sections
            Get
                Return _sections
            End Get
        End Property
    End Class

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly _definition As New ReportDefinition()
        Private _datos As DataSet

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return _definition
            End Get
        End Property

        ' The data the report shows, as last handed to SetDataSource.
        Friend ReadOnly Property DataSource() As DataSet
            Get
                Return _datos
            End Get
        End Property

        Public Overridable Property ResourceName() As String = ""
        Public Overridable Property NewGenerator() As Boolean
        Public Overridable Property FullResourceName() As String = ""

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            _datos = dataSet
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            If dataTable Is Nothing Then
                _datos = Nothing
            ElseIf dataTable.DataSet IsNot Nothing Then
                _datos = dataTable.DataSet
            Else
                Dim ds As New DataSet()
                ds.Tables.Add(dataTable)
                _datos = ds
            End If
        End Sub

        ' The report's title: its layout name without the extension.
        Friend ReadOnly Property Titulo() As String
            Get
                Dim nombre As String = ResourceName
                If String.IsNullOrEmpty(nombre) Then Return Me.GetType().Name
                If nombre.EndsWith(".rpt", StringComparison.OrdinalIgnoreCase) Then nombre = nombre.Substring(0, nombre.Length - 4)
                Return nombre
            End Get
        End Property
    End Class

    ' Base of the report classes generated for each layout.
    Public Class ReportClass
        Inherits ReportDocument
    End Class

End Namespace

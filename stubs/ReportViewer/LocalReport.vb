' Stand-in for the local report of Microsoft.Reporting.WinForms (a renderer that no registry here
' serves): it keeps the report's name and the data sources handed to it; it reads no .rdlc layout,
' so it has no subreports to process and renders no file.

' One named set of data for the report (a DataTable or any list).
Public Class ReportDataSource
    Public Property Name() As String
    Public Property Value() As Object
End Class

' A note the renderer hands back with a rendered file.
Public NotInheritable Class Warning
End Class

' The data a subreport asks for while the report is laid out.
Public Class SubreportProcessingEventArgs
    Inherits EventArgs

    Private ReadOnly _dataSources As New Collection(Of ReportDataSource)

    Public ReadOnly Property DataSources() As Collection(Of ReportDataSource)
        Get
            Return _dataSources
        End Get
    End Property
End Class

Public Class LocalReport

    Private ReadOnly _dataSources As New Collection(Of ReportDataSource)

    ' Name of the .rdlc layout embedded in the calling program.
    Public Property ReportEmbeddedResource() As String

    Public ReadOnly Property DataSources() As Collection(Of ReportDataSource)
        Get
            Return _dataSources
        End Get
    End Property

    ' Raised by a layout's subreports; with no layout read there are none.
    Public Event SubreportProcessing(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)

    Public Function Render(ByVal format As String, ByVal deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                           ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
        Throw New NotSupportedException("ReportViewer: no hay motor de informes para generar '" & ReportEmbeddedResource & "' en formato " & format & ".")
    End Function

End Class

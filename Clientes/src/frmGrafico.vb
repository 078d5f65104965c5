' Fills three tables of a typed dataset when the form loads, binds the main table to the report
' viewer's local report and refreshes it. Subreports get both sub-tables through the
' SubreportProcessing event, so the tables must be filled before rendering. A separate routine
' renders the same local report to PDF bytes and writes them to a given path.
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public Class frmGrafico

    Public Sub New()
        lanzarPrincipal()
    End Sub
    Public Sub lanzarPrincipal()
        InitializeComponent()
    End Sub

    Private Sub PrincipalInformes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Pp As Integer = Me.InformesTableAdapter.Fill(Me.InformesDataSet.Informes)
        Dim ee As Integer = Me.SubInformesTableAdapter.Fill(Me.InformesDataSet.SubInformes)
        Dim eee As Integer = Me.SubInformes2TableAdapter.Fill(Me.InformesDataSet.SubInformes2)
        ' The handler is attached before RefreshReport because subreports are processed while the
        ' report renders.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf infoParametros

        Dim ds As New ReportDataSource
        ' This name must match the dataset name in the report definition.
        ds.Name = "DataSet1"
        ds.Value = Me.InformesDataSet.Informes
        ReportViewer1.LocalReport.DataSources.Add(ds)

        ReportViewer1.RefreshReport()


    End Sub
    ''' <summary>
    ''' Runs for each subreport instance and adds both sub-tables, whichever subreport is being
    ''' processed.
    ''' </summary>
    Public Sub infoParametros(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        Dim ed As New ReportDataSource
        ed.Name = "DataSet1"
        ed.Value = Me.InformesDataSet.SubInformes
        e.DataSources.Add(ed)

        Dim ed1 As New ReportDataSource
        ed1.Name = "DataSet2"
        ed1.Value = Me.InformesDataSet.SubInformes2
        e.DataSources.Add(ed1)
    End Sub
    Private Sub Button2_Click(ByVal rutaArchivo As String)
        If File.Exists(rutaArchivo) Then File.Delete(rutaArchivo)
        Dim warnings As Warning() = Nothing
        Dim streamids As String() = Nothing
        Dim mimeType As String = Nothing
        Dim encoding As String = Nothing
        Dim filenameExtension As String = Nothing
        ' Render fills the mime type, encoding, extension, stream ids and warnings through ByRef
        ' arguments; passing Nothing as device info uses the default PDF settings.
        Dim bytes As Byte() = ReportViewer1.LocalReport.Render("pdf", Nothing, mimeType, encoding, filenameExtension, streamids, warnings)
        Dim fs As New FileStream(rutaArchivo, FileMode.Create)
        fs.Write(bytes, 0, bytes.Length)
        fs.Close()
        fs.Dispose()
    End Sub

    Private Sub frmPrincipalInformes_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
    End Sub

End Class

' Stand-in for the ReportViewer control of Microsoft.Reporting.WinForms (a renderer that no registry
' here serves). It does not lay out the report: RefreshReport shows the data sources handed to its
' local report, one tab per source, each a read-only grid.
Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly _localReport As New LocalReport()
    Private ReadOnly tabDatos As New TabControl()

    Public Sub New()
        tabDatos.Dock = DockStyle.Fill
        Controls.Add(tabDatos)
    End Sub

    Public ReadOnly Property LocalReport() As LocalReport
        Get
            Return _localReport
        End Get
    End Property

    Public Sub RefreshReport()
        tabDatos.TabPages.Clear()
        For Each fuente As ReportDataSource In _localReport.DataSources
            Dim pagina As New TabPage(fuente.Name)
            Dim grilla As New DataGridView()
            grilla.Dock = DockStyle.Fill
            grilla.ReadOnly = True
            grilla.AllowUserToAddRows = False
            grilla.AllowUserToDeleteRows = False
            grilla.DataSource = fuente.Value
            pagina.Controls.Add(grilla)
            tabDatos.TabPages.Add(pagina)
        Next
    End Sub

End Class

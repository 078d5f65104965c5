' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports is a Windows
' renderer that no registry serves). It does not lay out the report: it shows the data set the
' report job handed to the report, one tab per table, each a read-only grid, so the user sees
' the rows the job computed.
Namespace Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly lblTitulo As New Label()
        Private ReadOnly tabTablas As New TabControl()
        Private _reportSource As Object

        Public Sub New()
            lblTitulo.Dock = DockStyle.Top
            lblTitulo.Height = 24
            lblTitulo.Font = New Font(Font.FontFamily, 10.0!, FontStyle.Bold)
            lblTitulo.TextAlign = ContentAlignment.MiddleLeft
            tabTablas.Dock = DockStyle.Fill
            Controls.Add(tabTablas)
            Controls.Add(lblTitulo)
        End Sub

        ' The group tree is a layout feature; the data view has none.
        Public Property DisplayGroupTree() As Boolean = True

        Public Property ReportSource() As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                Mostrar()
            End Set
        End Property

        Private Sub Mostrar()
            tabTablas.TabPages.Clear()
            lblTitulo.Text = ""
            Dim reporte As CrystalReports.Engine.ReportDocument = TryCast(_reportSource, CrystalReports.Engine.ReportDocument)
            If reporte Is Nothing Then Return
            lblTitulo.Text = reporte.Titulo
            Dim datos As DataSet = reporte.DataSource
            If datos Is Nothing OrElse datos.Tables.Count = 0 Then
                lblTitulo.Text &= " - sin datos"
                Return
            End If
            For Each tabla As DataTable In datos.Tables
                Dim pagina As New TabPage(tabla.TableName & " (" & tabla.Rows.Count.ToString() & ")")
                Dim grilla As New DataGridView()
                grilla.Dock = DockStyle.Fill
                grilla.ReadOnly = True
                grilla.AllowUserToAddRows = False
                grilla.AllowUserToDeleteRows = False
                grilla.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                grilla.DataSource = tabla
                pagina.Controls.Add(grilla)
                tabTablas.TabPages.Add(pagina)
            Next
        End Sub

    End Class

End Namespace

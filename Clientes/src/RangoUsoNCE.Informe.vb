''' <summary>
''' The print routine of RangoUsoNCE: the customers' credit notes (DEVOLUCION) within the screen's
''' criteria (condicion: customer range and dates), all of them or only the used (no balance left)
''' or unused ones as the radio buttons say, shown in VerInformes.
''' </summary>
Partial Public Class RangoUsoNCE

    Private SentInformes As New SentInformes.Informes

    Public Sub infRangoMonedaCotizacion()
        Dim estado As Integer = 0
        If MetroRadioButton1.Checked Then estado = 1
        If MetroRadioButton3.Checked Then estado = 2
        Dim rpt As New Reportes.infRangoUsoNCE
        rpt.SetDataSource(SentInformes.InfUsoNotaCredito(EmpCodigo, EmpDescripcion, condicion, estado))
        Dim v As New VerInformes
        v.MyCrystalReportViewer1.DisplayGroupTree = False
        v.MyCrystalReportViewer1.ReportSource = rpt
        v.WindowState = FormWindowState.Maximized
        v.Show()
    End Sub

End Class

''' <summary>
''' Report viewer window: callers put the report in MyCrystalReportViewer1.ReportSource and Show it.
''' </summary>
Public Class VerInformes
End Class

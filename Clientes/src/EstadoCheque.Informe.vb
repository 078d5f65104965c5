Imports System.Data.SqlClient
Partial Public Class EstadoCheque

    ''' <summary>
    ''' Listado de los estados de cheque de la empresa (código, descripción, predeterminado y cuenta
    ''' contable), mostrado en VerInformes.
    ''' </summary>
    Private Sub InformePlanModelo()
        Dim xDs As New DataSet
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Dim da As New SqlDataAdapter("SELECT RTRIM(E.NUMESTADO) AS Codigo, RTRIM(E.DESESTADO) AS Descripcion, " & _
                                         "CASE WHEN E.PRIORIDAD = 1 THEN 'SI' ELSE 'NO' END AS Predeterminado, " & _
                                         "ISNULL(RTRIM(P.NUMPLANCUENTA), '') AS Cuenta, ISNULL(RTRIM(P.DESPLANCUENTA), '') AS DescripcionCuenta " & _
                                         "FROM ESTADOCHEQUE E LEFT OUTER JOIN PLANCUENTAS P ON E.CODPLANCUENTA = P.CODPLANCUENTA " & _
                                         "WHERE E.CODEMPRESA = @CODEMPRESA ORDER BY E.NUMESTADO", cnn)
            da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", Principal.EmpCodigo)
            da.Fill(xDs, "Detalle")
        Finally
            cnn.Close()
        End Try

        Dim cabecera As DataTable = xDs.Tables.Add("Cabecera")
        cabecera.Columns.Add("Empresa", GetType(String))
        cabecera.Columns.Add("Registros", GetType(Long))
        cabecera.Rows.Add(Principal.EmpDescripcion, xDs.Tables("Detalle").Rows.Count)

        Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        rpt.SetDataSource(xDs)
        Dim v As New VerInformes
        v.Text = "Estados de Cheques"
        v.MyCrystalReportViewer1.DisplayGroupTree = False
        v.MyCrystalReportViewer1.ReportSource = rpt
        v.WindowState = FormWindowState.Maximized
        v.Show()
    End Sub

End Class

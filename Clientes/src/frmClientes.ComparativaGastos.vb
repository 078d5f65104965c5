Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    ' Para controlar los permisos

    Dim TienePermisosPersonalizados As Boolean

    Dim Colores As Redimensionar.Colorear

    ' Conexion con la BD

#End Region


#Region "Estadísticas"

    Dim MostrarDatos As Boolean

    Public Sub MostrarEstadisticas(ByVal numero As Long)
        MostrarDatos = True
        CargarCombo(numero)
        Dim novisiblex As Integer = frTab.Left

        Dim VerEstadisticasy As Integer = frTab.Bottom + Panel3.Top + cmdMasDatos.Top + cmdMasDatos.Height + frVerEstadisticas.Height
        frVerEstadisticas.Height = (frMensaje.Top + frBuscaPresupuesto.Height + cmdFacturas.Height + cmdVisor.Height + cmdMasDatos.Height) - 40
        frVerEstadisticas.Width = frTab.Width - btnTablonNotas.Width - 45
        frVerEstadisticas.BackColor = Colores.ObtenerColor_Barras
        frComparativa.BackColor = Color.White
        chartComparativa.BackColor = Color.White

        frVerEstadisticas.Top = VerEstadisticasy
        frVerEstadisticas.Left = novisiblex
        frComparativa.Height = frVerEstadisticas.Height - 20
        frComparativa.Width = frVerEstadisticas.Width - 30
        frComparativa.Top = 40
        frComparativa.Left = 15
        frVerEstadisticas.Visible = True
        Label92.Left = chartComparativa.Width / 1.55 - Label92.Width / 3
        cbProductos.Left = chartComparativa.Width / 1.55 - cbProductos.Width / 3
        MostrarDatos = True
        tmrTop.Enabled = True
    End Sub

#Region "Gráfica"
    Public Sub CargarCombo(ByVal numventa As Long)
        Dim ConsultaSQL As String = "SELECT LI00CODLINEA, li00NOMBRE as 'PRODUCTO' from LI00LINEASP WHERE LI00CODLINEA IN (SELECT LI00CODLINEA FROM LP00PROFLINEA WHERE PR00CODPERFIL =" & numventa & ")"
        Dim dt As DataTable = BD.ConsultaBD_DataTable(ConsultaSQL)

        If dt.Rows.Count > 0 Then
            cbProductos.DataSource = dt
            cbProductos.DisplayMember = "PRODUCTO"
            cbProductos.ValueMember = "LI00CODLINEA"
            cbProductos.SelectedIndex = 0
            cargargrafico(cbProductos.SelectedItem("LI00CODLINEA"))

        End If
    End Sub

    Private Sub cargargrafico(ByVal producto As String)


        Dim ConsultaSQL As String = ""
        Dim Total As Double = 0
        Dim Facturas As Double = 0
        Dim Gastos As Double = 0

        chartComparativa.Series.Clear()
        chartComparativa.Series.Add("Facturado")
        chartComparativa.Series.Add("Gastos")

        For i = 11 To 0 Step -1
            Facturas = 0
            Dim FechaPaso = DateAdd(DateInterval.Month, -i, DateTime.Now)
            Dim MesPaso = MonthName(Month(FechaPaso), 1)
            If TienePermisosPersonalizados = True Then

                ConsultaSQL = "SELECT SUM(LF00IMPORTELIN) as 'Facturacion' FROM LF00PFREG " _
                   & "INNER JOIN LI00LINEASP ON LF00PFREG.LI00CODLINEA = LI00LINEASP.LI00CODLINEA " _
                   & "WHERE LF00PFREG.LI00CODLINEA = " & producto &
                   " AND YEAR(LF00PFREG.LF00FECHALIN) = " & FechaPaso.Year & " AND MONTH(LF00PFREG.LF00FECHALIN) = " & FechaPaso.Month
                If BD.idCliente > 0 Then
                    ConsultaSQL = ConsultaSQL & " AND CL00CODCLIENTE = " & BD.idCliente
                    If BD.tienda > 0 Then
                        ConsultaSQL = ConsultaSQL & " AND CL01CODTIENDA = " & BD.tienda
                    End If
                End If

                Dim dataReader As DataTableReader = BD.ConsultaBD_DataTableReader(ConsultaSQL)
                If dataReader.Read() Then

                    Facturas = IIf(IsDBNull(dataReader.Item("Facturacion")), 0, dataReader.Item("Facturacion"))
                Else
                    Facturas = 0
                End If
            End If

            Total = Total + Facturas

            chartComparativa.Series("Facturado").Points.AddXY(MesPaso, Math.Round(Facturas, 2))

            ConsultaSQL = "SELECT SUM(GA00GASTOS" & producto & ") as 'Gasto' FROM cpd_81GA00GASTOS " _
                   & "WHERE YEAR(GA00Fecha) = " & FechaPaso.Year & " AND MONTH(GA00Fecha) = " & FechaPaso.Month
            If BD.idCliente > 0 Then
                ConsultaSQL = ConsultaSQL & " AND CL00CODCLIENTE = " & BD.idCliente
                If BD.tienda > 0 Then
                    ConsultaSQL = ConsultaSQL & " AND CL01CODTIENDA = " & BD.tienda
                End If
            End If

            Dim dataReader2 As DataTableReader = BD.ConsultaBD_DataTableReader(ConsultaSQL)

            If dataReader2.Read() Then
                Gastos += IIf(IsDBNull(dataReader2.Item("Gasto")), 0, dataReader2.Item("Gasto"))
                Dim Gasto = FormatNumber(IIf(IsDBNull(dataReader2.Item("Gasto")), "0", dataReader2.Item("Gasto")), , TriState.True, TriState.True, TriState.False).Replace(",", ".")

                chartComparativa.Series("Gastos").Points.AddXY(MesPaso, Gasto)
            Else
                chartComparativa.Series("Gastos").Points.AddXY(MesPaso, 0)

            End If

        Next

        chartComparativa.Series.Item(1).IsVisibleInLegend = True
        chartComparativa.Series.Item(0).IsValueShownAsLabel = True
        chartComparativa.Series.Item(1).IsValueShownAsLabel = True

        chartComparativa.ChartAreas.Item(0).BackColor = Color.Transparent

        chartComparativa.ChartAreas.Item(0).BorderColor = Color.Transparent

        chartComparativa.ChartAreas.Item(0).AxisX.MajorGrid.Enabled = 0
        chartComparativa.ChartAreas.Item(0).AxisX.MajorTickMark.Enabled = 0
        chartComparativa.ChartAreas.Item(0).AxisX.LabelStyle.Enabled = 1
        chartComparativa.ChartAreas.Item(0).AxisX.Interval = 1

        chartComparativa.ChartAreas.Item(0).AxisY.MajorGrid.Enabled = 0
        chartComparativa.ChartAreas.Item(0).AxisY.MajorTickMark.Enabled = 0
        chartComparativa.ChartAreas.Item(0).AxisY.LabelStyle.Enabled = 0

        chartComparativa.ChartAreas.Item(0).AxisY2.Enabled = 0
        chartComparativa.ChartAreas.Item(0).AxisY2.LabelStyle.Enabled = 1

        chartComparativa.Titles.Clear()

        lblTotalFacturas.Text = FormatNumber(Total, 2, TriState.True, TriState.True, TriState.True)

        lblTotalGastos.Text = FormatNumber(Gastos, 2, TriState.True, TriState.True, TriState.True)
    End Sub

    Private Sub cbProductos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProductos.SelectedIndexChanged
        If MostrarDatos = True Then

            If cbProductos.Items.Count > 0 Then
                cargargrafico(cbProductos.SelectedItem("LI00CODLINEA"))
            End If
        End If
    End Sub

#End Region

#End Region

#Region "Mensajes privados"

    Private Sub lblMensajePrivado_Click(sender As Object, e As EventArgs) Handles lblMensajePrivado.Click
        Dim Respuesta As MsgBoxResult = MsgBox("¿Desea marcar como leído el mensaje?" & vbCrLf & vbCrLf & lblMensajePrivado.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If Respuesta = MsgBoxResult.Yes Then
            frMensaje.Visible = False
            tmrNoAtender.Enabled = False
            lblMensajePrivado.Text = ""
            lblMensajePrivado.Visible = False
            tmrMensajePrivado.Enabled = False
            BD.Delete_BD_Local("MensajesPrivados", "CodEmpleado = " & Permisos.codigo)
        End If
    End Sub

#End Region
End Class

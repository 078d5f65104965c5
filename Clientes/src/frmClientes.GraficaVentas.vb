Option Compare Text

Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmClientes
	Inherits System.Windows.Forms.Form

	Private Sub GraficaMesesAnyo(ByVal tipo As String, ByVal tittle As String, ByVal campo As String, ByVal chart As Chart, Optional ByVal ventacero As Boolean = False)

		Dim limitado As Boolean = False
		limitado = clienteLimitado()

		Dim sql As String = ""
		Dim v As Double = 0
		Dim mostrarEtiquetas As Boolean = True
		Dim titulo As String = ""
		Dim campoLimitado As String = "precioKCTLimitado"

		If LCase(tipo) = "facturado" Then
			titulo = "Facturado"
			If limitado Then titulo = "Facturado (limitado)"
			Label95.Text = "Facturado"
		ElseIf LCase(tipo) = "beneficio" Then
			titulo = "Beneficio"
			Label95.Text = "Beneficio"
		ElseIf LCase(tipo) = "unidades" Then
			titulo = "Unidades"
			Label95.Text = "Unidades Vendidas"
		ElseIf LCase(tipo) = "margen" Then
			titulo = "Margen"
		End If

		Dim dt As New DataTable
		dt.Columns.Add("Total")
		Dim dc1 As DataColumn = dt.Columns.Add("Meses")

		If ventacero Then

			titulo &= " sin IVA"

			For x As Integer = 11 To 0 Step -1

				Dim fec As Date = DateAdd(DateInterval.Month, -x, Date.Now)
				Dim mes As String = MonthName(Month(fec), True)
				Dim valor As String = ""

				sql = "SELECT SUM(lv." & tipo & ") AS Total FROM lineasVenta AS lv" &
					" INNER JOIN ventas AS v ON v.entidad = lv.entidad AND v.tienda = lv.tienda AND v.serie = lv.serie AND v.año = lv.añoFactura AND v.numFactura = lv.numFactura" &
					" WHERE lv.iva = 0 AND Year(v.fechahora) = " & fec.Year & " AND Month(v.fechahora) = " & fec.Month
				sql = sql & " AND v.codcliente = " & codigo

				If cliente.idCliente > 0 Then
					sql = sql & " AND v.idCliente = " & cliente.idCliente
					If cliente.tienda > 0 Then sql = sql & " AND v.tienda = " & cliente.tienda
				End If

				Dim resultado As DataTableReader = cliente.ConsultaBD_DataTableReader(sql)
				If resultado.Read Then
					v += IIf(IsDBNull(resultado("Total")), 0, resultado("Total"))
					valor = FormatNumber(IIf(IsDBNull(resultado("Total")), 0, resultado("Total")), , TriState.False, TriState.False, TriState.False)
					dt.Rows.Add(Replace(valor, ",", "."), mes)
				Else
					dt.Rows.Add(0, mes)
				End If
			Next

			If limitado And LCase(tipo) = "facturado" Then

				For x As Integer = 11 To 0 Step -1

					Dim fec As Date = DateAdd(DateInterval.Month, -x, Date.Now)
					Dim mes As String = MonthName(Month(fec), True)
					Dim valor As String = ""

					sql = "SELECT SUM(lv." & campoLimitado & ") AS Total FROM lineasVenta AS lv" &
						" INNER JOIN ventas AS v ON v.entidad = lv.entidad AND v.tienda = lv.tienda AND v.serie = lv.serie AND v.año = lv.añoFactura AND v.numFactura = lv.numFactura" &
						" WHERE lv.iva = 0 AND Year(v.fechahora) = " & fec.Year & " AND Month(v.fechahora) = " & fec.Month
					sql = sql & " AND v.codcliente = " & codigo

					If cliente.idCliente > 0 Then
						sql = sql & " AND v.idCliente = " & cliente.idCliente
						If cliente.tienda > 0 Then sql = sql & " AND v.tienda = " & cliente.tienda
					End If

					Dim resultado As DataTableReader = cliente.ConsultaBD_DataTableReader(sql)
					If resultado.Read Then
						v += IIf(IsDBNull(resultado("Total")), 0, resultado("Total"))
						valor = FormatNumber(IIf(IsDBNull(resultado("Total")), 0, resultado("Total")), , TriState.False, TriState.False, TriState.False)
						Dim row As DataRow() = dt.Select("Meses='" & mes & "'")
						Dim entero As Double = CDbl(Replace(CStr(row(0)("Total")), ".", ",")) + CDbl(Replace(valor, ".", ","))
						Dim texto As String = entero.ToString
						row(0)("Total") = texto.Replace(",", ".")
					Else

					End If
				Next
			End If

		ElseIf CDbl(campo) > 0 And ventacero = False Then

			titulo = titulo & " en " & MonthName(CInt(campo), True) & " del año " & tittle

			Dim dias As Integer = Date.DaysInMonth(CInt(tittle), CInt(campo))
			Dim dia As Integer
			For dia = 1 To dias

				sql = "SELECT Day(v.fechahora) AS Dia, SUM(lv." & tipo & ") AS Total FROM lineasVenta AS lv" &
					" INNER JOIN ventas AS v ON v.entidad = lv.entidad AND v.tienda = lv.tienda AND v.serie = lv.serie AND v.año = lv.añoFactura AND v.numFactura = lv.numFactura" &
					" WHERE Year(v.fechahora) = " & tittle & " AND Month(v.fechahora)= " & campo & " AND Day(v.fechahora) = " & dia

				If cliente.idCliente > 0 Then
					sql = sql & " AND v.idCliente = " & cliente.idCliente
					If cliente.tienda > 0 Then sql = sql & " AND v.tienda = " & cliente.tienda
				End If

				sql &= " GROUP BY Day(v.fechahora)"

				Dim resultado As DataTableReader = cliente.ConsultaBD_DataTableReader(sql)
				If resultado.Read Then
					v += IIf(IsDBNull(resultado("Total")), 0, resultado("Total"))
					Dim valor As String = FormatNumber(IIf(IsDBNull(resultado("Total")), 0, resultado("Total")), , TriState.False, TriState.False, TriState.False)
					dt.Rows.Add(Replace(valor, ",", "."), dia)
				End If
			Next

			mostrarEtiquetas = False

			If limitado And LCase(tipo) = "facturado" Then

				Dim diasLimitado As Integer = Date.DaysInMonth(CInt(tittle), CInt(campo))
				For diaLimitado As Integer = 1 To diasLimitado

					sql = "SELECT Day(v.fechahora) AS Dia, SUM(lv." & campoLimitado & ") AS Total FROM lineasVenta AS lv" &
						" INNER JOIN ventas AS v ON v.entidad = lv.entidad AND v.tienda = lv.tienda AND v.serie = lv.serie AND v.año = lv.añoFactura AND v.numFactura = lv.numFactura" &
						" WHERE Year(v.fechahora) = " & tittle & " AND Month(v.fechahora)= " & campo & " AND Day(v.fechahora) = " & diaLimitado

					If cliente.idCliente > 0 Then
						sql = sql & " AND v.idCliente = " & cliente.idCliente
						If cliente.tienda > 0 Then sql = sql & " AND v.tienda = " & cliente.tienda
					End If

					sql &= " GROUP BY Day(v.fechahora)"

					Dim resultado As DataTableReader = cliente.ConsultaBD_DataTableReader(sql)
					If resultado.Read Then
						v += IIf(IsDBNull(resultado("Total")), 0, resultado("Total"))
						Dim valor As String = FormatNumber(IIf(IsDBNull(resultado("Total")), 0, resultado("Total")), , TriState.False, TriState.False, TriState.False)
						Dim row As DataRow() = dt.Select("Meses='" & diaLimitado & "'")
						Dim entero As Double = Double.Parse(CStr(row(0)("Total")), System.Globalization.CultureInfo.InvariantCulture) + CDbl(valor)
						row(0)("Total") = entero.ToString(System.Globalization.CultureInfo.InvariantCulture)
					End If
				Next
			End If

		Else

			titulo = titulo & " del año " & tittle

			For x As Integer = 1 To 12

				sql = "SELECT SUM(lv." & tipo & ") AS Total FROM lineasVenta AS lv" &
					" INNER JOIN ventas AS v ON v.entidad = lv.entidad AND v.tienda = lv.tienda AND v.serie = lv.serie AND v.año = lv.añoFactura AND v.numFactura = lv.numFactura" &
					" WHERE Year(v.fechahora) = " & tittle & " AND Month(v.fechahora)= " & x

				If cliente.idCliente > 0 Then
					sql = sql & " AND v.idCliente = " & cliente.idCliente
					If cliente.tienda > 0 Then sql = sql & " AND v.tienda = " & cliente.tienda
				End If

				Dim resultado As DataTableReader = cliente.ConsultaBD_DataTableReader(sql)
				If resultado.Read Then
					v += IIf(IsDBNull(resultado("Total")), 0, resultado("Total"))
					Dim valor As String = FormatNumber(IIf(IsDBNull(resultado("Total")), 0, resultado("Total")), , TriState.False, TriState.False, TriState.False)
					dt.Rows.Add(Replace(valor, ",", "."), MonthName(x, True))
				Else
					dt.Rows.Add(0, MonthName(x, True))
				End If
			Next

			If limitado And LCase(tipo) = "facturado" Then

				For x As Integer = 1 To 12

					sql = "SELECT SUM(lv." & campoLimitado & ") AS Total FROM lineasVenta AS lv" &
						" INNER JOIN ventas AS v ON v.entidad = lv.entidad AND v.tienda = lv.tienda AND v.serie = lv.serie AND v.año = lv.añoFactura AND v.numFactura = lv.numFactura" &
						" WHERE Year(v.fechahora) = " & tittle & " AND Month(v.fechahora)= " & x

					If cliente.idCliente > 0 Then
						sql = sql & " AND v.idCliente = " & cliente.idCliente
						If cliente.tienda > 0 Then sql = sql & " AND v.tienda = " & cliente.tienda
					End If

					Dim resultado As DataTableReader = cliente.ConsultaBD_DataTableReader(sql)
					If resultado.Read Then
						v += IIf(IsDBNull(resultado("Total")), 0, resultado("Total"))
						Dim valor As String = FormatNumber(IIf(IsDBNull(resultado("Total")), 0, resultado("Total")), , TriState.False, TriState.False, TriState.False)
						Dim row As DataRow() = dt.Select("Meses='" & MonthName(x, True) & "'")
						Dim entero As Double = Double.Parse(CStr(row(0)("Total")), System.Globalization.CultureInfo.InvariantCulture) + CDbl(valor)
						row(0)("Total") = entero.ToString(System.Globalization.CultureInfo.InvariantCulture)
					Else

					End If
				Next
			End If

		End If

		chart.DataSource = bd_a3.dtUltimosPedidos

		chart.Series.Clear()
		chart.Series.Add("Valores")
		chart.Series(0).IsVisibleInLegend = True
		chart.DataSource = dt

		chart.Series(0).XValueMember = "Meses"
		chart.Series(0).YValueMembers = "Total"

		chart.Series(0).IsValueShownAsLabel = mostrarEtiquetas
		chart.Series(0).LabelForeColor = Color.Black
		chart.ChartAreas(0).BackColor = Color.Transparent
		chart.ChartAreas(0).BorderColor = Color.Transparent
		chart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
		chart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
		chart.ChartAreas(0).AxisX.LabelStyle.Enabled = False

		chart.ChartAreas(0).AxisX.Interval = 1
		chart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
		chart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
		chart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
		chart.ChartAreas(0).AxisY2.Enabled = AxisEnabled.True
		chart.ChartAreas(0).AxisY2.LabelStyle.Enabled = False

		chart.Titles.Clear()
		chart.BackColor = Color.White

	End Sub

End Class

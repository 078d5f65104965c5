''' <summary>
''' Charts the monthly sales of one product from a given sale over the current month and the four
''' months before it. The constructor stores the connection, utilities and sale number, sets the
''' facturaElec flag from text in the connection string, and then sizes, colours and places the
''' form. On load, CargarCombo fills the product combo with the sale's lines and charts the first
''' product. The cargarProductos flag keeps the combo's change handler quiet while it is being
''' bound, and after that every new selection calls cargarDatosProducto again. That method fills two
''' chart series and two total labels from per-month queries, filtered by the client and shop held
''' on the connection object.
''' </summary>
Public Class frmVerEstadisticas
    Dim cn As ConexionBD.ConexionBD
    Dim util As Utilidades.Utilidades1
    Dim facturaElec As Boolean = False
    Dim numVenta As Long

    Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, alto As Integer, ancho As Integer, ByVal _posX As Integer, ByVal _posY As Integer, ByVal _numVenta As Long)
        cn = _bd
        util = _ut
        numVenta = _numVenta
        InitializeComponent()

        ' The test ignores case. facturaElec is true when the string contains "mysql", or when it
        ' contains "baser" together with "seg_social" or "class_recambios".
        If (LCase(cn.conexion.ConnectionString).Contains("baser") = True) Or LCase(cn.conexion.ConnectionString).Contains("mysql") Then


            If LCase(cn.conexion.ConnectionString).Contains("mysql") Or LCase(cn.conexion.ConnectionString).Contains("seg_social") Or LCase(cn.conexion.ConnectionString).Contains("class_recambios") Then
                facturaElec = True

            End If
        ElseIf (UCase(cn.conexion.ConnectionString).Contains("excel")) Then

        End If


        Dim rd As New Redimensionar.Redimensionar
        rd.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto)
        ' Load reads the bar colour from c, so c has to be created here first.
        c = New Redimensionar.Colorear(cn.conexion, util.disco_num, util.proc)
        c.ColorearFormulario(Me)
        Me.Left = _posX
        Me.Top = _posY
    End Sub
    Dim c As Redimensionar.Colorear
    Private Sub frmVerEstadisticas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = c.ObtenerColor_Barras
        chartComparativa.BackColor = System.Drawing.Color.White
        Me.frComparativa.BackColor = System.Drawing.Color.White
        frComparativa.Height = Me.Height - 30

        ' With the flag off, the binding in CargarCombo does not fire the change handler.
        ' CargarCombo then charts the first product itself, once.
        cargarProductos = False
        CargarCombo()
        cargarProductos = True
    End Sub
    Sub CargarCombo()

        Dim scon As String
        scon = "SELECT * from V_VENTAS_LINEAS WHERE NUMVENTA = " & numVenta

        Dim dt As DataTable
        dt = cn.ConsultaBD_DataTable(scon)

        ' If the sale has no lines, the combo stays unbound and the chart and labels keep their
        ' designer state.
        If dt.Rows.Count > 0 Then
            cbProductos.DataSource = dt
            cbProductos.DisplayMember = "concepto"
            cbProductos.ValueMember = "codproducto"
            cbProductos.SelectedIndex = 0
            cargarDatosProducto(cbProductos.SelectedItem("codproducto"))
        End If
    End Sub
    Private Sub cargarDatosProducto(ByVal cod As String)
        Dim tot_facturas As Double
        Dim tot_gastos As Double

        Dim sqlSentencia As String = ""
        Dim reg As DataTableReader
        tot_facturas = 0
        tot_gastos = 0
        ' Single quotes are doubled because the code goes inside a quoted SQL literal. The filter
        ' uses LIKE, so any % or _ in the code still acts as a wildcard.
        cod = Replace(cod, "'", "''")

        ' Both series are cleared and added again on each call, so index 0 is always units and
        ' index 1 is always billing.
        chartComparativa.Series.Clear()
        chartComparativa.Series.Add("Ventas_Unidades")
        chartComparativa.Series.Add("Ventas_Facturacion")

        ' var runs from 4 to 0, so the month offset -var grows and the five points are added
        ' in date order.
        For var As Integer = 4 To 0 Step -1
            Dim comp As Double
            comp = 0
            Dim fechaAux As DateTime
            ' Year and month are both taken from fechaAux, so going back across January works. For
            ' example, month 2 minus 4 gives month 10 of the year before.
            fechaAux = DateAdd(DateInterval.Month, (-var), Date.Now)
            Dim cadenaMes As String

            cadenaMes = MonthName(Month(fechaAux), True)

            ' When facturaElec is false, comp stays 0, so series 0 shows zeros and the units total
            ' is 0.
            If (facturaElec = True) Then
                sqlSentencia = "SELECT sum(UNIDADES_TOTALES),sum(VENTAS_TOTALES)" _
                & " FROM v_ventas_tipo_mensual WHERE idproducto like '" & cod & "' AND " &
                " ano = '" & fechaAux.Year & "' and mes = " & fechaAux.Month
                ' The shop filter is added only when a client is also set.
                If cn.idCliente > 0 Then
                    sqlSentencia = sqlSentencia & " and idcliente = " & cn.idCliente
                    If cn.tienda > 0 Then
                        sqlSentencia = sqlSentencia & " and idempresa = " & cn.tienda
                    End If
                End If
                reg = cn.ConsultaBD_DataTableReader(sqlSentencia)
                If reg.Read Then
                    ' Column 0 holds the units sum. SUM returns NULL when no rows match, and that
                    ' is treated as 0.
                    comp = IIf(IsDBNull(reg(0)), 0, reg(0))
                Else
                    comp = 0
                End If
            ElseIf facturaElec Then

            End If

            tot_facturas = tot_facturas + comp
            chartComparativa.Series(0).Points.AddXY(cadenaMes, Math.Round(comp, 2))

            ' The same query runs again whatever facturaElec is, and this pass reads column 1, the
            ' sales totals.
            sqlSentencia = "SELECT sum(UNIDADES_TOTALES),sum(VENTAS_TOTALES)" _
            & " FROM v_ventas_tipo_mensual WHERE idproducto like '" & cod & "' AND " &
            " ano = '" & fechaAux.Year & "' and mes = " & fechaAux.Month
            If cn.idCliente > 0 Then
                sqlSentencia = sqlSentencia & " and idcliente = " & cn.idCliente
                If cn.tienda > 0 Then
                    sqlSentencia = sqlSentencia & " and idempresa = " & cn.tienda
                End If
            End If
            reg = cn.ConsultaBD_DataTableReader(sqlSentencia)
            If reg.Read Then
                tot_gastos = tot_gastos + IIf(IsDBNull(reg(1)), 0, reg(1))

                ' The point is added as a string formatted without grouping, with the decimal
                ' comma changed to a dot. For example, "1234,50" becomes "1234.50".
                chartComparativa.Series(1).Points.AddXY(cadenaMes, FormatNumber(IIf(IsDBNull(reg(1)), "0", reg(1)), , TriState.False, TriState.False, TriState.False).Replace(",", "."))
            Else
                chartComparativa.Series(1).Points.AddXY(cadenaMes, 0)
            End If

        Next

        chartComparativa.Series(1).IsVisibleInLegend = False
        chartComparativa.Series(0).IsValueShownAsLabel = False
        chartComparativa.Series(1).IsValueShownAsLabel = False
        chartComparativa.ChartAreas(0).BackColor = Color.Transparent
        chartComparativa.ChartAreas(0).BorderColor = Color.Transparent

        chartComparativa.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        chartComparativa.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        chartComparativa.ChartAreas(0).AxisX.LabelStyle.Enabled = True
        chartComparativa.ChartAreas(0).AxisX.Interval = 1

        chartComparativa.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        chartComparativa.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        chartComparativa.ChartAreas(0).AxisY.LabelStyle.Enabled = True

        ' With the secondary axis off, both series share the primary Y scale.
        chartComparativa.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.False
        chartComparativa.ChartAreas(0).AxisY2.LabelStyle.Enabled = False

        chartComparativa.Titles.Clear()

        ' The labels show a leading zero and the regional digit grouping.
        lblTotalFacturas.Text = FormatNumber(tot_facturas, , TriState.True, TriState.UseDefault, TriState.False)
        lblTotalGastos.Text = FormatNumber(tot_gastos, , TriState.True, TriState.UseDefault, TriState.False)
    End Sub



    Dim cargarProductos As Boolean
    Private Sub cbProductos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProductos.SelectedIndexChanged
        If cargarProductos = True Then
            ' This guards against calling the method while the combo has no items.
            If cbProductos.Items.Count > 0 Then
                cargarDatosProducto(cbProductos.SelectedItem("codproducto"))
            End If

        End If

    End Sub

    Private Sub cmdAmpliarComparativa_Click(sender As Object, e As EventArgs) Handles cmdAmpliarComparativa.Click
        Me.Close()
    End Sub


End Class

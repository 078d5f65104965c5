Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' frmVerEstadisticas as the example Anfitrion opens it (its sale number is then 0): the monthly sales
''' of the sale's product, in its chart, on product T9181 written here and removed before and after.
''' </summary>
Public Class VerEstadisticasTests
    Implements IDisposable

    Private Shared ReadOnly Borrado As String() = {"DELETE FROM v_ventas_lineas WHERE numventa = 0",
        "DELETE FROM v_ventas_tipo_mensual WHERE idproducto LIKE 'T918_'"}

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Ejecutar(Borrado)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private Shared Sub Ejecutar(ByVal sentencias() As String, ByVal ParamArray valores() As Object)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    For i As Integer = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    ' The screen charts the five months it names (seven to eleven months ahead): each month's sales
    ' of the product (summed; none is 0), not those of another product.
    <Fact>
    Public Sub VerEstadisticas_ChartsTheSalesOfTheProductMonthByMonth()
        Dim meses As Date() = Enumerable.Range(7, 5).Select(Function(n) Date.Now.AddMonths(n)).ToArray()
        Ejecutar({"INSERT INTO v_ventas_lineas (numventa, codproducto, concepto) VALUES (0, 'T9181', 'PRODUCTO 9181')",
                 "INSERT INTO v_ventas_tipo_mensual (idproducto, ano, mes, unidades_totales, ventas_totales) VALUES " &
                 "('T9181', @p0, @p1, 2, 1234.5), ('T9181', @p2, @p3, 1, 80), " &
                 "('T9181', @p2, @p3, 3, 20), ('T9182', @p4, @p5, 1, 999)"}, meses(0).Year, meses(0).Month, meses(2).Year, meses(2).Month, meses(1).Year, meses(1).Month)
        Dim f As Form = Global.Anfitrion.Anfitrion.Abrir("Clientes.frmVerEstadisticas")
        Try
            f.Show()
            Dim ventas As Series = CType(f.Controls.Find("chartComparativa", True)(0), Chart).Series(1)
            Assert.Equal(meses.Select(Function(m) Microsoft.VisualBasic.MonthName(m.Month, True)), ventas.Points.Select(Function(p) p.AxisLabel))
            Assert.Equal({1234.5, 0, 100, 0, 0}, ventas.Points.Select(Function(p) p.YValues(0)))
        Finally
            f.Close()
        End Try
    End Sub

End Class

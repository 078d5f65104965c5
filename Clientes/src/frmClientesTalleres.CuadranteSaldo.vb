' Builds a customer's balance grid from two reads of the same sales table and computes a running
' pending balance row by row. A summary query first yields one aggregate row (latest date, total
' quantity, total amount), then a detail query adds one row per non-voided line linked to an
' invoice with FI greater than zero, ordered by date. A final pass overwrites "Precio Efectivo"
' with the running balance and fills "Estados" from each row's invoice reference. The method
' returns the invoiced-minus-collected total and a pending-balance label through its ByRef
' parameters.
Imports ConexionBD
Imports ConexionODBC
Imports Utilidades

Partial Public Class frmClientesTalleres
    Inherits Form

    ''' <summary>
    ''' The grid's DataSource is replaced with the new table, and totalFacturado and textoCajas are
    ''' always overwritten.
    ''' </summary>
    Friend Sub consultarCuadrante(baseDatos As ConexionBD.ConexionBD, tipo As String, ref_Objeto As Long, gridCuadrante As DataGridView, ByRef totalFacturado As Double, ByRef textoCajas As String)
        Dim tablaBaseDatos As String = "ClientesTienda"
        Dim groupConcepto As String = "concepto"
        Dim sumImporteP As String = "isnull(sum(importeNeto), '') "

        ' Any tipo other than "ClienteVenta" reads ClientesTienda and sums importeNeto;
        ' "ClienteVenta" reads CuadranteVentas and sums precio_linea_Factura.
        If (tipo = "ClienteVenta") Then
            tablaBaseDatos = "CuadranteVentas"
            groupConcepto = "importe_linea_Factura"
            sumImporteP = "isnull(sum(precio_linea_Factura), '') "
        End If
        Dim consultaSQL As String = ""
        ' Without GROUP BY this aggregate returns a single row, so the If below adds at most one
        ' summary row ahead of the details.
        consultaSQL = "select max(fechaHora) 'fechaHora', isnull(sum(cantidad), '') 'Cantidad', " & sumImporteP & "'Importe' From " & tablaBaseDatos & " where ref_cliente=" & CStr(ref_Objeto)
        Dim tabla As New DataTable
        Dim fecha As DataColumn = tabla.Columns.Add("Fecha")
        Dim conceptotabla As DataColumn = tabla.Columns.Add("Concepto")
        tabla.Columns.Add("Cantidad")
        Dim PrecioIva As DataColumn = tabla.Columns.Add("Precio Iva")
        Dim PrecioNeto As DataColumn = tabla.Columns.Add("Precio Neto")
        Dim PrecioEfectivo As DataColumn = tabla.Columns.Add("Precio Efectivo")
        Dim DTextos As DataColumn = tabla.Columns.Add("Textos Cajas")
        tabla.Columns.Add("Venc")
        Dim cuentaCliente As DataColumn = tabla.Columns.Add("Cuenta Cliente")
        Dim vencimiento As DataColumn = tabla.Columns.Add("vencimiento")
        tabla.Columns.Add("Estados")

        'CARGA DATOS DE LA VENTA DE CLIENTE 
        Dim Datos As System.Data.DataTableReader

        Datos = baseDatos.ConsultaBD_DataTableReader(consultaSQL)

        Dim facturasCliente, camposConcepto As String
        Dim aP, aPiva, totalFacturas, totalCobrado As Double
        Dim fila As DataRow
        If (Datos.Read()) Then
            fila = tabla.NewRow()
            ' The summary amount goes into "Precio Iva" with "Precio Neto" zero, so in the balance
            ' pass it only lowers the balance, for example an Importe of 100 gives -100.
            fila("Precio Iva") = Math.Round(Datos("Importe"), g_iRedondeoDecimalesTotales, MidpointRounding.AwayFromZero)
            fila("Fecha") = Datos("fechaHora")
            fila("Cantidad") = Format(Datos("Cantidad"), "0.00")
            fila("Precio Neto") = Math.Round(0D, g_iRedondeoDecimalesTotales, MidpointRounding.AwayFromZero)
            fila("Venc") = 0
            fila("Cuenta Cliente") = 0
            tabla.Rows.Add(fila)
        End If
        Datos.Close()

        ' The invoice subquery is narrowed by idCliente, and by tienda only when idCliente is also
        ' set; the detail query below applies the same nesting.
        facturasCliente = "select facturas.idfac From facturas where facturas.FI > 0"
        If (baseDatos.idCliente > 0) Then
            facturasCliente = facturasCliente & " and facturas.idCliente=" & CStr(baseDatos.idCliente)
            If (baseDatos.tienda > 0) Then
                facturasCliente = facturasCliente & " and facturas.tienda=" & CStr(baseDatos.tienda)
            End If
        End If

        camposConcepto = tablaBaseDatos & "." & groupConcepto & " as Concepto, " & tablaBaseDatos & ".Descripcion as Descripcion"
        ' When set, concept and description are merged into one Concepto string, for example "12 -
        ' Tornillo".
        If (mostrarDescripcionConcepto) Then
            camposConcepto = "convert(nvarchar, " & tablaBaseDatos & "." & groupConcepto & ") + ' - ' + " & tablaBaseDatos & ".Descripcion as Concepto"
        End If

        ' The detail query also requires ref_cliente to match ref_Objeto, a non-null date and
        ' concept, and anulado=0.
        consultaSQL = "select " & camposConcepto & ", " & tablaBaseDatos & ".fechaHora as Fecha, " & tablaBaseDatos & ".cantidad as Cantidad, " & tablaBaseDatos & ".importe as 'Precio Iva', " & tablaBaseDatos & ".importeNeto as 'Precio Neto', " & tablaBaseDatos & ".importeEfectivo as 'Precio Efectivo', " & tablaBaseDatos & ".ref_factura as 'Textos Cajas', " & tablaBaseDatos & ".idCliente as 'Cuenta Cliente', " & tablaBaseDatos & ".vencimiento as vencimiento, '' as Estados From " & tablaBaseDatos & " where ref_factura in (" & facturasCliente & ") and " & tablaBaseDatos & ".fechaHora is not null and " & tablaBaseDatos & "." & groupConcepto & " is not null and ref_cliente=" & CStr(ref_Objeto) & " and " & tablaBaseDatos & ".anulado=0"
        If (baseDatos.idCliente > 0) Then
            consultaSQL = consultaSQL & " and " & tablaBaseDatos & ".idCliente=" & CStr(baseDatos.idCliente)
            If (baseDatos.tienda > 0) Then
                consultaSQL = consultaSQL & " and " & tablaBaseDatos & ".tienda=" & CStr(baseDatos.tienda)
            End If
        End If
        consultaSQL = consultaSQL & " order by " & tablaBaseDatos & ".fechaHora"
        Datos = baseDatos.ConsultaBD_DataTableReader(consultaSQL)
        Dim filD As DataRow
        While (Datos.Read())
            filD = tabla.NewRow()
            filD("Fecha") = Datos("Fecha")
            filD("Cantidad") = Format(Datos("Cantidad"), "0.00")
            filD("Precio Iva") = Math.Round(Datos("Precio Iva"), g_iRedondeoDecimalesTotales, MidpointRounding.AwayFromZero)
            filD("Precio Neto") = Math.Round(Datos("Precio Neto"), g_iRedondeoDecimalesTotales, MidpointRounding.AwayFromZero)
            filD("Precio Efectivo") = Datos("Precio Efectivo")
            filD("Concepto") = Datos("Concepto")
            filD("Textos Cajas") = Datos("Textos Cajas")
            filD("Cuenta Cliente") = Datos("Cuenta Cliente")
            filD("vencimiento") = Datos("vencimiento")
            filD("Estados") = Datos("Estados")
            tabla.Rows.Add(filD)
        End While
        Datos.Close()
        aP = 0.0
        aPiva = 0.0
        ' In the running balance, aPiva sums "Precio Neto" over every row with a non-null "Precio
        ' Iva". A row with positive "Precio Iva" resets aP to aPiva minus that row's "Precio Iva";
        ' otherwise its "Precio Neto" is added to aP. Example: summary 100/0 gives -100, then
        ' 50/40 gives 40-50=-10, then 0/30 gives -10+30=20.
        For Each row As DataRow In tabla.Rows
            If (Not IsDBNull(row("Precio Iva"))) Then
                aPiva = aPiva + row("Precio Neto")
                If (row("Precio Iva") > 0) Then
                    aP = aPiva - row("Precio Iva")
                Else
                    aP = aP + row("Precio Neto")
                End If
            End If
            ' Rows with a null "Precio Iva" still get the previous balance written here.
            row("Precio Efectivo") = Math.Round(aP, g_iRedondeoDecimalesTotales, MidpointRounding.AwayFromZero)
            If (Not IsDBNull(row("Textos Cajas"))) Then
                ' "Textos Cajas" holds the row's ref_factura, which becomes the invoice id passed
                ' for the state lookup.
                row("Estados") = calcularEstadoFacturasFactoria(CLng(row("Textos Cajas")))
            End If
        Next
        totalFacturas = 0.0
        totalFacturas = getTotalFacturado(ref_Objeto, tipo)
        totalCobrado = 0.0
        totalCobrado = getTotalCobrado(ref_Objeto, tipo, baseDatos)
        ' This total comes from separate lookups and does not depend on the grid's running
        ' balance.
        totalFacturado = totalFacturas - totalCobrado
        gridCuadrante.DataSource = tabla
        ' Only the last row's balance decides the label; anything under 0.01, including negative
        ' values, counts as no pending balance.
        If (aP < 0.01) Then
            textoCajas = "Cliente sin saldo pendiente"
        Else
            textoCajas = "Cliente con saldo pendiente"
        End If
    End Sub
End Class

' Shows a client's sales grouped by date in gridVentas, filtered by the date pickers and an
' optional line number. tipoCliente chooses the sales table, the concept label and the table the
' references are read from. conexion adds a client and store restriction when its idCliente is
' above 1. When cajaActiva is set and conexion.idCliente is 1, the Caja column is relabelled and
' highlighted. codigo, tipoCliente and conexion must be set before the button is clicked.
Imports ConexionBD
Imports Utilidades

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Together with conexion.idCliente = 1, this enables the TipoFiltro column, the Caja
    ''' relabelling and the yellow highlighting.
    ''' </summary>
    Dim cajaActiva As Boolean
    Dim conexion As ConexionBD.ConexionBD
    ''' <summary>
    ''' Compared exactly against four literals; any other value keeps the defaults
    ''' LineasTicketTienda, Digital and "Venta real".
    ''' </summary>
    Dim tipoCliente As String

    Private Sub cmdFiltroVentas_Click(sender As System.Object, e As System.EventArgs) Handles cmdFiltroVentas.Click
        Dim tablaVenta As String = "LineasTicketTienda"
        Dim sentido As String = "Digital"
        Dim tipoFiltro As String = ""
        Dim Condicion As String = "Venta real"
        ' When codigo is zero or negative, nothing is queried and the grid only has its columns
        ' reordered.
        If codigo > 0 Then
            gridVentas.Columns.Item("Teléfono/Expediente").Visible = True
            gridVentas.Columns.Item("Caja").Visible = True
            If tipoCliente = "Ciudadanos" Then
                Condicion = "Compra en efectivo"
                tablaVenta = "Ventas"
                sentido = "Tienda"
                gridVentas.Columns.Item("Teléfono/Expediente").Visible = False
            ElseIf tipoCliente = "Empresas" Then
                Condicion = "Telefonía"
                tablaVenta = "LiteralesVentas"
                sentido = "Tienda"
                If cajaActiva AndAlso conexion.idCliente = 1 Then
                    ' Adds a constant text column to the SELECT; the leading comma joins it after
                    ' Total.
                    tipoFiltro = ", 'Venta a otros clientes' AS TipoFiltro"
                End If
                gridVentas.Columns.Item("Teléfono/Expediente").Visible = False
            ElseIf tipoCliente = "Terminales" Then
                Condicion = "Pedido de terminales"
                tablaVenta = "PedidosTerminales"
                sentido = "LineasTerminales"
                gridVentas.Columns.Item("Teléfono/Expediente").Visible = False
                gridVentas.Columns.Item("Caja").Visible = False
            ElseIf tipoCliente = "Extras" Then
                Condicion = "Venta de accesorios"
                tablaVenta = "PedidosExtras"
                sentido = "LineasExtras"
                gridVentas.Columns.Item("Teléfono/Expediente").Visible = False
                gridVentas.Columns.Item("Caja").Visible = False
            End If
            ' Quotes in the name are doubled so that O'Neil becomes 'O''Neil' inside the literal.
            ' Dates are sent as yyyy-MM-dd, and BETWEEN includes both ends of the range.
            Dim consulta As String = "SELECT Fecha, Count(NumLineas) AS NumLineas, '" & txtNombre.Text.Replace("'", "''") &
                "' AS Cliente, '" & Condicion & "' AS Concepto, SUM(Importe) AS Total " & tipoFiltro &
                " FROM " & tablaVenta & " LEFT JOIN Clientes ON Clientes.idCliente = " & tablaVenta &
                ".idCliente WHERE Clientes.idCliente = " & codigo & " AND " & tablaVenta &
                ".Fecha BETWEEN '" & dtpDesde.Value.ToString("yyyy-MM-dd") & "' AND '" & dtpHasta.Value.ToString("yyyy-MM-dd") & "'"
            If txtNumero.Text.Length > 0 Then
                consulta = consulta & " AND NumLineas = '" & txtNumero.Text.Replace("'", "''") & "'"
            End If
            ' An idCliente above 1 limits rows to that client, and to its store when tienda is
            ' positive; 1 or less adds no limit.
            If conexion.idCliente > 1 Then
                consulta = consulta & " AND " & tablaVenta & ".idCliente=" & conexion.idCliente
                If (conexion.tienda > 0) Then
                    consulta = consulta & " AND " & tablaVenta & ".idTienda=" & conexion.tienda
                End If
            End If
            ' Grouping by Fecha gives one row per date, newest first.
            consulta = consulta & " GROUP BY Fecha ORDER BY Fecha DESC"
            Dim dt As DataTable = conexion.ConsultaBD_DataTable(consulta)
            ' The column is added when the query does not return it, so the assignment in the loop
            ' cannot fail.
            If Not dt.Columns.Contains("Teléfono/Expediente") Then
                dt.Columns.Add("Teléfono/Expediente", GetType(String))
            End If
            For Each sr As DataRow In dt.Rows
                Dim lineas As String = ""
                consulta = "SELECT Referencia FROM " & sentido & " WHERE idCliente = " & codigo
                Dim dtLoc As DataTableReader = conexion.ConsultaBD_DataTableReader(consulta)
                While dtLoc.Read()
                    lineas = lineas & dtLoc("Referencia") & ", "
                End While
                dtLoc.Close()
                ' Removes the trailing separator, so references A and B give "A, B"; no references
                ' give an empty string.
                sr("Teléfono/Expediente") = If(lineas.Length >= 2, lineas.Substring(0, lineas.Length - 2), "")
                If cajaActiva AndAlso conexion.idCliente = 1 Then
                    If tipoCliente = "Empresas" Then
                        If IsDBNull(sr("Caja")) = False Then
                            ' Only Caja codes 0 and 1 are replaced with labels, and only for
                            ' Empresas; other values are left as they are.
                            If sr("Caja") = 0 Then
                                sr("Caja") = "DistriNet"
                            ElseIf sr("Caja") = 1 Then
                                sr("Caja") = "eXpect"
                            End If
                        End If
                    End If
                End If
            Next
            gridVentas.DataSource = dt
        End If
        ' These lines also run when codigo is not positive, so the grid must already have all six
        ' named columns.
        gridVentas.Columns.Item("Fecha").DisplayIndex = 0
        gridVentas.Columns.Item("Cliente").DisplayIndex = 1
        gridVentas.Columns.Item("Caja").DisplayIndex = 2
        gridVentas.Columns.Item("Total").DisplayIndex = 3
        gridVentas.Columns.Item("NumLineas").DisplayIndex = 4
        gridVentas.Columns.Item("Teléfono/Expediente").DisplayIndex = 5
        If cajaActiva AndAlso conexion.idCliente = 1 Then
            For Each fila As DataGridViewRow In gridVentas.Rows
                ' Every row whose Caja text is not "Línea Extra" is painted yellow.
                If Funciones.TextoCelda(fila.Cells("Caja").Value) <> "Línea Extra" Then
                    fila.Cells("Caja").Style.BackColor = Color.Yellow
                End If
            Next
        End If
    End Sub
End Class

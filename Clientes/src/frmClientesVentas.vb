' Builds a client's sales statement in a grid: an optional advance-payment row followed by that
' client's invoices or rectifying invoices, each with a running balance. CalcularAbonosCliente
' reads advances and invoices through the given connection into an in-memory table, works out the
' running balance row by row, and then binds the table to the grid. The pending amount handed back
' to the caller comes from CalculoTotalFacturaVenta minus CalculoTotalCobrosVenta, not from the
' grid rows. The status text comes from the last running balance.
Partial Public Class frmClientes
    Inherits Form

#Region "Ventas"

    Friend Sub CalcularAbonosCliente(ByVal cnn As ConexionBD.ConexionBD, ByVal PresupuestoAlbaran As String, ByVal Codigo_Cliente As Long,
                                     ByVal Grid As DataGridView, ByRef Total_Pendiente_Cobro As Double, ByRef Texto_Bizum As String)
        Dim Tabla_Factura As String = "factura_venta"
        Dim campo_fecha As String = "fecha_factura"
        Dim campo_referencia As String = "Referencia"
        ' Any other PresupuestoAlbaran value uses the ordinary invoice table. The value itself is
        ' passed unchanged to the advances query and to both totals.
        If PresupuestoAlbaran = "Factura Rectificativa" Then
            Tabla_Factura = "rectificativa_venta"
            campo_fecha = "fecha_rectificativa"
            campo_referencia = "Referencia_Rectificativa"
        End If

        Dim Sql As String = ""
        'Aux ver anticipo
        Sql = "SELECT * FROM anticipos WHERE PresupuestoAlbaran=@PresupuestoAlbaran AND borrado=0 AND codcliente=" & Codigo_Cliente
        Dim cmdAnticipos As New SqlClient.SqlCommand(Sql)
        cmdAnticipos.Parameters.AddWithValue("@PresupuestoAlbaran", PresupuestoAlbaran)

        Dim dt_aux As New DataTable
        ' Columns are added without a type, so they hold strings, and the balance arithmetic
        ' relies on late-bound conversion back to numbers. Name lookups are case-insensitive, so
        ' "fecha" or "saldo" below reach these columns.
        dt_aux.Columns.Add("id")
        dt_aux.Columns.Add("Referencia")
        dt_aux.Columns.Add("Fecha")
        dt_aux.Columns.Add("Abonos")
        dt_aux.Columns.Add("Importe")
        dt_aux.Columns.Add("Saldo")
        dt_aux.Columns.Add("Cliente")
        dt_aux.Columns.Add("Canal")
        dt_aux.Columns.Add("Tipo")
        dt_aux.Columns.Add("Formas_Pago")
        dt_aux.Columns.Add("Codigo_Cliente")

        Dim dtRRaux As Data.DataTableReader = cnn.ConsultaBD_DataTableReader(cmdAnticipos)
        Dim Filtro_Clientes As String, Campos As String
        Dim Saldo As Double, Acumulado As Double, Total_Factura As Double, Total_Cobros As Double

        ' Only the first matching advance is read. It enters as a row with Importe 0 and the
        ' advance amount in Abonos, so it lowers the balance before any invoice.
        If dtRRaux.Read Then
            Dim drow As DataRow = dt_aux.NewRow
            drow("Abonos") = Math.Round(dtRRaux.Item("importe"), Var_Decimales, Var_Round)
            drow("id") = dtRRaux.Item("id")
            drow("fecha") = Format(dtRRaux.Item("fecha"), "dd/MM/yyyy")
            drow("Importe") = Math.Round(0D, Var_Decimales, Var_Round)
            drow("formas_pago") = 0
            drow("Tipo") = 1
            dt_aux.Rows.Add(drow)
        End If
        dtRRaux.Close()

        ' The subquery keeps only undeleted clients of the connection's id_cliente and, when set,
        ' its tienda. With idCliente of 0 or less, every undeleted client passes.
        Filtro_Clientes = "SELECT Codigo FROM mae_clientes WHERE borrado=0"
        If cnn.idCliente > 0 Then
            Filtro_Clientes = Filtro_Clientes & " AND id_cliente=" & cnn.idCliente
            If cnn.tienda > 0 Then Filtro_Clientes = Filtro_Clientes & " AND tienda=" & cnn.tienda
        End If

        Campos = Tabla_Factura & "." & campo_fecha & " as 'fecha'," & Tabla_Factura & ".Cobros as 'abonos'"
        ' In detail mode, DISTINCT drops repeated rows and IFNULL turns a missing Cobros into 0,
        ' so those invoices count in the balance instead of being skipped.
        If Ver_Detalle Then
            Campos = "DISTINCT " & Tabla_Factura & "." & campo_fecha & " as 'fecha',IFNULL(" & Tabla_Factura & ".Cobros,0) as 'abonos'"
        End If

        Sql = "select " & Campos & "," &
            Tabla_Factura & ".id," &
            Tabla_Factura & ".Total as 'Importe'," &
            Tabla_Factura & ".Saldo as 'saldo'," &
            Tabla_Factura & ".Referencia," &
            Tabla_Factura & ".canal_venta as 'canal'," &
            Tabla_Factura & ".Tipo," &
            Tabla_Factura & ".Formas_Pago," &
            Tabla_Factura & ".cod_cliente as 'Codigo_Cliente' from " &
            Tabla_Factura & " where cod_cliente in (" & Filtro_Clientes & ") and " &
            Tabla_Factura & ".borrado=0 and " &
            Tabla_Factura & "." & campo_fecha & " is not null and cod_cliente=" & Codigo_Cliente & " and " &
            Tabla_Factura & ".anulada=0"
        If cnn.idCliente > 0 Then
            Sql = Sql & " AND " & Tabla_Factura & ".id_cliente=" & cnn.idCliente
            If cnn.tienda > 0 Then
                Sql = Sql & " AND " & Tabla_Factura & ".tienda=" & cnn.tienda
            End If
        End If
        ' Ordering by id fixes the sequence that the running balance follows.
        Sql = Sql & " ORDER BY " & Tabla_Factura & ".id"

        dtRRaux = cnn.ConsultaBD_DataTableReader(Sql)
        Do While dtRRaux.Read
            Dim drow As DataRow = dt_aux.NewRow
            drow("id") = dtRRaux.Item("id")
            drow("fecha") = Format(dtRRaux.Item("fecha"), "dd/MM/yyyy")
            ' A null abonos leaves the cell DBNull, which the balance loop treats as "skip this
            ' row".
            If Not IsDBNull(dtRRaux.Item("abonos")) Then drow("abonos") = Math.Round(dtRRaux.Item("abonos"), Var_Decimales, Var_Round)
            drow("Importe") = Math.Round(dtRRaux.Item("Importe"), Var_Decimales, Var_Round)
            drow("Saldo") = dtRRaux.Item("saldo")
            drow("Referencia") = dtRRaux.Item("Referencia")
            drow("canal") = dtRRaux.Item("canal")
            drow("tipo") = dtRRaux.Item("Tipo")
            drow("Formas_Pago") = dtRRaux.Item("Formas_Pago")
            drow("Codigo_Cliente") = dtRRaux.Item("Codigo_Cliente")
            dt_aux.Rows.Add(drow)
        Loop
        dtRRaux.Close()

        ' Worked example: an advance of 50 gives Saldo -50. An invoice of 100 with abonos 0 then
        ' gives -50+100=50. An invoice of 200 with abonos 100 gives Acumulado 300 and Saldo
        ' 300-100=200. A row with null abonos shows the previous Saldo unchanged.
        Saldo = 0
        Acumulado = 0
        For Each Fila As DataRow In dt_aux.Rows
            If Not IsDBNull(Fila("abonos")) Then
                Acumulado = Acumulado + Fila("Importe")
                If Fila("abonos") > 0 Then
                    Saldo = Acumulado - Fila("abonos")
                Else
                    Saldo = Saldo + Fila("Importe")
                End If
            End If
            Fila("saldo") = Math.Round(Saldo, Var_Decimales, Var_Round)
            ' The advance row has no Codigo_Cliente, so its Cliente cell stays empty.
            If IsDBNull(Fila("codigo_cliente")) = False Then Fila("cliente") = NombreCliente(CLng(Fila("codigo_cliente")))
        Next

        Total_Factura = 0
        Total_Factura = CalculoTotalFacturaVenta(Codigo_Cliente, PresupuestoAlbaran)
        Total_Cobros = 0
        Total_Cobros = CalculoTotalCobrosVenta(Codigo_Cliente, PresupuestoAlbaran, cnn)
        ' This total is computed separately from the grid rows, so it can differ from the last
        ' Saldo shown.
        Total_Pendiente_Cobro = Total_Factura - Total_Cobros
        Grid.DataSource = dt_aux
        ' The status follows the last row's running balance. With no rows at all, Saldo stays 0
        ' and the text is "Cobrado".
        If Saldo > 0 Then
            Texto_Bizum = "Pdte."
        Else
            Texto_Bizum = "Cobrado"
        End If
    End Sub

#End Region

End Class

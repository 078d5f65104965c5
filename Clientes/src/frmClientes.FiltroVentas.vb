' Fills the sales grid for the client in codigo. It builds a date-ranged SELECT over invoices,
' terminal sales or quotes, depending on tipoVenta, then runs one more query per returned row to
' gather that document's line concepts. The result is bound to gridVentas and its columns are
' reordered. When cliente is set and the connection's idCliente is 0, Concepto cells are
' highlighted using EstadoFecha. The SELECT columns and the later per-row Estado/Concepto edits
' hang on the same tipoVenta branch, so both must change together.
Imports Utilidades.Fechas

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used for every query here. When its idCliente is above 0, that idCliente, and tienda if also
    ''' above 0, narrow the results further.
    ''' </summary>
    Private conexionGestion As ConexionBD.ConexionBD

    Private Sub cmdFiltroVentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFiltroVentas.Click
        Dim tablasSubTablaVentas As String = "Facturas"
        Dim tablaLineas As String = "FacturasLineas"
        ' Stays empty except for quotes, where it adds the acceptance columns that the row loop
        ' reads and fills.
        Dim campoEstado As String = ""
        Dim campoSelect As String = "Tipo, Fecha, Concepto, '0' As 'Pagada'"

        Dim cadenaSelectSubTabla As String
        Dim datos As DataTable

        If codigo > 0 Then

            If tipoVenta = "Clientes" Then
                campoSelect = "Tipo, Fecha, Identificador As Concepto, '0' As 'Pagada'"
                tablasSubTablaVentas = "VentaTerminal"
                tablaLineas = "VentaTerminalLineas"
            ElseIf tipoVenta = "Presupuestos" Then
                campoSelect = "Tipo, Fecha, Tienda ,Concepto"
                tablasSubTablaVentas = "Presupuesto"
                tablaLineas = "PresupuestoLineas"
                If cliente IsNot Nothing AndAlso conexionGestion.idCliente = 0 Then campoEstado = ", Aceptado, FechaAceptacion, '' As 'Estado'"
            End If

            ' The upper bound gets 23:59:59 appended so records from any time on the last selected
            ' day still pass. Quotes in the name are doubled to stay inside the SQL literal.
            cadenaSelectSubTabla = "SELECT '" & txtNombre.Text.Replace("'", "''") & "' AS Nombre, " & campoSelect & ", Numero" & campoEstado & " FROM " & tablasSubTablaVentas & " WHERE " & tablasSubTablaVentas & ".idCliente = " & CStr(codigo) & " AND " & tablasSubTablaVentas & ".Fecha>= '" & dtpDesde.Value.ToString("yyyy/MM/dd") & "' AND Fecha<= '" & dtpHasta.Value.ToString("yyyy/MM/dd") & " 23:59:59'"

            ' Matches anywhere in Numero, so typing 12 also finds 312 or 1205.
            If txtNumero.Text.Length > 0 Then
                cadenaSelectSubTabla = cadenaSelectSubTabla & " AND Numero like '%" & txtNumero.Text.Replace("'", "''") & "%'"
            End If

            If conexionGestion.idCliente > 0 Then
                cadenaSelectSubTabla = cadenaSelectSubTabla & " AND " & tablasSubTablaVentas & ".idCliente= " & CStr(conexionGestion.idCliente)
                If conexionGestion.tienda > 0 Then
                    cadenaSelectSubTabla = cadenaSelectSubTabla & " AND " & tablasSubTablaVentas & ".Tienda = " & CStr(conexionGestion.tienda)
                End If
            End If

            cadenaSelectSubTabla &= " ORDER BY Fecha"

            datos = conexionGestion.ConsultaBD_DataTable(cadenaSelectSubTabla)

            For Each fila As DataRow In datos.Rows
                Dim conceptos As String = ""
                ' Lines are tied to their document by the exact Fecha timestamp rather than by
                ' Numero, so the format must keep seconds.
                cadenaSelectSubTabla = "SELECT Concepto FROM " & tablaLineas & " WHERE Fecha= '" & CDate(fila("Fecha")).ToString("yyyy/MM/dd HH:mm:ss") & "'"
                Dim lector As DataTableReader = conexionGestion.ConsultaBD_DataTableReader(cadenaSelectSubTabla)
                While lector.Read()
                    conceptos = conceptos & lector("Concepto") & ", "
                End While
                lector.Close()
                ' Drops the trailing ", " left by the loop, so "A, B, " becomes "A, B", and a
                ' document with no lines gets "". The joined line concepts replace the Tipo value.
                fila("Tipo") = conceptos.Substring(0, Math.Max(conceptos.Length - 2, 0))

                ' Only quotes with a non-null FechaAceptacion change. Aceptado 0 sets Estado to
                ' Pendiente, and 1 overwrites Concepto with Aceptado.
                If cliente IsNot Nothing AndAlso conexionGestion.idCliente = 0 Then
                    If tipoVenta = "Presupuestos" Then
                        If IsDBNull(fila("FechaAceptacion")) = False Then
                            If fila("Aceptado") = 0 Then
                                fila("Estado") = "Pendiente"
                            ElseIf fila("Aceptado") = 1 Then
                                fila("Concepto") = "Aceptado"
                            End If
                        End If
                    End If
                End If
            Next

            gridVentas.DataSource = datos
        End If

        ' Sets the display order Tienda, Fecha, Concepto, Pagada, Nombre, Tipo, whatever order the
        ' SELECT used.
        gridVentas.Columns("Tienda").DisplayIndex = 0
        gridVentas.Columns("Fecha").DisplayIndex = 1
        gridVentas.Columns("Concepto").DisplayIndex = 2
        gridVentas.Columns("Pagada").DisplayIndex = 3
        gridVentas.Columns("Nombre").DisplayIndex = 4
        gridVentas.Columns("Tipo").DisplayIndex = 5

        If cliente IsNot Nothing AndAlso conexionGestion.idCliente = 0 Then
            For Each filaGrid As DataGridViewRow In gridVentas.Rows
                ' Any Concepto value for which EstadoFecha does not return "accept" is painted
                ' yellow.
                If EstadoFecha(filaGrid.Cells("Concepto").Value) <> "accept" Then
                    filaGrid.Cells("Concepto").Style.BackColor = Color.Yellow
                End If
            Next
        End If

    End Sub

End Class

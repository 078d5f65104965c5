' Fills the form's vehicle-history grid from the ClientesVehiculos_Historico_view view and reads
' kilometre readings for a vehicle through the shared cf data object. Each loader first builds a
' SELECT and loads it into a DataTable. For every row it then runs a second query against
' VehiculosTotalKilometros_view, keyed by that row's Año value, and writes the joined results into
' the Acondicionado column before binding the table. Both loaders load data only while the form
' field codigo is positive and otherwise bind globales.emptyDS. The exit button hides the history
' frame again.
Imports ConexionBD.ConexionBD

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared against two literal logins in CargarHistoricoVehiculosEstadistica2 to choose the
    ''' column prefix and the row limit.
    ''' </summary>
    Private login As String

    'Estadisticas
    Private Sub CargarHistoricoVehiculosEstadistica(ByVal cliente As Long)

        ' Loads the history of the vehicle passed as cliente, matching it against the vehiculo
        ' column, then fixes the grid's column order and alignment.
        lblFormaPago.Text = ""

        Dim orden = ""
        ' Inserted straight after select in each per-row query.
        Dim limite = "top(10) "

        ' When codigo is not positive the grid is bound to globales.emptyDS instead; the column
        ' layout below still runs in both cases.
        If codigo > 0 Then


            ' The bracketed and quoted aliases are the grid column names used by Columns.Item
            ' below, so renaming one breaks that lookup. Year and km are cast to int and then to
            ' text so they show without decimals. Style 103 gives dd/mm/yyyy dates, and style 108
            ' cut to five chars gives hh:mm times.
            Dim consulta As String = "select " & orden _
            & " idCliente as [Id Cliente], orden as ""Orden"",  " & orden _
            & "  vehiculo as Vehiculo, " & orden _
            & " ISNULL(TipoOrden, '') as [Tipo], " & orden _
            & " motivoOrden as [Motivo],  " & orden _
            & " convert(varchar(20), (convert(int, anoMatriculacion))) as [Año],  " & orden _
            & " convert(varchar(20), (convert(int, km))) as [Kms], " & orden _
            & " matricula as [Matricula], " & orden _
            & " convert(varchar(15), fechaEntrada, 103) as Entrada,  convert(varchar(15), fechaSalida, 103) as Salida, " & orden _
            & " convert(char(5), horaEntrada, 108) as ""Pactada"", convert(char(5), horaSalida, 108) as ""Final"", " & orden _
            & " estadoReparacion as [Estado Reparación],  CONCAT(ISNULL(sustituto1,''), ' ', ISNULL(sustituto2,'')) as [Sustituto],  CONCAT(ISNULL(acondicionado,''), '','') as Acondicionado, tipoVehiculo  from ClientesVehiculos_Historico_view  where " & orden _
            & "vehiculo = " & cliente
            ' Newest entries appear first.
            consulta += " order by fechaEntrada desc"

            Dim consultaDatatable As DataTable = cf.ConsultaBD_DataTable(consulta)
            For Each row As DataRow In consultaDatatable.Rows

                Dim acondicionado As String = ""
                ' The year is taken as text from the current row and concatenated into the filter.
                consulta = "select " & limite & "convert(varchar(20), (convert(int, sum(km)))) as Acondicionado from VehiculosTotalKilometros_view where ano = " & row.Item("Año")
                Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(consulta)
                While dr.Read
                    ' Each value is followed by a three-char separator. For example, values 1200
                    ' and 900 build 1200','900',' and the Substring below drops the last two
                    ' chars, giving 1200','900'.
                    acondicionado = acondicionado & dr("Acondicionado") & "','"
                End While
                ' When the query returns no rows, the Acondicionado value that came from the view
                ' is kept.
                If acondicionado.Length > 0 Then
                    row("Acondicionado") = acondicionado.Substring(0, acondicionado.Length - 2)
                End If

            Next
            ' Binding happens after the loop so the rewritten Acondicionado cells are what the
            ' grid shows.
            gridHistoricoVehiculos.DataSource = consultaDatatable

        Else
            gridHistoricoVehiculos.DataSource = globales.emptyDS
        End If

        ' The running index gives Orden position 0 through Final position 9. Columns not listed
        ' here keep their places after these, so inserting one means renumbering the rest.
        Dim i As Integer = 0
        gridHistoricoVehiculos.Columns.Item("Orden").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Vehiculo").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Motivo").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Kms").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Matricula").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Estado Reparación").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Entrada").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Salida").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Pactada").DisplayIndex = i
        i += 1
        gridHistoricoVehiculos.Columns.Item("Final").DisplayIndex = i
        i += 1
        ' Only Orden, the two dates and Pactada are centred; Final keeps the default alignment.
        gridHistoricoVehiculos.Columns.Item("Orden").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridHistoricoVehiculos.Columns.Item("Orden").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridHistoricoVehiculos.Columns.Item("Entrada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridHistoricoVehiculos.Columns.Item("Entrada").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridHistoricoVehiculos.Columns.Item("Salida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridHistoricoVehiculos.Columns.Item("Salida").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridHistoricoVehiculos.Columns.Item("Pactada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridHistoricoVehiculos.Columns.Item("Pactada").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub


    ''' <summary>
    ''' Returns the km of the first row the view yields for this vehicle code. The query has no
    ''' ORDER BY, so which reading comes back depends on the view.
    ''' </summary>
    Public Function ObtenerKilometros(ByVal vehiculo As Long) As String
        Dim km As String = ""
        Dim consulta As String = "select top 1 km from VehiculosKilometros_view where codigo = " & vehiculo
        Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(consulta)
        If dr.Read Then
            ' A DBNull km value becomes an empty string; with no row at all the empty default is
            ' returned.
            km = IIf(IsDBNull(dr("km")), "", dr("km"))
        End If
        ' The reader is closed before returning, whether or not a row was read.
        dr.Close()
        Return km
    End Function

    Public Function ObtenerKilometrosAnteriores(ByVal vehiculo As Long) As String
        Dim km As String = ""
        ' Newest first, so the second row read is the reading before the latest; with a single
        ' reading there is none and the empty default is returned.
        Dim consulta As String = "select top 2 km from VehiculosKilometros_view where codigo = " & vehiculo & " order by fecha desc"
        Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(consulta)
        ' AndAlso skips the second Read when the first finds nothing, and the km value comes from
        ' the second row.
        If dr.Read AndAlso dr.Read Then
            km = IIf(IsDBNull(dr("km")), "", dr("km"))
        End If
        dr.Close()
        Return km
    End Function

    'Estadisticas
    Private Sub CargarHistoricoVehiculosEstadistica2(ByVal cliente As Long)

        ' Like the first loader, but it filters the cliente column by codigo and the vehiculo
        ' column by the argument, adds the company and shop filters, and leaves column order and
        ' alignment to the grid.
        lblFormaPago.Text = ""

        Dim orden = ""
        Dim limite = "top(10) "

        If codigo > 0 Then
            ' For these two logins the prefix becomes a qualified column and the per-year limit is
            ' removed; every other login keeps no prefix and top(10).
            If login = "mecanico_id" Then
                orden = "Ordenes_view.tipoVehiculo_mecanico_id, "
                limite = ""
            ElseIf login = "chapista_id" Then
                orden = "Ordenes_view.tipoVehiculo_chapista_id, "
                limite = ""
            End If

            ' The prefix in orden leads the select list and is placed before each filter column.
            ' This query aliases the vehicle type as Tipo_Vehiculo.
            Dim consulta As String = "select " & orden _
            & " idCliente as [Id Cliente], orden as ""Orden"",   vehiculo as Vehiculo,  ISNULL(TipoOrden, '') as [Tipo],  motivoOrden as [Motivo],   convert(varchar(20), (convert(int, anoMatriculacion))) as [Año],   convert(varchar(20), (convert(int, km))) as [Kms],  matricula as [Matricula],  convert(varchar(15), fechaEntrada, 103) as Entrada,  convert(varchar(15), fechaSalida, 103) as Salida,  convert(char(5), horaEntrada, 108) as ""Pactada"", convert(char(5), horaSalida, 108) as ""Final"",  estadoReparacion as [Estado Reparación],  CONCAT(ISNULL(sustituto1,''), ' ', ISNULL(sustituto2,'')) as [Sustituto],   CONCAT(ISNULL(acondicionado,''), '','') as Acondicionado,  tipoVehiculo as Tipo_Vehiculo  from ClientesVehiculos_Historico_view  where " & orden _
            & "cliente = " & codigo _
            & " and " & orden & "vehiculo = " & cliente

            ' The company filter applies only when cf.idCliente is positive, and the shop filter
            ' only inside it, so a shop never narrows the history without a company.
            If cf.idCliente > 0 Then
                consulta = consulta & " and " & orden & "idCliente = " & cf.idCliente
                If cf.tienda > 0 Then
                    consulta = consulta & " and " & orden & "tienda = " & cf.tienda
                End If
            End If
            ' Newest entries appear first.
            consulta += " order by fechaEntrada desc"

            Dim consultaDatatable As DataTable = cf.ConsultaBD_DataTable(consulta)
            For Each row As DataRow In consultaDatatable.Rows
                Dim acondicionado As String = ""

                ' For the two special logins limite is empty, so this query runs without top.
                consulta = "select " & limite & "convert(varchar(20), (convert(int, sum(km)))) as Acondicionado from VehiculosTotalKilometros_view where ano = " & row.Item("Año")

                Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(consulta)
                While dr.Read
                    acondicionado = acondicionado & dr("Acondicionado") & "','"
                End While
                ' Each per-row reader is closed before the next row's query.
                dr.Close()

                If acondicionado.Length > 0 Then
                    row("Acondicionado") = acondicionado.Substring(0, acondicionado.Length - 2)

                End If

            Next


            ' Bound after all Acondicionado cells are rewritten.
            gridHistoricoVehiculos.DataSource = consultaDatatable

        Else
            gridHistoricoVehiculos.DataSource = globales.emptyDS
        End If


    End Sub


    ''' <summary>
    ''' Hides the history frame and shows the tab frame and the more-data button again, returning to
    ''' the main view.
    ''' </summary>
    Private Sub btSalirHistVehiculos_Click(sender As Object, e As EventArgs) Handles btSalirHistVehiculos.Click

        frHistoricoVehiculos.Visible = False
        frTab.Visible = True
        cmdMasDatos.Visible = True

    End Sub

End Class

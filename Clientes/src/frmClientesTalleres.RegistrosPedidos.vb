' Loads the current customer's records into gridRegistros and then fills gridAzure with licence
' data for the same vehicles. A SQL query joins order liquidations with services, check types,
' appointments, incidents and workshop vehicles. Each resulting row is restyled, and rows without
' a workshop-vehicle link are passed to CargarTallerEnPedidos. Every row also adds an
' idcliente/bastidor pair to a filter string. That filter, the first row's store and the
' customer-type text go to VisorRegistros.Principal.BuscarLicencia, whose gridAzure rows are then
' formatted and coloured.
Imports System.Data.SqlClient
Imports ImpresionVentas
Imports System.Drawing.Printing
Imports System.Drawing
Imports ConexionBD
Imports System.Data
Imports VisorAzure

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Depends on form state set elsewhere: codigo, idCliente, tienda, dtpSoloLoPdteHasta and
    ''' cbTipoCliente.
    ''' </summary>
    Private Sub EstilosGridRegistros()
        Dim sSQL As String = ""
        ' The condition on cliser.idcliente drops liquidations with no matching service, because
        ' their joined columns are NULL. When GetFechaNull yields '19000101', both date conditions
        ' pass. Otherwise a liquidation stays only if it has no delivery date or its delivery date
        ' is on or before the chosen date, and it was opened on or before that date.
        sSQL =
                    "SELECT pedliq.idcliente, " &
                    "pedliq.idtienda, " &
                    "pedliq.pedido, " &
                    "pedliq.bastidor AS PedidoLiq, " &
                    "cliser.bastidor AS ClienteServicio, " &
                    "cliser.bastidor, " &
                    "cliser.clase, " &
                    "cliser.idtipochequeo, " &
                    "tip.tipochequeoabreviado, " &
                    "tip.tipochequeo, " &
                    "cliser.descripcion, " &
                    "cliser.comportamientoestandar, " &
                    "pedliq.fechaapertura AS FechaPedido, " &
                    "cliser.fechapresentacion AS FechaPresentacion, " &
                    "cliser.fechacaducidad AS FechaCaducidad, " &
                    "c.fechacita AS FechaCita, " &
                    "cliser.idvehiculo, " &
                    "car.idcitaauto, " &
                    "c.valoracion, " &
                    "cliser.estado, " &
                    "cliser.idestado, " &
                    "cliser.prefacturado, " &
                    "cliser.facturado, " &
                    "c.h1 AS Inspeccion, " &
                    "cliser.idmotivobloqueo, " &
                    "cliser.av1 AS Colores, " &
                    "CASE WHEN (cliser.eximirpedido = 1) " &
                        "THEN 'SI' " &
                        "ELSE 'NO' " &
                    "END AS Eximido, " &
                    "cliser.chk_eximirpresentacion AS EximidoPresentacion, " &
                    "c.idincidencia, " &
                    "inc.resolucion AS ResolucionIncidencia, " &
                    "vt.idclientevehiculotaller " &
                "FROM clientespedidoliquidacion AS pedliq " &
                    "LEFT JOIN clientesservicio AS cliser ON " &
                    "(pedliq.idcliente = cliser.idcliente AND pedliq.bastidor = cliser.pedido) " &
                    "LEFT JOIN tipochequeos tip ON " &
                    "(tip.idtipochequeo = cliser.idtipochequeo) " &
                    "LEFT JOIN citasauto AS car ON " &
                    "(cliser.idcliente = car.idcliente AND cliser.bastidor = car.bastidor) " &
                    "LEFT JOIN citas AS c ON " &
                    "(c.idcita = car.idcitaauto) " &
                    "LEFT JOIN incidencias AS inc ON " &
                    "(c.idincidencia = inc.idincidencia) " &
                    "LEFT JOIN clientesvehiculostaller AS vt ON " &
                    "(vt.idcliente = cliser.idcliente AND vt.bastidor = cliser.bastidor) " &
                "WHERE cliser.idcliente = " & codigo & " " &
                "AND (" & clFunciones.GetFechaNull(dtpSoloLoPdteHasta.Value) & " = '19000101' OR " &
                        "(pedliq.confechaentrega = 0 OR (pedliq.confechaentrega = 1 AND " &
                        clFunciones.GetFechaNull(dtpSoloLoPdteHasta.Value) & " >= pedliq.fechaentrega))) " &
                "AND (" & clFunciones.GetFechaNull(dtpSoloLoPdteHasta.Value) & " = '19000101' OR " &
                        "(pedliq.fechaapertura <= " & clFunciones.GetFechaNull(dtpSoloLoPdteHasta.Value) & " )) "


        ' The store filter is nested, so it applies only together with a customer filter. For
        ' example, idCliente = 5 and tienda = 0 appends only " AND pedliq.idcliente = 5".
        If idCliente > 0 Then

            sSQL = sSQL & " AND pedliq.idcliente = " & CStr(idCliente)

            If tienda > 0 Then

                sSQL = sSQL & " AND pedliq.idtienda = " & CStr(tienda)

            End If

        End If

        Dim dtbRegistrosCli As DataTable = ConsultaBD_DataTable(sSQL)

        gridRegistros.DataSource = dtbRegistrosCli

        Dim bastidor As String = ""
        Dim filtroBastidor As String = ""

        'Con este For, quitamos las fechas "01/01/1900" y marcamos en rojo los campos
        'en los que el Comportamiento Estandar está vacío.
        For Each rowReg As DataGridViewRow In gridRegistros.Rows

            ' Empty values are painted red, and the explicit white resets any colour left from an
            ' earlier load.
            If rowReg.Cells("comportamientoestandar").Value = "" Then
                rowReg.Cells("comportamientoestandar").Style.BackColor = Color.Red
            Else
                rowReg.Cells("comportamientoestandar").Style.BackColor = Color.White
            End If

            ' The date is compared as displayed text, and the placeholder "01/01/1900" is blanked.
            If rowReg.Cells("fechapresentacion").Value = "01/01/1900" Then
                rowReg.Cells("fechapresentacion").Value = ""
            End If

            ' Convert.ToString turns a DBNull from the unmatched clientesvehiculostaller join into
            ' "", so only rows without a workshop-vehicle id reach CargarTallerEnPedidos.
            If Convert.ToString(rowReg.Cells("idclientevehiculotaller").Value) = "" Then
                CargarTallerEnPedidos(codigo, rowReg.Cells("bastidor").Value, rowReg.Cells("idtienda").Value)
            Else
                If bastidor.Length = 0 Then
                    bastidor = rowReg.Cells("bastidor").Value
                End If
            End If

            ' AND binds tighter than OR in SQL, so each term is one customer/bastidor pair. Quotes
            ' are doubled to keep the literal intact. For codigo 7 with bastidor values A and B,
            ' the string becomes " OR idcliente = 7 AND bastidor = 'A' OR idcliente = 7 AND
            ' bastidor = 'B'".
            filtroBastidor = filtroBastidor & " OR idcliente = " & codigo & " AND bastidor = '" & Convert.ToString(rowReg.Cells("bastidor").Value).Replace("'", "''") & "'"

        Next

        ' Results from a previous search are removed even when no new search runs below. IsNothing
        ' returning False compares equal to 0.
        Dim dtVisorAzure As DataTable = gridAzure.DataSource
        If IsNothing(dtVisorAzure) = 0 Then
            dtVisorAzure.Clear()
        End If

        ' The guard matters because Substring(4) on the empty filter left by zero rows would
        ' throw.
        If gridRegistros.Rows.Count > 0 Then

            ' Removes the leading " OR " so the filter starts with the first pair.
            filtroBastidor = filtroBastidor.Substring(4)

            Dim bastidor2 As String = gridRegistros.Rows(0).Cells("bastidor").Value
            ' Only the first row's store is sent, even when rows come from several stores.
            Dim idTienda As Integer = gridRegistros.Rows(0).Cells("idtienda").Value


            Dim objVisorAzure As New VisorRegistros.Principal

            objVisorAzure.BuscarLicencia(gridAzure, idTienda, cbTipoCliente.Text, filtroBastidor, "")

            ' Works on whatever rows BuscarLicencia left in gridAzure.
            For Each rowReg In gridAzure.Rows
                ' ENLACE receives the row's store id.
                rowReg.Cells("ENLACE").Value = rowReg.Cells("idtienda").Value
                gridAzure.Columns("REVISION").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
                gridAzure.Columns("caducidadarticulo").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
                gridAzure.Columns("fechapresentacion").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
                gridAzure.Columns("fechacita").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
                gridAzure.Columns("fechaEntradaEnTaller").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
                gridAzure.Columns("tipo").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
                gridAzure.Columns("fechamatriculacion").DefaultCellStyle.Format = "dd/MM/yyyy"
                gridAzure.Columns("kms").DefaultCellStyle.Format = "#,#"

                ' Any other licence state keeps the default cell colour.
                If rowReg.cells("estadoLicencia").Value = "INCORRECTA" Then
                    rowReg.cells("estadoLicencia").Style.BackColor = Color.Yellow
                ElseIf rowReg.cells("estadoLicencia").Value = "CORRECTA" Then
                    rowReg.cells("estadoLicencia").Style.BackColor = Color.Green
                ElseIf rowReg.cells("estadoLicencia").Value = "CADUCADO" Then
                    rowReg.cells("estadoLicencia").Style.BackColor = Color.Red
                End If
            Next

            ' matricula is hidden after loading, so it stays in the data but is not shown.
            gridAzure.Columns("matricula").Visible = False
        End If

    End Sub

End Class

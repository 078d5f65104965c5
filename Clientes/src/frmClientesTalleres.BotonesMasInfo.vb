' Switches the workshop client form's shared panel (frPresupuestos) between pickups ("Rec") and
' work orders ("Tra"), and opens the linked history, refund, pending-invoice, alert, recovery and
' revision forms. The two mode handlers record the mode in objetoMasInfo and keep the pressed
' button in BotonAnterior as the target of the tmrResaltoBoton highlight. Revisions depend on
' vehiculoSeleccionado holding a row of gridVehiculos. When that value is below zero,
' tmrResaltoVehiculos starts flashing the vehicle area instead. The other buttons open forms with
' a short type code such as "Pre" or "Fac".
Imports System.Data.SqlClient
Imports Utilidades.Cadenas
Imports Utilidades.Ficheros
Imports Utilidades.Codigos
Imports Utilidades.Correo
Imports Utilidades.ValidarDatos
Imports System.Threading
Imports Utilidades.Miscelanea
Imports Utilidades.BasedeDatos
Imports System.ServiceModel


Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether frRegistros sits below the sales grid, which changes where gridVentas has to
    ''' end.
    ''' </summary>
    Dim verVentas As Boolean
    ''' <summary>
    ''' Short mode code, either "Rec" or "Tra", set only by the two mode handlers.
    ''' </summary>
    Dim objetoMasInfo As String
    ''' <summary>
    ''' Kept in a field so the highlight timer still has the button after the click handler returns.
    ''' </summary>
    Private BotonAnterior As Button
    ''' <summary>
    ''' Row index into gridVehiculos; cmdRevisiones treats any negative value as no vehicle
    ''' selected.
    ''' </summary>
    Dim vehiculoSeleccionado As Integer

#Region "Manejo de botones de MasInfo"

    ''' <summary>
    ''' CheckClose runs before the panel is relabelled, and the pressed button then takes the
    ''' panel's background colour.
    ''' </summary>
    Private Sub cmdRecogidas_Click(sender As System.Object, e As System.EventArgs) Handles btnRecogida.Click, cmdRecogidas.Click
        CheckClose()
        sender.backcolor = frPresupuestos.BackColor

        BotonAnterior = CType(sender, Button)
        tmrResaltoBoton.Enabled = True
        objetoMasInfo = "Rec"
        Label11.Text = "Recogidas"
        cmdNuevoPresupuesto.Text = "Nueva Recogida"
        cmdNuevoVentaTPV.Text = "Nueva Venta"
        cmdBuscarVenta.Text = "Buscar Recogidas"
        lblInfoPendiente.Visible = False
        txtPendiente.Visible = False
        frPresupuestos.Visible = True
        MostrarBusquedasAvanzadas()
        CargarNuevosTrabajos()
        frPagos.Visible = False
        frRegistroAlbaranes.Visible = False
        ' The grid stretches to 5 pixels above whichever control lies under it; for example,
        ' frRegistros.Top 400 and gridVentas.Top 120 give a height of 275.
        If verVentas = True Then
            frRegistros.Visible = True
            gridVentas.Height = frRegistros.Top - gridVentas.Top - 5
        Else
            gridVentas.Height = lblLeyenda.Top - gridVentas.Top - 5
        End If
        CambiarTamañoBoton(CType(sender, Button))
    End Sub

    ''' <summary>
    ''' Same sequence as cmdRecogidas_Click with mode "Tra", so any layout change has to be made in
    ''' both handlers.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenesTrabajo.Click, btnOrdenTrabajo.Click
        CheckClose()
        sender.backcolor = frPresupuestos.BackColor

        BotonAnterior = CType(sender, Button)
        tmrResaltoBoton.Enabled = True
        objetoMasInfo = "Tra"
        Label11.Text = "Órdenes de Trabajo"
        cmdNuevoPresupuesto.Text = "Nuevo Trabajo"
        cmdNuevoVentaTPV.Text = "Nueva Venta"
        cmdBuscarVenta.Text = "Buscar Trabajos"
        lblInfoPendiente.Visible = False
        txtPendiente.Visible = False
        frPresupuestos.Visible = True
        MostrarBusquedasAvanzadas()
        CargarNuevosTrabajos()
        frPagos.Visible = False
        frRegistroAlbaranes.Visible = False
        If verVentas = True Then
            frRegistros.Visible = True
            gridVentas.Height = frRegistros.Top - gridVentas.Top - 5
        Else
            gridVentas.Height = lblLeyenda.Top - gridVentas.Top - 5
        End If
        CambiarTamañoBoton(CType(sender, Button))
    End Sub

    Private Sub cmdHistRecepcion_Click(sender As System.Object, e As System.EventArgs) Handles cmdHistRecepcion.Click
        ' Every history button here passes the same False flags and 0 and differs only in its type
        ' code.
        Dim historico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(cBD, util, "Rec", permisos, False, False, False, 0)
        historico.Show()
    End Sub

    Private Sub cmHistPresu_Click(sender As System.Object, e As System.EventArgs) Handles cmHistPresu.Click
        Dim historico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(cBD, util, "Pre", permisos, False, False, False, 0)
        historico.Show()
    End Sub

    Private Sub cmdHistOTrabajo_Click(sender As System.Object, e As System.EventArgs) Handles cmdHistOTrabajo.Click
        Dim historico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(cBD, util, "Tra", permisos, False, False, False, 0)
        historico.Show()
    End Sub

    Private Sub cmdHistFacturas_Click(sender As System.Object, e As System.EventArgs) Handles cmdHistFacturas.Click
        Dim historico As Ventas.frmHistoricoTalleres = Ventas.frmHistoricoTalleres.Instance(cBD, util, "Fac", permisos, False, False, False, 0)
        historico.Show()
    End Sub
    Private Sub cmdDevoluciones_Click(sender As System.Object, e As System.EventArgs) Handles cmdDevoluciones.Click
        ' The button caption is passed to the unlock check, and the invoice search appears only if
        ' that check succeeds; cancelling the search skips the refund form.
        If DesbloquearAbono(sender.Text) Then
            Dim buscarABono As New Ventas.frmBuscarVentas("Trabajo-Factura", cBD, util, "Buscar Facturas", False)
            Dim resp As DialogResult
            resp = buscarABono.ShowDialog()

            Dim num As Long
            Dim codCli As Long

            If resp = DialogResult.OK Then
                num = buscarABono.numSeleccionado
                codCli = buscarABono.codCliente

                ' The invoice number and client code picked in the search go straight into the
                ' refund form with type "Fac".
                Dim abono As New Ventas.frmAbono(cBD, util, num, codCli, "Fac", permisos)
                resp = abono.ShowDialog()
            End If
        End If
    End Sub

    Private Sub cmdFacturasPendientes_Click(sender As System.Object, e As System.EventArgs) Handles cmdFacturasPendientes.Click
        ' Passes the button's current caption to the payment form along with "Fac".
        Dim formplatazosPago As Ventas.frmPagoFactura = Ventas.frmPagoFactura.Instance(cBD, util, False, cmdFacturasPendientes.Text, "Fac", permisos)
        formplatazosPago.Show()
    End Sub

    Private Sub cmdHistDevoluciones_Click(sender As System.Object, e As System.EventArgs) Handles cmdHistDevoluciones.Click
        Dim historico As Ventas.frmHistoricoDevoluciones = Ventas.frmHistoricoDevoluciones.Instance(cBD, util, permisos, "Fac")
        historico.Show()
    End Sub
    Private Sub cmdRevisiones_Click(sender As System.Object, e As System.EventArgs) Handles cmdRevisiones.Click

        If vehiculoSeleccionado > -1 Then

            Dim infoCliente As String = txtNombre.Text & " - " & lblMatricula.Text
            ' The vehicle code comes from the CodigoVehiculo column of the stored row, and
            ' infoCliente reads as "name - plate".
            Dim codCoche As Long = gridVehiculos.Rows(vehiculoSeleccionado).Cells("CodigoVehiculo").Value
            Dim formRevisiones As Revisiones.frmPrincipal = Revisiones.frmPrincipal.Instance(cBD, util, codCoche, infoCliente)
            formRevisiones.Show()

        Else
            MsgBox("Por favor, selecciona un vehículo para dar revisiones.", MsgBoxStyle.Exclamation, "Aviso")
            ' Starts the flashing on the vehicle area; nothing in this handler stops it.
            tmrResaltoVehiculos.Enabled = True
        End If

    End Sub
    Private Sub tmrResaltoVehiculos_Tick(sender As System.Object, e As System.EventArgs) Handles tmrResaltoVehiculos.Tick
        ' Each tick swaps two colours, so frDirFact and Button16 always show opposite colours and
        ' alternate on every tick.
        If frDirFact.BackColor = Color.Gainsboro Then
            frDirFact.BackColor = colorear.ObtenerColor_Barras
            Button16.BackColor = Color.White
        Else
            frDirFact.BackColor = Color.Gainsboro
            Button16.BackColor = colorear.ObtenerColor_Barras
        End If
    End Sub

#End Region

    Private Sub cmdAlertas_Click(sender As System.Object, e As System.EventArgs) Handles cmdAlertas.Click
        Dim formAvisos As frmAvisosTalleres = frmAvisosTalleres.Instance(cBD, util, permisos)
        formAvisos.Show()
    End Sub

    Private Sub cmdRecuperar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRecuperar.Click
        Dim recuperarCliente As New frmRecuperarCliente(cBD, util)
        If recuperarCliente.ShowDialog = DialogResult.OK Then
            ' codigo is set first, so the header buttons and vehicle list reload for the recovered
            ' client; cancelling leaves the current client as it was.
            codigo = recuperarCliente.codigoRecuperado
            ModificarBotonesCabeceraCliente()

            CargarDatosVehiculo()
        End If
    End Sub

    Private Sub txtBuscarXMatricula_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBuscarXMatricula.TextChanged
        ' Reapplies the plate filter to the vehicle grid on every keystroke.
        Filtrar_DataGridViewVehiculos(txtBuscarXMatricula.Text, "Matricula")
    End Sub
    Private Sub lblMatricula_VisibleChanged(sender As Object, e As EventArgs) Handles lblMatricula.VisibleChanged
        ' The work-history button is shown only while a plate label is visible.
        cmdHistoricoTrabajos.Visible = lblMatricula.Visible
    End Sub

End Class

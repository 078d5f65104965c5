' Part of the customer form for workshops: it resets the customer fields, loads the customer's
' notes into gridObservaciones, and switches the sales panel between the budgets tab and the
' delivery notes tab. Both note loaders run the same query, filtered by the current customer code
' and, when set, by company and store, and read it through empresaVersion. The tab handlers share
' one highlight path: CambiarFondoRestoBotones, frResaltoBoton with tmrResaltoBoton, then
' CambiarTamañoBoton. They also share one layout step that fits gridVentas above either
' frRegistros or lblLeyenda.
Imports System.Data.SqlClient
Imports ConexionBD
Imports VisorAzure.Mensaje

Imports Redimensionar.clsRedimensionarForm
Imports Utilidades.ComboBox

Imports ServicioCorreos
Imports EnvioMensajes
Imports VisorRegistros
Imports System.ServiceModel
Imports Utilidades
Imports FacturacionElectronicaPV.frmFacturacionElectronica
Imports PanelTactil.TouchKeyboard
Imports Comprobaciones.Validaciones
Imports System.Runtime.ExceptionServices
Imports FacturacionElectronicaPV
Imports GestionConocimiento
Imports Utilidades.Errores


Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region

#Region "Funciones Auxiliares"
    ''' <summary>
    ''' Puts every customer field back to its default. modificando stays True for the whole reset
    ''' and is set back to False only as the last step. Both country combos take nPais, the rate
    ''' combo takes value 1, and the employee combo takes the logged-in employee's code.
    ''' </summary>
    Private Sub Limpiar1()
        modificando = True
        txtNombre.Text = ""
        txtNomComercial.Text = ""
        txtCif.Text = ""
        txtTelefono.Text = ""
        txtTelefono2.Text = ""
        txtMovil.Text = ""
        txtEmail.Text = ""
        txtWeb.Text = ""

        txtDirFact.Text = ""
        txtPobFact.Text = ""
        txtProvFact.Text = ""
        txtCPFact.Text = ""
        cbPais_Fact.SelectedValue = nPais

        txtDirEnt.Text = ""
        txtPobEnt.Text = ""
        txtProvEnt.Text = ""
        txtCPEnt.Text = ""
        cbPais_Ent.SelectedValue = nPais

        txtContacto.Text = ""
        txtDescuento.Text = ""

        chkClienteMuerto.Checked = False
        chkNoAtender.Checked = False

        chkVip.Checked = False
        cbTarifas.SelectedValue = 1


        tmrResaltoMensaje.Enabled = False
        cmdMensaje.BackColor = Color.White
        txtMensaje.Text = ""

        txtNomBanco.Text = ""
        txtIBAN.Text = ""
        txtSwift.Text = ""
        txtCuenta.Text = ""

        txtFechaAlta.Text = ""
        txtRecargo.Text = ""
        cbTipoCliente.SelectedIndex = 0
        cbZona.SelectedIndex = 0

        chkDistribuidor.Checked = False
        cbEmpleados.SelectedValue = _PermisoEmpleado.codigo
        txtEmail2.Text = ""
        txtFacebook.Text = ""
        txtTwitter.Text = ""
        txtWhatsapp.Text = ""
        txtLine.Text = ""
        txtYoutube.Text = ""
        txtVenc1.Text = ""
        txtVenc2.Text = ""
        txtVenc3.Text = ""

        optCredito.Checked = True
        optDebito.Checked = False
        optNingunRecargo.Checked = False

        lblInfoDistribucion.Visible = False
        lblInfoDistribucion.Tag = 0

        frMensaje.Visible = False
        tmrNoAtender.Enabled = False
        FormatoBoton(btnRecogida, Nothing)

        ' codigo is set to 0 before CargarDatosVehiculo, so the vehicle data reloads with no
        ' customer selected.
        codigo = 0
        CargarDatosVehiculo()
        sPresupuestos = ""
        modificando = False
    End Sub


#End Region

#Region "Tabs"
    ''' <summary>
    ''' Lists the notes with one grid row per database row. The date appears only on the first row
    ''' of each note, so a multi-row note reads as one dated block followed by undated continuation
    ''' lines. When mostrarObservacionesOpcionales is on, it hands off to
    ''' GridObservacionesOpcionales instead.
    ''' </summary>
    Private Sub RellenarObservaciones()
        If mostrarObservacionesOpcionales Then
            GridObservacionesOpcionales()
            Exit Sub
        End If

        gridObservaciones.Rows.Clear()
        ' The customer code is concatenated into the SQL text. The store filter is added only when
        ' a company id is also set.
        Dim sSQL As String = "Select * From ObservacionesClientes Where idCliente = " & codigo
        If empresaVersion.idCliente > 0 Then
            sSQL &= " And idEmpresa = " & empresaVersion.idCliente
            If empresaVersion.tienda > 0 Then sSQL &= " And idTienda = " & empresaVersion.tienda
        End If
        sSQL &= " Order By idCliente, idTienda, Orden"

        ' -1 marks that no note has been seen yet.
        Dim codigoNota As Long = -1

        Dim dr As DataTableReader = empresaVersion.ConsultaBD_DataTableReader(sSQL)
        ' The first row is always a new note, so it is written with its date and starts the
        ' tracking in codigoNota.
        If dr.Read Then
            Dim rowFila As DataGridViewRow
            Dim nn As Integer = gridObservaciones.Rows.Add
            ' Picks up the row just added as the last visible row of the grid.
            rowFila = gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.Visible))
            rowFila.Cells("Codigo").Value = dr("codigo")
            rowFila.Cells("Fecha").Value = dr("Fecha")
            ' Stored line breaks come as "<br />" and are turned back into newlines for the grid
            ' cell.
            Dim aux As String = dr("Observaciones")
            aux = aux.Replace("<br />", vbNewLine)
            rowFila.Cells("Observaciones").Value = aux
            rowFila = Nothing

            codigoNota = dr("codigo")
        End If

        Do While dr.Read
            ' A row with the same code as the previous one continues that note, so its date cell
            ' is left blank. Example: codes 5, 5, 7 give a dated row, a blank-dated row, then a
            ' dated row.
            If codigoNota = dr("codigo") Then
                Dim n As Integer = gridObservaciones.Rows.Add
                Dim rowFila As DataGridViewRow = gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.Visible))
                rowFila.Cells("Codigo").Value = dr("codigo")
                rowFila.Cells("Fecha").Value = ""
                Dim aux As String = dr("Observaciones")
                aux = aux.Replace("<br />", vbNewLine)
                rowFila.Cells("Observaciones").Value = aux
                rowFila = Nothing
            Else
                Dim n As Integer = gridObservaciones.Rows.Add
                Dim rowFila As DataGridViewRow = gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.Visible))
                rowFila.Cells("Codigo").Value = dr("codigo")
                rowFila.Cells("Fecha").Value = dr("Fecha")
                Dim aux As String = dr("Observaciones")
                aux = aux.Replace("<br />", vbNewLine)
                rowFila.Cells("Observaciones").Value = aux
                rowFila = Nothing

                codigoNota = dr("codigo")
            End If

        Loop
        dr.Close()

    End Sub

    ''' <summary>
    ''' Merges consecutive rows that share a note code into a single grid row, dated with the first
    ''' row of the group. Example: (5,"A"), (5,"B"), (7,"C") give row 5 "AB" and row 7 "C". A group
    ''' is written only when the next code starts, plus once more after the loop.
    ''' </summary>
    Private Sub GridObservacionesOpcionales()
        gridObservaciones.Rows.Clear()
        Dim sSQL As String = "Select * From ObservacionesClientes Where idCliente = " & codigo
        If empresaVersion.idCliente > 0 Then
            sSQL &= " And idEmpresa = " & empresaVersion.idCliente
            If empresaVersion.tienda > 0 Then sSQL &= " And idTienda = " & empresaVersion.tienda
        End If
        sSQL &= " Order By idCliente, idTienda, Orden"

        Dim codigoNota As Long = 0
        Dim sObservaciones As String = ""
        ' Date.Now only fills the variable until the first group sets it from the data.
        Dim dFecha As Date = Date.Now

        Dim dr As DataTableReader = empresaVersion.ConsultaBD_DataTableReader(sSQL)
        Do While dr.Read
            If codigoNota = dr("codigo") Then
                sObservaciones &= dr("Observaciones")
            Else
                ' Writes out the finished group before starting the next one. A group whose text
                ' is empty is not added.
                If sObservaciones.Length > 0 Then
                    Dim n As Integer = gridObservaciones.Rows.Add
                    Dim rowFila As DataGridViewRow = gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.Visible))
                    rowFila.Cells("Codigo").Value = codigoNota
                    rowFila.Cells("Fecha").Value = dFecha
                    ' The "<br />" to newline replacement runs on the whole merged text.
                    rowFila.Cells("Observaciones").Value = sObservaciones.Replace("<br />", vbNewLine)
                    rowFila = Nothing
                End If

                sObservaciones = dr("Observaciones")
                dFecha = dr("Fecha")
                codigoNota = dr("codigo")
            End If
        Loop
        dr.Close()

        ' Flushes the last group, which no later code change in the loop would trigger.
        If sObservaciones.Length > 0 Then
            gridObservaciones.Rows.Add()
            Dim rowFila As DataGridViewRow = gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.Visible))
            rowFila.Cells("Codigo").Value = codigoNota
            rowFila.Cells("Fecha").Value = dFecha
            rowFila.Cells("Observaciones").Value = sObservaciones.Replace("<br />", vbNewLine)
            rowFila = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Handles both budget buttons. It highlights the clicked button with the panel's back color,
    ''' hands it to the highlight timer, and fills the shared sales panel with the budget captions.
    ''' </summary>
    Private Sub cmdPresupuesto_Click(sender As Object, e As EventArgs) Handles cmdPresupuestos.Click, cmdPresupuesto.Click
        CambiarFondoRestoBotones()
        sender.BackColor = frPresupuestos.BackColor
        frResaltoBoton = CType(sender, Button)

        tmrResaltoBoton.Enabled = True

        ' The tab name and captions are set before MostrarOcultarIconosPresupuestosVentas and
        ' CargarRegistrosVentas run.
        pestañaActiva = "Presupuestos"

        Label11.Text = "Presupuestos"
        cmdNuevoPresupuesto.Text = "Nuevo" & vbCrLf & "Presupuesto"
        cmdNuevoVentaTPV.Text = "Nueva" & vbCrLf & "Venta TPV"
        cmdBuscarVenta.Text = "Buscar"


        lblInfoPendiente.Visible = False
        txtPendiente.Visible = False


        frPresupuestos.Visible = True

        MostrarOcultarIconosPresupuestosVentas()

        CargarRegistrosVentas()

        ' Hides the payments and delivery-note register frames, which this tab does not use.
        frPagos.Visible = False
        frRegistroAlbaranes.Visible = False


        ' Stretches the sales grid to stop 3 pixels above the visible element below it. Example:
        ' frRegistros.Top 400 and gridVentas.Top 100 give a height of 297.
        If visualizarTickets Then
            frRegistros.Visible = True
            gridVentas.Height = frRegistros.Top - gridVentas.Top - 3
        Else
            gridVentas.Height = lblLeyenda.Top - gridVentas.Top - 3
        End If

        CambiarTamañoBoton(sender)

    End Sub

    ''' <summary>
    ''' Reuses the same panel as the budgets tab, but with an empty tab name and empty captions, and
    ''' it shows the pending-amount label and box.
    ''' </summary>
    Private Sub cmdAlbaranes_Click(sender As Object, e As EventArgs) Handles cmdAlbaranes.Click
        CambiarFondoRestoBotones()
        sender.BackColor = frPresupuestos.BackColor
        frResaltoBoton = CType(sender, Button)

        tmrResaltoBoton.Enabled = True

        pestañaActiva = ""

        Label11.Text = ""
        cmdNuevoPresupuesto.Text = ""
        cmdNuevoVentaTPV.Text = ""
        cmdBuscarVenta.Text = ""


        lblInfoPendiente.Visible = True
        txtPendiente.Visible = True


        ' Unlike cmdPresupuesto_Click, this leaves the visibility of frPagos and
        ' frRegistroAlbaranes as it was.
        frPresupuestos.Visible = True

        MostrarOcultarIconosPresupuestosVentas()

        CargarRegistrosVentas()


        ' Sizes the grid the same way as the budgets tab, above frRegistros or above lblLeyenda
        ' depending on visualizarTickets.
        If visualizarTickets Then
            frRegistros.Visible = True
            gridVentas.Height = frRegistros.Top - gridVentas.Top - 3
        Else
            gridVentas.Height = lblLeyenda.Top - gridVentas.Top - 3
        End If

        CambiarTamañoBoton(sender)

    End Sub

#End Region


End Class

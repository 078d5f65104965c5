' Loads a client into the form, clears its fields, fills the observations grid and switches the
' lower sales panel between budgets and delivery notes. MostrarCliente stores the code in codigo
' and then calls CargarCliente. LimpiarCliente resets every field, calls the budgets button
' handler to reset the lower panel, and sets codigo back to 0. MostrarObservaciones and its
' offline variant use the same query, which is built from codigo and cnxWeb. Both rely on rows
' being ordered by NUMREG, so that all rows of one observation arrive together.
Imports System.Data.OleDb
Imports ConexionBD.ConexionBD

Imports System.Drawing.Printing
Imports System.Math

Imports PermisosEmpleado.PermisosEmpleado
Imports ImpresionVentas.ImpresionVentas
Imports Avisos.Avisos
Imports Clientes_Ventas.Cliente_Venta
Imports Redimensionar.Redimensionar
Imports EnvioEmail.Funciones
Imports Clientes.Plantilla_Fax
Imports Incidencias.Incidencias
Imports Estadisticas.Stats
Imports Comprobaciones.ComprobarDNI
Imports ContactBusiness.ContactBusiness_

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region "Funciones generales"
    ''' <summary>
    ''' Codes below 1 return before anything changes. codigo and CargarHistorialFiltrado are set
    ''' before CargarCliente runs, so they are already in place during the load.
    ''' </summary>
    Public Sub MostrarCliente(codigoCliente As Long)
        'Aparece el formulario y carga un cliente
        If codigoCliente < 1 Then
            Exit Sub
        End If

        Me.codigo = codigoCliente
        CargarHistorialFiltrado = True
        CargarCliente()
        ' The form is restored from minimized first, because Show, BringToFront and Activate alone
        ' leave a minimized window minimized.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Show()
        Me.BringToFront()
        Me.Activate()
    End Sub

    Private Sub LimpiarCliente()
        'Deja el formulario sin información de la tabla clientes
        CargandoCliente = True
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
        cbPais_Fact.SelectedValue = codigoPaisDefecto
        txtDirEnt.Text = ""
        txtPobEnt.Text = ""
        txtProvEnt.Text = ""
        txtCPEnt.Text = ""
        cbPais_Ent.SelectedValue = codigoPaisDefecto
        txtContacto.Text = ""
        txtDescuento.Text = ""
        chkClienteMuerto.Checked = False
        chkNoAtender.Checked = False
        chkVip.Checked = False
        cbTarifas.SelectedValue = 0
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
        cbEmpleados.SelectedValue = empleadoActual.codigo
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
        ' Passing cmdPresupuestos as sender matters, because the handler paints the sender and
        ' stores it in cmdSeleccionado. Without it the lower panel would stay in whichever mode
        ' was last chosen.
        cmdPresupuestos_Click(cmdPresupuestos, Nothing)
        ' codigo is cleared after the reset, so the form no longer points at any client.
        codigo = 0
        CargandoCliente = False
    End Sub

    Private Sub MostrarObservaciones()
        'Muestra todas las observaciones del cliente actual en el cuadro de observaciones
        If SinConexionInternet Then
            MostrarObservaciones_SinConexion()
            Exit Sub
        End If

        gridObservaciones.Rows.Clear()

        ' The LEFT JOINs keep observations that have no aviso or no matching user. An observation
        ' linked to several avisos yields several rows with the same NUMREG. Sorting by NUMREG
        ' (aliased fecha) descending puts the newest first and keeps those rows adjacent.
        Dim Sql As String = "SELECT observaciones.NUMREG AS fecha, u1.nombre as 'Empleado', [telefono contactado], observaciones, avisos.id as 'IDAviso' FROM ([observaciones] LEFT JOIN avisos ON observaciones.NUMREG = avisos.[numReg observacion]) LEFT JOIN usuarios u1 ON  observaciones.[cod usuario] = u1.NUMREG WHERE (((observaciones.[cod cliente])=" & codigo
        ' When cnxWeb.idCliente is positive, rows stored under that web client id are also
        ' included, and they are narrowed by tienda when it is positive.
        If cnxWeb.idCliente > 0 Then
            'Si estoy conectado a la web, agrego las observaciones de todos los usuarios web para este cliente
            Sql &= " OR observaciones.idCliente=" & cnxWeb.idCliente
            If cnxWeb.tienda > 0 Then Sql &= " AND observaciones.tienda=" & cnxWeb.tienda
        End If
        Sql &= ")) ORDER BY fecha DESC"
        ' Holds the NUMREG of the last row added; 0 means no row has been added yet.
        Dim idObservacion As Long = 0
        Dim reg As DataTableReader = cnxWeb.ConsultaBD_DataTableReader(Sql)
        ' The first row is handled outside the loop so that its NUMREG seeds idObservacion for the
        ' comparisons that follow.
        If reg.Read Then
            'Agrego la primera fila con el empleado
            gridObservaciones.Rows.Add()
            With gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.None))
                .Cells(colObservacionesFecha.Index).Value = reg("fecha")
                .Cells(colObservacionesUsuario.Index).Value = reg("Empleado")
                Dim obs As String = reg("observaciones")
                ' Line breaks become spaces so each observation fits on one grid line.
                obs = obs.Replace(vbCrLf, " ")
                .Cells(colObservacionesObservaciones.Index).Value = obs
            End With
            idObservacion = reg("fecha")
        End If
        Do While reg.Read
            ' Example: rows with NUMREG 12, 12, 9 give three grid rows. The first is added before
            ' the loop with its employee. The second 12 matches and gets a blank employee cell.
            ' Then 9 differs, shows its employee and becomes the new idObservacion.
            If idObservacion = reg("fecha") Then
                'Misma observación: agrego la fila sin repetir el empleado
                gridObservaciones.Rows.Add()
                With gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.None))
                    .Cells(colObservacionesFecha.Index).Value = reg("fecha")
                    .Cells(colObservacionesUsuario.Index).Value = ""
                    Dim obs As String = reg("observaciones")
                    obs = obs.Replace(vbCrLf, " ")
                    .Cells(colObservacionesObservaciones.Index).Value = obs
                End With
            Else
                'Agrego una fila con los datos
                Dim fila As Integer = gridObservaciones.Rows.Add()
                With gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.None))
                    .Cells(colObservacionesFecha.Index).Value = reg("fecha")
                    .Cells(colObservacionesUsuario.Index).Value = reg("Empleado")
                    Dim obs As String = reg("observaciones")
                    obs = obs.Replace(vbCrLf, " ")
                    .Cells(colObservacionesObservaciones.Index).Value = obs
                End With
                idObservacion = reg("fecha")
            End If
        Loop
        reg.Close()
    End Sub

    ''' <summary>
    ''' Same query as MostrarObservaciones, but consecutive rows with the same NUMREG are joined
    ''' into one text. A grid row is written only when NUMREG changes, plus once more after the loop
    ''' for the last group.
    ''' </summary>
    Private Sub MostrarObservaciones_SinConexion()
        'Muestra todas las observaciones del cliente actual en el cuadro de observaciones
        gridObservaciones.Rows.Clear()

        Dim Sql As String = "SELECT observaciones.NUMREG AS fecha, u1.nombre as 'Empleado', [telefono contactado], observaciones, avisos.id as 'IDAviso' FROM ([observaciones] LEFT JOIN avisos ON observaciones.NUMREG = avisos.[numReg observacion]) LEFT JOIN usuarios u1 ON  observaciones.[cod usuario] = u1.NUMREG WHERE (((observaciones.[cod cliente])=" & codigo
        If cnxWeb.idCliente > 0 Then
            'Si estoy conectado a la web, agrego las observaciones de todos los usuarios web para este cliente
            Sql &= " OR observaciones.idCliente=" & cnxWeb.idCliente
            If cnxWeb.tienda > 0 Then Sql &= " AND observaciones.tienda=" & cnxWeb.tienda
        End If
        Sql &= ")) ORDER BY fecha DESC"
        Dim idObservacion As Long = 0
        Dim txtObs As String = ""
        ' Typed Object so it can hold the Empleado field exactly as read from the reader.
        Dim miEmpleado As Object = ""
        Dim reg As DataTableReader = cnxWeb.ConsultaBD_DataTableReader(Sql)
        Do While reg.Read
            ' Example: rows (12,"A"), (12,"B"), (9,"C") build "AB" for 12. That group is written
            ' when 9 arrives, and "C" is written after the loop. On the first row idObservacion is
            ' 0 and txtObs is empty, so nothing is written yet.
            If idObservacion = reg("fecha") Then
                txtObs &= reg("observaciones")
            Else
                ' A group whose accumulated text is empty never gets a grid row.
                If txtObs.Length > 0 Then
                    'Agrego la fila con la observacion
                    Dim fila As Integer = gridObservaciones.Rows.Add()
                    With gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.None))
                        .Cells(colObservacionesFecha.Index).Value = idObservacion
                        .Cells(colObservacionesUsuario.Index).Value = miEmpleado
                        .Cells(colObservacionesObservaciones.Index).Value = txtObs.Replace(vbCrLf, " ")
                    End With
                End If
                txtObs = reg("observaciones")
                miEmpleado = reg("Empleado")
                idObservacion = reg("fecha")
            End If
        Loop
        reg.Close()

        ' Writes the last group, which the loop never flushes because no later NUMREG change
        ' follows it.
        If txtObs.Length > 0 Then
            'Agrego la fila con la observacion
            Dim fila As Integer = gridObservaciones.Rows.Add()
            With gridObservaciones.Rows(gridObservaciones.Rows.GetLastRow(DataGridViewElementStates.None))
                .Cells(colObservacionesFecha.Index).Value = idObservacion
                .Cells(colObservacionesUsuario.Index).Value = miEmpleado
                .Cells(colObservacionesObservaciones.Index).Value = txtObs.Replace(vbCrLf, " ")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Highlights the pressed button, relabels the shared action buttons for budgets, shows the
    ''' budgets frame and hides the payments and delivery-note frames before resizing the sales
    ''' grid.
    ''' </summary>
    Private Sub cmdPresupuestos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPresupuestos.Click
        '*****************************************************************
        ' CAMBIA EL FORMULARIIO INFERIOR AL BOTON DE DONDE PROVENGA       *
        '*****************************************************************

        DesresaltarBotonesInferiores()
        ' sender is typed Object, so BackColor is set through late binding on whatever control
        ' raised the click.
        sender.BackColor = frPresupuestos.BackColor
        cmdSeleccionado = sender
        tmrResaltoBoton.Enabled = True

        'Pongo el foco en el buscador
        ufTextbox = txtArticulo

        Label11.Text = "PRESUPUESTOS"
        cmdNuevoPresupuesto.Text = "NUEVO PRESUPUESTO"
        cmdNuevoVentaTPV.Text = "VENTA EN TPV"
        cmdBuscarVenta.Text = "BUSCAR PRESUPUESTO"

        lblInfoPendiente.Visible = False
        txtPendiente.Visible = False

        frPresupuestos.Visible = True
        CargarComboPedidosWeb()
        CompruebaPaquetesPresupuestoPendiente()
        frPagos.Visible = False
        frRegistroAlbaranes.Visible = False

        ' The grid ends MARGEN_GRID_VENTAS above frRegistros when records are shown, and above
        ' lblLeyenda otherwise. For example, with frRegistros.Top 500, gridVentas.Top 100 and a
        ' margin of 10, the height is 390.
        If mostrarRegistros Then
            frRegistros.Visible = True
            gridVentas.Height = frRegistros.Top - gridVentas.Top - MARGEN_GRID_VENTAS
        Else
            gridVentas.Height = lblLeyenda.Top - gridVentas.Top - MARGEN_GRID_VENTAS
        End If

        CambiarTamañoBoton(sender)

    End Sub

    ''' <summary>
    ''' Same sequence as the budgets handler, with delivery-note labels, the pending amount shown
    ''' and frPresupuestos hidden. Unlike that handler, it leaves frPagos and frRegistroAlbaranes as
    ''' they were.
    ''' </summary>
    Private Sub cmdAlbaranes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAlbaranes.Click
        DesresaltarBotonesInferiores()
        sender.BackColor = frPresupuestos.BackColor
        cmdSeleccionado = sender
        tmrResaltoBoton.Enabled = True

        'Pongo el foco en el buscador
        ufTextbox = txtArticulo

        Label11.Text = "ALBARANES"
        cmdNuevoPresupuesto.Text = "NUEVO ALBARÁN"
        cmdNuevoVentaTPV.Text = "FACTURAR ALBARÁN"
        cmdBuscarVenta.Text = "BUSCAR ALBARÁN"

        lblInfoPendiente.Visible = True
        txtPendiente.Visible = True

        frPresupuestos.Visible = False
        CargarComboPedidosWeb()
        CompruebaPaquetesPresupuestoPendiente()

        If mostrarRegistros Then
            frRegistros.Visible = True
            gridVentas.Height = frRegistros.Top - gridVentas.Top - MARGEN_GRID_VENTAS
        Else
            gridVentas.Height = lblLeyenda.Top - gridVentas.Top - MARGEN_GRID_VENTAS
        End If

        CambiarTamañoBoton(sender)

    End Sub

#End Region

End Class

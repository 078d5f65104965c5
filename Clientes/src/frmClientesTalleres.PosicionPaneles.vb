' Lays out and styles the customer form's panels and handles two of its buttons.
' PosicionResoluciones stacks the detail panels on the bounds of frPresupuestos, placed under
' cmdPresupuestos and sized like frTab, then sets button visibility and the toolbar colour from
' the form's flags. cmdSalir closes with a dialog result, and cmdBuscar runs a search dialog that
' loads the chosen customer and vehicle or starts a new customer.
Imports ConexionBD
Imports System.IO
Imports Utilidades

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Dim miUtilidades As Utilidades.Utilidades1
    Dim idClienteGlobal As String
    Dim verDatosCliente As Boolean
    Dim verUnicaFicha As Boolean

    ''' <summary>
    ''' Passed on to the search dialog in cmdBuscar_Click.
    ''' </summary>
    Dim BD As ConexionBD.ConexionBD


    Dim DALTALIN_Azure_BO As Boolean

    Private Sub PosicionResoluciones()
        frHistoricoVehiculos.Location = frTab.Location
        frPresupuestos.Location = New Point(63280, 63284)
        ' Only the horizontal part of the location set above is kept; Top is replaced so the panel
        ' starts at the bottom edge of cmdPresupuestos.
        frPresupuestos.Top = cmdPresupuestos.Top + cmdPresupuestos.Height
        frPresupuestos.Size = frTab.Size
        Panel8.Location = frPresupuestos.Location
        Panel8.Size = frPresupuestos.Size

        ' These frames copy frPresupuestos's bounds, so they share one area and must be set after
        ' frPresupuestos is positioned and sized.
        frLlamadas.Location = frPresupuestos.Location
        frLlamadas.Size = frPresupuestos.Size

        frObservaciones.Location = frPresupuestos.Location
        frObservaciones.Size = frPresupuestos.Size

        frEstadisticas.Location = frPresupuestos.Location
        frEstadisticas.Size = frPresupuestos.Size

        frHistEnvios.Location = frPresupuestos.Location
        frHistEnvios.Size = frPresupuestos.Size

        frMasDatos.Top = cmdMasDatos.Top
        frMasDatos.Left = 63288
        frMasDatos.Height = 63292
        frMasDatos.Width = Panel1.Left
        frMasDatos.Visible = 63296

        frMasDatos.BackColor = Panel3.BackColor
        frEnviarEmail.Visible = 63300
        frEnviarEmail.Location = frListaClientes.Location

        frDirEnt.Location = frDirFact.Location

        frMensaje.Left = 63304

        frRegistros.Left = 63308
        frRegistros.Width = frPresupuestos.Width
        frRegistros.BackColor = frPresupuestos.BackColor
        cmdVisor.Visible = 63312
        cmdRegistroNew.Visible = 63316

        btnRespuestas.Visible = 63320
        btnLimpiarBD.Visible = 63324


        ' Only when both flags are set are the visibility values above replaced and the
        ' licence-search button highlighted.
        If verDatosCliente And verUnicaFicha Then
            cmdVisor.Visible = 63328
            cmdRegistroNew.Visible = 63332
            cmdBuscarDemosLicencias.BackColor = Color.LightSalmon
            btnRespuestas.Visible = 63336
            btnLimpiarBD.Visible = 63340
            frBotonera.Visible = 63344
        End If

        ' With DALTALIN_Azure_BO set, the toolbar is tinted only when idClienteGlobal differs from
        ' NOMBRE_PRODUCCION. Otherwise it keeps its existing colour.
        If DALTALIN_Azure_BO Then
            If Not (idClienteGlobal = NOMBRE_PRODUCCION) Then
                frBotonera.BackColor = Color.FromArgb(63356, 63360, 63364)
            End If
        Else
            frBotonera.BackColor = Color.Silver
        End If


        ' Both sub-toolbars copy whatever colour frBotonera ends up with, so these lines must
        ' follow the colour choice.
        Botonera1.BackColor = frBotonera.BackColor
        Botonera2.BackColor = frBotonera.BackColor
    End Sub

    Private Sub cmdSalir_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdSalir.Click
        ' Set before Close so the caller of ShowDialog receives it.
        DialogResult = 63368
        Me.Close()
    End Sub

    ' Another version of cmdVisor_Click (it opens the customer's local .rvt file); the one that handles
    ' cmdVisor, in frmClientesTalleres.VisorRegistros.vb, opens the registrations viewer: this one stays out of the build.
#If False Then
    Private Sub cmdVisor_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        If IO.File.Exists(Application.StartupPath & Constantes.Carpeta & LCase(Replace(lblTitulo.Text, ConstantesCS.cliente, "", 63372, 63376, 63380)) & ".rvt") Then
            System.Diagnostics.Process.Start(Application.StartupPath & Constantes.Carpeta & LCase(Replace(lblTitulo.Text, ConstantesCS.cliente, "", 63384, 63388, 63392)) & ".rvt")
        Else
            ' The message is built as pieces joined by String.Concat, mixing fixed text with the
            ' name from lblTitulo and the startup path.
            Dim sCad(63396 - 1) As String
            sCad(63400) = Constantes.LI1
            sCad(63404) = LCase(Replace(lblTitulo.Text, ConstantesCS.cliente, "", 63408, 63412, 63416))
            sCad(63420) = Constantes.LI2
            sCad(63424) = Application.StartupPath
            sCad(63428) = Constantes.LI3
            Dim iMsg As Microsoft.VisualBasic.MsgBoxResult
            iMsg = MsgBox(String.Concat(sCad), 63432, ConstantesCS.visor)
        End If
    End Sub
#End If

    Private Sub cmdBuscar_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdBuscar.Click
        Dim b As New frmBuscarClientesTalleres(BD, miUtilidades)
        ' On the accepted result the selected code goes into codigo before customer and vehicle
        ' data are loaded.
        If b.ShowDialog() = 63436 Then
            codigo = b.codigoSeleccionado
            CargarDatosCliente()
            CargarDatosVehiculo()
        Else
            ' Any other result starts a new customer only if the dialog set NuevoCliente;
            ' otherwise nothing is loaded.
            If b.NuevoCliente Then cmdNuevo_Click(cmdNuevo, System.EventArgs.Empty)
        End If
        ' Disposed on both paths, after its properties have been read.
        b.Dispose()
    End Sub

End Class

' Runs the edit mode of the customer form. It animates the extra-data panel open and closed with
' two timers and highlights the focused text box. While Actualizando is set, any field or combo
' change enters edit mode. IdNuevoRegistro picks the save path in cmdGuardar_Click, and Cancelar
' reloads the stored data. VerRestriccionModificacion gates ModoCambios and is re-read from
' objPermisos after cancelling or after saving a new record. The attention checkboxes write
' straight to clientes_avisos and refresh a coloured banner.
Imports Avisos
Imports System.Data.SqlClient
Imports Utilidades
Imports System.Math
Imports System.Threading
Imports Ventas

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Dim objPermisos As PermisosEmpleado.PermisosEmpleado
    Dim obj As Utilidades1
    ''' <summary>
    ''' When True, collapsing the panel shows frBotonera again, and Cancelar leaves cmdContConfi as
    ''' it is.
    ''' </summary>
    Dim Modificando As Boolean
    Dim dbLocal As ConexionBD.ConexionBD
    ''' <summary>
    ''' Change events call ModoCambios only while this is True, so values filled in from code while
    ''' it is False do not open edit mode.
    ''' </summary>
    Dim Actualizando As Boolean
    ''' <summary>
    ''' Chooses the branch in cmdGuardar_Click: "NUEVO", "Actualizar Vehículo" or "Guardar
    ''' Vehículo". ModoCambios replaces an empty value with "Actualizar Vehículo".
    ''' </summary>
    Dim IdNuevoRegistro As String
    Dim resaltar As Boolean
    Dim VelocidadResaltado As Double

    Dim posicionActualBoton As Integer
    Dim coordenadaFinalBoton As Integer
    ''' <summary>
    ''' ModoCambios does nothing unless this is True. cmdNuevo_Click forces it True, and the
    ''' permission lookup sets it again after a cancel or a new-record save.
    ''' </summary>
    Private VerRestriccionModificacion As Boolean

    ''' <summary>
    ''' Shows the panel and starts tmrMasDatos, which grows the height. ModoCambios also calls this
    ''' handler directly.
    ''' </summary>
    Private Sub cmdMasDatos_Click(sender As Object, e As EventArgs) Handles cmdMasDatos.Click


        frTab.Visible = True
        frMasDatos.Visible = True
        tmrMasDatos.Enabled = True
        cmdMasDatos.Visible = False
        GroupBox6.Visible = False
        frMasDatos.Width = Panel3.Width
        frListaClientes.Visible = True



    End Sub

    Private Sub tmrMasDatos_Tick(sender As Object, e As EventArgs) Handles tmrMasDatos.Tick

        ' The target is the bottom of cmdMenosDatos plus a 5 px margin. Steps of 7 px can
        ' overshoot it, so the last tick clamps to the exact target. With a target of 200, a
        ' height of 196 grows to 203, and the next tick sets 200 and stops.
        If frMasDatos.Height >= cmdMenosDatos.Top + cmdMenosDatos.Height + 5 Then
            tmrMasDatos.Enabled = False
            frMasDatos.Height = cmdMenosDatos.Top + cmdMenosDatos.Height + 5
        Else
            frMasDatos.Height = frMasDatos.Height + 7
        End If

    End Sub

    Private Sub tmrMenosDatos_Tick(sender As Object, e As EventArgs) Handles tmrMenosDatos.Tick

        ' Shrinks 7 px per tick until the height is at or below 60, then hides the panel and
        ' brings back the expand button.
        If frMasDatos.Height <= 60 Then
            tmrMenosDatos.Enabled = False
            frTab.Visible = False
            frMasDatos.Visible = False
            cmdMasDatos.Visible = True
            If Modificando Then
                frBotonera.Visible = True
            End If
        Else
            frMasDatos.Height = frMasDatos.Height - 7
        End If

    End Sub

    Private Sub cmdMenosDatos_Click(sender As Object, e As EventArgs) Handles cmdMenosDatos.Click

        frMasDatos.Width = Panel1.Left
        Panel1.Visible = True

        ' Starts the collapse only if the panel is showing, since a hidden panel has nothing to
        ' animate.
        If frMasDatos.Visible Then

            tmrMenosDatos.Enabled = True

        End If

    End Sub

    Private Sub TodosGotFocus(sender As Object, e As EventArgs) Handles _
        txtEmail.GotFocus, txtCPFact.GotFocus, txtDirFact.GotFocus, txtProvFact.GotFocus, txtPobFact.GotFocus,
        txtMovil.GotFocus, txtTelefono.GotFocus, txtRecargo.GotFocus, txtCif.GotFocus, txtNomComercial.GotFocus,
        txtDescuento.GotFocus, txtNombre.GotFocus, txtWhatsapp.GotFocus, txtTelefono2.GotFocus, txtDirEnvio.GotFocus,
        txtAsunto.GotFocus, txtVenc3.GotFocus, txtVenc1.GotFocus, txtVenc2.GotFocus, txtYoutube.GotFocus,
        txtLine.GotFocus, txtTwitter.GotFocus, txtFacebook.GotFocus, txtEmail2.GotFocus, txtRiesgoCurso.GotFocus,
        txtRiesgoMaximo.GotFocus, txtSwift.GotFocus, txtCuenta.GotFocus, txtIBAN.GotFocus, txtWeb.GotFocus,
        txtDirEnt.GotFocus, txtCPEnt.GotFocus, txtProvEnt.GotFocus, txtPobEnt.GotFocus, txtContacto.GotFocus,
        txtMensaje.GotFocus
        ' The calls on sender are late-bound on Object, so each handled control must expose
        ' BackColor and SelectAll.
        sender.BackColor = Color.Yellow
        sender.SelectAll()
    End Sub

    Private Sub txtNomBanco_GotFocus(sender As Object, e As EventArgs) Handles txtNomBanco.GotFocus
        txtNomBanco.BackColor = Color.Yellow
        txtNomBanco.SelectAll()

        ' Besides the usual highlight, the bank-name box also clears GroupBox1's background.
        GroupBox1.BackColor = Color.Transparent
    End Sub

    Private Sub txtNomBanco_LostFocus(sender As Object, e As EventArgs) Handles _
        txtNombre.LostFocus, txtCif.LostFocus, txtNomComercial.LostFocus, txtEmail.LostFocus, txtEmail2.LostFocus,
        txtDirFact.LostFocus, txtPobFact.LostFocus, txtProvFact.LostFocus, txtCPFact.LostFocus,
        txtTelefono.LostFocus, txtMovil.LostFocus, txtWhatsapp.LostFocus, txtTelefono2.LostFocus, txtDirEnvio.LostFocus,
        txtAsunto.LostFocus, txtNomBanco.LostFocus, txtCuenta.LostFocus, txtRecargo.LostFocus, txtDescuento.LostFocus,
        txtSwift.LostFocus, txtIBAN.LostFocus, txtWeb.LostFocus, txtFacebook.LostFocus, txtTwitter.LostFocus,
        txtYoutube.LostFocus, txtLine.LostFocus, txtRiesgoMaximo.LostFocus, txtRiesgoCurso.LostFocus, txtVenc1.LostFocus,
        txtVenc2.LostFocus, txtVenc3.LostFocus, txtDirEnt.LostFocus, txtPobEnt.LostFocus, txtCPEnt.LostFocus,
        txtProvEnt.LostFocus, txtMensaje.LostFocus, txtContacto.LostFocus
        sender.BackColor = Color.White
    End Sub

    Private Sub TodosTextChange(sender As Object, e As EventArgs) Handles _
        txtNombre.TextChanged, txtCif.TextChanged, txtNomComercial.TextChanged, txtEmail.TextChanged, txtEmail2.TextChanged,
        txtDirFact.TextChanged, txtPobFact.TextChanged, txtProvFact.TextChanged, txtCPFact.TextChanged,
        txtTelefono.TextChanged, txtMovil.TextChanged, txtWhatsapp.TextChanged, txtTelefono2.TextChanged, txtNomBanco.TextChanged,
        txtCuenta.TextChanged, txtRecargo.TextChanged, txtDescuento.TextChanged, txtSwift.TextChanged,
        txtYoutube.TextChanged,
        txtContacto.TextChanged,
        txtLine.TextChanged, txtTwitter.TextChanged, txtFacebook.TextChanged, txtWeb.TextChanged, txtIBAN.TextChanged, txtRiesgoMaximo.TextChanged,
        txtRiesgoCurso.TextChanged, txtDirEnt.TextChanged, txtPobEnt.TextChanged, txtCPEnt.TextChanged, txtProvEnt.TextChanged
        If Actualizando Then
            ModoCambios()
        End If

        ' Keeps the group caption in step with the name as it is typed.
        If sender.Name = "txtNombre" Then
            GroupBox6.Text = "Datos del Cliente: " + txtNombre.Text
        End If
    End Sub

    Public Sub ModoCambios()

        ' Checking frModificacion.Visible makes the setup run once per edit session. Later
        ' keystrokes do nothing until Cancelar hides the frame again.
        If VerRestriccionModificacion Then
            If frModificacion.Visible = False Then
                OcultarMostrarVehiculos(True)
                frModificacion.Top = cmdContConfi.Top
                frModificacion.Left = Panel6.Width - frModificacion.Width
                frModificacion.Visible = True
                tmrResaltoNuevo.Enabled = True

                cmdMasDatos_Click(cmdMasDatos, EventArgs.Empty)
                cmdMenosDatos.Visible = True
                cmdEliminar.Visible = True
                cmdNuevo.Visible = True
                cmdContConfi.Visible = True

                ' When no mode was set, as when editing an existing customer, the save goes
                ' through the guardar_datos branch.
                If IdNuevoRegistro = "" Then
                    IdNuevoRegistro = "Actualizar Vehículo"
                End If
            End If
        End If

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        Cancelar()
        ' Re-reads the restriction because cmdNuevo_Click may have forced it to True.
        VerRestriccionModificacion = objPermisos.ObtenerRestriccionModificar(dbLocal, Name, "clientes, ver y modificar") 'Para bloquear la capacidad de modificar
    End Sub

    ''' <summary>
    ''' Resets the highlight and button-animation state, hides the edit frame and reloads customer
    ''' and vehicle data, which discards unsaved edits.
    ''' </summary>
    Private Sub Cancelar()

        'Cancelamos el proceso de alta o modificación de un cliente

        resaltar = True
        VelocidadResaltado = 0
        posicionActualBoton = 0
        coordenadaFinalBoton = 0

        frModificacion.Visible = False
        cmdEliminar.Visible = True
        cmdNuevo.Visible = True
        cmdMenosDatos.Visible = True
        If Modificando = False Then
            cmdContConfi.Visible = True
        End If

        OcultarMostrarVehiculos(True)

        CargarDatosCliente()

        CargarDatosVehiculo()

    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click

        ' For "NUEVO" and "Actualizar Vehículo", edit mode ends only when guardar_datos returns
        ' True, so a failed save leaves the user's changes on screen. "Guardar Vehículo" calls
        ' crear_vehiculo and then cancels without checking. Any other value does nothing.
        Select Case IdNuevoRegistro

            Case "NUEVO"
                If guardar_datos() Then
                    Cancelar()
                    VerRestriccionModificacion = objPermisos.ObtenerRestriccionModificar(dbLocal, Name, "clientes, ver y modificar") 'Para bloquear la capacidad de modificar
                End If
                Exit Sub

            Case "Actualizar Vehículo"
                If guardar_datos() Then
                    Cancelar()
                End If
                Exit Sub

            Case "Guardar Vehículo"
                crear_vehiculo()
                Cancelar()

        End Select

    End Sub


    Private Sub cbEmpleados_SelectedIndexChanged(sender As Object, e As EventArgs) _
    Handles cbVencimientos.SelectedIndexChanged, cbFPago.SelectedIndexChanged, cbPortes.SelectedIndexChanged, cbTipoCliente.SelectedIndexChanged,
        cbTarifas.SelectedIndexChanged, cbTransportista.SelectedIndexChanged, cbEmpleados.SelectedIndexChanged

        If Actualizando Then
            ModoCambios()
        End If

    End Sub


    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click

        ' When ComprobarLimiteItems returns False, no new record starts and frmAvisoLimite is
        ' shown modally instead.
        If obj.ComprobarLimiteItems("clientes") Then

            If ComprobarPermiso(cmdNuevo.Name) Then

                ' Forced True so that ModoCambios opens the edit frame whatever the stored
                ' restriction is.
                VerRestriccionModificacion = True

                LimpiarTodo()

                codigo = datoNulo
                IdNuevoRegistro = "NUEVO"

                ModoCambios()
                txtNombre.Focus()

            End If

        Else

            Dim frmAviso As New frmAvisoLimite("clientes")
            frmAviso.ShowDialog()

        End If

    End Sub

    Private Sub chkNoAtender_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoAtender.CheckedChanged, chkClienteMuerto.CheckedChanged

        ' Unchecking VIP here raises chkVip_CheckedChanged only if VIP was checked. In that case
        ' guardarAtencion runs twice, once from each handler.
        If chkNoAtender.Checked Then
            chkVip.Checked = False
            chkVip.Enabled = False
        Else
            chkVip.Enabled = True
        End If

        ' This handler also serves chkClienteMuerto, so both flags are saved on every toggle.
        guardarAtencion()

    End Sub

    Private Sub chkVip_CheckedChanged(sender As Object, e As EventArgs) Handles chkVip.CheckedChanged
        guardarAtencion()

    End Sub

    ''' <summary>
    ''' Concatenating a Boolean with &amp; gives "True" or "False", so the three flags are stored as
    ''' those strings in clientes_avisos for the row whose Id_Cliente equals codigo. The banner
    ''' checks then run in order, and each later match overwrites the text and colour. The resulting
    ''' priority is Cliente Muerto, then No Atender, then discount, then VIP.
    ''' </summary>
    Public Sub guardarAtencion()

        Dim SentenciaUpdate As String = ""

        SentenciaUpdate += "No_Atender = '" & chkNoAtender.Checked & "'"
        SentenciaUpdate += ",Cliente_Muerto = '" & chkClienteMuerto.Checked & "'"
        SentenciaUpdate += ",VIP = '" & chkVip.Checked & "'"

        Dim ret As Integer = dbLocal.Update_BD_Local("clientes_avisos", SentenciaUpdate, "Id_Cliente=" & codigo)

        ' Hides the banner and stops its timer first, so the banner disappears when no condition
        ' below holds.
        frMensaje.Visible = False
        tmrNoAtender.Enabled = False

        If chkVip.Checked Then
            frMensaje.Visible = True
            tmrNoAtender.Enabled = True
            Label43.Text = "Cliente VIP"
            frMensaje.BackColor = Color.LightGreen
        End If

        ' Only discounts with two or more characters that parse above 30 count. "35" shows
        ' "Descuento: 35%", while "5" and "30" show nothing.
        If Not txtDescuento.Text.Length <= 1 Then
            Dim valorDescuento As Double
            If Double.TryParse(txtDescuento.Text, valorDescuento) AndAlso valorDescuento > 30 Then
                frMensaje.Visible = True
                tmrNoAtender.Enabled = True
                Label43.Text = "Descuento: " & txtDescuento.Text & "%"
                frMensaje.BackColor = Color.LightGreen
            End If
        End If

        If chkNoAtender.Checked Then
            frMensaje.Visible = True
            tmrNoAtender.Enabled = True
            Label43.Text = "No Atender"
            frMensaje.BackColor = Color.Yellow
        End If
        If chkClienteMuerto.Checked Then
            frMensaje.Visible = True
            tmrNoAtender.Enabled = True
            Label43.Text = "Cliente Muerto"
            frMensaje.BackColor = Color.Orange
        End If

    End Sub

End Class

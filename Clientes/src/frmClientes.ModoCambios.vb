' Handles edit mode on the customer form: it switches the screen between viewing and editing and
' animates the extra-data panel. The shared TextChanged, SelectedIndexChanged and CheckedChanged
' handlers call ModoCambios, but only while cambios is True. ModoCambios shows the edit buttons
' and the modification panel only if permisoEliminar is True. It then opens frMasDatos by calling
' cmdMasDatos_Click, and two timers grow or shrink that panel 25 pixels per tick. cmdGuardar_Click
' saves according to the modificando string, and then Permisos2 returns the screen to view mode,
' as cmdCancelar_Click also does.
Imports ConexionBD
Imports Utilidades
Imports System.Data.SqlClient
Imports Impresiones
Imports ImpresionVentas

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Source of the cmdEliminar restriction that is loaded into permisoEliminar after cancel,
    ''' after a new save and when a record is created.
    ''' </summary>
    Dim Permisos As PermisosEmpleado.PermisosEmpleado
    Dim U1 As Utilidades.Utilidades1
    ''' <summary>
    ''' When True, collapsing frMasDatos shows frBotonera again, and Permisos2 leaves cmdContConfi
    ''' visible.
    ''' </summary>
    Dim nuevo_borrador As Boolean
    ''' <summary>
    ''' The edit handlers call ModoCambios only while this is True.
    ''' </summary>
    Dim cambios As Boolean
    ''' <summary>
    ''' Mode that cmdGuardar_Click switches on: "NUEVO", "S" or "BORRADOR". ModoCambios sets "S"
    ''' only when it is empty, so an earlier "NUEVO" or "BORRADOR" survives.
    ''' </summary>
    Dim modificando As String
    Dim cargando_cmb As Boolean
    Dim nuevo_vencimiento As Double
    Dim fila_maxima, columna_maxima As Integer
    ''' <summary>
    ''' Gate for ModoCambios: while False, edits never bring up the modification panel.
    ''' </summary>
    Dim permisoEliminar As Boolean

    ''' <summary>
    ''' Starts the expand animation. ModoCambios also calls it directly, passing Nothing as the
    ''' event args.
    ''' </summary>
    Private Sub cmdMasDatos_Click(sender As Object, e As EventArgs) Handles cmdMasDatos.Click
        frTab.Visible = False
        frMasDatos.Visible = True
        tmrMasDatos.Enabled = True


        cmdMasDatos.Visible = False
        cmdVentasXMeses.Visible = False
        frEstadisticaXMeses.Visible = False

    End Sub

    Private Sub tmrMasDatos_Tick(sender As Object, e As EventArgs) Handles tmrMasDatos.Tick
        ' Grows 25 pixels per tick, then snaps to 10 pixels below cmdMenosDatos. With a target of
        ' 310, heights run 300 then 325, and the next tick sees 325 is not below 310 and sets
        ' exactly 310.
        If (frMasDatos.Height < cmdMenosDatos.Top + cmdMenosDatos.Height + 10) = False Then
            tmrMasDatos.Enabled = False
            frMasDatos.Height = cmdMenosDatos.Top + cmdMenosDatos.Height + 10
        Else
            frMasDatos.Height = frMasDatos.Height + 25
        End If

    End Sub


    Private Sub tmrMenosDatos_Tick(sender As Object, e As EventArgs) Handles tmrMenosDatos.Tick
        ' Shrinks 25 pixels per tick until the height is 30 or less. From 310 it runs 285, 260,
        ' ..., 35, 10, then stops and restores the tab view.
        If (frMasDatos.Height > 30) = False Then
            tmrMenosDatos.Enabled = False
            frTab.Visible = True
            frMasDatos.Visible = False
            cmdMasDatos.Visible = True
            If nuevo_borrador = True Then frBotonera.Visible = True
        Else
            frMasDatos.Height = frMasDatos.Height - 25


        End If
    End Sub

    Private Sub cmdMenosDatos_Click(sender As Object, e As EventArgs) Handles cmdMenosDatos.Click


        ' Width is set to Panel1's left edge so the panel ends where Panel1 begins.
        frMasDatos.Width = Panel1.Left


        Panel1.Visible = True
        ' The collapse timer starts only if the panel is open; otherwise there is nothing to
        ' shrink.
        If frMasDatos.Visible = True Then
            tmrMenosDatos.Enabled = True
        End If

        cmdVentasXMeses.Visible = True

    End Sub

    ''' <summary>
    ''' sender is used late-bound, so every control in this list must expose BackColor and SelectAll
    ''' at run time.
    ''' </summary>
    Private Sub txtDescuento_GotFocus(sender As Object, e As EventArgs) Handles txtDescuento.GotFocus, txtCPEnt.GotFocus, txtProvEnt.GotFocus, txtPobEnt.GotFocus, txtDirEnt.GotFocus, txtCif.GotFocus, txtNombre.GotFocus, txtNomComercial.GotFocus, txtCPFact.GotFocus, txtProvFact.GotFocus, txtPobFact.GotFocus, txtDirFact.GotFocus, txtEmail.GotFocus, txtMovil.GotFocus, txtTelefono.GotFocus, txtWeb.GotFocus, txtContacto.GotFocus, txtMensaje.GotFocus, txtRiesgoCurso.GotFocus, txtRiesgoMaximo.GotFocus, txtSwift.GotFocus, txtCuenta.GotFocus, txtIBAN.GotFocus, txtRecargo.GotFocus, txtTwitter.GotFocus, txtFacebook.GotFocus, txtEmail2.GotFocus, txtLine.GotFocus, txtWhatsapp.GotFocus, txtTelefono2.GotFocus, txtDirEnvio.GotFocus, txtAsunto.GotFocus, txtYoutube.GotFocus, txtVenc2.GotFocus, txtVenc3.GotFocus, txtVenc1.GotFocus


        sender.BackColor = System.Drawing.Color.Yellow
        sender.SelectAll()


    End Sub

    ''' <summary>
    ''' txtNomBanco gets its own handler because it also clears GroupBox1's background.
    ''' </summary>
    Private Sub txtNomBanco_GotFocus(sender As Object, e As EventArgs) Handles txtNomBanco.GotFocus
        txtNomBanco.BackColor = Color.Yellow
        txtNomBanco.SelectAll()
        GroupBox1.BackColor = Color.Transparent
    End Sub
    ''' <summary>
    ''' Includes txtNomBanco, so the yellow set by its separate GotFocus handler is also cleared
    ''' here.
    ''' </summary>
    Private Sub txtDescuento_LostFocus(sender As Object, e As EventArgs) Handles txtDescuento.LostFocus, txtCPEnt.LostFocus, txtProvEnt.LostFocus, txtPobEnt.LostFocus, txtDirEnt.LostFocus, txtCif.LostFocus, txtNombre.LostFocus, txtNomComercial.LostFocus, txtCPFact.LostFocus, txtProvFact.LostFocus, txtPobFact.LostFocus, txtDirFact.LostFocus, txtEmail.LostFocus, txtMovil.LostFocus, txtTelefono.LostFocus, txtWeb.LostFocus, txtContacto.LostFocus, txtMensaje.LostFocus, txtRiesgoCurso.LostFocus, txtRiesgoMaximo.LostFocus, txtSwift.LostFocus, txtCuenta.LostFocus, txtIBAN.LostFocus, txtNomBanco.LostFocus, txtRecargo.LostFocus, txtTwitter.LostFocus, txtFacebook.LostFocus, txtEmail2.LostFocus, txtLine.LostFocus, txtWhatsapp.LostFocus, txtTelefono2.LostFocus, txtDirEnvio.LostFocus, txtAsunto.LostFocus, txtYoutube.LostFocus, txtVenc2.LostFocus, txtVenc3.LostFocus, txtVenc1.LostFocus


        sender.BackColor = Color.White


    End Sub

    ''' <summary>
    ''' txtMensaje, txtDirEnvio, txtAsunto and txtVenc1 to txtVenc3 are highlighted on focus but are
    ''' not in this list, so typing in them does not trigger ModoCambios.
    ''' </summary>
    Private Sub txtDescuento_TextChanged(sender As Object, e As EventArgs) Handles txtDescuento.TextChanged, txtCPEnt.TextChanged, txtProvEnt.TextChanged, txtPobEnt.TextChanged, txtDirEnt.TextChanged, txtCif.TextChanged, txtNombre.TextChanged, txtNomComercial.TextChanged, txtCPFact.TextChanged, txtProvFact.TextChanged, txtPobFact.TextChanged, txtDirFact.TextChanged, txtEmail.TextChanged, txtMovil.TextChanged, txtTelefono.TextChanged, txtWeb.TextChanged, txtContacto.TextChanged, txtRiesgoCurso.TextChanged, txtRiesgoMaximo.TextChanged, txtSwift.TextChanged, txtCuenta.TextChanged, txtIBAN.TextChanged, txtNomBanco.TextChanged, txtRecargo.TextChanged, txtTwitter.TextChanged, txtFacebook.TextChanged, txtEmail2.TextChanged, txtLine.TextChanged, txtWhatsapp.TextChanged, txtTelefono2.TextChanged, txtYoutube.TextChanged

        If cambios = True Then
            ModoCambios()
        End If

        ' Keeps the group caption in step with the name as it is typed.
        If sender.Name = "txtNombre" Then

            GroupBox6.Text = "Cliente: " & txtNombre.Text

        End If

    End Sub


    ''' <summary>
    ''' The body runs once per edit session: after frModificacion is shown, later calls do nothing
    ''' until Permisos2 hides it again.
    ''' </summary>
    Sub ModoCambios()

        If permisoEliminar = True Then
            If frModificacion.Visible = False Then
                frVerEstadisticas.Visible = True
                ' Aligns the panel with cmdContConfi vertically and against Panel6's right edge.
                frModificacion.Top = cmdContConfi.Top
                frModificacion.Left = Panel6.Width - frModificacion.Width
                frModificacion.Visible = True

                tmrResaltoNuevo.Enabled = True

                cmdMasDatos_Click(cmdMasDatos, Nothing)
                cmdMenosDatos.Visible = True

                cmdEliminar.Visible = True
                cmdNuevo.Visible = True
                cmdContConfi.Visible = True

                If modificando = "" Then modificando = "S"

            End If

        End If

    End Sub


    ''' <summary>
    ''' Discards the edit state and then reloads the delete permission, because edit mode depends on
    ''' it.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click


        Permisos2()

        permisoEliminar = Permisos.ObtenerRestriccionModificar(bd, Me.Name, "cmdEliminar")


    End Sub

    ''' <summary>
    ''' Returns the form to view mode. Hiding frModificacion is what lets the next ModoCambios call
    ''' enter edit mode again.
    ''' </summary>
    Private Sub Permisos2()
        cargando_cmb = False
        nuevo_vencimiento = 0

        fila_maxima = 198
        columna_maxima = 170

        frModificacion.Visible = False
        cmdEliminar.Visible = False
        cmdNuevo.Visible = False
        cmdMenosDatos.Visible = False

        If nuevo_borrador = False Then

            cmdContConfi.Visible = False
        End If

        Mover_crearNumero()

    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        ' Any other value, including an empty string, saves nothing and leaves the screen as it
        ' is.
        Select Case modificando

            Case "NUEVO"

                ' If guardar_datos returns False, the form stays in edit mode so the data can be
                ' corrected.
                If guardar_datos() Then
                    Permisos2()

                    permisoEliminar = Permisos.ObtenerRestriccionModificar(bd, Me.Name, "cmdEliminar")

                End If

            Case "S"

                ' For an existing customer, no permission reload follows the reset.
                If guardar_datos() Then Permisos2()

            Case "BORRADOR"

                ' crear_cliente returns nothing that is checked here, so the reset runs in every
                ' case.
                crear_cliente()
                Permisos2()

        End Select

    End Sub
    Private Sub cbFPago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoCliente.SelectedIndexChanged, cbTransportista.SelectedIndexChanged, cbPortes.SelectedIndexChanged, cbVencimientos.SelectedIndexChanged, cbFPago.SelectedIndexChanged, cbTarifas.SelectedIndexChanged, cbEmpleados.SelectedIndexChanged

        If cambios = True Then
            ModoCambios()

        End If

    End Sub

    ''' <summary>
    ''' chkClienteMuerto also runs this, which re-applies the chkNoAtender rule to chkVip.
    ''' </summary>
    Private Sub chkNoAtender_CheckedChanged(sender As Object, e As EventArgs) Handles chkClienteMuerto.CheckedChanged, chkNoAtender.CheckedChanged

        ' A customer who is not to be attended cannot be VIP; chkVip is cleared and locked until
        ' the box is unchecked.
        If Me.chkNoAtender.Checked = True Then


            Me.chkVip.Checked = False
            Me.chkVip.Enabled = False

        Else
            Me.chkVip.Enabled = True

        End If

        If cambios = True Then
            ModoCambios()
        End If

    End Sub

    Private Sub chkVip_CheckedChanged(sender As Object, e As EventArgs) Handles chkVip.CheckedChanged
        If cambios = True Then
            ModoCambios()

        End If

    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click


        ' True while the licence lets one more customer be added; otherwise the notice is shown.
        If U1.ComprobarLimiteItems("Clientes") = True Then
            If ConsultarStock(cmdNuevo.Name) Then
                ' While this is False, ModoCambios leaves the screen unchanged. It is read again
                ' from the permissions below, before the new record enters edit mode.
                permisoEliminar = False
                PrepararFactura()

                ' modificando is set to "NUEVO" before ModoCambios, so ModoCambios keeps that
                ' value and the next save takes the NUEVO branch.
                codigo = 0
                modificando = "NUEVO"
                permisoEliminar = Permisos.ObtenerRestriccionModificar(bd, Me.Name, "cmdEliminar")
                ModoCambios()
                ' Puts the cursor in the name field; typing there refreshes the GroupBox6 caption.
                Me.txtNombre.Focus()

            End If
        Else
            ' Reached only when the limit check fails; the notice is modal and no record is
            ' prepared.
            Dim aviso As New Avisos.frmAvisoLimite("Clientes")
            aviso.ShowDialog()
        End If

    End Sub

End Class

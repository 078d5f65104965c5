' Menu handlers of the MDI client window that open maintenance and movement forms, each behind a
' two-stage permission check. Each handler stores a module name in ModuloCodigo and asks
' sentFuncion.Entrar_OpciondeMenu whether the user may enter that module, exiting with a denial
' message when it returns 0. Most forms are opened through AbreForm and then have their navigation
' and edit buttons passed to Otorgarpermisos_sin_reporte. The debit, receipt and collection forms
' instead get their buttons granted first, and are then shown modally and disposed. The user,
' company and system codes read by every handler are the same values in all of them.
Imports MetroFormCustomControls
Imports Clientes.Tablas
Partial Public Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' The form object is created before the access check, so its constructor runs even for a user
    ''' who is then denied; only opening it depends on the check.
    ''' </summary>
    Private Sub ToolStripMenuItem24_Click(ByVal sender As Object, _
                                          ByVal e As EventArgs) _
                                          Handles ToolStripMenuItem24.Click
        Dim VarMantenimiento As New TipoFormaCobro

        ' ModuloCodigo is assigned here, not declared locally, so it keeps this module's name
        ' after the handler returns until another handler overwrites it. Both permission calls
        ' below read the value set on this line.
        ModuloCodigo = "Tipo de Forma de Cobro"
        ' Entrar_OpciondeMenu takes user, module, company and system in that order, unlike the
        ' grant call below, which starts with module, system and user. Only a result of exactly 0
        ' is treated as denial; any other value lets the handler continue.
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        ' AbreForm runs before the grant, so the buttons handed to the grant belong to the
        ' instance that has already been opened.
        Call AbreForm(VarMantenimiento)

        ' The button slots run previous, first, next, last, delete, search, new and modify,
        ' followed by the company code. This form fills the search slot with cmdBuscarCodigo. The
        ' four literal names are identical in every grant call of this file. A False result only
        ' shows a message; the form opened above stays as it is.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscarCodigo, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem25_Click(ByVal sender As Object, _
                                          ByVal e As EventArgs) _
                                          Handles ToolStripMenuItem25.Click
        ' Same sequence as the payment-form handler: construct, check access, open, then grant.
        Dim VarMantenimiento As New tipotarjeta
        ModuloCodigo = "Tipo de Tarjeta de Crédito"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        ' Like TipoFormaCobro, this form supplies cmdBuscarCodigo for the search slot, so the
        ' button names differ per form even though the slot order is fixed.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                     VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscarCodigo, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As Object, _
                                          ByVal e As EventArgs) _
                                          Handles ToolStripMenuItem26.Click
        Dim VarMantenimiento As New Monedas

        ' The same string is passed to both the access check and the grant, so both look up the
        ' same module.
        ModuloCodigo = "Monedas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        ' Monedas fills the search slot with cmdBuscar rather than cmdBuscarCodigo.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem27_Click(ByVal sender As Object, _
                                           ByVal e As EventArgs) _
                                           Handles ToolStripMenuItem27.Click
        ' The quote form is opened like the others, but only part of its own buttons go to the
        ' grant.
        Dim VarMantenimiento As New Cotizacion

        ' These two buttons are created here and are never added to any form or used after the
        ' grant call.
        Dim VarNuevo As New CustomButton,
            VarModificar As New CustomButton

        ModuloCodigo = "Cotización de Monedas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        ' The quote form supplies only its navigation, delete and search buttons. The new and
        ' modify slots receive VarNuevo and VarModificar, so whatever the grant does with those
        ' two slots never reaches anything visible on the form.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                    VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarNuevo, VarModificar, EmpCodigo) Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem28_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) _
                                        Handles ToolStripMenuItem28.Click
        Dim VarMantenimiento As New formChoferes

        ' Same pattern as the handlers above, using the driver form's own nine-slot button set.
        ModuloCodigo = "Chofer"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        ' formChoferes fills the search slot with cmdBuscar.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem29_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) _
                                        Handles ToolStripMenuItem29.Click
        Dim VarMantenimiento As New TipoListaPrecio

        ' The module name here is written without spaces; the grant call below receives the
        ' identical string.
        ModuloCodigo = "TipoListaPrecio"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem30_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) _
                                        Handles ToolStripMenuItem30.Click
        Dim VarMantenimiento As New frmRutas

        ' Rutas follows the AbreForm-then-grant order; the route form is opened before its buttons
        ' are passed.
        ModuloCodigo = "Rutas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        ' The search slot uses cmdBuscar, as in the driver and price-list forms.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem31_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) _
                                        Handles ToolStripMenuItem31.Click
        Dim VarMantenimiento As New TipoNotificaciones()

        ' The access check and the grant both read this value, so it must be set before either
        ' runs.
        ModuloCodigo = "TipoNotificacion"

        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub ToolStripMenuItem33_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) _
                                        Handles ToolStripMenuItem33.Click
        ' Unlike the handlers above, this form never goes through AbreForm; it is shown modally at
        ' the end of the handler.
        Dim VarMantenimiento As New DebitosClientes

        ModuloCodigo = "Débitos"

        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        ' The grant runs before ShowDialog because ShowDialog blocks until the form closes, and
        ' any button change made after it would only reach a closed form.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                     VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            ' A False grant result does not stop the handler; the message is shown and the dialog
            ' still opens below.
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If

        ' ShowDialog blocks this handler until the user closes the form. A form shown this way is
        ' hidden rather than disposed when it closes, so the explicit Dispose that follows
        ' releases it.
        VarMantenimiento.ShowDialog()
        VarMantenimiento.Dispose()
    End Sub

    Private Sub ToolStripMenuItem34_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) _
                                        Handles ToolStripMenuItem34.Click
        ' This form is shown with ShowDialog rather than AbreForm, and its permission call is the
        ' seven-button variant.
        Dim varAplicarRecibo As New AplicarReciboCliente
        ModuloCodigo = "Aplicar Recibo Anticipos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        ' This variant takes seven buttons and no modify button, ending with the new button and
        ' then the company code. The grant has to come before the modal ShowDialog below for the
        ' buttons to be set while the user works.
        If Not sentFuncion.Otorgarpermisos_sin_AlgunBoton(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", varAplicarRecibo.cmdAnterior, varAplicarRecibo.cmdPrimero, varAplicarRecibo.cmdSiguiente, varAplicarRecibo.cmdUltimo,
                                                 varAplicarRecibo.cmdEliminar, varAplicarRecibo.cmdBuscar, varAplicarRecibo.cmdNuevo, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If

        ' Execution pauses here until the receipt form is closed; only then does the handler
        ' continue to Dispose.
        varAplicarRecibo.ShowDialog()
        ' Dispose is needed because a form shown with ShowDialog is not disposed automatically on
        ' close.
        varAplicarRecibo.Dispose()
    End Sub

    Private Sub ToolStripMenuItem35_Click(ByVal sender As Object, _
                            ByVal e As EventArgs) _
                            Handles ToolStripMenuItem35.Click
        ' This handler uses the same modal flow as the receipt-application handler above.
        Dim varCreditoAutomatico As New CobroAutomaticoCliente

        ModuloCodigo = "Crédito Automático"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        ' This is the same seven-button grant as the receipt form, with no modify slot and the
        ' company code as the last argument.
        If Not sentFuncion.Otorgarpermisos_sin_AlgunBoton(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", varCreditoAutomatico.cmdAnterior, varCreditoAutomatico.cmdPrimero, varCreditoAutomatico.cmdSiguiente, varCreditoAutomatico.cmdUltimo,
                                                 varCreditoAutomatico.cmdEliminar, varCreditoAutomatico.cmdBuscar, varCreditoAutomatico.cmdNuevo, EmpCodigo) Then


            ' A denial here only produces a message; the automatic collection form is still shown
            ' below.
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If

        ' The handler blocks here until the form closes, and the instance is then disposed on the
        ' next line.
        varCreditoAutomatico.ShowDialog()
        varCreditoAutomatico.Dispose()
    End Sub

    Private Sub ToolStripMenuItem36_Click(ByVal sender As Object, _
                            ByVal e As EventArgs) _
                            Handles ToolStripMenuItem36.Click
        ' This follows the same pattern as the other modal handlers: access check, seven-button
        ' grant, then ShowDialog.
        Dim varCobroCliente As New CobroCliente

        ModuloCodigo = "Créditos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        If Not sentFuncion.Otorgarpermisos_sin_AlgunBoton(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", varCobroCliente.cmdAnterior, varCobroCliente.cmdPrimero, varCobroCliente.cmdSiguiente, varCobroCliente.cmdUltimo,
                                                 varCobroCliente.cmdEliminar, varCobroCliente.cmdBuscar, varCobroCliente.cmdNuevo, EmpCodigo) Then


            ' As in the other modal handlers, this message does not prevent the collection form
            ' from opening.
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If

        varCobroCliente.ShowDialog()
        ' Each click creates a new CobroCliente, so disposing this one does not affect later
        ' openings.
        varCobroCliente.Dispose()
    End Sub

    Private Sub ToolStripMenuItem38_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) _
                                      Handles ToolStripMenuItem38.Click
        ' This handler returns to the AbreForm-then-grant order used by the maintenance forms at
        ' the top.
        Dim VarMantenimiento As New CambioEstadoChequeRecibido

        ModuloCodigo = "Cambio de Estado de Cheque"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        ' The cheque-status form fills the search slot with cmdBuscarCodigo, like the payment-form
        ' and card-type forms.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                    VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscarCodigo, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
End Class

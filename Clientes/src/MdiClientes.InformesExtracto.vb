' Menu handlers on the client MDI form open report and maintenance windows after a two-stage
' access check. Each gated handler creates its window, writes a module code into the shared
' Principal.ModuloCodigo, and asks sentFuncion.Entrar_OpciondeMenu whether the current user,
' company and system may enter that module. A result of 0 shows a critical denial and returns
' without opening anything. Otherwise AbreForm shows the window, and a second sentFuncion call
' receives one or more of its buttons with the same module, system, user and company values. A
' False result from that second call only shows a notice, and the window stays open.
Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the debit query window. Unlike most handlers here, it passes cmdMovimiento to the
    ''' report-permission call instead of cmdMostrar.
    ''' </summary>
    Private Sub MenuItem99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem99.Click
        ' The window object is built before the access check. A denied user therefore still causes
        ' one instance to be constructed, but AbreForm is never reached for it.
        Dim F As New ConsultaDebitoCliente
        ' The module code must be written before both sentFuncion calls, because they receive it
        ' through Principal. It stays set to this value after the handler returns, whatever the
        ' outcome.
        Principal.ModuloCodigo = "ConsultaDebitoCliente"
        ' Only a result of exactly 0 counts as denial. Any other value, positive or negative,
        ' falls through to the Else branch and opens the window.
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            ' The window is opened before the second check. A False result there never closes or
            ' blocks the window; it only produces the message below.
            AbreForm(F)
            ' The four quoted names are the same fixed strings in every handler of this class.
            ' Only the module code and the button argument vary between handlers.
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMovimiento, Principal.EmpCodigo) = False Then
                ' This notice uses the Information style and the title "Error", unlike the
                ' Critical denial above. The user can then keep using the open window.
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the range window for documents not returned, gated by its own module code. Its
    ''' cmdMostrar button goes to the report-permission call.
    ''' </summary>
    Private Sub MenuItem101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem101.Click
        Dim F As New RangoDocumentosNoDevueltos
        Principal.ModuloCodigo = "RangoDocumentosNoDevueltos"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same gate as the other handlers. The control handed to the permission call is
    ''' this window's Button1, not a cmdMostrar button.
    ''' </summary>
    Private Sub MenuItem102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem102.Click
        Dim F As New MigraCuentaCorriente
        Principal.ModuloCodigo = "MigraCuentaCorriente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            ' Button1 takes the place where the report handlers pass cmdMostrar. Whatever the
            ' permission call does to that control applies to Button1 here.
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.Button1, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The module code differs from the window's class name. Rights are therefore looked up by this
    ''' string and not by the form type.
    ''' </summary>
    Private Sub MenuItem103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem103.Click
        Dim F As New RangoAntiguedad
        ' The string "RangoAntiguedadCliente" carries an extra word compared with the class
        ' RangoAntiguedad. Renaming either one does not change which rights apply.
        Principal.ModuloCodigo = "RangoAntiguedadCliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the range window for advance collections not applied, using the standard report gate
    ''' with cmdMostrar.
    ''' </summary>
    Private Sub MenuItem104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem104.Click
        Dim F As New RangoCobroAdelantadoNoAplicados
        Principal.ModuloCodigo = "RangoCobroAdelantadoNoAplicados"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' From here on, several module codes are descriptive phrases with spaces and accents rather
    ''' than class names. The permission calls must match them character for character.
    ''' </summary>
    Private Sub MenuItem105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem105.Click
        Dim F As New RangoExtractoCuentaClientes
        ' Two handlers in this class use "Extracto de Cuentas por Cliente": this one and the
        ' handler for RangoExtractoCuentaClientesOtro. Granting or revoking that module therefore
        ' affects both menu items together.
        Principal.ModuloCodigo = "Extracto de Cuentas por Cliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the exchange-difference collection range window. Its access is keyed by the phrase
    ''' "Diferencia de Cambio".
    ''' </summary>
    Private Sub MenuItem106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem106.Click
        Dim F As New RangoCobroClienteDifCam
        Principal.ModuloCodigo = "Diferencia de Cambio"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the account statement meant for the client. Its module code is singular ("Cuenta para
    ''' Cliente") and differs from the plural code used by the per-client statement handler.
    ''' </summary>
    Private Sub MenuItem107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem107.Click
        Dim F As New RangoExtractoCuentaParaClientes
        Principal.ModuloCodigo = "Extracto de Cuenta para Cliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the debits and credits listing. The accented module code "Listado Débitos y Créditos"
    ''' must match exactly, including the accents.
    ''' </summary>
    Private Sub MenuItem108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem108.Click
        Dim F As New RangoDebitosCreditos
        Principal.ModuloCodigo = "Listado Débitos y Créditos"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the document-control range window with the standard entry check, followed by the
    ''' cmdMostrar permission call.
    ''' </summary>
    Private Sub MenuItem109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem109.Click
        Dim F As New RangoControlDocumentos
        Principal.ModuloCodigo = "Rango Control de Documentos"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the debits-by-voucher-type range window. The module code is an accented phrase, not
    ''' the class name.
    ''' </summary>
    Private Sub MenuItem110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem110.Click
        Dim F As New RangoDebitoTipoComprobante
        Principal.ModuloCodigo = "Débitos por Tipo de Comprobante"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the listing of clients by seller under the module code "Listado de Clientes por
    ''' Vendedor".
    ''' </summary>
    Private Sub MenuItem112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem112.Click
        Dim F As New RangoClientesVendedor
        Principal.ModuloCodigo = "Listado de Clientes por Vendedor"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two handlers in this class use "Extracto Resumen Cliente": this one, which opens
    ''' RangoExtractoResumenClientes, and the handler for RangoExtractoResumenClientesNuevo. One
    ''' permission setting governs both windows.
    ''' </summary>
    Private Sub MenuItem113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem113.Click
        Dim F As New RangoExtractoResumenClientes
        Principal.ModuloCodigo = "Extracto Resumen Cliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the seller-grouped statement summary. Its code adds "Vendedor" to the client summary
    ''' code, so it is checked separately from that module.
    ''' </summary>
    Private Sub MenuItem114_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem114.Click
        Dim F As New RangoExtractoCuentaResumenVendedor
        Principal.ModuloCodigo = "Extracto Resumen Cliente Vendedor"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the credit listing of clients by seller. The module code extends the plain seller
    ''' listing code with "(Créditos)", so the two listings have separate rights.
    ''' </summary>
    Private Sub MenuItem115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem115.Click
        Dim F As New ClientesCredito
        Principal.ModuloCodigo = "Listado de Clientes por Vendedor (Créditos)"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub Hora_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the range window for clients without movement, using the standard report gate.
    ''' </summary>
    Private Sub MenuItem116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem116.Click
        Dim F As New RangoClientesSinMovimiento
        Principal.ModuloCodigo = "Clientes Sin Movimiento"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is one of two handlers here that call Otorgarpermisos_sin_reporte instead of the report
    ''' variant. It passes eight navigation and editing buttons rather than a single display button.
    ''' </summary>
    Private Sub MenuItem117_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem117.Click
        Dim F As New TipoNotificaciones
        Principal.ModuloCodigo = "TipoNotificacion"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            ' The eight button slots are filled in this order: previous, first, next, last,
            ' delete, search, new, modify. The company code still comes last, as in the report
            ' variant.
            If sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdAnterior, F.cmdPrimero, F.cmdSiguiente, F.cmdUltimo, F.cmdEliminar, F.cmdBuscar, F.cmdNuevo, F.cmdModificar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Although the window deals with notifications, its gate is the report variant with a single
    ''' cmdMostrar button, unlike the TipoNotificaciones handler above.
    ''' </summary>
    Private Sub MenuItem118_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem118.Click
        Dim F As New Notificaciones
        Principal.ModuloCodigo = "Notificaciones"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem119.Click

    End Sub

    ''' <summary>
    ''' Shares the module code "Extracto Resumen Cliente" with the earlier summary handler. A user
    ''' allowed into one is allowed into both.
    ''' </summary>
    Private Sub MenuItem120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem120.Click
        Dim F As New RangoExtractoResumenClientesNuevo
        Principal.ModuloCodigo = "Extracto Resumen Cliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens an alternate per-client statement window under the same module code as the
    ''' RangoExtractoCuentaClientes handler.
    ''' </summary>
    Private Sub MenuItem121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem121.Click
        Dim F As New RangoExtractoCuentaClientesOtro
        Principal.ModuloCodigo = "Extracto de Cuentas por Cliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            If sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the check-status-by-drawer window directly. It does not touch Principal.ModuloCodigo
    ''' or sentFuncion, so the module code keeps whatever value the last gated handler wrote.
    ''' </summary>
    Private Sub MenuItem122_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem122.Click
        Dim f As New RangoEstadoChequeLibrador
        AbreForm(f)
    End Sub

    ''' <summary>
    ''' Opens the check status change window with the entry check, then the non-report permission
    ''' variant.
    ''' </summary>
    Private Sub MenuItem124_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem124.Click
        Dim F As New CambioCheque
        Principal.ModuloCodigo = "Cambio de Estado de Cheque"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        Else
            AbreForm(F)
            ' The same cmdBuscar button fills the first seven button slots, and cmdModificar fills
            ' the eighth. That eighth position also holds cmdModificar in the TipoNotificaciones
            ' call.
            If sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdBuscar, F.cmdBuscar, F.cmdBuscar, F.cmdBuscar, F.cmdBuscar, F.cmdBuscar, F.cmdBuscar, F.cmdModificar, Principal.EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

End Class

' Opens the client module's forms from their menu items after checking the user, company and
' system held in Principal. Most handlers first store a module name in the shared
' Principal.ModuloCodigo. They then ask sentFuncion.Entrar_OpciondeMenu whether the user may enter
' that module, and stop with a message when the answer is zero. Next they open the form and pass
' its command buttons to one of three sentFuncion.Otorgarpermisos variants: one button for a
' report range, seven or eight for record maintenance. Both calls read the module name back from
' Principal, so the assignment must come first.
Imports System.Data.OleDb
Partial Public Class MdiClientes

    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Opens the credit-card type maintenance form. It is the only handler here that uses
    ''' Otorgarpermisos_sin_reporte, the eight-button variant, which also receives a modify button.
    ''' </summary>
    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click

        Dim frm As New tipotarjeta
        ' Both sentFuncion calls below are given Principal.ModuloCodigo, so this text is the key
        ' for the entry check and for the button permissions. Editing the string changes which
        ' module's rights apply, even though the form created stays the same.
        Principal.ModuloCodigo = "Tipo de Tarjeta de Crédito"

        Dim encontro As Long
        ' Zero is the only result treated as denial. Any other value, including a negative one,
        ' lets the handler go on.
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            ' Leaving here skips AbreForm, so the form instance created above is never shown.
            ' Principal.ModuloCodigo keeps the name just stored.
            Exit Sub
        End If

        AbreForm(frm)

        Dim otorgo As Boolean
        ' The buttons go in a fixed order: cmdAnterior, cmdPrimero, cmdSiguiente, cmdUltimo,
        ' cmdEliminar, cmdBuscarCodigo, cmdNuevo and cmdModificar. The four name strings come
        ' before them and the company code comes last.
        otorgo = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)

        ' A False result only produces an informational message. The form opened by AbreForm is
        ' not closed here.
        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
    'MENU CONSULTA
    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        ' Report range forms follow one sequence: set the module name, check entry, open the form
        ' with AbreForm, then pass its single display button to Otorgarpermisos_reportes.
        Dim frm As New RangoDocumentosPendientes
        Principal.ModuloCodigo = "Documentos Pendientes"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        ' Only cmdMostrar is handed over, so for this report the permission call affects that one
        ' button. No other control of the form is passed.
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
    ''' <summary>
    ''' Shows the automatic credit form modally instead of through AbreForm, so the permission call
    ''' has to run before the form appears. ShowDialog does not return until the form closes, so
    ''' buttons passed after it would reach a form that is already closed and then disposed.
    ''' </summary>
    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        Dim frm As New CobroAutomaticoCliente
        Principal.ModuloCodigo = "Crédito Automático"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Dim otorgo As Boolean
        ' This is the seven-button variant. It takes no modify button, and on this form the search
        ' button is cmdBuscar rather than cmdBuscarCodigo.
        otorgo = sentFuncion.Otorgarpermisos_sin_AlgunBoton(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, frm.cmdBuscar, frm.cmdNuevo, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
        ' A form shown with ShowDialog is hidden, not disposed, when the user closes it, so
        ' Dispose on the next line releases it once the dialog returns.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        Dim frm As New RangoMovimientosClientes
        ' "Control de Movimientos" and "Control de Movimientos por Cliente" (MenuItem64) are
        ' different strings, and each handler passes only its own to the access calls.
        Principal.ModuloCodigo = "Control de Movimientos"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        Dim frm As New RangoControlCreditoClientes
        ' The entry check is keyed by this string, not by the type created on the previous line.
        ' Renaming RangoControlCreditoClientes leaves access unchanged.
        Principal.ModuloCodigo = "Control de Créditos"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Dim frm As New RangoMovimientosRegistrados
        ' The text must match the module's name wherever sentFuncion looks it up. A spelling or
        ' accent difference such as "Movimientos Registrados" against a stored variant would make
        ' the entry check return zero.
        Principal.ModuloCodigo = "Movimientos Registrados"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        Dim frm As New RangoEstadisticoComprasClientes
        ' The module name speaks of debits while the form is RangoEstadisticoComprasClientes. Only
        ' the string decides which access rights are checked.
        Principal.ModuloCodigo = "Débitos por Cliente"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Dim frm As New RangoEstadisticoPagosClientes
        ' The accented characters in this name are part of the key passed to both calls, so they
        ' must be kept exactly as written.
        Principal.ModuloCodigo = "Estadístico de Pagos por Cliente"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        ' The form class and the module text differ in wording ("EstadoCheque" against "Cheques
        ' por Estado"). Keep the string when changing the class.
        Dim frm As New RangoEstadoChequeClientes
        Principal.ModuloCodigo = "Rango de Cheques por Estado"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    ''' <summary>
    ''' The country, zone and city reports are delegated to their own routines. Unlike the other
    ''' entries, none of these handlers sets Principal.ModuloCodigo or calls Entrar_OpciondeMenu;
    ''' the department entry opens RangoGeografia under its module, as the other entries do.
    ''' </summary>
    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInformePais.Click
        InformePais()
    End Sub
    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInformeDepartamento.Click

        ' This is the only geographic report item that stores a module name and runs the entry
        ' check before opening its form.
        Dim frm As New RangoGeografia
        Principal.ModuloCodigo = "Rango de Geografía"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        ' RangoGeografia's controlling button is cmdRango, not cmdMostrar, so this report's
        ' permission depends on a differently named control.
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdRango, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
    Private Sub MenuInformeZona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInformeZona.Click
        ' This handler stores nothing in Principal.ModuloCodigo, so the shared field keeps
        ' whatever module name the last checked handler stored.
        InformeZona()
    End Sub
    ' MenuInformeDepartamento opens RangoGeografia (MenuItem57_Click above), whose Departamento report
    ' this routine also gives, so no item's click runs it.
    Private Sub MenuInformeDepartamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InformeDepartamento()
    End Sub

    Private Sub MenuInformeCiudad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInformeCiudad.Click
        ' As with the zone item, the routine runs straight from the click with no entry check in
        ' this handler.
        InformeCiudad()
    End Sub
    'MENU INFORMES
    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem61.Click

        Dim frm As New RangosCobrador
        ' "Rango Cobrador" pairs with "Rango Vendedor" in the next handler. Each pairing of form
        ' and module is independent.
        Principal.ModuloCodigo = "Rango Cobrador"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        ' The member is written as cmdmostrar. Visual Basic names are not case-sensitive, so this
        ' binds to the form's member whatever casing it was declared with.
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdmostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
    Private Sub MenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem60.Click
        Dim frm As New RangoVendedor
        ' Only this handler sets IsMdiContainer, and it does so before the entry check. The main
        ' window therefore becomes an MDI container even when access is then denied, and later
        ' clicks set the same value again with no further change.
        IsMdiContainer = True
        Principal.ModuloCodigo = "Rango Vendedor"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim frm As New RangoClientes
        ' The client list report is guarded by the module named "Listado de Clientes". A user
        ' needs rights on that exact name to reach RangoClientes.
        Principal.ModuloCodigo = "Listado de Clientes"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
    Private Sub MenuItem62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem62.Click

        Dim frm As New RangoDocumentosVencer
        ' The same open-then-permit sequence applies. cmdMostrar is handed over only after
        ' AbreForm has returned.
        Principal.ModuloCodigo = "Documentos a Vencer"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If

    End Sub
    Private Sub MenuItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem63.Click
        ' "Rango de Cheques Diferidos" is a separate module from the cheques-by-state report
        ' above. Each is checked under its own string.
        Dim frm As New RangoChequesDiferidos
        Principal.ModuloCodigo = "Rango de Cheques Diferidos"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
    Private Sub MenuItem64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem64.Click
        Dim frm As New RangoMovimientoExtractoClientes
        ' The statement form RangoMovimientoExtractoClientes is checked under "Control de
        ' Movimientos por Cliente", which differs from the general movement module only by its
        ' suffix.
        Principal.ModuloCodigo = "Control de Movimientos por Cliente"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub
    'MENU MANTENIMIENTO 
    Private Sub MenuItem65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem65.Click
        ' Unlike the modal maintenance forms in MenuItem47 and MenuItem67, this one opens through
        ' AbreForm and its buttons are passed afterwards.
        Dim frm As New Pagare
        Principal.ModuloCodigo = "Generación de Pagaré"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        AbreForm(frm)

        Dim otorgo As Boolean
        ' The seven-button variant is used here, but the search button passed is cmdBuscarCodigo,
        ' as in the eight-button call of MenuItem45. No modify button is included.
        otorgo = sentFuncion.Otorgarpermisos_sin_AlgunBoton(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, frm.cmdBuscarCodigo, frm.cmdNuevo, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If

    End Sub
    Private Sub MenuItem66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem66.Click
        Dim frm As New ImpresionPagare
        ' The module text is written without the accent on "Impresion" but with it on "Pagaré".
        ' Both calls receive it exactly as stored here.
        Principal.ModuloCodigo = "Impresion de Pagaré"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(frm)

        Dim otorgo As Boolean
        ' Only cmdImprimir is passed, so the printing button is the one control this permission
        ' call acts on.
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdImprimir, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If

    End Sub

    Private Sub MenuItem67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem67.Click
        ' Follows the same modal sequence as MenuItem47: entry check, permission call, then
        ' ShowDialog and Dispose, with no AbreForm call.
        Dim frm As New AplicarReciboCliente
        Principal.ModuloCodigo = "Aplicar Recibo Anticipos"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Dim otorgo As Boolean
        ' The search button on this form is cmdBuscar, and the list again stops at cmdNuevo with
        ' no modify button.
        otorgo = sentFuncion.Otorgarpermisos_sin_AlgunBoton(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, frm.cmdBuscar, frm.cmdNuevo, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
        ' The dialog opens after the permission message has been dismissed, because MsgBox blocks
        ' until the user answers it.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub MenuItem69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem69.Click
        Dim frm As New Madre
        ' The module name and the form class share the same word, "Madre". The entry check uses
        ' the string, not the type.
        Principal.ModuloCodigo = "Madre"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        ' No Otorgarpermisos call follows, so the form's buttons keep whatever state the form
        ' gives them. Only the entry check guards this item.
        AbreForm(frm)
    End Sub

    Private Sub MenuItem70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem70.Click
        Dim frm As New RangoTipodeClientes
        ' The client type range report uses the same report sequence, with cmdMostrar as its one
        ' controlled button.
        Principal.ModuloCodigo = "Rango Tipo de Cliente"

        Dim encontro As Long
        encontro = sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas)
        If encontro = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        AbreForm(frm)

        Dim otorgo As Boolean
        ' The call and its arguments match the other report handlers apart from the module name
        ' stored above and the form whose button is passed.
        otorgo = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)

        If otorgo = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

End Class

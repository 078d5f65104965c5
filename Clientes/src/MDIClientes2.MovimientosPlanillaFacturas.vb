' Menu handlers on the client MDI form. Each one opens a child form for one module, after checking
' that the user may enter it and then granting per-button rights on that form. Every handler
' follows the same order. First it stores a module name in the shared ModuloCodigo field. Next it
' asks sentFuncion.Entrar_OpciondeMenu for entry rights, where a result of 0 stops the handler.
' Then it opens the form and passes the form's command buttons to one of three
' sentFuncion.Otorgarpermisos variants, depending on whether the form edits records or only shows
' or prints data.
Imports System.Windows.Forms

Partial Public Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Opens IngresoCheques, a record-editing form, so it gets the full eight-button permission
    ''' variant.
    ''' </summary>
    Private Sub ToolStripMenuItem39_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem39.Click
        Dim obj As New IngresoCheques
        ' ModuloCodigo is a shared field, not a local. It must be set before both calls below,
        ' which receive it as the module key, and it keeps this value after the handler returns
        ' until another menu option overwrites it.
        ModuloCodigo = "Ingreso de Cheque"
        Dim sentEntrar_OpciondeMenu As Long
        ' The user, module, company and system codes together decide entry. The result is a Long,
        ' and only exactly 0 counts as denial; any other value lets the handler continue.
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            ' Leaving here means the form created above is never shown and no permissions are
            ' granted.
            Exit Sub
        End If
        ' The form is opened before permissions are applied, so the permission call works on the
        ' same instance held in obj.
        AbreForm(obj)

        ' Passes the four navigation buttons plus delete, search, new and modify. When the grant
        ' returns False the user only sees a message; the handler does not close the form that
        ' AbreForm opened.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdAnterior, obj.cmdPrimero, obj.cmdSiguiente, obj.cmdUltimo, obj.cmdEliminar, obj.cmdBuscarCodigo, obj.cmdNuevo, obj.cmdModificar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")

    End Sub

    ''' <summary>
    ''' Opens Pagare with the same gate as the other handlers, but it uses a different permission
    ''' variant.
    ''' </summary>
    Private Sub ToolStripMenuItem41_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem41.Click
        Dim obj As New Pagare
        ModuloCodigo = "Generación de Pagaré"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' Otorgarpermisos_sin_AlgunBoton receives seven buttons. Unlike the eight-button variant,
        ' cmdModificar is not passed, so this call does not set the modify button.
        If Not sentFuncion.Otorgarpermisos_sin_AlgunBoton(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdAnterior, obj.cmdPrimero, obj.cmdSiguiente, obj.cmdUltimo, obj.cmdEliminar, obj.cmdBuscarCodigo, obj.cmdNuevo, EmpCodigo) Then _
           MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")

    End Sub

    ''' <summary>
    ''' Opens ImpresionPagare, a print-only form, so only its print button is passed for
    ''' permissions.
    ''' </summary>
    Private Sub ToolStripMenuItem42_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem42.Click
        Dim obj As New ImpresionPagare
        ModuloCodigo = "Impresion de Pagaré"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' Otorgarpermisos_reportes takes a single button; here that button is cmdImprimir.
        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdImprimir, EmpCodigo) Then _
           MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")

    End Sub

    ''' <summary>
    ''' Opens DocumentosDevueltos modally instead of through AbreForm, so the steps after the gate
    ''' run in a different order.
    ''' </summary>
    Private Sub ClientesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ClientesToolStripMenuItem1.Click
        Dim obj As New DocumentosDevueltos
        ModuloCodigo = "DocumentosDevueltos"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        ' Permissions must be granted before ShowDialog, because ShowDialog blocks until the
        ' dialog closes; granting them afterwards would not affect what the user could do.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdAnterior, obj.cmdPrimero, obj.cmdSiguiente, obj.cmdUltimo, obj.cmdEliminar, obj.cmdBuscar, obj.cmdNuevo, obj.cmdModificar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
        ' The handler waits here until the user closes the dialog.
        obj.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released
        ' explicitly once the dialog returns.
        obj.Dispose()
    End Sub

    ''' <summary>
    ''' Opens ConsultaDebitoCliente, a query form; its only gated button is cmdMovimiento.
    ''' </summary>
    Private Sub CodeudoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CodeudoresToolStripMenuItem.Click
        Dim obj As New ConsultaDebitoCliente
        ModuloCodigo = "ConsultaDebitoCliente"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' Report-style grant for a single button; the module key is the same text as the form's
        ' class name.
        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMovimiento, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoDocumentosNoDevueltos. The module key matches the class name, not the menu item's
    ''' name, and that key is what the access table is checked against.
    ''' </summary>
    Private Sub CréditoAutomáticoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CréditoAutomáticoToolStripMenuItem.Click
        Dim obj As New RangoDocumentosNoDevueltos
        ModuloCodigo = "RangoDocumentosNoDevueltos"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' Only the cmdMostrar button is passed to the permission call.
        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangodeComprobantes under the module "Rango de Comprobantes", whatever the menu item's
    ''' name suggests.
    ''' </summary>
    Private Sub AsignarPermisosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsignarPermisosToolStripMenuItem.Click
        Dim obj As New RangodeComprobantes
        ModuloCodigo = "Rango de Comprobantes"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' obj.cmdbuscar differs only in letter case from cmdBuscar on other forms. Visual Basic
        ' resolves names without regard to case, so it binds to that form's own member.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdAnterior, obj.cmdPrimero, obj.cmdSiguiente, obj.cmdUltimo, obj.cmdEliminar, obj.cmdbuscar, obj.cmdNuevo, obj.cmdModificar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens DocumentosEntregados modally, following the same grant-before-ShowDialog order as the
    ''' returned-documents handler.
    ''' </summary>
    Private Sub MonitoreoDeSucesosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonitoreoDeSucesosToolStripMenuItem.Click
        Dim obj As New DocumentosEntregados
        ModuloCodigo = "DocumentosEntregados"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If

        ' Granted before ShowDialog for the same reason: the dialog blocks, so button states must
        ' already be set when it appears.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdAnterior, obj.cmdPrimero, obj.cmdSiguiente, obj.cmdUltimo, obj.cmdEliminar, obj.cmdBuscar, obj.cmdNuevo, obj.cmdModificar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
        obj.ShowDialog()
        ' The dialog is released explicitly because closing a modal form does not dispose it.
        obj.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the currency-quotation range form under the module "Listado de Cotización de Monedas".
    ''' </summary>
    Private Sub CotizaciónDeMonedasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CotizaciónDeMonedasToolStripMenuItem.Click
        Dim obj As New RangoMonedaCotizacion
        ModuloCodigo = "Listado de Cotización de Monedas"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' Single-button report grant on cmdMostrar, the same shape used by every range/listing
        ' form in this file.
        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoClientes under the module "Listado de Clientes"; only its show button is gated.
    ''' </summary>
    Private Sub ClientesToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ClientesToolStripMenuItem2.Click
        Dim obj As New RangoClientes
        ModuloCodigo = "Listado de Clientes"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoFacturasaCobrarporFecha, but checks access under the module name "Control de
    ''' Documentos".
    ''' </summary>
    Private Sub ControlDeDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlDeDocumentosToolStripMenuItem.Click
        Dim obj As New RangoFacturasaCobrarporFecha
        ModuloCodigo = "Control de Documentos"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoResumenIVA under the module "Resumen de IVA en Facturas".
    ''' </summary>
    Private Sub ResumenDeIVAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResumenDeIVAToolStripMenuItem.Click
        Dim obj As New RangoResumenIVA
        ModuloCodigo = "Resumen de IVA en Facturas"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoDebitoTipoComprobante under the module "Débitos por Tipo de Comprobante".
    ''' </summary>
    Private Sub DébitosPorTipoDeComprobanteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DébitosPorTipoDeComprobanteToolStripMenuItem.Click
        Dim obj As New RangoDebitoTipoComprobante
        ModuloCodigo = "Débitos por Tipo de Comprobante"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoDocumentosPendientes under the module key "Documentos Pendientes".
    ''' </summary>
    Private Sub DocumentosPendientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentosPendientesToolStripMenuItem.Click
        Dim obj As New RangoDocumentosPendientes
        ModuloCodigo = "Documentos Pendientes"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoDocumentosPendientesCOPIA with the same module key as the previous handler. One
    ''' set of access rights therefore governs both menu options, and granting or revoking it
    ''' affects both.
    ''' </summary>
    Private Sub DocumentosPendientesNuevoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentosPendientesNuevoToolStripMenuItem.Click
        Dim obj As New RangoDocumentosPendientesCOPIA
        ModuloCodigo = "Documentos Pendientes"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' Because the module key is shared, this grant on cmdMostrar comes out the same as in the
        ' previous handler for the same user and company.
        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoDocumentosVencer under the module "Documentos a Vencer".
    ''' </summary>
    Private Sub DocumentosAVencerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentosAVencerToolStripMenuItem.Click
        Dim obj As New RangoDocumentosVencer
        ModuloCodigo = "Documentos a Vencer"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoDocumentosVencidos under the module "Documentos Vencidos".
    ''' </summary>
    Private Sub DocumentosVencidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentosVencidosToolStripMenuItem.Click
        Dim obj As New RangoDocumentosVencidos
        ModuloCodigo = "Documentos Vencidos"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

    ''' <summary>
    ''' Opens RangoAntiguedad. Here the module key is the class name itself rather than a
    ''' descriptive title, so the access table must hold that exact text.
    ''' </summary>
    Private Sub AntigüedadDeSaldosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AntigüedadDeSaldosToolStripMenuItem.Click
        Dim obj As New RangoAntiguedad
        ModuloCodigo = "RangoAntiguedad"
        Dim sentEntrar_OpciondeMenu As Long
        sentEntrar_OpciondeMenu = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If sentEntrar_OpciondeMenu = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Control de Acceso")
            Exit Sub
        End If
        AbreForm(obj)

        ' Last of the report-style grants: cmdMostrar is the only button passed, and a refusal
        ' only shows a message.
        If Not sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", obj.cmdMostrar, EmpCodigo) Then _
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
    End Sub

End Class

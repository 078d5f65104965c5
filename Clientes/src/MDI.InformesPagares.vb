' Runs the MDI window's report and document menu items through two permission checks before the
' user reaches a form. Each handler builds its target form, stores a module label in the shared
' ModuloCodigo field, and asks sentFuncion.Entrar_OpciondeMenu whether the current user
' (UsuCodigo, EmpCodigo, NumSistemas) may enter that module; a result of 0 means denial. When
' entry is allowed, report handlers open the form through AbreForm and then pass one action button
' to Otorgarpermisos_reportes. Maintenance handlers instead pass seven buttons to
' Otorgarpermisos_sin_AlgunBoton. Because ModuloCodigo is assigned before both calls, one label
' drives the entry check and the button check within a single click.
Imports System.Data.SqlClient


Partial Public Class MDI
    Inherits System.Windows.Forms.Form


#Region " Otorgar Permisos "
    ''' <summary>
    ''' Report pattern used by most handlers here: entry check, then AbreForm, then a check on
    ''' cmdMostrar alone; a denial at entry leaves the new form unopened.
    ''' </summary>
    Private Sub MenuItem46_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        Dim formulario As New RangoDocumentosPendientes
        ' ModuloCodigo is a class-level field shared by every handler, so each click overwrites it
        ' with its own label before either permission call reads it; the label text is what both
        ' calls receive as the module key.
        ModuloCodigo = "Documentos Pendientes"
        Dim Resultado As Int64
        ' Only exactly 0 is treated as a denial; any other Int64, such as 1 or -1, falls through
        ' to the Else branch and the form is opened.
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' The form is opened before the button check runs, so a False result only adds a
            ' message while the form is already showing; what happens to cmdMostrar is decided
            ' inside Otorgarpermisos_reportes.
            Call AbreForm(formulario)


            ' The same four name strings and EmpCodigo accompany every permission call in this
            ' region; only the module label and the passed button change from handler to handler.
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' CobroAutomaticoCliente takes the maintenance path instead of the report path: its buttons go
    ''' through the permission call before the form is displayed, and it is shown modally rather
    ''' than through AbreForm.
    ''' </summary>
    Private Sub MenuItem47_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        Dim formulario As New CobroAutomaticoCliente
        ModuloCodigo = "Crédito Automático"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else


            ' Seven buttons, from cmdAnterior through cmdNuevo, are passed positionally and then
            ' EmpCodigo, so their order has to line up with the parameter list of
            ' Otorgarpermisos_sin_AlgunBoton.
            If sentFuncion.Otorgarpermisos_sin_AlgunBoton(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdAnterior, formulario.cmdPrimero, formulario.cmdSiguiente, formulario.cmdUltimo, formulario.cmdEliminar, formulario.cmdBuscar, formulario.cmdNuevo, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

            ' ShowDialog blocks this handler until the user closes the form, and it runs whether
            ' the button check returned True or False; Dispose follows because a form shown with
            ' ShowDialog is not disposed when it closes.
            formulario.ShowDialog()
            formulario.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Movement-control report: same report pattern, with the module label "Control de Movimientos"
    ''' gating cmdMostrar on RangoMovimientosClientes.
    ''' </summary>
    Private Sub MenuItem48_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        Dim formulario As New RangoMovimientosClientes
        ModuloCodigo = "Control de Movimientos"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Credit-control report: RangoControlCreditoClientes is opened and then its cmdMostrar is
    ''' checked under the "Control de Créditos" label.
    ''' </summary>
    Private Sub MenuItem50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        Dim formulario As New RangoControlCreditoClientes
        ModuloCodigo = "Control de Créditos"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Registered-movements report: the label set here must match the module the permission
    ''' functions expect, or Entrar_OpciondeMenu decides on a different entry.
    ''' </summary>
    Private Sub MenuItem51_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Dim formulario As New RangoMovimientosRegistrados
        ModuloCodigo = "Movimientos Registrados"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Opens RangoEstadisticoComprasClientes under the label "Débitos por Cliente"; the permission
    ''' checks see only that label, not the form type.
    ''' </summary>
    Private Sub MenuItem52_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim formulario As New RangoEstadisticoComprasClientes
        ModuloCodigo = "Débitos por Cliente"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Payment-statistics report: RangoEstadisticoPagosClientes follows the report pattern with
    ''' cmdMostrar as the only gated control.
    ''' </summary>
    Private Sub MenuItem53_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Dim formulario As New RangoEstadisticoPagosClientes
        ModuloCodigo = "Estadístico de Pagos por Cliente"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Cheque-by-state report: same sequence; a False from the button check shows an information
    ''' box, while a denied entry shows a critical one.
    ''' </summary>
    Private Sub MenuItem54_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        Dim formulario As New RangoEstadoChequeClientes
        ModuloCodigo = "Rango de Cheques por Estado"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' IsMdiContainer is set on this main window before the access check, so the property changes
    ''' even when Entrar_OpciondeMenu then returns 0.
    ''' </summary>
    Private Sub MenuItem60_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim formulario As New RangoVendedor
        IsMdiContainer = True
        ModuloCodigo = "Rango Vendedor"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Client listing report: RangoClientes is opened and its cmdMostrar is passed for the
    ''' button-level check.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim formulario As New RangoClientes
        ModuloCodigo = "Listado de Clientes"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Documents-to-expire report: same report pattern under the label "Documentos a Vencer".
    ''' </summary>
    Private Sub MenuItem62_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem62.Click
        Dim formulario As New RangoDocumentosVencer
        ModuloCodigo = "Documentos a Vencer"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Deferred-cheque report: the new RangoChequesDiferidos instance is created before the entry
    ''' check, so it exists even when access is denied, though it is never opened then.
    ''' </summary>
    Private Sub MenuItem63_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem63.Click
        Dim formulario As New RangoChequesDiferidos
        ModuloCodigo = "Rango de Cheques Diferidos"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Per-client movement extract: the label "Control de Movimientos por Cliente" differs from the
    ''' one in MenuItem48, so the two reports are permitted separately.
    ''' </summary>
    Private Sub MenuItem64_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem64.Click
        Dim formulario As New RangoMovimientoExtractoClientes
        ModuloCodigo = "Control de Movimientos por Cliente"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Unlike the other handlers, both checks must pass before AbreForm runs: a 0 from
    ''' Entrar_OpciondeMenu or a False from the button check leaves the Pagare form unopened.
    ''' </summary>
    Private Sub MenuItem65_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem65.Click
        Dim formulario As New Pagare
        ModuloCodigo = "Generación de Pagaré"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        ElseIf sentFuncion.Otorgarpermisos_sin_AlgunBoton(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdAnterior, formulario.cmdPrimero, formulario.cmdSiguiente, formulario.cmdUltimo, formulario.cmdEliminar, formulario.cmdBuscarCodigo, formulario.cmdNuevo, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        Else
            ' Reached only when entry is granted and Otorgarpermisos_sin_AlgunBoton returned True.
            Call AbreForm(formulario)
        End If

    End Sub
    ''' <summary>
    ''' Printing handler: the report pattern is reused, but the gated control is cmdImprimir because
    ''' ImpresionPagare has no cmdMostrar.
    ''' </summary>
    Private Sub MenuItem66_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem66.Click
        Dim formulario As New ImpresionPagare
        ModuloCodigo = "Impresion de Pagaré"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            ' Runs after AbreForm, so the print form is already visible when this check decides on
            ' cmdImprimir.
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdImprimir, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub
    ''' <summary>
    ''' AplicarReciboCliente is handled like CobroAutomaticoCliente: button check first, then a
    ''' modal dialog that is shown regardless of the check's result.
    ''' </summary>
    Private Sub MenuItem67_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem67.Click
        Dim formulario As New AplicarReciboCliente
        ModuloCodigo = "Aplicar Recibo Anticipos"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            ' Uses cmdBuscar in the search position, matching CobroAutomaticoCliente rather than
            ' Pagare.
            If sentFuncion.Otorgarpermisos_sin_AlgunBoton(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdAnterior, formulario.cmdPrimero, formulario.cmdSiguiente, formulario.cmdUltimo, formulario.cmdEliminar, formulario.cmdBuscar, formulario.cmdNuevo, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
            ' The handler resumes only after the dialog closes, and Dispose then releases the
            ' form's resources.
            formulario.ShowDialog()
            formulario.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Only the entry check applies here; no button-level permission call is made for this form.
    ''' </summary>
    Private Sub MenuItem69_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem69.Click
        Dim formulario As New Madre
        ModuloCodigo = "Madre"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' The form is opened as soon as Entrar_OpciondeMenu returns a non-zero value.
            Call AbreForm(formulario)
        End If

    End Sub

    ''' <summary>
    ''' Contact-position report: follows the report pattern, gating cmdMostrar under "Rango Cargo
    ''' del Contacto".
    ''' </summary>
    Private Sub MenuItem71_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim formulario As New RangoCargoContacto
        ModuloCodigo = "Rango Cargo del Contacto"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marital-status report: same entry check, AbreForm, then cmdMostrar check.
    ''' </summary>
    Private Sub MenuItem72_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim formulario As New RangoEstadoCivil
        ModuloCodigo = "Rango de Estado Civil"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Overdue-documents report: pairs with MenuItem62, using its own label so access to overdue
    ''' and to-expire documents is granted separately.
    ''' </summary>
    Private Sub MenuItem73_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem73.Click
        Dim formulario As New RangoDocumentosVencidos
        ModuloCodigo = "Documentos Vencidos"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Collections-by-collector report: MontoCobranzas is opened under the label "Rango de Cobros
    ''' por Cobrador", and its cmdMostrar is then checked.
    ''' </summary>
    Private Sub MenuItem56_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Dim formulario As New MontoCobranzas
        ModuloCodigo = "Rango de Cobros por Cobrador"
        Dim Resultado As Int64
        Resultado = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If Resultado = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Call AbreForm(formulario)


            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", formulario.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub

#End Region
End Class

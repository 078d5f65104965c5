' Menu handlers of the main MDI window that open child windows behind an access check and arrange
' or close the open children. Most handlers follow one sequence. They store a module name in the
' shared ModuloCodigo field and ask sentFuncion.Entrar_OpciondeMenu, with the user, company and
' system codes, whether the user may enter. On a nonzero answer they open the form and pass its
' buttons to a permission routine. Report windows hand over only cmdMostrar to
' Otorgarpermisos_reportes, while maintenance windows hand over their navigation and edit buttons
' to Otorgarpermisos_sin_reporte. The layout items, the close-all item, the minimize item and the
' about box skip the access check.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic
Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form

    Private Sub MenuItem71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem71.Click
        ' The form is built before the access check, so its buttons exist to be passed to the
        ' permission call later on.
        Dim Form As New RangoCargoContacto

        ' ModuloCodigo is a shared field that the calls below receive as the module key, so it has
        ' to be set first. Changing this text changes which access rules apply.
        ModuloCodigo = "Rango Cargo del Contacto"
        ' A return of 0 means access is denied and nothing is opened. Any other value lets the
        ' user in.
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            ' The form is opened before permissions are applied, so the permission call works on
            ' the controls of a window that is already shown.
            AbreForm(Form)
            ' Only cmdMostrar is handed over. The four fixed strings are the same in every
            ' handler. A False result only shows a message and leaves the window open.
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If
    

    End Sub

    Private Sub MenuItem72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem72.Click
        Dim Form As New RangoEstadoCivil
        ' Same report sequence as above, keyed by this module text.
        ModuloCodigo = "Rango de Estado Civil"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If
    

    End Sub

    Private Sub MenuItem73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem73.Click
        Dim Form As New RangoDocumentosVencidos
        ' The module text here differs from the form's class name; the text, not the class, is
        ' what the checks use.
        ModuloCodigo = "Documentos Vencidos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If

    End Sub

    Private Sub MenuItem56_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click

        Dim Form As New MontoCobranzas
        ' The key describes collections per collector even though the form class is
        ' MontoCobranzas.
        ModuloCodigo = "Rango de Cobros por Cobrador"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem68.Click
        ' IngresoCheques is a maintenance window, so it uses the button-set permission routine
        ' instead of the report one.
        Dim Form As New IngresoCheques
        ModuloCodigo = "Ingreso de Cheque"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            ' Eight buttons are passed positionally: previous, first, next, last, delete, search,
            ' new, modify. Their order has to follow the routine's parameter list, since swapping
            ' two would apply one button's permission to the other.
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdAnterior, Form.cmdPrimero, Form.cmdSiguiente, Form.cmdUltimo, Form.cmdEliminar, Form.cmdBuscarCodigo, Form.cmdNuevo, Form.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If


    End Sub

    Private Sub MenuItem76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem76.Click
        'Minimizar Sistema
        Me.WindowState = FormWindowState.Minimized
        ' Enabling the timer starts its Tick events at the interval set on the component. This
        ' handler only turns it on after minimizing.
        TimerOptimizar.Enabled = True
    End Sub

    Private Sub MenuItem78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem78.Click
        Dim Form As New AcercaDe
        ' Shown modally, so Dispose runs only after the user closes the box. No access check
        ' applies here.
        Form.ShowDialog()
        Form.Dispose()
    End Sub

    Private Sub MenuItem79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem79.Click
        Dim Form As New RangoTipoFormadeCobro
        ' Report sequence again: only cmdMostrar is put under permission control.
        ModuloCodigo = "Rango de Tipo de Forma de Cobro"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If

     

    End Sub

    Private Sub MenuItem80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem80.Click
        Dim Form As New RangoTipoComprobante
        ' Same report sequence, keyed by the voucher-type range text.
        ModuloCodigo = "Rango de Tipo de Comprobante"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If

        

    End Sub

    Private Sub MenuItem82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem82.Click
        Dim Form As New Usuario
        ModuloCodigo = "Usuario"
        ' Users at level 1 skip both the access check and the button permissions, so the form
        ' opens with its buttons as the form itself sets them.
        If UsuNivel = 1 Then

            AbreForm(Form)
        Else
            ' Every other level goes through the normal check and button permissions.
            If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
                MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Else

                AbreForm(Form)
                ' This form's search button is cmdBuscarCodigo, which fills the sixth position of
                ' the button list.
                If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdAnterior, Form.cmdPrimero, Form.cmdSiguiente, Form.cmdUltimo, Form.cmdEliminar, Form.cmdBuscarCodigo, Form.cmdNuevo, Form.cmdModificar, EmpCodigo) = False Then
                    MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                End If

            End If
        End If

        

    End Sub

    Private Sub MenuItem83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem83.Click
        Dim Form As New Modulos
        ModuloCodigo = "Modulos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            ' The search button here is cmdBuscar, passed in the same sixth position.
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdAnterior, Form.cmdPrimero, Form.cmdSiguiente, Form.cmdUltimo, Form.cmdEliminar, Form.cmdBuscar, Form.cmdNuevo, Form.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If
    End Sub

    Private Sub MenuItem84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem84.Click
        Dim Form As New SISTEMAS
        ModuloCodigo = "Sistemas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(Form)
            ' Same maintenance sequence as the modules window, keyed by "Sistemas".
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdAnterior, Form.cmdPrimero, Form.cmdSiguiente, Form.cmdUltimo, Form.cmdEliminar, Form.cmdBuscar, Form.cmdNuevo, Form.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If
    End Sub

    Private Sub MenuCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCascada.Click
        ' LayoutMdi arranges only the MDI children of this window. The two handlers below differ
        ' only in the layout value.
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub MenuHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHorizontal.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MenuVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVertical.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub MenuCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCerrar.Click
        Dim i As Integer

        ' The loop bound is read once, when the loop starts. Closing a child removes it from
        ' MdiChildren, so index 0 is always the next one left. With 3 open children, i runs from 0
        ' to 2 and each pass closes whichever child is first. Indexing with i would run past the
        ' shrinking array: at i = 2 only one child would remain.
        For i = 0 To Me.MdiChildren.Length - 1
            MdiChildren(0).Close()
        Next
        ' Repaints the parent area once the children are gone.
        Me.Refresh()
    End Sub

    Private Sub MenuItem57_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
        Dim Form As New Empresa
        ModuloCodigo = "Empresa"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            ' Company maintenance uses the same eight-button permission call, with cmdBuscar as
            ' the search button.
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdAnterior, Form.cmdPrimero, Form.cmdSiguiente, Form.cmdUltimo, Form.cmdEliminar, Form.cmdBuscar, Form.cmdNuevo, Form.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If
    End Sub

    Private Sub MenuPc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPc.Click
        Dim Form As New Pc
        ' The module key is the text for enabling machines, not the form name Pc.
        ModuloCodigo = "Habilitar Máquinas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(Form)
            ' The search button on this form is written cmdbuscar.
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdAnterior, Form.cmdPrimero, Form.cmdSiguiente, Form.cmdUltimo, Form.cmdEliminar, Form.cmdbuscar, Form.cmdNuevo, Form.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If
    End Sub

    Private Sub MenuItem90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem90.Click
        Dim Form As New RangoFacturasAcobrar
        ' Here the key is spelled like the form class name rather than as descriptive text.
        ModuloCodigo = "RangoFacturasAcobrar"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click
        
        
        Dim Form As New RangoRendicionCobranzas
        ' Same report sequence, with the key spelled like the form class.
        ModuloCodigo = "RangoRendicionCobranzas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem97.Click
        ' This window is opened modally instead of through AbreForm.
        Dim frm As New DocumentosEntregados
        ModuloCodigo = "DocumentosEntregados"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' Permissions are applied before ShowDialog, while the form is not yet displayed. A
            ' False result only shows a message, and the window still opens below.
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, frm.cmdBuscar, frm.cmdNuevo, frm.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

            ' ShowDialog blocks until the user closes the window, and Dispose then frees it.
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    Private Sub MenuItem98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem98.Click
        Dim frm As New DocumentosDevueltos
        ' Same modal sequence as the delivered-documents handler, keyed by "DocumentosDevueltos".
        ModuloCodigo = "DocumentosDevueltos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, frm.cmdBuscar, frm.cmdNuevo, frm.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

            ' Opened only after the button permissions are set, then freed when the dialog closes.
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

End Class

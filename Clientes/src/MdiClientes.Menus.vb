Imports MetroFormCustomControls
Imports Clientes.Tablas

''' <summary>
''' Leaves of MdiClientes's menu (Archivos > Tablas, Configuración del Sistema,
''' Cambiar de Empresa, Salir, Monedas y Cotización): each does what the same item of MDIClientes2 does,
''' so both windows open the same screen with the same module key and permission call.
''' </summary>
Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form

    ' Configuración del Sistema (MDIClientes2: SistemaToolStripMenuItem1).
    Private Sub Menuconfiguarcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuconfiguarcion.Click
        Dim f02 As New Configuracion ' llamando formulario de configuracion
        ' Only level 1 opens the settings; other levels get no form and no message.
        If (UsuNivel = 1) Then
            f02.ShowDialog()
        End If
    End Sub

    ' Cambiar de Empresa (MDIClientes2: CambiarDeEmpresaToolStripMenuItem).
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.Close()
        ' A restart starts a new process, so all values this form uses, such as EmpCodigo and
        ' UsuCodigo, begin again there.
        System.Windows.Forms.Application.Restart()
    End Sub

    ' Salir (MDIClientes2: SalirToolStripMenuItem).
    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        ' End stops the process at once, so the FormClosing and FormClosed events of open windows
        ' never run.
        GC.Collect()
        End
    End Sub

    ' Procesos > Monedas y Cotización (MDIClientes2: ToolStripMenuItem27).
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim VarMantenimiento As New Cotizacion

        ' The permission call needs a new button and a modify button in fixed positions. These two
        ' are created here and never added to any form, so whatever the call does to them leaves
        ' the exchange-rate form's own buttons untouched.
        Dim VarNuevo As New CustomButton,
            VarModificar As New CustomButton

        ModuloCodigo = "Cotización de Monedas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                    VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarNuevo, VarModificar, EmpCodigo) Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    ' Tipos de Clientes (MDIClientes2: ToolStripMenuItem18).
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        'Tipos de los clientes
        Dim Formulario As New TipoCliente
        ModuloCodigo = "Tipo de Cliente"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' País (MDIClientes2: PaísToolStripMenuItem).
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim FrmProceso6 As New Pais
        ModuloCodigo = "Pais"
        Dim rr, vu As Boolean
        rr = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If (rr = False) Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmProceso6)
            vu = sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
                                                     FrmProceso6.cmdAnterior, FrmProceso6.cmdPrimero, FrmProceso6.cmdSiguiente, FrmProceso6.cmdUltimo, FrmProceso6.cmdEliminar, FrmProceso6.cmdBuscar, _
                                                     FrmProceso6.cmdNuevo, FrmProceso6.cmdModificar, EmpCodigo)
            If (vu = False) Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Departamento (MDIClientes2: DepartamentoToolStripMenuItem).
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim FrmProceso7 As New Departamento
        ModuloCodigo = "Departamento"
        Dim rr, vu As Boolean
        rr = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If (rr = False) Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmProceso7)
            vu = sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
                                                     FrmProceso7.cmdAnterior, FrmProceso7.cmdPrimero, FrmProceso7.cmdSiguiente, FrmProceso7.cmdUltimo, FrmProceso7.cmdEliminar, FrmProceso7.cmdBuscar, _
                                                     FrmProceso7.cmdNuevo, FrmProceso7.cmdModificar, EmpCodigo)
            If (vu = False) Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Ciudad (MDIClientes2: CiudadToolStripMenuItem).
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim Formulario As New Ciudad
        ModuloCodigo = "Ciudad"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
            Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
            Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Zona (MDIClientes2: ZonaToolStripMenuItem).
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim Formulario As New Zona
        ' ModuloCodigo is shared state, not a local. It is overwritten on every click and must be
        ' set before both checks read it.
        ModuloCodigo = "Zona"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        ' Only a result of exactly zero denies access; any other value, including a negative one,
        ' opens the form.
        If band = 0 Then
            ' On denial the form has already been constructed but is never opened.
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' The form is opened before permissions are applied, so the buttons handed to the
            ' permission call belong to the form the user now sees.
            Me.AbreForm(Formulario)
            ' Buttons are matched by position: previous, first, next, last, delete, search, new,
            ' modify, then the company code. A form with differently named controls must still
            ' pass them in this order. The four table-name strings are the same in every handler.
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
            Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
            Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                ' When permissions are refused the form stays open; only this message is shown.
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Vendedor (MDIClientes2: ToolStripMenuItem20).
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        'Vendedores de los clientes
        Dim Formulario As New Vendedor
        ModuloCodigo = "Vendedor"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Cobrador (MDIClientes2: ToolStripMenuItem19).
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        'Cobradores de los clientes
        Dim Formulario As New Cobrador
        ModuloCodigo = "Cobrador"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Cargo del Contacto (MDIClientes2: ToolStripMenuItem8).
    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click

        'Descripciones de Cargos de los clientes
        Dim Formulario As New CargoContacto
        ModuloCodigo = "Cargo del Contacto"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            ' This screen passes cmdBuscarCodigo in the search position, as do the contact-name
            ' and cheque-state screens.
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscarCodigo,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub

    ' Estado Civil (MDIClientes2: ToolStripMenuItem17).
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        'Estado civil de clientes
        Dim Formulario As New EstadoCivil
        ModuloCodigo = "Estado Civil"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
            Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
            Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Tipos de Forma de Cobro (MDIClientes2: ToolStripMenuItem24).
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim VarMantenimiento As New TipoFormaCobro

        ' ModuloCodigo is not declared in this class. The text is passed unchanged to both calls,
        ' so editing it changes which module is checked and granted.
        ModuloCodigo = "Tipo de Forma de Cobro"
        ' Zero is the only result treated as refusal; any other value lets the handler continue.
        ' ModuloCodigo is set just before, so this check and the grant below use the same module
        ' name.
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        ' The buttons are adjusted afterwards on the same instance handed to AbreForm. If the
        ' grant fails, this handler only shows a message and does not close the form.
        Call AbreForm(VarMantenimiento)

        ' The arguments are positional and must follow the parameter order of
        ' Otorgarpermisos_sin_reporte: previous, first, next, last, delete, search, new, modify,
        ' then the company code. This form's search button is cmdBuscarCodigo.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscarCodigo, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

End Class

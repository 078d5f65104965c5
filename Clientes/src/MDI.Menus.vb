Imports MetroFormCustomControls
Imports Clientes.Tablas

''' <summary>
''' Leaves of MDI's menu: each does what the same item of MDIClientes2 (the window with MDI's
''' menu layout) does, so both windows open the same screen with the same module key and
''' permission call. MenuItem52_Click and MenuItem60_Click are names of other methods (see
''' MDI.InformesPagares.vb), hence the _1 names.
''' </summary>
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ' Informe Recibo Migrados (MDIClientes2: InformeReciboMigradosToolStripMenuItem).
    Private Sub MenuItem100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem100.Click
        ' Ver and reporte are replaced on each click, so a viewer opened earlier keeps its own
        ' report.
        Ver = New VerInformes
        'SE CARGA EL REPORTE CON LA INFORMACION DE LA EMPRESA SELECCIONADA PARA EJECUTAR EL REPORTE
        reporte = New Reportes.InfRendicionMigracion
        ' The data comes from the company currently loaded in EmpCodigo and EmpDescripcion, so the
        ' report always follows the active company.
        reporte.SetDataSource(sentInformes.InfRendicionMigracion(EmpCodigo, EmpDescripcion))
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub

    ' Débitos por Tipo de Comprobante (MDIClientes2: DébitosPorTipoDeComprobanteToolStripMenuItem).
    Private Sub MenuItem110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem110.Click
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

    ' Detalle de Cheques (MDIClientes2: DetalleDeChequesToolStripMenuItem).
    Private Sub MenuItem111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem111.Click
        Dim frm As New RangoChequesaEnviar

        ' This reuses the Diferidos key for RangoChequesaEnviar. Any change to that entry also
        ' changes access here.
        ModuloCodigo = "Rango de Cheques Diferidos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Planilla Cobranza y Caja (MDIClientes2: PlanillaCobranzaYCajaToolStripMenuItem).
    Private Sub MenuItem112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem112.Click
        Dim f02 As New RangoControlPlanilla
        ' The check uses this key, not the menu caption, so renaming the menu item does not change
        ' access.
        ModuloCodigo = "DocumentosEntregados"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(f02)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", f02.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ' Configuración > Sistema (MDIClientes2: SistemaToolStripMenuItem1).
    Private Sub MenuItem113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem113.Click
        Dim f02 As New Configuracion ' llamando formulario de configuracion
        ' Only level 1 opens the settings; other levels get no form and no message.
        If (UsuNivel = 1) Then
            f02.ShowDialog()
        End If
    End Sub

    ' Retenciones (MDIClientes2: RetencionesToolStripMenuItem).
    Private Sub MenuItem114_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem114.Click
        Dim frm As New RangoCobrosRetenciones

        ' This is the same key as the Forma de Cobro item above, even though it opens
        ' RangoCobrosRetenciones. Access to the two reports cannot differ.
        ModuloCodigo = "Rango de Cobros por Forma de Cobro"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Disponibles (MDIClientes2: DisponiblesToolStripMenuItem).
    Private Sub MenuItem115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem115.Click
        Dim frm As New RangoChequesDisponibles

        ' This is the third report under the Diferidos key. Separating its access would require a
        ' key of its own, both here and wherever the permissions are stored.
        ModuloCodigo = "Rango de Cheques Diferidos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Tipo Lista de Precio (MDIClientes2: ToolStripMenuItem29).
    Private Sub MenuItem116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem116.Click
        Dim VarMantenimiento As New TipoListaPrecio

        ' Unlike most module names here, this one has no spaces. It is passed to both calls
        ' exactly as written.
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

    ' Rutas (MDIClientes2: ToolStripMenuItem30).
    Private Sub MenuItem117_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem117.Click
        Dim VarMantenimiento As New frmRutas

        ModuloCodigo = "Rutas"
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

    ' Documentos Pendientes - Nuevo (MDIClientes2: DocumentosPendientesNuevoToolStripMenuItem).
    Private Sub MenuItem118_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem118.Click
        Dim obj As New RangoDocumentosPendientesCOPIA
        ' This is the same module code as the Documentos Pendientes entry. One access row and one
        ' set of permissions govern both forms, so changing either code splits them.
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

    ' Tablas > Cotización de Monedas (MDIClientes2: ToolStripMenuItem27).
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

    ' Extracto de Cuenta > A la Fecha (MDIClientes2: ALaFechaToolStripMenuItem).
    Private Sub MenuItem122_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem122.Click
        Dim f02 As New RangoExtractoResumenHasta
        ModuloCodigo = "Extracto de Cuentas a la Fecha"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(f02)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", f02.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ' Cambiar de Empresa (MDIClientes2: CambiarDeEmpresaToolStripMenuItem).
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.Close()
        ' A restart starts a new process, so all values this form uses, such as EmpCodigo and
        ' UsuCodigo, begin again there.
        System.Windows.Forms.Application.Restart()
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

    ' Sucursal (MDIClientes2: SucursalToolStripMenuItem).
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim Formulario As New Sucursal
        ModuloCodigo = "Sucursal"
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

    ' Datos Cta Bancaria - Clientes (MDIClientes2: ToolStripMenuItem10).
    Private Sub MenuItem52_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        Dim Formulario As New ClientesCtaBancaria
        ' These two buttons are never placed on any form. They are passed in the new and modify
        ' positions of the permission call, so whatever that call does to them is not seen by the
        ' user.
        Dim VarNuevo As New MetroFormCustomControls.CustomButton
        Dim VarModificar As New MetroFormCustomControls.CustomButton
        ModuloCodigo = "Cliente Ctas. Bancarias"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             VarNuevo, VarModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ' Moneda (MDIClientes2: ToolStripMenuItem26).
    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click
        Dim VarMantenimiento As New Monedas

        ModuloCodigo = "Monedas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        Call AbreForm(VarMantenimiento)

        ' From here on, the forms expose their search button as cmdBuscar.
        If Not sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", VarMantenimiento.cmdAnterior, VarMantenimiento.cmdPrimero, VarMantenimiento.cmdSiguiente, VarMantenimiento.cmdUltimo,
                                                 VarMantenimiento.cmdEliminar, VarMantenimiento.cmdBuscar, VarMantenimiento.cmdNuevo, VarMantenimiento.cmdModificar, EmpCodigo) Then


            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
        End If
    End Sub

    ' Listados > Cotización de Monedas (MDIClientes2: CotizaciónDeMonedasToolStripMenuItem).
    Private Sub MenuItem60_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem60.Click
        Dim obj As New RangoMonedaCotizacion
        ModuloCodigo = "Listado de Cotización de Monedas"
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

    ' Resumen de IVA (MDIClientes2: ResumenDeIVAToolStripMenuItem).
    Private Sub MenuItem82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem82.Click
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

    ' Chofer (MDIClientes2: ToolStripMenuItem28).
    Private Sub MenuItem89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem89.Click
        Dim VarMantenimiento As New formChoferes

        ModuloCodigo = "Chofer"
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

    ' Módulos: the modules screen, as MdiClientes opens it (MenuItem83).
    Private Sub MenuItem81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem81.Click
        Dim Form As New Modulos
        ModuloCodigo = "Modulos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            AbreForm(Form)
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", Form.cmdAnterior, Form.cmdPrimero, Form.cmdSiguiente, Form.cmdUltimo, Form.cmdEliminar, Form.cmdBuscar, Form.cmdNuevo, Form.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If

        End If
    End Sub

    ' Salir (MDIClientes2: SalirToolStripMenuItem).
    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        ' End stops the process at once, so the FormClosing and FormClosed events of open windows
        ' never run.
        GC.Collect()
        End
    End Sub

End Class

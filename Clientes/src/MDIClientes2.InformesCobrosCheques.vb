' Gates the customer report menus (billing, collections, documents, cheques and account
' statements) behind two permission checks before opening each report's range form. Every handler
' follows the same sequence: create the form, store a module key in the shared ModuloCodigo field,
' ask Entrar_OpciondeMenu whether the current user, company and system may enter that module, then
' open the form with AbreForm. Only after the form is open is Otorgarpermisos_reportes called,
' with the form's cmdMostrar button and the same key. Some menu entries reuse another entry's key,
' so they share its access result.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Partial Public Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

#Region "MENU_FACTURACION"
    ''' <summary>
    ''' The form is created before the access check, so a form object is built even when access is
    ''' then refused. It is only shown through AbreForm when the entry check passes.
    ''' </summary>
    Private Sub ProyecciónDeAntigüedadDeSaldoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProyecciónDeAntigüedadDeSaldoToolStripMenuItem.Click
        Dim frm As New RangoFacturasAcobrar

        ' ModuloCodigo is a class-level field that every handler here overwrites. After any click
        ' it holds the key of the item handled last, and both access calls below read the value
        ' set here.
        ModuloCodigo = "RangoFacturasAcobrar"
        ' Zero is the only result treated as a refusal. Any other value, including a negative one,
        ' falls through to the branch that opens the form.
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' The form is opened before report permissions are requested, so the permission call
            ' runs against a form that is already displayed.
            AbreForm(frm)
            ' The form's cmdMostrar button is passed along with the user, company and system
            ' values and five fixed name strings. Only a result equal to False shows the notice.
            ' The form is not closed in that case and stays open.
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The key is the form's class name, as in the projection handler above, rather than a
    ''' descriptive label.
    ''' </summary>
    Private Sub RangoDeAntigüedadDeSaldoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RangoDeAntigüedadDeSaldoToolStripMenuItem.Click
        Dim frm As New RangoAntiguedadSaldo

        ' This key differs from the projection handler's key, so the two aging reports are granted
        ' separately even though their forms are related.
        ModuloCodigo = "RangoAntiguedadSaldo"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' From here on most keys are descriptive labels rather than class names, so renaming a form
    ''' class does not change which access rows apply.
    ''' </summary>
    Private Sub PorFechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorFechaToolStripMenuItem.Click
        Dim frm As New RangoPagareporFecha

        ' The key contains an accented character and spaces. Any edit to this literal produces a
        ' different key from the one the access calls received before.
        ModuloCodigo = "Pagaré por Fecha"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the collections report by payment form. Its key is shared by the withholdings handler
    ''' below.
    ''' </summary>
    Private Sub FormaDeCobroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormaDeCobroToolStripMenuItem.Click
        Dim frm As New RangoCobrosRealizados

        ' The retentions handler uses this same key, so a grant or denial stored under it applies
        ' to both menu entries.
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

    ''' <summary>
    ''' Access to the withholdings report is decided under the payment-form key, not a key of its
    ''' own.
    ''' </summary>
    Private Sub RetencionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetencionesToolStripMenuItem.Click
        Dim frm As New RangoCobrosRetenciones

        ' This is identical to the payment-form handler's key, so changing either literal makes
        ' the two entries' permissions diverge.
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

    Private Sub EstadísticoDeCobrosAClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstadísticoDeCobrosAClientesToolStripMenuItem.Click
        Dim frm As New RangoEstadisticoPagosClientes

        ' The key is a label, not the RangoEstadisticoPagosClientes class name.
        ModuloCodigo = "Estadístico de Pagos por Cliente"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub EstadísticosDeRecibosPorClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstadísticosDeRecibosPorClientesToolStripMenuItem.Click
        Dim frm As New RangoEstadisticoRecibosClientes

        ' The key here is written without an accent on the first word, unlike the label in the
        ' previous handler, and is a separate key.
        ModuloCodigo = "Estadistico de Recibos por Cliente"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
#End Region

#Region "MENU_COBRANZAS"
    ''' <summary>
    ''' First handler of the collections menu. Like the billing handlers, it differs from them only
    ''' in the form class and key.
    ''' </summary>
    Private Sub PorFechaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PorFechaToolStripMenuItem1.Click
        Dim frm As New RangoCobroFecha

        ' The word "Rango" in the key is part of the label itself and does not come from the form
        ' name.
        ModuloCodigo = "Rango de Cobros por Fecha"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form class name and the key share no wording. The pairing between MontoCobranzas and
    ''' this key is made only in this handler.
    ''' </summary>
    Private Sub PorCobradorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorCobradorToolStripMenuItem.Click
        Dim frm As New MontoCobranzas

        ' Collections by collector are checked under this label. The form opened is
        ' MontoCobranzas, not a class named after the label.
        ModuloCodigo = "Rango de Cobros por Cobrador"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub RendiciónDeCobranzasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendiciónDeCobranzasToolStripMenuItem.Click
        ' The key matches the form's class name.
        Dim frm As New RangoRendicionCobranzas

        ModuloCodigo = "RangoRendicionCobranzas"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the report of advance payments not yet applied. Its key is also used by the
    ''' applied-advances handler that follows.
    ''' </summary>
    Private Sub AnticiposPendientesDeAplicaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnticiposPendientesDeAplicaciónToolStripMenuItem.Click
        Dim frm As New RangoCobroAdelantadoNoAplicados

        ' The key is the form's class name, as in the rendition handler above.
        ModuloCodigo = "RangoCobroAdelantadoNoAplicados"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the applied-advances form but checks access under the pending-advances class name. A
    ''' user allowed one of the two advance reports is therefore allowed the other.
    ''' </summary>
    Private Sub AnticiposAplicadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnticiposAplicadosToolStripMenuItem.Click
        Dim frm As New RangoAnticiposAplicados

        ' This key equals the pending-advances form's class name, not RangoAnticiposAplicados.
        ModuloCodigo = "RangoCobroAdelantadoNoAplicados"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exchange-difference report: the key is a plain label unrelated to the class name
    ''' RangoCobroClienteDifCam.
    ''' </summary>
    Private Sub DiferenciaDeCambioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiferenciaDeCambioToolStripMenuItem.Click
        Dim frm As New RangoCobroClienteDifCam

        ModuloCodigo = "Diferencia de Cambio"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
#End Region

#Region "MENU_DOCUMENTOS"
    ''' <summary>
    ''' Document-control report. The menu item's name ends in 1, so it is this entry's Click event
    ''' that is wired here.
    ''' </summary>
    Private Sub ControlDeDocumentosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ControlDeDocumentosToolStripMenuItem1.Click
        Dim frm As New RangoControlDocumentos

        ' The key carries the "Rango" prefix inside the label text.
        ModuloCodigo = "Rango Control de Documentos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The key is a label without the "Rango" prefix, unlike the form class name.
    ''' </summary>
    Private Sub MovimientosRegistradosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosRegistradosToolStripMenuItem.Click
        Dim frm As New RangoMovimientosRegistrados

        ModuloCodigo = "Movimientos Registrados"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
#End Region

#Region "MENU_CHEQUES"
    ''' <summary>
    ''' The cheques-diferidos key set here is reused by the cheque-detail and available-cheques
    ''' handlers below. Three menu entries are therefore governed by one key.
    ''' </summary>
    Private Sub DiferidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiferidosToolStripMenuItem.Click
        Dim frm As New RangoChequesDiferidos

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

    ''' <summary>
    ''' The menu item's name is spelled as declared in the designer, and the Handles clause must
    ''' match it exactly.
    ''' </summary>
    Private Sub PorFechaDeIngresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorFechaDeIngresToolStripMenuItem.Click
        Dim frm As New RangoChequeRecibido

        ' The key is a label close to, but not the same as, the RangoChequeRecibido class name.
        ModuloCodigo = "Rango de Cheque Recibido"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cheques by status open RangoEstadoChequeClientes under a label key.
    ''' </summary>
    Private Sub PorEstadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorEstadoToolStripMenuItem.Click
        Dim frm As New RangoEstadoChequeClientes

        ModuloCodigo = "Rango de Cheques por Estado"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens RangoChequesaEnviar but checks access under the cheques-diferidos key, so its
    ''' permissions follow that entry.
    ''' </summary>
    Private Sub DetalleDeChequesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetalleDeChequesToolStripMenuItem.Click
        Dim frm As New RangoChequesaEnviar

        ' The key is shared with the cheques-diferidos and available-cheques handlers.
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

    ''' <summary>
    ''' Available cheques are also checked under the cheques-diferidos key, making it the third
    ''' entry to share that result.
    ''' </summary>
    Private Sub DisponiblesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisponiblesToolStripMenuItem.Click
        Dim frm As New RangoChequesDisponibles

        ' This is the same literal as the two other cheque handlers that use it. Any change has to
        ' be made in all three places for them to keep sharing access.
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
#End Region

#Region "MENU_EXTRACTO_CUENTA_CLIENTES"
    ''' <summary>
    ''' Account-statement section: movement control across customers, under its own label key.
    ''' </summary>
    Private Sub ControlDeMovimientosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlDeMovimientosToolStripMenuItem.Click
        Dim frm As New RangoMovimientosClientes

        ModuloCodigo = "Control de Movimientos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Per-customer movements use a key that extends the previous handler's label. The two remain
    ''' distinct keys, granted separately.
    ''' </summary>
    Private Sub MovimientosPorClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimientosPorClienteToolStripMenuItem.Click
        Dim frm As New RangoMovimientoExtractoClientes

        ' The key differs from the general movements key only by the trailing phrase, and the two
        ' are separate keys.
        ModuloCodigo = "Control de Movimientos por Cliente"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
#End Region

End Class

' Opens one client maintenance form or report form from the MDI parent's menu, behind two access
' checks. Every handler first stores a module name in the shared Principal.ModuloCodigo. It then
' asks sentFuncion.Entrar_OpciondeMenu whether the current user, company and system may enter that
' module, and a result of 0 ends with a denial message. Otherwise the form is opened, through
' AbreForm in most handlers or with ShowDialog in two. One of the Otorgarpermisos routines then
' receives the form's buttons to apply per-button permissions. The module name has to be stored
' before either call, because both are passed Principal.ModuloCodigo.
Option Strict Off
Option Explicit On
Imports BD.Datos
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the Sucursal maintenance form. The form is constructed before the checks, so its
    ''' navigation and editing buttons already exist as objects when they are handed to the
    ''' permission routine.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim frm As Clientes.Sucursal
        frm = New Clientes.Sucursal
        ' This string is the key that both checks receive, so a different spelling makes them look
        ' up a different module. The value also stays in Principal after the handler returns, so
        ' the last module opened remains visible to any other reader of ModuloCodigo.
        Principal.ModuloCodigo = "Sucursal"
        ' Only a return of exactly 0 counts as denial. Any other value, including a negative one,
        ' lets the handler continue.
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' The form goes to AbreForm first and its buttons are adjusted afterwards. That order
            ' works only as long as AbreForm returns without waiting for the form to close. The
            ' two ShowDialog handlers below apply permissions first for exactly that reason.
            AbreForm(frm)

            Dim Acceso As Boolean
            ' The buttons fill fixed parameter slots: navigation, delete, search, new, modify. A
            ' button passed in the wrong slot gets that slot's permission.
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar,
                frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            ' On False the handler shows a message and returns. It neither closes nor disposes
            ' frm, so what stays on screen depends on AbreForm and on the button states the
            ' routine has already set.
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same sequence as the Sucursal handler for the Cliente form, keyed as "Clientes",
    ''' with the same eight buttons in the same slot order.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim frm As Clientes.Cliente
        frm = New Clientes.Cliente
        Principal.ModuloCodigo = "Clientes"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, _
                                                            frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens CobroCliente as a modal dialog. Here permissions are applied before ShowDialog,
    ''' because ShowDialog does not return until the user closes the form. Applying them afterwards
    ''' would leave the buttons in their designer state for the whole time the form is in use.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim frm As Clientes.CobroCliente
        frm = New Clientes.CobroCliente
        Principal.ModuloCodigo = "Créditos"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            Dim Acceso As Boolean
            ' This variant takes seven buttons and has no modify slot. Its search slot receives
            ' cmdBuscar rather than cmdBuscarCodigo, and the remaining slots keep the navigation,
            ' delete and new order used by the other handlers.
            Acceso = sentFuncion.Otorgarpermisos_sin_AlgunBoton(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar, _
                                                                frm.cmdBuscar, frm.cmdNuevo, Principal.EmpCodigo)
            ' A False result shows a message but does not skip the dialog. Control falls through
            ' to ShowDialog, so the form still opens with whatever button states the routine set.
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
            frm.ShowDialog()
            ' Dispose is called explicitly because closing a form shown with ShowDialog hides it
            ' but does not dispose it. This call runs only after the user dismisses the dialog.
            frm.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Opens DebitosClientes modally, applying permissions before showing it as CobroCliente does.
    ''' Unlike CobroCliente, it uses the eight-button routine, which includes cmdModificar and the
    ''' cmdBuscarCodigo search button.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim frm As Clientes.DebitosClientes
        frm = New Clientes.DebitosClientes
        Principal.ModuloCodigo = "Débitos"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar,
                                                                frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            ' As in the CobroCliente handler, denial only shows a message, and the dialog below
            ' still opens.
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
            ' ShowDialog blocks this handler until the user closes the form, so Dispose below runs
            ' only afterwards.
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the Codeudores form with the AbreForm sequence and the eight-button permission call
    ''' used for Sucursal.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim frm As Clientes.Codeudores

        frm = New Clientes.Codeudores
        Principal.ModuloCodigo = "Codeudor"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar,
                                                               frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a report form for document control. Report forms go through Otorgarpermisos_reportes,
    ''' which takes one button, cmdMostrar, instead of the navigation and editing set. The report's
    ''' own criteria controls are not passed to the routine.
    ''' </summary>
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim frm As Clientes.RangoFacturasaCobrarporFecha
        frm = New Clientes.RangoFacturasaCobrarporFecha
        Principal.ModuloCodigo = "Control de Documentos"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            ' The same seven leading arguments as the other calls come first, then the single
            ' report button, then the company code last, which matches the argument order of the
            ' other routines.
            Acceso = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Declares and constructs the form in one statement, without the Clientes qualifier used
    ''' elsewhere. The flow otherwise matches the other report handlers, except that the result is
    ''' kept in Ingreso rather than Acceso.
    ''' </summary>
    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Dim frm As New RangoPagareporFecha
        Principal.ModuloCodigo = "Pagaré por Fecha"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            Dim Ingreso As Boolean
            Ingreso = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)
            If Ingreso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the form that changes the state of a received cheque. Of its controls, only the search
    ''' button and the modify button are passed to the permission routine.
    ''' </summary>
    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim frm As Clientes.CambioEstadoChequeRecibido2018

        frm = New Clientes.CambioEstadoChequeRecibido2018
        Principal.ModuloCodigo = "Cambio de Estado de Cheque"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            ' The eight-slot routine is reused by filling the first seven slots (four navigation,
            ' delete, search and new) with cmdBuscarCodigo and only the last, the modify slot,
            ' with cmdModificar. The search button therefore receives each of those seven
            ' permissions, and its final Enabled or Visible state depends on how the routine
            ' applies them in sequence.
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdBuscarCodigo,
                                            frm.cmdBuscarCodigo, frm.cmdBuscarCodigo, frm.cmdBuscarCodigo, frm.cmdBuscarCodigo, frm.cmdBuscarCodigo, frm.cmdBuscarCodigo,
                                            frm.cmdModificar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the contact form for a client. Its module key is spelled "Contaco del Cliente", and
    ''' changing that spelling changes which module both checks are asked about.
    ''' </summary>
    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim frm As Clientes.NombreContacto2
        frm = New Clientes.NombreContacto2
        Principal.ModuloCodigo = "Contaco del Cliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar,
                                        frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the account statement report by client type, using the single-button report permission
    ''' call.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Dim frm As Clientes.RangoExtractoCuentasClientes
        frm = New Clientes.RangoExtractoCuentasClientes
        Principal.ModuloCodigo = "Extracto de Cuentas por Tipo de Cliente"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            ' Only cmdMostrar is governed here, so the report's selection controls stay as the
            ' form sets them even when permission is refused.
            Acceso = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the collections-by-date report with the same report pattern: entry check, AbreForm,
    ''' then permission on cmdMostrar.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Dim frm As Clientes.RangoCobroFecha
        frm = New Clientes.RangoCobroFecha
        Principal.ModuloCodigo = "Rango de Cobros por Fecha"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the collections by payment method report, again following the single-button report
    ''' pattern.
    ''' </summary>
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim frm As Clientes.RangoCobrosRealizados
        frm = New Clientes.RangoCobrosRealizados
        Principal.ModuloCodigo = "Rango de Cobros por Forma de Cobro"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the voucher type maintenance form with the standard eight-button call. The Tipo de
    ''' Comprobante key is passed to both checks exactly as written.
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        Dim frm As Clientes.TipoComprobante
        frm = New Clientes.TipoComprobante
        Principal.ModuloCodigo = "Tipo de Comprobante"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar,
                                                           frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the cheque state catalogue, following the same AbreForm and eight-button sequence as
    ''' Sucursal.
    ''' </summary>
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Dim frm As Clientes.EstadoCheque
        frm = New Clientes.EstadoCheque
        Principal.ModuloCodigo = "Estado de Cheques"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar,
                                                             frm.cmdBuscarCodigo, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the bank form. This form names its search button cmdBuscar, and that button fills the
    ''' search slot of the eight-button routine that otherwise receives cmdBuscarCodigo.
    ''' </summary>
    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim frm As Clientes.Banco
        frm = New Clientes.Banco
        Principal.ModuloCodigo = "Banco"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)

            Dim Acceso As Boolean
            Acceso = sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdAnterior, frm.cmdPrimero, frm.cmdSiguiente, frm.cmdUltimo, frm.cmdEliminar,
                                                           frm.cmdBuscar, frm.cmdNuevo, frm.cmdModificar, Principal.EmpCodigo)
            If Acceso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")

                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the received cheque range report. Its module key "RangoChequeRecibido" has no spaces,
    ''' unlike most other keys, and is passed unchanged to both checks.
    ''' </summary>
    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        Dim frm As New RangoChequeRecibido
        Principal.ModuloCodigo = "RangoChequeRecibido"
        If sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Principal.NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
            Dim Ingreso As Boolean
            ' The report permission result goes into Ingreso, as in the promissory note report
            ' handler, and is tested the same way as Acceso elsewhere.
            Ingreso = sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Principal.NumSistemas, Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", frm.cmdMostrar, Principal.EmpCodigo)
            If Ingreso = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
        End If
    End Sub


End Class

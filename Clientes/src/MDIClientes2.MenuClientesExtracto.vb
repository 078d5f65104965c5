' Menu handlers on the main clients MDI form open report-range forms, maintenance forms and a
' migration report. Most handlers follow the same sequence: set ModuloCodigo to the module name,
' ask Entrar_OpciondeMenu whether the user may enter, open the form with AbreForm, then pass the
' form's buttons to a permission routine. ModuloCodigo is shared state that each handler
' overwrites before its checks, so both calls in one handler see the same module name. The form's
' load event also starts a one-shot timer that puts the window in the taskbar after five seconds.
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports BD
Imports System.Threading
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports MetroFramework
Imports MetroFramework.Forms
Imports MetroFramework.Animation

Partial Public Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Single report-data provider kept by the form; the migration report handler takes its data
    ''' source from it.
    ''' </summary>
    Public sentInformes As New SentInformes.Informes

#Region "Notificaciones"
    ''' <summary>
    ''' Opens the per-client account statement range form. A zero result from Entrar_OpciondeMenu
    ''' denies entry, and the form is never opened.
    ''' </summary>
    Private Sub PorClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorClienteToolStripMenuItem.Click
        Dim f02 As New RangoExtractoCuentaClientes
        ModuloCodigo = "Extracto de Cuentas por Cliente"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' The form is shown before the button check runs, so a False result only adds the
            ' message below while the form stays open.
            AbreForm(f02)
            ' The form's cmdMostrar button is passed together with the table names used for the
            ' module, user, system and module-user lookups.
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", f02.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same access sequence for the statement meant to be handed to a client, under its own module
    ''' name.
    ''' </summary>
    Private Sub ParaClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParaClienteToolStripMenuItem.Click
        Dim f02 As New RangoExtractoCuentaParaClientes
        ModuloCodigo = "Extracto de Cuenta para Cliente"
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
    ''' <summary>
    ''' Same access sequence for the statement of accounts up to a date.
    ''' </summary>
    Private Sub ALaFechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ALaFechaToolStripMenuItem.Click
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
    ''' <summary>
    ''' Same access sequence for statements grouped by client type; the module name differs from the
    ''' menu item name.
    ''' </summary>
    Private Sub ResumenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResumenToolStripMenuItem.Click
        Dim f02 As New RangoExtractoCuentasClientes
        ModuloCodigo = "Extracto de Cuentas por Tipo de Cliente"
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
    ''' <summary>
    ''' Same access sequence for the debits and credits listing.
    ''' </summary>
    Private Sub DébitosYCréditosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DébitosYCréditosToolStripMenuItem.Click
        Dim f02 As New RangoDebitosCreditos
        ModuloCodigo = "Listado Débitos y Créditos"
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
    ''' <summary>
    ''' Same access sequence for the credit control report.
    ''' </summary>
    Private Sub ControlDeCréditosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlDeCréditosToolStripMenuItem.Click
        Dim f02 As New RangoControlCreditoClientes
        ModuloCodigo = "Control de Créditos"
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
    ''' <summary>
    ''' Same access sequence for the notifications form, which also has a cmdMostrar button.
    ''' </summary>
    Private Sub NotificaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotificaciónToolStripMenuItem.Click
        Dim f02 As New Notificaciones
        ModuloCodigo = "Notificaciones"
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
    ''' <summary>
    ''' Same access sequence for the collection sheet and cash form, checked under the module name
    ''' "DocumentosEntregados".
    ''' </summary>
    Private Sub PlanillaCobranzaYCajaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanillaCobranzaYCajaToolStripMenuItem.Click
        Dim f02 As New RangoControlPlanilla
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
#End Region

#Region "Opciones del Menu"
    ''' <summary>
    ''' Opens configuration as a modal dialog only when UsuNivel is 1; any other level gets no
    ''' message and nothing opens.
    ''' </summary>
    Private Sub SistemaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SistemaToolStripMenuItem1.Click
        Dim f02 As New Configuracion ' llamando formulario de configuracion
        If (UsuNivel = 1) Then
            f02.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Only the menu entry check applies here; no button permissions are granted after the form
    ''' opens.
    ''' </summary>
    Private Sub MadreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MadreToolStripMenuItem.Click
        Dim frm As New Madre
        ModuloCodigo = "Madre"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(frm)
        End If

    End Sub
    ''' <summary>
    ''' Delegates entirely to VerificarModulos.
    ''' </summary>
    Private Sub SistemasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SistemasToolStripMenuItem.Click
        VerificarModulos()
    End Sub
    ''' <summary>
    ''' Opens the company form under the "Empresa" module and passes its eight navigation and edit
    ''' buttons to Otorgarpermisos_sin_reporte instead of a single show button.
    ''' </summary>
    Private Sub MigraciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MigraciónToolStripMenuItem.Click
        Dim f02 As New Empresa
        ModuloCodigo = "Empresa"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(f02)
            If sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", f02.cmdAnterior, f02.cmdPrimero, f02.cmdSiguiente, f02.cmdUltimo, f02.cmdEliminar, f02.cmdBuscar, f02.cmdNuevo, f02.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Closing this form and then calling Application.Restart starts a new process, so all startup
    ''' code runs again.
    ''' </summary>
    Private Sub CambiarDeEmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarDeEmpresaToolStripMenuItem.Click
        Me.Close()
        System.Windows.Forms.Application.Restart()
    End Sub
    ''' <summary>
    ''' Builds the migration report from data for the current EmpCodigo and EmpDescripcion, then
    ''' shows it in a new viewer window with no access check.
    ''' </summary>
    Private Sub InformeReciboMigradosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformeReciboMigradosToolStripMenuItem.Click
        Ver = New VerInformes
        'SE CARGA EL REPORTE CON LA INFORMACION DE LA EMPRESA SELECCIONADA PARA EJECUTAR EL REPORTE
        reporte = New Reportes.InfRendicionMigracion
        reporte.SetDataSource(sentInformes.InfRendicionMigracion(EmpCodigo, EmpDescripcion))
        ' The group tree is hidden, and the viewer opens maximized and non-modal, so the menu
        ' stays usable.
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub

    ''' <summary>
    ''' GC.Collect runs first, then End stops the process immediately without further form closing
    ''' events.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        GC.Collect()
        End
    End Sub
    ''' <summary>
    ''' Closes every MDI child window and then repaints the form.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ' The child count is read once when the loop starts. Each pass closes whatever child is
        ' first in a freshly read MdiChildren array. For example, with three children the loop
        ' runs three times and closes index 0 each time.
        Dim i As Integer
        For i = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(0).Close()
        Next
        Me.Refresh()
    End Sub
#End Region

#Region "Timer"
    ''' <summary>
    ''' Runs when the form loads, before the one-shot timer starts.
    ''' </summary>
    Private Sub MDIClientes2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Turns off the cross-thread check on controls, so later access to controls from other
        ' threads does not raise the usual exception.
        CheckForIllegalCrossThreadCalls = False
        texto()
        ' 5000 ms gives a single five-second delay before the window appears in the taskbar.
        Timer1.Interval = 5000
        Timer1.Start()


    End Sub
    ''' <summary>
    ''' Stopping the timer on its first tick makes this run only once per load.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.ShowInTaskbar = True
        Timer1.Stop()
    End Sub
#End Region

#Region "Opciones de Menu"
    ''' <summary>
    ''' Same access sequence for the credit note usage range form, which is held in a variable named
    ''' f05.
    ''' </summary>
    Private Sub UsoDeNotasDeCréditosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsoDeNotasDeCréditosToolStripMenuItem.Click
        Dim f05 As New RangoUsoNCE
        ModuloCodigo = "Rango Nota Crédito Por cliente"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(f05)
            If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", f05.cmdMostrar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        End If
    End Sub
#End Region

End Class

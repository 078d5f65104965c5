' Acts as the MDI parent window of the clients program: menu handlers build a child form, check
' the user's access to its module, open it and then pass its buttons to a permission routine.
' Every handler works through the session values UsuCodigo, EmpCodigo and NumSistemas, and writes
' the module name into ModuloCodigo before the checks that read it. AbreForm keeps a single window
' per form name, so a second click on a menu item reuses the window already open. texto fills the
' header labels from the same session values. VerificarModulos shows a report of the user's
' rights, built from the DataSet that DsModulos returns.
Imports System.IO
Partial Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below bind each menu item's Click to its
    ''' handler.
    ''' </summary>
    Friend WithEvents PorFechaDeIngresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorEstadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetalleDeChequesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisponiblesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlDeMovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosPorClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParaClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ALaFechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResumenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DébitosYCréditosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlDeCréditosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeReciboMigradosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaísToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZonaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CiudadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SucursalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RangoDeAntigüedadDeSaldoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyPedido As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NotificaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsoDeNotasDeCréditosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Fills the header links with the branch, the machine address and the company, trimming each
    ''' one because the values may carry padding.
    ''' </summary>
    Private Sub texto()

        MetroLink2.Text = SucDescripcion.Trim
        MetroLink1.Text = "PC " & IpMaquina.Trim
        MetroLink4.Text = EmpDescripcion.Trim
        ' The version shown is the executable's last write time, so it changes whenever the
        ' program file is rebuilt or replaced.
        MetroLabel1.Text = "Elrivo - Clientes" & " - Versión: " & File.GetLastWriteTime(Application.ExecutablePath)

    End Sub

    ''' <summary>
    ''' Opens at most one child per form Name: if a child with that Name is already open, the new
    ''' instance is disposed and the existing one gets focus. Callers can test IsDisposed afterwards
    ''' to tell which case happened.
    ''' </summary>
    Public Sub AbreForm(ByVal formulario As Form)
        For i As Integer = 0 To MdiChildren.Length - 1
            If MdiChildren(i).Name Is formulario.Name Then
                formulario.Dispose()
                MdiChildren(i).Focus()
                Exit Sub
            End If
        Next
        ' Setting MdiParent before Show makes the form open inside this window rather than as a
        ' separate top-level window.
        formulario.MdiParent = Me
        formulario.Show()
        Refresh()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim FrmProceso As New Cliente()
        ' ModuloCodigo must be set before both permission calls, because the same value is passed
        ' to each of them.
        ModuloCodigo = "Clientes"
        Dim rr, vu As Boolean
        ' A False result stops the handler before any window is created or shown; the new form
        ' instance is simply never displayed.
        rr = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If (rr = False) Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmProceso)
            ' A disposed instance means AbreForm focused a window that was already open, so the
            ' permission step is skipped rather than run on the form that was discarded.
            If FrmProceso.IsDisposed Then Exit Sub
            ' Receives the form's navigation, search, new, edit and delete buttons along with the
            ' table names that hold the rights; a False result only produces the message below and
            ' leaves the form open.
            vu = sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
                                                     FrmProceso.cmdAnterior, FrmProceso.cmdPrimero, FrmProceso.cmdSiguiente, FrmProceso.cmdUltimo, FrmProceso.cmdEliminar, FrmProceso.cmdBuscar, _
                                                     FrmProceso.cmdNuevo, FrmProceso.cmdModificar, EmpCodigo)
            If (vu = False) Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' Follows the same steps as the Clientes handler, but passes cmdBuscarCodigo as this
        ' form's search button.
        Dim FrmProceso1 As New Codeudores
        ModuloCodigo = "Codeudor"
        Dim rr, vu As Boolean
        rr = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If (rr = False) Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmProceso1)
            vu = sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
                                                     FrmProceso1.cmdAnterior, FrmProceso1.cmdPrimero, FrmProceso1.cmdSiguiente, FrmProceso1.cmdUltimo, FrmProceso1.cmdEliminar, FrmProceso1.cmdBuscarCodigo, _
                                                     FrmProceso1.cmdNuevo, FrmProceso1.cmdModificar, EmpCodigo)
            If (vu = False) Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub PaísToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaísToolStripMenuItem.Click
        ' Same entry check, opening and permission steps as the handlers above, for the "Pais"
        ' module.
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

    Private Sub DepartamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartamentoToolStripMenuItem.Click
        ' Same steps again, for the "Departamento" module.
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

    ''' <summary>
    ''' Módulos: the modules of this system with the rights the user holds on each (a module the
    ''' user has no row for shows none), in the report viewer.
    ''' </summary>
    Private Sub VerificarModulos()
        Ver = New VerInformes
        reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The report is bound to a DataSet that is already filled and disconnected, so the viewer
        ' needs no open connection while it is displayed.
        reporte.SetDataSource(DsModulos())
        Ver.Text = "Módulos"
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub

    ''' <summary>
    ''' Returns one table, "Modulos", with one row per module of the current system and company,
    ''' ordered by description; the query itself never adds or removes a row based on the user's
    ''' rights.
    ''' </summary>
    Public Function DsModulos() As DataSet
        Dim ser As New BD.ABD
        Dim cnn As SqlClient.SqlConnection = ser.Abrir()
        Try
            ' The LEFT JOIN carries the user and company conditions in its ON clause so that
            ' modules with no rights row still appear. ISNULL then turns their missing flags into
            ' 0: a module with no MODULOUSUARIO row for the user shows CONSULTAR, INSERTAR,
            ' MODIFICAR, ELIMINAR and INFORME all as 0.
            Dim da As New SqlClient.SqlDataAdapter("SELECT RTRIM(M.NUMMODULO) AS NUMMODULO, RTRIM(M.DESMODULO) AS MODULO, ISNULL(MU.CONSULTAR, 0) AS CONSULTAR, ISNULL(MU.INSERTAR, 0) AS INSERTAR, " &
                                                   "ISNULL(MU.MODIFICAR, 0) AS MODIFICAR, ISNULL(MU.ELIMINAR, 0) AS ELIMINAR, ISNULL(MU.INFORME, 0) AS INFORME " &
                                                   "FROM MODULOS M INNER JOIN SISTEMAS S ON S.CODSISTEMAS = M.CODSISTEMAS " &
                                                   "LEFT JOIN MODULOUSUARIO MU ON MU.CODMODULO = M.CODMODULO AND MU.CODUSUARIO = @USUARIO AND MU.CODEMPRESA = @EMPRESA " &
                                                   "WHERE S.NUMSISTEMAS = @SISTEMA AND M.CODEMPRESA = @EMPRESA ORDER BY M.DESMODULO", cnn)
            da.SelectCommand.Parameters.AddWithValue("@USUARIO", UsuCodigo)
            da.SelectCommand.Parameters.AddWithValue("@EMPRESA", EmpCodigo)
            ' NumSistemas is converted with CStr, so the @SISTEMA parameter is sent as a string.
            da.SelectCommand.Parameters.AddWithValue("@SISTEMA", CStr(NumSistemas))
            Dim ds As New DataSet
            da.Fill(ds, "Modulos")
            Return ds
        Finally
            cnn.Close()
        End Try
    End Function

End Class

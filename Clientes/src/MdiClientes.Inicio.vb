Imports System.IO

''' <summary>
''' The start of the MdiClientes window: its constructor (InitializeComponent, the access
''' library every menu handler calls, the report data), Dispose, the MDI container setting,
''' AbreForm, the geography listings of Informes > Tablas and the tick of "Optimizar Memoria".
''' </summary>
Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        IsMdiContainer = True
        sentFuncion = New Funcion.Funcion
        sentSistema = New Funcion.Sistema
        sentInformes = New SentInformes.Informes
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows formulario inside this window; when a window of the same Name is already open, that
    ''' one comes to the front and formulario is dropped.
    ''' </summary>
    Public Sub AbreForm(ByVal formulario As Form)
        For i As Integer = 0 To MdiChildren.Length - 1
            If MdiChildren(i).Name = formulario.Name Then
                formulario.Dispose()
                MdiChildren(i).Focus()
                Exit Sub
            End If
        Next
        formulario.MdiParent = Me
        formulario.Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' "Optimizar Memoria" minimized the window and started this timer: the memory of the closed
    ''' screens is freed and the window comes back.
    ''' </summary>
    Private Sub TimerOptimizar_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerOptimizar.Tick
        TimerOptimizar.Enabled = False
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Shows a report of the active company in a new viewer.
    ''' </summary>
    Private Sub MostrarInforme(ByVal informe As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal datos As DataSet)
        Ver = New VerInformes
        reporte = informe
        reporte.SetDataSource(datos)
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub

    Private Sub InformePais()
        MostrarInforme(New Reportes.infPais, sentInformes.InfGeografiaPais(EmpCodigo, EmpDescripcion))
    End Sub

    Private Sub InformeZona()
        MostrarInforme(New Reportes.infZona, sentInformes.InfGeografiaZona(EmpCodigo, EmpDescripcion))
    End Sub

    ''' <summary>
    ''' Every department of the company, through the report layout beside the program (DsBalance.xsd),
    ''' as RangoGeografia reads it.
    ''' </summary>
    Private Sub InformeDepartamento()
        Direccion = Path.Combine(sentSistema.AppPath(False), "DsBalance.xsd")
        MostrarInforme(New Reportes.infDepartamento, sentInformes.InfDepartamento(Direccion, CStr(EmpCodigo), EmpDescripcion, SucCodigo, SucDescripcion, "", True))
    End Sub

    Private Sub InformeCiudad()
        MostrarInforme(New Reportes.infCiudad, sentInformes.InfGeografiaCiudad(EmpCodigo, EmpDescripcion))
    End Sub

End Class

' Event handlers for the client form: opening a PDF kept beside the executable, drawing monthly
' totals charts and opening two web-related windows. The three chart buttons differ only in the
' stored procedure they pass to MostrarGrafico. Each uses the current year and month, draws into
' the same invoices chart, then reports the year in a translated message. The web windows share
' the form's connection, permissions and Azure type, and open only when both Azure flags are True.
Imports ConexionBD.ConexionBD
Imports System.IO
Imports PermisosEmpleado
Imports ImpresionVentas.ImpresionVentas
Imports Redimensionar.Redimensionar
Imports Utilidades.Utilidades1
Imports System.Security.Cryptography
Imports ServicioCorreos.ServicioCorreos
Imports VisorAzure.AzureTools
Imports VisorAzure.AzureTools.clsREST3
Imports PanelTactil.PanelTactil
Imports GestionConocimiento.GestionConocimiento
Imports ContactBusiness
Imports SMS.SMS
Imports System.Data.SqlClient
Imports System.Data.Common
Imports ConexionODBC.OrdenServicio
Imports ComprobacionQR.ComprobacionQR
Imports System.Security.Cryptography.X509Certificates
Imports Incidencias.Incidencias
Imports Clientes.clsIDioma

Partial Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Permissions handed to the web windows together with dbConex, so they work under the same
    ''' employee rights as this form.
    ''' </summary>
    Private permEmp As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' Both this flag and ExisteMacroAzureWEB must be True before either web button does anything.
    ''' </summary>
    Private ExisteAzureWEB As Boolean
    Private ExisteMacroAzureWEB As Boolean
    Private dbConex As ConexionBD.ConexionBD

    Private Sub Label83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label83.Click

        'Ruta del archivo
        Dim nombreDoc As String = "PlazosDeDevolucion.pdf"
        ' The file is looked for only in the application's startup folder; if it is absent the
        ' click does nothing.
        Dim pathCorreo As String = System.Windows.Forms.Application.StartupPath & "\" & nombreDoc

        'Comprobamos si existe
        If File.Exists(pathCorreo) Then
            'Mostrar el doc
            Dim location As String = Windows.Forms.Application.StartupPath & "\" & nombreDoc
            ' Process.Start with a document path lets the shell open it in the program associated
            ' with .pdf.
            Dim myProcess As Process = Process.Start(location)
        End If

    End Sub


    Private Sub cmdGraficoPresu_Click(sender As Object, e As EventArgs) Handles cmdGraficoPresu.Click

        ' Year and month are read from Now, so the chart always covers the current period.
        MostrarGrafico("SP_CalcularTotalesMensuales_PRESU", Year(Now()), Month(Now()), Me.chartFacturas)

        ' The year is appended after translation, so translated text never contains the number.
        TallerMDI.muestraMensaje(TraduccionFramework("Se ha obtenido las ventas del aÃ±o: ") & Year(Now()), TraduccionFramework("Se ha obtenido la informaciÃ³n de la BD."))

        ' Runs only after the chart has been filled, and only with the advanced report option
        ' ticked.
        If chInformeAvanzado.Checked Then ModificarAsa()

    End Sub

    Private Sub cmdGraficoAlb_Click(sender As Object, e As EventArgs) Handles cmdGraficoAlb.Click

        MostrarGrafico("SP_CalcularTotalesMensuales_ALB", Year(Now()), Month(Now()), Me.chartFacturas)

        TallerMDI.muestraMensaje(TraduccionFramework("Se ha obtenido las ventas del aÃ±o: ") & Year(Now()), TraduccionFramework("Se ha obtenido la informaciÃ³n de la BD."))

        If chInformeAvanzado.Checked Then ModificarAsa()

    End Sub


    Private Sub cmdGraficoFac_Click(sender As Object, e As EventArgs) Handles cmdGraficoFac.Click

        MostrarGrafico("SP_CalcularTotalesMensuales_FACTURADO", Year(Now()), Month(Now()), Me.chartFacturas)

        TallerMDI.muestraMensaje(TraduccionFramework("Se ha obtenido las ventas del aÃ±o: ") & Year(Now()), TraduccionFramework("Se ha obtenido la informaciÃ³n de la BD."))

        If chInformeAvanzado.Checked Then ModificarAsa()

    End Sub

    Private Sub cmdComprasWeb_Click(sender As Object, e As EventArgs) Handles cmdComprasWeb.Click
        If Me.ExisteAzureWEB And Me.ExisteMacroAzureWEB Then
            Dim frmVentanaComprasWeb As ConexionODBC.FrmComprasWeb
            ' The window is obtained through Instance rather than New, passing the shared
            ' connection, utilities, permissions and Azure type.
            frmVentanaComprasWeb = ConexionODBC.FrmComprasWeb.Instance(dbConex, utl, permEmp, Me.TipoAzure)
            frmVentanaComprasWeb.Show()
        End If
    End Sub

    Private Sub cmdAsistenciaAzure_Click(sender As Object, e As EventArgs) Handles cmdAsistenciaAzure.Click
        If Me.ExisteAzureWEB And Me.ExisteMacroAzureWEB Then
            Dim frmVentanaAsistencia As ConexionODBC.frmAsistenciaAzure
            frmVentanaAsistencia = ConexionODBC.frmAsistenciaAzure.Instance(dbConex, utl, permEmp, Me.TipoAzure)
            frmVentanaAsistencia.Show()
        End If
    End Sub

End Class

' Sends two kinds of backoffice notifications as blocking HTTP GET requests whose query strings
' are built by plain concatenation, and handles two buttons on the client form. One button opens a
' link-sending window, but only when both permission flags are set. The other asks for
' confirmation, checks a usage limit, then prints a contract and shows it in a report viewer. The
' report layout depends on a DetallesSistema setting. The fields hold the permission object, the
' two permission flags, the database connection and the employee and store identifiers used by
' these handlers.
Imports System.Data.OleDb
Imports PanelTactil.PanelTactil
Imports Utilidades.Utilidades1
Imports System.Net.Mail
Imports System.IO
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient
Imports FacturacionElectronicaPV.GeneracionFacturacion
Imports System.Deployment.Application

Imports EnvioMensajes.EnvioMensajes
Imports Ventas.Ventas1
Imports Clientes_Ventas.Clientes_Ventas1
Imports FacturacionElectronicaPV.FacturacionElectronicaPV1
Imports ImpresionVentas.ImpresionVentas1
Imports Redimensionar
Imports ServicioCorreos
Imports EnvioEmail
Imports Avisos
Imports Agenda
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels
Imports ContactBusiness
Imports VisorAzure


Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private objPermisos As PermisosEmpleado.PermisosEmpleado
    Private puedecambiarprecio As Boolean
    Private bloquearcambiotiendas As Boolean
    Private ClassConexion As ConexionBD.ConexionBD
    Private IdEmpleado As Integer
    Private IdTienda As Integer


    Private Sub AgenteWebServiceTickEmplazamiento(ByVal idtransaccion As Long, ByVal idtienda As Integer, ByVal valoroperacion As String, ByVal idempleado As Integer, ByVal fechaoperacion As Date)
        Dim cadenatick As String
        ' Parameters are appended in a fixed order with "&" separators; no value is encoded, so
        ' every value goes into the URL exactly as its string form.
        cadenatick = "idtransaccion=" & idtransaccion
        cadenatick = cadenatick & "&idtienda=" & idtienda
        cadenatick = cadenatick & "&idvaloroperacion=" & valoroperacion
        Dim url, response As String
        Dim sTream As Stream
        Dim sReader As StreamReader
        Dim httpReq As System.Net.WebRequest
        Dim httpres As System.Net.WebResponse
        Dim fecha As DateTime = DateTime.Now
        ' descripcion carries the current local time in yyyy-MM-dd HH:mm:ss form.
        cadenatick = cadenatick & "&descripcion=" & fecha.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fecha1 As DateTime = DateTime.Now
        ' Each fechavigencia value reads DateTime.Now on its own and adds 365 days, so the five
        ' values can differ by the time that passes between reads.
        fecha1 = fecha1.AddDays(365)
        cadenatick = cadenatick & "&fechavigencia1=" & fecha1.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fecha2 As DateTime = DateTime.Now
        fecha2 = fecha2.AddDays(365)
        cadenatick = cadenatick & "&fechavigencia2=" & fecha2.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fecha3 As DateTime = DateTime.Now
        fecha3 = fecha3.AddDays(365)
        cadenatick = cadenatick & "&fechavigencia3=" & fecha3.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fecha4 As DateTime = DateTime.Now
        fecha4 = fecha4.AddDays(365)
        cadenatick = cadenatick & "&fechavigencia4=" & fecha4.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fecha5 As DateTime = DateTime.Now
        fecha5 = fecha5.AddDays(365)
        cadenatick = cadenatick & "&fechavigencia5=" & fecha5.ToString("yyyy-MM-dd HH:mm:ss")
        ' observaciones is always sent as an empty value.
        cadenatick = cadenatick & "&observaciones=" & ""
        cadenatick = cadenatick & "&fechaoperacion=" & fechaoperacion.ToString("yyyy-MM-dd HH:mm:ss")
        url = "http://backoffice.example/servicios/transmitir_operacion_tick.php?" & cadenatick
        httpReq = System.Net.WebRequest.Create(url)
        ' GetResponse blocks the calling thread until the server answers, and an error status or
        ' network failure raises an exception that this method does not catch.
        httpres = httpReq.GetResponse()
        sTream = httpres.GetResponseStream()
        sReader = New StreamReader(sTream)
        ' The body is read to the end before the reader and the response are closed; its text is
        ' not used afterwards.
        response = sReader.ReadToEnd()
        sReader.Close()
        httpres.Close()
    End Sub


    Private Sub AgenteWebServicePagaAsesoras(ByVal idtransaccion As Long, ByVal valoroperacion As String, ByVal idempleado As Integer, ByVal fechainicio As Date, ByVal fechafin As Date, ByVal iconsultora As String, ByVal idtipopago As Integer, ByVal tienda As String)
        Dim cadenatick As String

        cadenatick = "idtransaccion=" & idtransaccion
        cadenatick = cadenatick & "&idvaloroperacion=" & valoroperacion
        ' The start date goes out as descripcion and the end date as fechaoperacion, so the
        ' receiving endpoint must read the period from those two fields.
        cadenatick = cadenatick & "&descripcion=" & fechainicio.ToString("yyyy-MM-dd HH:mm:ss")
        cadenatick = cadenatick & "&fechaoperacion=" & fechafin.ToString("yyyy-MM-dd HH:mm:ss")
        cadenatick = cadenatick & "&identificadorconsultora=" & iconsultora
        cadenatick = cadenatick & "&idtipopago=" & idtipopago
        ' The store is sent as the caller's string without any conversion.
        cadenatick = cadenatick & "&idtienda=" & tienda

        Dim url As String = "http://backoffice.example/servicios/transmitir_operacion_pagaasesora.php?" & cadenatick
        Dim response As String
        Dim sTream As Stream
        Dim sReader As StreamReader
        Dim httpReq As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        Dim httpres As System.Net.WebResponse = httpReq.GetResponse()

        sTream = httpres.GetResponseStream()
        sReader = New StreamReader(sTream)
        response = sReader.ReadToEnd()
        sReader.Close()
        httpres.Close()

    End Sub

    Private Sub BtnRespuestas_Click(sender As Object, e As EventArgs) Handles btnRespuestas.Click

        ' The operator is And, not AndAlso, so both flags are evaluated, and both must be True for
        ' the window to open.
        If puedecambiarprecio And bloquearcambiotiendas Then

            ' The window is shown modeless and gets the form's connection, utilities, permissions
            ' and current client code.
            Dim form = New EnvioEmail.frmEnvioEnlaces(ClassConexion, Utilidades, objPermisos, codigo)
            form.Show()

        End If

    End Sub

    Private Sub cmdContConfi_Click(sender As Object, e As EventArgs) Handles cmdContConfi.Click
        Dim res As Object = MsgBox("El contrato incluye las condiciones de pago. Se debe imprimir ahora?", MsgBoxStyle.YesNo, "IMPRIMIR CONTRATO")
        If res = MsgBoxResult.Yes Then
            ' Printing goes ahead only if the "impresion_contrato" limit check passes; otherwise
            ' the limit notice below is shown.
            If Utilidades.ComprobarLimiteItems("impresion_contrato") Then
                ImprimirContratoConfi(conexionInformes, codigo)
                Dim formespera As New frmEspera
                ' The wait dialog is modal, so the report viewer opens only after it closes.
                formespera.ShowDialog()
                ' This default layout is replaced by the "1" variant only when the
                ' Cliente_ticket_contrato row exists and its contenido is non-empty.
                Dim nombre As String = "Clientes_RepConfi.rdlc"
                Dim dt As DataTableReader = ClassConexion.ConsultaBD_DataTableReader("Select * from DetallesSistema where Parametro='Cliente_ticket_contrato'")
                If dt.Read Then
                    If dt.Item("contenido").ToString.Length > 0 Then
                        nombre = "Clientes_RepConfi1.rdlc"
                    End If
                End If
                dt.Close()
                Dim f = New frmGrafico()
                ' The embedded report name must be set before Show so the viewer loads the chosen
                ' layout.
                f.ReportViewer1.LocalReport.ReportEmbeddedResource = nombre
                f.Show()
            Else
                ' The notice's dialog result is stored but has no effect on what happens next.
                Dim formAviso As New Avisos.frmAvisoLimite("impresion_contrato")
                Dim resultAviso = formAviso.ShowDialog()
            End If

        End If
    End Sub
End Class

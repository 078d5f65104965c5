' Handles a grid of registrations and two buttons on the clients form. Clicking the "Resp." column
' opens a modal editor for that row, and on OK writes the chosen state and licence back into cell
' tags, the "Marca" text and the "Prioridad" colour. One button opens the links-sending window
' only when both permission flags are set. The other button asks for confirmation and checks the
' licence limit, then prints the confidentiality contract, waits on a modal screen and shows a
' report viewer. ConBDO is the shared connection passed to every dialog and used for queries.
Imports System.Data.OleDb
Imports ConexionBD.ConexionBD
Imports Utilidades.Utilidades1
Imports PermisosEmpleado
Imports VisorRegistros
Imports PanelTactil

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both this flag and PermisoCuadrante must be True before btnRespuestas_Click opens the links
    ''' window.
    ''' </summary>
    Private PermisoAgenda As Boolean
    Private PermisoCuadrante As Boolean
    ''' <summary>
    ''' Connection handed to the registration editor and the links window, and used for the count
    ''' query that picks the contract report.
    ''' </summary>
    Private ConBDO As Global.ConexionBD.ConexionBD

    Private Sub gridAzureNuevo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridAzureNuevo.CellClick
        ' Header clicks arrive with RowIndex -1 and have no row to read.
        If e.RowIndex < 0 Then Exit Sub

        ' sender is late-bound, so Rows and Columns are resolved at run time against the clicked
        ' grid.
        Dim Row As DataGridViewRow = sender.Rows(e.RowIndex)
        Row.Cells("NumRegistro").Selected = True
        Row.Cells("Razon_Social").Selected = True
        ' Only a click in the "Resp." column opens the editor; other columns just select the two
        ' cells above.
        If e.ColumnIndex = sender.Columns("Resp.").Index Then
            Dim st, num As String
            Dim acceso As Boolean = True
            num = Row.Cells("NumRegistro").Value.ToString
            ' A value such as "123-reserva" is cut at the first hyphen, giving num "123"; without
            ' a hyphen the whole value is used.
            If num.Contains("-") Then
                st = num
                num = st.Split("-")(0)
                If LCase(Row.Cells("NumRegistro").Value.ToString).Contains("reserva") Then acceso = True
            End If
            ' The editor receives the connection, the access flag, the parsed number and the row's
            ' current values.
            Dim Registro As New VisorRegistros.frmModificarRegistro(ConBDO, acceso, num, Row.Cells("Razon_Social").Value, Row.Cells("Contacto").Value, Row.Cells("TelefonoLlamada").Value, Row.Cells("CodPostal").Value, Row.Cells("Fecha").Value, Row.Cells("Vendedor").Value, Row.Cells("CodVendedor").Value, Row.Cells("Comentario").Value, Row.Cells("Marca").Value, Row.Cells("Estado").Value, False)
            ' Nothing in the row changes unless the editor closes with OK.
            If Registro.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.Rows(e.RowIndex).Cells("Prioridad").Tag = Registro.txtEstado.Tag
                sender.Rows(e.RowIndex).Cells("Tipo_licencia").Tag = Registro.txtTipoLicencia.Tag
                ' The "Marca" text comes from the Tipo_licencia cell value, e.g. NoUrgente3Meses
                ' gives "No urgente + 3 meses"; values not listed leave "Marca" unchanged.
                Select Case Row.Cells("Tipo_licencia").Value
                    Case GestionInfoNuevos.Estado.Urgente
                        Row.Cells("Marca").Value = "Urgente"
                    Case GestionInfoNuevos.Estado.NoUrgente1Mes
                        Row.Cells("Marca").Value = "No urgente + 1 mes"
                    Case GestionInfoNuevos.Estado.NoUrgente2Meses
                        Row.Cells("Marca").Value = "No urgente + 2 meses"
                    Case GestionInfoNuevos.Estado.NoUrgente3Meses
                        Row.Cells("Marca").Value = "No urgente + 3 meses"
                    Case GestionInfoNuevos.Estado.NoUrgente6Meses
                        Row.Cells("Marca").Value = "No urgente + 6 meses"
                    Case GestionInfoNuevos.Estado.NoUrgente12Meses
                        Row.Cells("Marca").Value = "No urgente + 12 meses"
                    Case GestionInfoNuevos.Estado.Venta
                        Row.Cells("Marca").Value = "Venta"
                End Select
                ' Only three states recolour the cell; any other state keeps the previous colour.
                Select Case Row.Cells("Prioridad").Value
                    Case GestionInfoNuevos.Estado.Urgente
                        Row.Cells("Prioridad").Style.BackColor = Color.Yellow
                    Case GestionInfoNuevos.Estado.NoUrgente1Mes
                        Row.Cells("Prioridad").Style.BackColor = Color.Green
                    Case GestionInfoNuevos.Estado.Venta
                        Row.Cells("Prioridad").Style.BackColor = Color.Red
                End Select
            End If
        End If

    End Sub

    Private Sub btnRespuestas_Click(sender As Object, e As EventArgs) Handles btnRespuestas.Click
        ' Exits when either permission flag is False.
        If PermisoAgenda = False Or PermisoCuadrante = False Then Exit Sub

        Dim enviar As New EnvioEmail.frmEnvioEnlaces(ConBDO, Utilidades, Permisos, codigo)
        ' Show is modeless, so this form stays usable while links are sent.
        enviar.Show()

    End Sub

    Private Sub cmdContConfi_Click(sender As Object, e As EventArgs) Handles cmdContConfi.Click
        Dim res As Object
        res = MsgBox("Atención: Se va a generar contrato QR de confidencialidad, así como los contratos de prestación de servicios a 1 y 2 años. Una vez generada la documentación, no podrá volver a generarse a través de la plataforma en los próximos años. ¿ Seguro que desea continuar ?", MsgBoxStyle.OkCancel, "QR")

        ' Any answer other than OK ends the handler with nothing generated.
        If res = MsgBoxResult.Ok Then
            ' True while the licence lets one more contract be generated; otherwise the limit
            ' notice is shown instead of generating anything.
            If Utilidades.ComprobarLimiteItems("generación de contratos de mantenimiento") Then
                ImprimirContratoConfi(con, codigo)
                Dim espera As New frmEspera
                ' ShowDialog blocks until the wait screen closes, so the report opens only
                ' afterwards.
                espera.ShowDialog()

                Dim ll_Reporte As String
                ll_Reporte = "Visor_Azure.frm_Contrato_conf_prestacion.rdlc"

                Dim Reader As DataTableReader = ConBDO.ConsultaBD_DataTableReader("SELECT COUNT(*) FROM _Clientes_FacturacionElectronica WHERE cliente is not null")
                If Reader.Read Then
                    ' The report switches to the second resource when the first column of the
                    ' first row has text.
                    If Reader(0).ToString.Length > 0 Then ll_Reporte = "Visor_Azure.frm_Contrato_confid_prestacion"
                End If
                Reader.Close()

                Dim Reporte As New frmGrafico
                ' The embedded resource is set before Show so the viewer loads the chosen report.
                Reporte.ReportViewer1.LocalReport.ReportEmbeddedResource = ll_Reporte
                Reporte.Show()
            Else
                ' The notice uses the same item name that was passed to the limit check.
                Dim aviso As New Avisos.frmAvisoLimite("generación de contratos de mantenimiento")
                Dim dialog As DialogResult = aviso.ShowDialog()
            End If
        End If
    End Sub

End Class

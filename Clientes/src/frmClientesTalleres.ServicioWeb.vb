' Part of a form class that checks whether a given invoice number has a matching event text, and
' that switches panels and grids when buttons are clicked. ComprobarWebService builds a query
' entirely from resource strings, table-list names and the client and store values held by
' clienteBD. It then runs the query through clienteBD and scans the returned rows. CadenaConexion
' decides which list names are used, DatosWebService decides which join variant is used, and
' clienteBD supplies both the filter values and the query execution. The two click handlers only
' change the visibility and position of controls.
Imports System.Data

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the query uses the joinWebService form of the store join instead of the default
    ''' form.
    ''' </summary>
    Private DatosWebService As Boolean
    Private clienteBD As ConexionBD.ConexionBD
    ''' <summary>
    ''' Compared with the sqlClienteLocal resource; only an exact match switches all three list
    ''' names to their local resources.
    ''' </summary>
    Private CadenaConexion As String

    ''' <summary>
    ''' Returns True if at least one returned row has a non-null eventText containing the
    ''' Facturado_Carpeta_FERRETERIA resource text; with no rows or no match it returns False.
    ''' </summary>
    Private Function ComprobarWebService(ByVal numeroFactura As Long) As Boolean
        Dim resultadoFinal As Boolean = False

        Dim listaEmpresa As String = My.Resources.ResourceManager.GetString("shipping_manager")
        Dim listaTienda As String = My.Resources.ResourceManager.GetString("listaTienda")
        Dim listaUbicacion As String = My.Resources.ResourceManager.GetString("listaUbicacion")

        If Me.CadenaConexion = My.Resources.ResourceManager.GetString("sqlClienteLocal") Then
            listaEmpresa = My.Resources.ResourceManager.GetString("listaEmpresaLocal")
            listaTienda = My.Resources.ResourceManager.GetString("listaTiendaLocal")
            listaUbicacion = My.Resources.ResourceManager.GetString("http___tienda.example")
        End If
        Dim consultaWS_ As String = ""
        Dim consultaCodTienda As String = My.Resources.ResourceManager.GetString("consultaTiendaDireccion")
        ' The client filter is added only above 1, and the store filter only when tienda is above 0.
        If clienteBD.idCliente > 1 Then
            consultaCodTienda &= My.Resources.ResourceManager.GetString("idCliente") & Me.clienteBD.idCliente
            If clienteBD.tienda > 0 Then consultaCodTienda &= My.Resources.ResourceManager.GetString("consultaTiendaChecked") & clienteBD.tienda
        End If

        ' listaEmpresa appears twice in the join, once before the store list and once in the join
        ' condition.
        Dim joinTienda As String = listaEmpresa & My.Resources.ResourceManager.GetString("AND_listaTienda_") & listaTienda & My.Resources.ResourceManager.GetString("joinTiendaOn") & listaEmpresa & My.Resources.ResourceManager.GetString("joinTiendaFin")
        If DatosWebService Then
            joinTienda = My.Resources.ResourceManager.GetString("joinWebService") & listaEmpresa & My.Resources.ResourceManager.GetString("AND_listaTienda_") & listaTienda & My.Resources.ResourceManager.GetString("joinWebServiceOn") & listaEmpresa & My.Resources.ResourceManager.GetString("joinWebServiceFin")
        End If

        ' consultaCodTienda is embedded in the middle of the query, and the invoice number is
        ' appended as plain text. As a result, the client and store filters can appear twice: once
        ' inside consultaCodTienda and once on the outer query below.
        consultaWS_ = My.Resources.ResourceManager.GetString("consultaWS_") & joinTienda & My.Resources.ResourceManager.GetString("consultaWS_Union") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo1") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo2") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo3") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo4") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo5") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo6") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo7") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo8") & listaEmpresa & My.Resources.ResourceManager.GetString("FINListaTienda") & consultaCodTienda & My.Resources.ResourceManager.GetString("consultaWS_Campo9") & listaEmpresa & My.Resources.ResourceManager.GetString("consultaWS_Campo10") & listaEmpresa & My.Resources.ResourceManager.GetString("AND_listaTienda_") & listaTienda & My.Resources.ResourceManager.GetString("fromClientesCab") & numeroFactura
        ' Uses the same thresholds as consultaCodTienda. For example, idCliente 3 with tienda 0
        ' adds only the client filter, while idCliente 1 adds nothing whatever the value of
        ' tienda.
        If clienteBD.idCliente > 1 Then
            consultaWS_ = consultaWS_ & My.Resources.ResourceManager.GetString("AND_") & listaEmpresa & My.Resources.ResourceManager.GetString("idClienteFiltro") & clienteBD.idCliente
            If clienteBD.tienda > 0 Then
                consultaWS_ = consultaWS_ & My.Resources.ResourceManager.GetString("AND_") & listaEmpresa & My.Resources.ResourceManager.GetString("tiendaFiltro") & clienteBD.tienda
            End If
        End If
        ' The event-list clause is appended last, so both filters must already be in place before
        ' it.
        consultaWS_ &= My.Resources.ResourceManager.GetString("consultaListaEvento") & listaEmpresa & My.Resources.ResourceManager.GetString("ication")
        Dim datosConsultaWS As DataTableReader = clienteBD.ConsultaBD_DataTableReader(consultaWS_)
        ' The loop does not stop at the first match, and no later row can set resultadoFinal back
        ' to False.
        While datosConsultaWS.Read
            ' Rows whose eventText is DBNull are skipped before the text test.
            If IsDBNull(datosConsultaWS.Item(My.Resources.ResourceManager.GetString("eventText"))) = False Then
                If datosConsultaWS.Item(My.Resources.ResourceManager.GetString("eventText")).ToString().Contains(My.Resources.ResourceManager.GetString("Facturado_Carpeta_FERRETERIA")) Then resultadoFinal = True
            End If
        End While
        ' The reader is closed only after every row has been read, just before the result is
        ' returned.
        datosConsultaWS.Close()
        Return resultadoFinal
    End Function

    ''' <summary>
    ''' Runs on btnRegresar clicks and only swaps panels: frPagos becomes visible and
    ''' frRegistroAlbaranes is hidden.
    ''' </summary>
    Private Sub VerificarBotonesTalleres(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresar.Click
        frPagos.Visible = True
        frRegistroAlbaranes.Visible = False
    End Sub

    Private Sub cmdActualizarRegistrosNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActualizarRegistrosNuevo.Click
        ActualizarFacturas()
        ' The refresh runs first, then the new grid takes the old grid's position. Only the new
        ' grid stays visible.
        gridAzureNuevo.Location = gridAzure.Location
        gridAzureNuevo.Visible = True
        gridAzure.Visible = False
    End Sub
End Class

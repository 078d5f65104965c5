' Prepares the client form when it opens and tidies up when it closes. Load records where the
' button row starts, decides whether the connection is multi-company, loads the electronic
' invoicing flags and configuration, then applies permissions. CambiarTamañoBoton uses that
' recorded position to show one button as selected. The multi-company flag must be set before
' HabilitaTicketBai runs, because that method reads it.
Imports ConexionBD
Imports ConexionODBC
Imports Redimensionar

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

#Region "Needs Imports "
#End Region

#Region "Shadowed OES all the time"

    ''' <summary>
    ''' Sets FormularioActivo back to glb_formularioActivo and clears the stored instancia reference
    ''' when the form closes.
    ''' </summary>
    Private Sub frmClientesTalleres_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FormularioActivo = glb_formularioActivo
        instancia = Nothing
    End Sub

#End Region

#Region "Variables y propiedades del formulario"

#End Region

#Region "IU"

    ''' <summary>
    ''' Puts every button in the row back at its starting Top, then raises only the given one. For
    ''' example, with vTamañoOrigen 100 and GlobalDesplazarInicio 5, the chosen button goes to 95
    ''' and the rest stay at 100.
    ''' </summary>
    Public Sub CambiarTamañoBoton(ByRef boton As Button)
        cmdHistEnvios.Top = vTamañoOrigen
        cmdFacturas.Top = vTamañoOrigen
        cmdAlbaranes.Top = vTamañoOrigen
        cmdPresupuestos.Top = vTamañoOrigen
        Button10.Top = vTamañoOrigen
        cmdMensaje.Top = vTamañoOrigen
        cmdComunicacion.Top = vTamañoOrigen
        btnRecogida.Top = vTamañoOrigen
        btnOrdenTrabajo.Top = vTamañoOrigen

        boton.Top = vTamañoOrigen - GlobalDesplazarInicio
    End Sub

#End Region

#Region "Subrutinas"

#Region "Load"

    Private Sub frmClientesTalleres_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This must run before any call to CambiarTamañoBoton, which uses it as the resting
        ' position.
        vTamañoOrigen = cmdHistEnvios.Top
        frDirEnt.BackColor = ObtenerColor_Barras
        frDirFact.BackColor = ObtenerColor_Barras

        multiempresa = comprobarConfiguracion()

        HabilitaTicketBai()

        InhabilitarImpresionesSegunConfiguracion()
        AplicarConfiguracionFormulario()

        CargarDatosVehiculo()
        HabilitaNumSerieGarantia()
        Pagado_gv = CBool(ComprobarDestinoServidor(conn))

        If multiempresa = True Then
            Dim contadorcopias As Integer = 0

            ' If the service call throws, contadorcopias stays 0. In that case the legend and the
            ' button show only when glb_clave is also 0.
            Try
                Dim ClienteWcf As New Clientes.ServiceReference1.Service1Client
                contadorcopias = ClienteWcf.CambiarEstadoLicenciasCaducadas()
            Catch ex As Exception
            End Try


            If contadorcopias <> glb_clave Then
                lblLeyenda.Visible = False
                cmdContConfi.Visible = False
            Else
                lblLeyenda.Visible = True
                cmdContConfi.Visible = True
            End If
        End If

        lblLeyenda.BackColor = Color.Transparent

        PermisoEditarModificar = ObtenerRestriccionModificar(conn, Me.Name, CtrOT.Name)
        ObtenerListaRestricciones(conn)

    End Sub

    Private Function comprobarConfiguracion() As Boolean
        Dim esMultiempresa As Boolean = False
        If conn.idCliente = 1 Then esMultiempresa = True
        Return esMultiempresa
    End Function

    Private Sub HabilitaTicketBai()
        Dim conexionNet As New FacturacionElectronicaPV.ConexionNet(conn.conexion)
        UsaTicketBai = FacturacionElectronicaPV.FuncionesComunes.TieneActivadoTicketbai(conexionNet)
        If UsaTicketBai Then
            FacturacionElectronicaPV.FuncionesComunes.CargarDatosTicketBai(conexionNet)
            PendientesTicketBai = FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesTicketBai(conexionNet)
        End If
        UsaVeriFactu = FacturacionElectronicaPV.FuncionesComunes.TieneActivadoVeriFactu(conexionNet)
        If UsaVeriFactu Then
            FacturacionElectronicaPV.FuncionesComunes.CargarDatosVeriFactu(conexionNet)
            PendientesVeriFactu = FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesVeriFactu(conexionNet)
        End If
        frRecargo.Visible = False

        Dim consulta As String = ""
        If multiempresa Then consulta = ""
        Dim lector As DataTableReader = conn.ConsultaBD_DataTableReader(consulta)
        ' Only the first row is read. If there is no row, the globals keep their earlier values.
        If lector.Read() Then
            If Not IsDBNull(lector("")) AndAlso lector("").ToString.Length > 0 Then Label12.Text = CStr(lector(""))
            ' A database null becomes 0 for the id and an empty text for the description.
            gIdConfiguracion = CInt(IIf(IsDBNull(lector("")), 0, lector("")))
            gTextoConfiguracion = CStr(IIf(IsDBNull(lector("")), "", lector("")))
            ' usaOpcionMultiempresa is only changed on a multi-company connection.
            If multiempresa = True Then usaOpcionMultiempresa = CBool(IIf(lector("") = 1, True, False))
        End If
        lector.Close()
    End Sub

#End Region


#End Region

End Class

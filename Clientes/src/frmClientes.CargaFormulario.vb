' Windows Forms partial class for the customer form that handles loading. It checks which
' electronic-invoicing schemes are active and reads settings from a configuration table. It then
' shows or hides buttons and panels and sets the button highlight size. The Load handler drives
' everything in a fixed order. EsPcCentral is called again at each decision point, and
' CargarFacturacionElectronica fills the shared FacturacionElectronicaEnProduccion object before
' later steps read from it.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports ConexionBD.ConexionBD
Imports Agenda.Agenda
Imports Utilidades.Funciones
Imports Utilidades.Objetos
Imports Utilidades.Enumeradores
Imports Clientes.Configuracion_Cliente
Imports Configuracion.Parametros
Imports GestionConocimiento.Ayuda
Imports Avisos.Estados
Imports Avisos.Peticion
Imports Estadisticas.Evolucion_Facturacion
Imports Configuracion.Direccion
Imports Clientes.frmClientesPrincipales
Imports Clientes.ClienteVersion
Imports Clientes.TcpClientSincro
Imports Clientes.FuncionesGlobales
Imports FacturacionElectronicaPV
Imports Configuracion.Interfaces
Imports FacturacionElectronicaPV.Constantes
Imports Configuracion.Configuracion
Imports Configuracion.Restricciones
Imports Configuracion.Fechas

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Marks one button as selected. All seven listed buttons go back to the base border width, and
    ''' then the given one gets three pixels more. For example, with tamañoBoton = 1 the others get
    ''' 1 and the chosen button gets 4. tamañoBoton is only set at the end of Load.
    ''' </summary>
    Public Sub CambiarTamañoBoton(ByRef boton As Button)

        cmdHistEnvios.FlatAppearance.BorderSize = tamañoBoton
        cmdFacturas.FlatAppearance.BorderSize = tamañoBoton
        cmdAlbaranes.FlatAppearance.BorderSize = tamañoBoton
        cmdPresupuestos.FlatAppearance.BorderSize = tamañoBoton
        Button10.FlatAppearance.BorderSize = tamañoBoton
        cmdMensaje.FlatAppearance.BorderSize = tamañoBoton
        cmdComunicacion.FlatAppearance.BorderSize = tamañoBoton

        boton.FlatAppearance.BorderSize = tamañoBoton + 3

    End Sub

    ''' <summary>
    ''' Returns False only when MiEmpresa.idCliente is 8 and True for every other value. It reads
    ''' the value fresh on each call.
    ''' </summary>
    Private Function EsPcCentral() As Boolean
        Dim esCentral As Boolean = True
        If MiEmpresa.idCliente = 8 Then
            esCentral = False
        End If
        Return esCentral
    End Function

    Private Sub CargarFacturacionElectronica()
        Dim FacturacionElectronica As New ConexionNet(MiConexion.conexion)
        ' VeriFactu is checked on every PC. Its data and pending sends are only loaded when it is
        ' active.
        FacturacionElectronicaEnProduccion.TieneActivadoVeriFactu = TieneActivadoVeriFactu(FacturacionElectronica)
        If FacturacionElectronicaEnProduccion.TieneActivadoVeriFactu Then
            CargarDatosVeriFactu(FacturacionElectronica)
            FacturacionElectronicaEnProduccion.EnviosPendientes = EnviosPendientesVeriFactu(FacturacionElectronica)
        End If
        ' TicketBai is only looked at on a central PC, so elsewhere its flags keep whatever value
        ' they already had.
        If EsPcCentral = True Then
            FacturacionElectronicaEnProduccion.TieneActivadoTicketBai = TieneActivadoTicketBai(FacturacionElectronica)
            If FacturacionElectronicaEnProduccion.TieneActivadoTicketBai Then
                CargarDatosTicketBai(FacturacionElectronica)
                FacturacionElectronicaEnProduccion.EnviosPendientesTicketBai = EnviosPendientesTicketBai(FacturacionElectronica)
            End If
        End If

        ' The company setting gives the default visibility here. A pcentral value of 1 in the
        ' configuration row can still force the panel visible afterwards.
        frRecargo.Visible = MiEmpresa.Muestra_Consecionario_Recargo
        Dim consulta As String = "select * from configuracion"
        ' A central PC reads configpv and any other PC reads configuracion. Only the first row
        ' returned is used.
        If EsPcCentral = True Then

            consulta = "select * from configpv"
        End If

        Dim dt As DataTableReader = MiConexion.ConsultaBD_DataTableReader(consulta)
        If dt.Read Then
            If dt("pcentral") = 1 Then
                frRecargo.Visible = 1
            End If
            ' The label keeps its design-time text unless the stored QR string has at least two
            ' characters.
            If dt("cadenaqr").ToString.Length > 1 Then
                Label12.Text = dt("cadenaqr")
            End If
            ' NULL columns fall back to "0" for the ticket logo and to an empty string for the QR
            ' string.
            FacturacionElectronicaEnProduccion.MiTicket = IIf(IsDBNull(dt("mostrarlogoticket")), "0", dt("mostrarlogoticket"))
            FacturacionElectronicaEnProduccion.MiCadenaQR = IIf(IsDBNull(dt("cadenaqr")), "", dt("cadenaqr"))
            If EsPcCentral = True Then
                ' MostrarPlazos is set only on a central PC, and only the exact text "1" turns it
                ' on.
                MostrarPlazos = IIf(dt("campo11").ToString = "1", True, False)
            End If
        End If
        dt.Close()
    End Sub

    Private Sub Clientes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Copies SalidaCompleta into Cancelar. The event argument is not touched, so the form
        ' still closes.
        Cancelar = SalidaCompleta
    End Sub


    Private Sub Clientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        frDirEnt.BackColor = MiConfiguracion.ObtenerColor_Barras
        frDirFact.BackColor = MiConfiguracion.ObtenerColor_Barras

        EsPc_Restaurante = EsPcCentral()
        ' Order matters here. The electronic-invoicing state is loaded before the remaining checks
        ' and before TieneFacturacionElectronica is read.
        CargarFacturacionElectronica()
        ComprobacionesADD()
        IuOperacionesekos()
        Control_de_Cargas()
        FacturacionElectronicaEnProduccion.TieneFacturacionElectronica = CBool(FacturacionElectronicaEnProduccion.ObtenerFacturacionElectronica(MiConexion))

        If EsPcCentral Then
            Dim licenciasCaducadas As Integer = 0
            ' Any failure of the licence service is swallowed, so the form loads even when the
            ' service cannot be reached.
            Try
                Dim servicio As New ServiceReference1.Service1Client()
                licenciasCaducadas = servicio.CambiarEstadoLicenciasCaducadas()
            Catch ex As Exception
            End Try

            lblLeyenda.Visible = MiConfiguracion.VerNumPlazos
            cmdContConfi.Visible = MiConfiguracion.VerNumContConfi
            lblNumLlamadas.Visible = MiConfiguracion.VerNumLlamadas
            lblNumLlamadas.Text = ObtenerNumLlamadas()

            cmdComprobarAlbaranes.Visible = MiConfiguracion.VerComprobarAlbaranes
            cmdComprobarRenovaciones.Visible = MiConfiguracion.VerCOmprobarRenovaciones
            cmdEnviarPromos.Visible = MiConfiguracion.VerEnviarPromos


            cmdComprasWeb.Visible = MiConfiguracion.VerComprasWeb
            cmdAsistenciaAzure.Visible = MiConfiguracion.VerAzureSoporte

            btnEnviarMP.Visible = MiConfiguracion.VerMensajePrivado
            tmrMensajePrivado.Enabled = MiConfiguracion.VerMensajePrivado
            chkGenerico.Visible = MiConfiguracion.VerclienteGenerico
            chkEsExtranjero.Visible = MiConfiguracion.VerExtranjero


            lblTitulo.Text = "Área Premium Telefónica POS"
            ' The connection string is compared in lower case, so the match ignores
            ' capitalisation. A match changes the title and controls the extra button.
            If LCase(MiConexion.conexion.ConnectionString).Contains("alritix") Then
                lblTitulo.Text = "Área Premium Telefónica Vellerel"
                cmdAlbaranesAVellerel.Visible = MiConfiguracion.VerPromocionesVellerel
            End If


        End If

        ' Both checkboxes are placed at the same spot on the form.
        chkEsExtranjero.Location = chkGenerico.Location
        restModificar = ObtenerRestriccionModificar(MiConexion, Me.Name, "Clientes_Ventas")
        ObtenerListaRestricciones(MiConexion)
        ' This is the border width that CambiarTamañoBoton uses afterwards.
        tamañoBoton = MiConfiguracion.botonGordo
        lblLeyenda.BackColor = Color.Transparent
    End Sub


End Class

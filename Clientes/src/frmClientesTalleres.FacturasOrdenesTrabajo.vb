' Handles the invoices view of the workshop client form and the status bookkeeping for invoices
' and work orders. The click handler switches the shared frPresupuestos panel to invoices, loads
' them and sizes the grid. The helpers read and update Clientes_OTPresupuesto rows through the
' shared conTalleres connection, so it must be set before any of them runs. The two sending
' methods share one two-stage path: when the feature is switched on, they first take the next
' consecutive number and store the electronic invoice, then either send it or mark it pending. The
' status helpers pick a table and a value, then pass them with a number filter to Update_BD_Local.
Imports Utilidades.General
Imports System.Data.SqlClient
Imports Utilidades

#Disable Warning IDE1006 ' Estilos de nombres
Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form
#Enable Warning IDE1006 ' Estilos de nombres

    ''' <summary>
    ''' When true, the invoice view also shows frRegistros and moves the pending box up so it sits
    ''' above it.
    ''' </summary>
    Dim bcerrar As Boolean
    Dim conTalleres As ConexionBD.ConexionBD
    ''' <summary>
    ''' Party column name that the helpers compare against CB_Cliente or CB_IdProveedor; the invoice
    ''' view sets it to CB_Cliente.
    ''' </summary>
    Dim wCliente As String
    ''' <summary>
    ''' Section button that was last activated, saved when the highlight timer is started.
    ''' </summary>
    Dim cmboper As Button


    ''' <summary>
    ''' Both invoice buttons share this handler, and the panel is rebuilt only when ComprobarBoton
    ''' accepts the sender's name.
    ''' </summary>
    Private Sub cmdFacturas_Click(sender As Object, e As EventArgs) Handles cmdFacturas.Click, cmdFactura.Click
        If ComprobarBoton(CStr(sender.Name)) Then
            RestablecerBotones()
            sender.BackColor = Me.frPresupuestos.BackColor
            cmboper = sender
            Me.tmrResaltoBoton.Enabled = True
            wCliente = "CB_Cliente"

            Label11.Text = "Facturas"
            cmdNuevoPresupuesto.Text = ""
            cmdNuevoVentaTPV.Text = ""
            cmdBuscarVenta.Text = ""

            lblInfoPendiente.Visible = True
            txtPendiente.Visible = True
            Me.frPresupuestos.Visible = True

            ' Order matters: CambioEstadoEncontradoBuscar stretches the grid to the bottom of the
            ' frame, and the lines after it shorten the grid again.
            CargarFacturas()
            CambioEstadoEncontradoBuscar()

            If bcerrar Then
                frRegistros.Visible = True
                ' Example: frRegistros.Top 500 and box height 20 give Top = 500 - 20 - 22 = 458.
                txtPendiente.Top = frRegistros.Top - txtPendiente.Height - 22
                lblInfoPendiente.Top = txtPendiente.Top
            End If

            ' Ends the grid 4 px above the pending box, e.g. box Top 458 and grid Top 60 give
            ' Height 394.
            Me.gridVentas.Height = txtPendiente.Top - Me.gridVentas.Top - 4
        End If

        ' Runs even when ComprobarBoton rejects the button.
        CambiarTamañoBoton(sender)

    End Sub
    'Recupera el numero principal de las OT
    Public Function ObtenerNumOT(numero As Long) As Long

        Dim SQL As String
        Dim respuesta As Long = 0
        ' Gets the highest CB_Numero among presupuestos linked to the master OT; MAX returns NULL
        ' when none match, so the result stays 0.
        SQL = "select MAX(CB_Numero) from Clientes_OTPresupuesto where CB_MasterOT=" & numero

        Dim dt As DataTableReader = conTalleres.ConsultaBD_DataTableReader(SQL)

        If dt.Read Then
            If IsDBNull(dt(0)) = False Then respuesta = dt(0)
        End If
        dt.Close()

        Return respuesta

    End Function

    Private Sub CambioEstadoEncontradoBuscar()
        Me.frBuscaPresupuesto.Visible = False
        ' Puts the grid 4 px below the search button, taking the place of the hidden search frame.
        Me.gridVentas.Top = Me.cmdBuscarVenta.Top + Me.cmdBuscarVenta.Height + 4

        Me.gridVentas.Height = Me.frPresupuestos.Height - Me.gridVentas.Top
    End Sub

    Public Sub EnviarTicketBai(numeronuevo As Long, esboleta As Boolean)

        Dim bcorreo As Boolean = True
        Dim liquidacion As Long = 0

        Dim Conexion As New FacturacionElectronicaPV.ConexionNet(conTalleres.conexion)


        ' Stage one: reserves the next consecutive number and stores the electronic invoice before
        ' any sending is attempted.
        If FuncionesGlobales.TicketBaiActivado Then
            liquidacion = FacturacionElectronicaPV.FuncionesModificacionFacturas.ObtenerNumFacConsecutivo(Conexion)
            FacturacionElectronicaPV.FuncionesComunes.GuardarFacturaElectronica(Conexion, esboleta, liquidacion, numeronuevo)
        End If

        If FuncionesGlobales.TicketBaiActivado Then

            ' The non-short-circuit And evaluates every part; sending needs the active flag, ODBC
            ' use and both certificate name and key to be non-empty.
            If FuncionesGlobales.TicketBaiActivo = True And FuncionesGlobales.UsarODBC() And FacturacionElectronicaPV.FuncionesComunes.claveCertificadoTicketbai.Length > 0 And FacturacionElectronicaPV.FuncionesComunes.NombrecertificadoTicketbai.Length > 0 Then
                ' bcorreo is always True here, so the invoice is sent whenever the outer condition
                ' holds.
                If bcorreo = True Then
                    Dim enviarfactura As New FacturacionElectronicaPV.EnviarFacturaPV_F(Conexion, numeronuevo, esboleta)
                    enviarfactura.Enviar()
                End If
            Else
                ' When sending is not possible, the stored invoice is marked pending instead.
                FacturacionElectronicaPV.FuncionesComunes.PonerEstadoPendiente(Conexion)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same two stages as EnviarTicketBai, using the VeriFactu flags, certificate and sender.
    ''' </summary>
    Public Sub EnviarVerifactu(numeronuevo As Long, esboleta As Boolean)

        Dim bcorreo As Boolean = True
        Dim liquidacion As Long = 0

        Dim Conexion As New FacturacionElectronicaPV.ConexionNet(conTalleres.conexion)


        If FuncionesGlobales.VeriFactuActivado Then
            liquidacion = FacturacionElectronicaPV.FuncionesModificacionFacturas.ObtenerNumFacConsecutivo(Conexion)
            FacturacionElectronicaPV.FuncionesComunes.GuardarFacturaElectronica(Conexion, esboleta, liquidacion, numeronuevo)
        End If

        If FuncionesGlobales.VeriFactuActivado Then

            If FuncionesGlobales.VeriFactuActivo = True And FuncionesGlobales.UsarODBC() And FacturacionElectronicaPV.FuncionesComunes.claveCertificadoVeriFactu.Length > 0 And FacturacionElectronicaPV.FuncionesComunes.NombrecertificadoVeriFactu.Length > 0 Then
                If bcorreo = True Then
                    Dim enviarfactura As New FacturacionElectronicaPV.EnviarFacturaVF_F(Conexion, numeronuevo, esboleta)
                    enviarfactura.Enviar()
                End If
            Else
                FacturacionElectronicaPV.FuncionesComunes.PonerEstadoPendienteVeriFactu(Conexion)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The table is the same in every case; only the value changes, "-1" by default and "Cancelado"
    ''' for CB_Cliente.
    ''' </summary>
    Private Sub cancelarPendiente(numpresu As Long, p_id_Cliente As String)

        Dim tab As String = "Clientes_OTPresupuesto"
        Dim estado As String = ""
        estado = "-1"

        If p_id_Cliente = "CB_Cliente" Then
            tab = "Clientes_OTPresupuesto"
            estado = "Cancelado"
        End If

        conTalleres.Update_BD_Local(tab, estado, "CB_Numero=" & numpresu)

    End Sub
    ''' <summary>
    ''' Every branch gives the same table and the value "Cancelado", whatever p_id_Cliente is.
    ''' </summary>
    Private Sub ponerCancelado(numpresu As Long, p_id_Cliente As String)

        Dim tab As String = "Clientes_OTPresupuesto"
        Dim valor As String = ""
        valor = "Cancelado"

        If p_id_Cliente = "CB_Cliente" Then
            tab = "Clientes_OTPresupuesto"
            valor = "Cancelado"
        End If
        If p_id_Cliente = "CB_IdProveedor" Then
            tab = "Clientes_OTPresupuesto"
            valor = "Cancelado"
        End If

        conTalleres.Update_BD_Local(tab, valor, "CB_Numero=" & numpresu)

    End Sub
    'haciendo referencia a una factura, wCliente indica si es un cliente o un proveedor
    Private Sub ponerLiquidado(numfactura As Long, numpresu As Long, wCliente As String)

        ' A non-positive invoice number leaves everything untouched.
        If numfactura > 0 Then
            Dim tabpresu As String = ""
            Dim camponumero As String = ""
            Dim campofecha As String = ""

            If wCliente = "" Then tabpresu = ""
            If wCliente = "CB_Cliente" Then
                tabpresu = ""
                camponumero = ""
                campofecha = ""
            End If
            If wCliente = "CB_IdProveedor" Then
                tabpresu = ""
                camponumero = ""
                campofecha = ""
            End If

            ' Takes the closing date of the presupuesto, or the current time when it has none.
            Dim ahora As DateTime = obtenerFechaCierre(conTalleres, numpresu, wCliente)

            Dim tab As String = "CB_EstadoCliente"
            Dim valor As String = ""
            ' With the field names left empty, valor is just the presupuesto number followed by
            ' the date text.
            valor = valor & camponumero & "" & numpresu & ""
            valor = valor & campofecha & "" & ahora & ""

            ' The row is chosen by invoice number, not by presupuesto number.
            conTalleres.Update_BD_Local(tab, valor, "CB_NumFactura=" & numfactura)
        End If

    End Sub
    ''' <summary>
    ''' Returns CB_FechaFinalizar for the presupuesto and falls back to DateTime.Now when no row
    ''' exists or the column is NULL.
    ''' </summary>
    Private Function obtenerFechaCierre(ByVal conTalleres As ConexionBD.ConexionBD, ByVal numpresu As Long, ByVal p_id_Cliente As String) As DateTime
        Dim tab As String = ""
        If p_id_Cliente = "CB_IdProveedor" Then tab = ""
        If p_id_Cliente = "" Then tab = "Clientes_OTPresupuesto"
        If p_id_Cliente = "CB_Cliente" Then tab = "Clientes_OTPresupuesto"

        Dim fechasql As DateTime = DateTime.Now
        Dim SQL As String = "Select CB_FechaFinalizar as fecha from " & tab & " where CB_Numero=" & numpresu

        Dim dt As DataTableReader = conTalleres.ConsultaBD_DataTableReader(SQL)

        If dt.Read() Then
            If IsDBNull(dt("fecha")) = False Then
                fechasql = dt("fecha")
            End If
        End If
        Return fechasql
    End Function
    ''' <summary>
    ''' Writes "0" for every value of p_id_Cliente; the CB_Cliente branch repeats the defaults.
    ''' </summary>
    Private Sub cerrarFicha(numpresu As Long, p_id_Cliente As String)

        Dim tab As String = "Clientes_OTPresupuesto"
        Dim estado As String = ""
        estado = "0"

        If p_id_Cliente = "CB_Cliente" Then
            tab = "Clientes_OTPresupuesto"
            estado = "0"
        End If

        conTalleres.Update_BD_Local(tab, estado, "CB_Numero=" & numpresu)

    End Sub
End Class

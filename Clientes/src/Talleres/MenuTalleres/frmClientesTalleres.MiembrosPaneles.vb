' The rest of frmClientesTalleres: members that the tabs, the document buttons, the messages, the
' payments and the registrations use and no piece holds, written from their callers. Where a piece
' calls a routine under another name than the one that stands, the call goes to the one that stands.
Partial Public Class frmClientesTalleres

    ' Names under which the pieces read the connection, the licence and the employee.
    Private ReadOnly Property empresaVersion As ConexionBD.ConexionBD
        Get
            Return cf
        End Get
    End Property

    Private ReadOnly Property Lic As Utilidades.Utilidades1
        Get
            Return C_ut
        End Get
    End Property

    ' Ties the fields of the other pieces to the connection, utilities and employee assigned (and the
    ' employee's code, the installation's kind of connection), and their colour schemes to one of this machine.
    Private Sub UnirAliasPiezas()
        conexBD = cf : pConexion = cf : conexion = cf : MiConexionBD = cf : objConexionBD = cf : c = cf : con_belletia = cf
        clienteBD = cf : ConBDO = cf : conTalleres = cf : conMant = cf
        uti = C_ut : objUtilidades = C_ut
        pListaTalleres = _PermisoEmpleado : permiso = _PermisoEmpleado : permisosUsuario = _PermisoEmpleado : perm_e = _PermisoEmpleado
        RDM = New Redimensionar.Colorear(cf.conexion, C_ut.disco_num, C_ut.proc) : clColores = RDM : Colorear = RDM
        usuario = _PermisoEmpleado.codigo : tipo_tienda = Globales.tipoConexion : tipoCliente = cbTipoCliente.Text
    End Sub


#Region "Settings of the screen"
    Private Const NOMBRE_EMPRESA As String = "Clientes"
    Private Const formatoFecha As String = "yyyy-MM-dd"
    Private Const NOMBRE_COLUMNA_BORRAR As String = "Borrar"
    Private Const N_MAXIMO_CARACT_EMAIL As Integer = 1000
    Private Const N_MINIMO_CARACT_WEB As Integer = 4
    Private Const N_MINIMO_CARACT_FACEBOOK As Integer = 4
    Private Const N_MINIMO_CARACT_TWITTER As Integer = 4
    Private Const N_MINIMO_CARACT_YOUTUBE As Integer = 4
    Private Const NO_EXISTE As Integer = 3
    ' Face_Twit_utub_Google opens an address that starts with "http".
    Private Const ES_PERFIL_FACEBOOK As String = "http"
    Private ReadOnly Property NOMBRE_PERFIL_FACEBOOK As String
        Get
            Return Principal.webFacebook
        End Get
    End Property
    Private ReadOnly Property NOMBRE_PERFIL_TWITTER As String
        Get
            Return Principal.webTwitter
        End Get
    End Property
    Private ReadOnly Property NOMBRE_PERFIL_YOUTUBE As String
        Get
            Return Principal.WebYoutube
        End Get
    End Property
    ' The customers of an employee (CargaClientesPorEmple appends the employee's code).
    Private Const QUERY_CLIENTES_EMPLE As String = "SELECT Codigo, Nombre, Telefono, Email FROM Clientes WHERE Empleado = "
    ' The e-mail panel keeps the button bar shown.
    Private Const SERVICIO_MENSAJERIA As Boolean = True
    Private cambiosEnDatosComunicaciones As Boolean = False
    Private Btn_RegistroAlbaranes As Boolean = False
    Private PrestaConfig As Object = Nothing
    Private moduloAgenda As String = ""
    Private mostrarObservacionesOpcionales As Boolean = False
    Private visualizarTickets As Boolean = False
    Private mostrarDescripcionConcepto As Boolean = False
    Private Const MyAppOpcionesDecimalesImportes As Integer = 2
    Private Const g_iRedondeoDecimalesTotales As Integer = 2
    Private sPresupuestos As String = ""
    Private pestañaActiva As String = ""
    Private frResaltoBoton As Button
    Private botonEnFoco As Button
    ' Country a cleared card takes.
    Private nPais As Object = Nothing
    ' The workshop whose demos and licences are searched: this installation.
    Private ReadOnly Property codTaller As Long
        Get
            Return cf.idCliente
        End Get
    End Property
    ' The database server of the registrations' child tables (the same server).
    Private Const zServidor As String = ""
    ' Names of the rows of FiltroEliminaFila.
    Private Const fn_clientes As String = "Clientes"
    Private Const fn_vehiculos_tang_multi As String = "Vehículos"
    Private Const fn_clientes_eliminados As String = "Clientes eliminados"
#End Region

#Region "Payments (gridPagos)"
    Private Const cte_cero As Integer = 0
    Private Const cero As Double = 0
    Private Const cte_si As Boolean = True
    Private Const cte_no As Boolean = False
    Private Const cNum As String = "Num"
    Private Const cTL As String = "TL"
    Private Const cNumFactura As String = "NumFactura"
    Private Const cEliminar As String = "Eliminar"
    Private Const cId As String = "Id"
    Private Const cImporte As String = "Importe"
    Private Const cBD_local As String = "Pagos"
    Private Const cBD_Informix As String = "PagosODBC"
    Private Const cTabla_Informacion_Facturas As String = "Facturas"
    Private Const cTabla_Informacion_LLamadas As String = "Llamadas"
    Private Const cCodigo_factura As String = "codigo="
    ' The payment to delete, by its id (at most one row: k_limi), of the invoice on screen.
    Private Const k_delete_pago_odbc As String = "Id IN (SELECT Id FROM Pagos WHERE Id = "
    Private Const cte_paren1 As String = ""
    Private Const cte_paren2 As String = ") AND NumFactura = "
    Private Const titulo_aviso As String = "Aviso"
    Private Const tienda_no_identificada As String = "La tienda de esta factura no está identificada."
    Private Const accion_eliminar As String = "Eliminar"
    Private Const elim_pago As String = "¿Desea eliminar este pago?"
    Private Const no_importe_eliminar As String = "El pago no tiene importe que eliminar."

    ' True when the invoice comes from delivery notes.
    Private Function comprobarAlbaranesDeFacturas(ByVal numFactura As Long) As Boolean
        Dim cmd As New SqlClient.SqlCommand("SELECT NumAlbaran FROM FacturasAlbaranes WHERE NumFactura = @factura")
        cmd.Parameters.AddWithValue("@factura", numFactura)
        Dim dt As DataTable = cf.ConsultaBD_DataTable(cmd)
        Return dt.Rows.Count > 0
    End Function

    Private Sub cargarRegistroAlbaranes(ByVal bd As ConexionBD.ConexionBD, ByVal tipoTienda As String, ByVal numFactura As Long, ByVal grid As DataGridView)
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM FacturasAlbaranes WHERE NumFactura = @factura")
        cmd.Parameters.AddWithValue("@factura", numFactura)
        grid.DataSource = bd.ConsultaBD_DataTable(cmd)
    End Sub

    Private Sub cargarRegistroPagos(ByVal numFactura As String, ByVal tipoTienda As String)
        gridPagos.DataSource = PagosFactura(cf, Val(numFactura))
    End Sub

    ' The payments of an invoice.
    Private Shared Function PagosFactura(ByVal bd As ConexionBD.ConexionBD, ByVal numFactura As Object) As DataTable
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM " & cBD_local & " WHERE NumFactura = @factura")
        cmd.Parameters.AddWithValue("@factura", numFactura)
        Return bd.ConsultaBD_DataTable(cmd)
    End Function

    ' Payments of a document into the grid, their sum in pagado and the text of the balance.
    Private Sub getInfoSaldo(ByVal bd As ConexionBD.ConexionBD, ByVal tipo As String, ByVal numFactura As Long, ByVal grid As DataGridView, ByRef pagado As Double, ByRef texto As String)
        Dim dt As DataTable = PagosFactura(bd, numFactura)
        grid.DataSource = dt
        pagado = 0
        For Each fila As DataRow In dt.Rows
            If Not IsDBNull(fila(cImporte)) Then pagado += CDbl(fila(cImporte))
        Next
        texto = If(pagado = 0, "Sin pagos", "Pagado")
    End Sub
#End Region

#Region "Documents of the customer"
    ' The document buttons: each one pressed takes the panel's colour; the others go back.
    Private Sub CambiarFondoRestoBotones()
        For Each b As Button In New Button() {cmdPresupuestos, cmdFacturas, cmdAlbaranes, btnOrdenTrabajo, btnRecogida, cmdHistEnvios, cmdMensaje, cmdComunicacion, Button10}
            b.BackColor = SystemColors.Control
        Next
    End Sub

    Private Sub RestablecerBotones()
        CambiarFondoRestoBotones()
    End Sub

    Private Sub CheckClose()
        CambiarFondoRestoBotones()
    End Sub

    Private Sub FormatoBoton(ByVal boton As Button, ByVal e As EventArgs)
        boton.BackColor = SystemColors.Control
    End Sub

    ' The button takes the colour of the open tab and stands raised.
    Private Sub BotoneraPestanas(ByVal boton As Button, ByVal e As EventArgs)
        CambiarFondoRestoBotones()
        boton.BackColor = frPresupuestos.BackColor
    End Sub

    Private Sub MostrarOcultarIconosPresupuestosVentas()
        Dim presupuestos As Boolean = (pestañaActiva = "Presupuestos")
        cmdNuevoPresupuesto.Visible = presupuestos
        cmdNuevoVentaTPV.Visible = presupuestos
    End Sub

    Private Sub MostrarBusquedasAvanzadas()
        frBuscaPresupuesto.Visible = True
    End Sub

    ' The sales of the customer in the dates of the filter (cmdFiltroVentas).
    Private Sub CargarRegistrosVentas()
        cmdFiltroVentas_Click(cmdFiltroVentas, EventArgs.Empty)
    End Sub

    ' The documents of the open kind (objetoMasInfo: Rec, Pre, Tra ...) of the customer.
    Private Sub CargarNuevosTrabajos()
        Dim total As Double
        Dim texto As String = ""
        consultarCuadrante(cf, objetoMasInfo, codigo, gridVentas, total, texto)
    End Sub

    Private Sub CargarFacturas()
        Dim total As Double
        Dim texto As String = ""
        consultarCuadrante(cf, "Fac", codigo, gridVentas, total, texto)
        txtPendiente.Text = texto
    End Sub

    ' Total invoiced to a customer, and what was paid of it.
    Private Function getTotalFacturado(ByVal codCliente As Long, ByVal tipo As String) As Double
        Dim cmd As New SqlClient.SqlCommand("SELECT SUM(total) AS total FROM facturascab WHERE cliente = @cliente")
        cmd.Parameters.AddWithValue("@cliente", codCliente)
        Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(cmd)
        Dim total As Double = 0
        If dr.Read AndAlso Not IsDBNull(dr("total")) Then total = CDbl(dr("total"))
        dr.Close()
        Return total
    End Function

    Private Function getTotalCobrado(ByVal codCliente As Long, ByVal tipo As String, ByVal bd As ConexionBD.ConexionBD) As Double
        Dim cmd As New SqlClient.SqlCommand("SELECT SUM(p.Importe) AS total FROM " & cBD_local & " p INNER JOIN facturascab f ON f.numero = p.NumFactura WHERE f.cliente = @cliente")
        cmd.Parameters.AddWithValue("@cliente", codCliente)
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(cmd)
        Dim total As Double = 0
        If dr.Read AndAlso Not IsDBNull(dr("total")) Then total = CDbl(dr("total"))
        dr.Close()
        Return total
    End Function

    ' State of an invoice from its cash-box text: 0 pending, above 0 paid.
    Private Function calcularEstadoFacturasFactoria(ByVal estado As Long) As String
        Return If(estado > 0, "Cobrada", "Pendiente")
    End Function

    ' A credit note may be made by an employee without a restriction on that button.
    Private Function DesbloquearAbono(ByVal texto As String) As Boolean
        Return ComprobarPermiso(cmdDevoluciones.Name)
    End Function

    Private Function ComprobarBoton(ByVal nombreBoton As String) As Boolean
        Return ComprobarPermiso(nombreBoton)
    End Function

    Private Function PermisosBotones(ByVal nombreBoton As String) As Boolean
        Return ComprobarPermiso(nombreBoton)
    End Function

    Private Function tienePermiso(ByVal etiqueta As String) As Boolean
        Return ComprobarPermiso(etiqueta)
    End Function

    ' The registrations viewer needs the customer's and the company's tax codes (CIFCliente, CIFEmpresa).
    Private Function Conecta(ByVal etiqueta As String) As Boolean
        Return ComprobarPermiso(etiqueta)
    End Function
#End Region

#Region "Customer"
    Private Sub CargaCliente()
        MostrarCliente()
    End Sub

    Private Sub llenarDatosCliente()
        MostrarCliente()
    End Sub

    Private Sub CargarDatos()
        MostrarCliente()
    End Sub

    ' The card shows the addresses and telephones in its text boxes (MostrarCliente): no grid of them.
    Private Sub CargarGridDir()
    End Sub

    Private Sub CargarGridTef()
    End Sub

    Private Sub ModificarBotonesCabeceraCliente()
        MostrarCliente()
    End Sub

    Private Sub CargaObservacionesCliente()
        RellenarObservaciones()
    End Sub

    Private Sub CargaHistoricoCliente()
        Historial_Envios()
    End Sub

    ' The text of a message sent (historicoemails).
    Private Function RecuperaComunicacion(ByVal idComunicacion As Long) As String
        Dim cmd As New SqlClient.SqlCommand("SELECT texto FROM historicoemails WHERE id = @id")
        cmd.Parameters.AddWithValue("@id", idComunicacion)
        Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(cmd)
        Dim texto As String = ""
        If dr.Read AndAlso Not IsDBNull(dr("texto")) Then texto = CStr(dr("texto"))
        dr.Close()
        Return texto
    End Function

    ' True when every address of the list (separated by ; or ,) is an e-mail address.
    Private Function ComprobacionCorreosExisten(ByVal direcciones As String) As Boolean
        For Each d As String In direcciones.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If Not System.Text.RegularExpressions.Regex.IsMatch(d.Trim(), "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then Return False
        Next
        Return direcciones.Trim().Length > 0
    End Function

    ' Score of the customer: how many sales it has.
    Private Sub actualizaScoreCliente()
        Dim cmd As New SqlClient.SqlCommand("UPDATE Clientes SET Score = (SELECT COUNT(*) FROM ventas WHERE codCliente = @codigo) WHERE codigo = @codigo")
        cmd.Parameters.AddWithValue("@codigo", codigo)
        cf.GrabacionBD(cmd)
    End Sub

    Private Sub CerrarPaneles()
        For Each panel As Control In New Control() {frLlamadas, frObservaciones, frHistEnvios, frEnviarEmail, frPagos}
            panel.Visible = False
        Next
    End Sub

    ' The messages of the customer's users (cmdMensaje): the panel of the message.
    Private Sub EstadoObtenerMensajesPC()
        Panel8.Visible = True
    End Sub
#End Region

#Region "Registrations of the workshop"
    ' Queries of the registrations run on the connection.
    Private Function ConsultaBD_DataTable(ByVal sql As String) As DataTable
        Return cf.ConsultaBD_DataTable(sql)
    End Function

    ' What the chosen demo or licence brings to a new customer (frmBuscarDemos_Licencias).
    Private cEuroDescuento As String = ""
    Private cTipoPromocion As String = ""
    Private cNumPromocion As String = ""
    Private cTocarMoneda As Object = Nothing

    ' The customer on the card, as its row of Clientes.
    Private ReadOnly Property objGestion_Clientes As GestionClientes
        Get
            Return New GestionClientes(cf, codigo)
        End Get
    End Property

    Private Class GestionClientes
        Public ReadOnly drCliente As DataRow
        Public Sub New(ByVal bd As ConexionBD.ConexionBD, ByVal codigo As Long)
            Dim cmd As New SqlClient.SqlCommand("SELECT * FROM Clientes WHERE Codigo = @codigo")
            cmd.Parameters.AddWithValue("@codigo", codigo)
            Dim dt As DataTable = bd.ConsultaBD_DataTable(cmd)
            If dt.Rows.Count > 0 Then drCliente = dt.Rows(0)
        End Sub
    End Class

    Private Sub CargarRegistros()
        CargarFacturacionRegistros()
    End Sub

    Private Sub cargaRegistros()
        CargarFacturacionRegistros()
    End Sub

    Private Sub ActualizarFacturas()
        CargarFacturacionRegistros()
    End Sub

    Private Sub CargarTareas()
        EstilosGridRegistros()
    End Sub

    ' The workshop of a registration (its shop) goes into the customer's orders of that car.
    Private Sub CargarTallerEnPedidos(ByVal codCliente As Long, ByVal bastidor As Object, ByVal idTienda As Object)
        Dim cmd As New SqlClient.SqlCommand("UPDATE clientespedidoliquidacion SET idtienda = @tienda WHERE idcliente = @cliente AND bastidor = @bastidor")
        cmd.Parameters.AddWithValue("@tienda", CLng(idTienda))
        cmd.Parameters.AddWithValue("@cliente", codCliente)
        cmd.Parameters.AddWithValue("@bastidor", CStr(bastidor))
        cf.GrabacionBD(cmd)
    End Sub

    ' The spare parts of a customer's registrations of that shop.
    Private Sub BuscarRepuestos(ByVal codCliente As Long, ByVal idCliente As Object, ByVal tienda As Object)
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM RegistroAveriasTalleres WHERE codigo = @codigo AND idCliente = @idCliente AND tienda = @tienda")
        cmd.Parameters.AddWithValue("@codigo", codCliente)
        cmd.Parameters.AddWithValue("@idCliente", CLng(idCliente))
        cmd.Parameters.AddWithValue("@tienda", CLng(tienda))
        gridRegistros.DataSource = cf.ConsultaBD_DataTable(cmd)
    End Sub
#End Region

    ' The kind of customer the pieces read (tipoCliente) is the one its list shows.
    Private Sub cbTipoCliente_TextChanged(sender As Object, e As EventArgs) Handles cbTipoCliente.TextChanged
        tipoCliente = cbTipoCliente.Text
    End Sub

    ' Joins the two grids' clicks: a click on a sale or on a visit of a vehicle makes its
    ' row the current one, which the screen's buttons then act on.
    Private Sub gridVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridVentas.CellClick
        If e.RowIndex >= 0 AndAlso e.RowIndex < gridVentas.Rows.Count Then gridVentas.Rows(e.RowIndex).Selected = True
    End Sub

    Private Sub gridHistoricoVehiculos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridHistoricoVehiculos.CellClick
        If e.RowIndex >= 0 AndAlso e.RowIndex < gridHistoricoVehiculos.Rows.Count Then gridHistoricoVehiculos.Rows(e.RowIndex).Selected = True
    End Sub

End Class

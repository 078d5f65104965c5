' frmClientes: members that the pieces (frmClientes.BoteVisores.vb and the rest of frmClientes.*.vb) call and
' that stood in pieces not in the repository, written from their callers.
Partial Public Class frmClientes

    ' Loads the customer in codigo (frmClientes.BoteVisores.vb: the pool, the viewer, the distribution label).
    Private Sub ConsultaClientes()
        CargarCliente()
    End Sub

    ' True while the control of that name is shown on the screen.
    Private Function isLocalVisible(nombre As String) As Boolean
        Dim encontrados As Control() = Controls.Find(nombre, True)
        Return encontrados.Length > 0 AndAlso encontrados(0).Visible
    End Function

    ' The open quotes of a customer (buscaDatosPresupuestoActivamente): the family's table.
    Private Const ACTION_ADVANCED_CUSTOMER As String = "advanced_customer", TB_Presupuesto As String = "presupuesto"

    ' The demo or licence found (frmClientes.DemosLicencias.vb): its promotion, kind and number, for the new
    ' customer; the search is by this employee and this company.
    Private TipoPromocion, TipoDemo, PromocionActiva As String, pestaniaDatosPrincipal As Boolean

    Private ReadOnly Property CodUser As String
        Get
            Return empleadoAcceso.codigo
        End Get
    End Property

    Private ReadOnly Property CodEmpresa As Long
        Get
            Return cBD.idCliente
        End Get
    End Property

    ' The licence of a registration stands in the licence service, which can't be had here: the
    ' cell keeps the registration's licence id.
    Private Function ObtenerLicencia(idLicencia As Object) As String
        Return CStr(idLicencia)
    End Function

    ' The copy of the delivery notes' customers to Vellerel (frmClientes.AlbaranesVellerel.vb).
    Private Const telefonimagil As String = "Copiar Datos de Albaranes AVellerel"

    ' The customer's code in this company's database is the one the copy was made under
    ' (ClienteVellerel); the phones and e-mails go to it.
    Private Function copiarClienteTelefono(cBDVellerel As ConexionBD.ConexionBD, campoCodigoCliente As String, codCliente As Long, ByRef codClienteTelefono As Long) As Boolean
        Dim cmd As New SqlClient.SqlCommand("SELECT ClienteVellerel FROM Clientes WHERE " & campoCodigoCliente & " = @codigo")
        cmd.Parameters.AddWithValue("@codigo", codCliente)
        Dim dr As DataTableReader = cBDVellerel.ConsultaBD_DataTableReader(cmd)
        If dr.Read AndAlso Not IsDBNull(dr(0)) Then codClienteTelefono = CLng(dr(0))
        dr.Close()
        Return codClienteTelefono > 0
    End Function

    ' The customer's further phones, as copiarListadoMailAdi copies the e-mails.
    Private Sub copiarListadoTelefonos(cBDVellerel As ConexionBD.ConexionBD, campoCodigoCliente As String, cod As Long, clienteTablaEmpresa As Long)
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM Clientes_ListadoTelefonos WHERE " & campoCodigoCliente & " = @codigo AND CodClienteUnico IS NULL")
        cmd.Parameters.AddWithValue("@codigo", cod)
        Dim dr As DataTableReader = cBDVellerel.ConsultaBD_DataTableReader(cmd)
        While dr.Read
            Dim alta As New SqlClient.SqlCommand("INSERT INTO Clientes_ListadoTelefonos (CodCliente, Telefono) VALUES (@cliente, @telefono)")
            alta.Parameters.AddWithValue("@cliente", clienteTablaEmpresa)
            alta.Parameters.AddWithValue("@telefono", dr("Telefono").ToString())
            cBD.GrabacionBD(alta)
        End While
        dr.Close()
    End Sub

    ' A sale copied to Vellerel (frmClientes.VentaVellerel.vb): its warranty and the licence it sells last the
    ' months this installation's settings give (none without them).
    Private Function ObtenerMesesGarantia() As Integer
        Return MiConfiguracion.Numero("MesesGarantia")
    End Function

    Private Function ObtenerFechaCaducidadLicencia(bd As ConexionBD.ConexionBD, kilometros As Long) As Date
        Return Date.Today.AddMonths(MiConfiguracion.Numero("MesesLicencia"))
    End Function

    ' The charts of a customer's sales (frmClientes.GraficaVentas.vb): a customer with a credit limit is
    ' charted at its limited prices.
    Private Function clienteLimitado() As Boolean
        Dim cmd As New SqlClient.SqlCommand("SELECT limite FROM clientes WHERE codigo = @codigo")
        cmd.Parameters.AddWithValue("@codigo", codigo)
        Dim dt As DataTable = cBD.ConsultaBD_DataTable(cmd)
        Return dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) AndAlso CDbl(dt.Rows(0)(0)) > 0
    End Function

    ' The last orders of the A3 accounting link, which this installation has not.
    Private ReadOnly bd_a3 As New EnlaceA3
    Private Class EnlaceA3
        Public ReadOnly dtUltimosPedidos As New DataTable
    End Class

    ' An SMS promotion (frmClientes.RegistrosPromociones.vb, gridAzureNuevo's EnviarEmail): it is recorded, and the
    ' registration of the row is tied to it and shown with the promotion's licence.
    Private Function PromocionSMS(desde As Date, hasta As Date, tipo As Integer, descuento As String, horas As String, observaciones As String, empleado As String) As Long
        Dim cmd As New SqlClient.SqlCommand("INSERT INTO PromocionesSMS (desde, hasta, tipo, descuento, horas, observaciones, empleado) " &
                                            "VALUES (@desde, @hasta, @tipo, @descuento, @horas, @observaciones, @empleado)")
        cmd.Parameters.AddWithValue("@desde", desde.ToString(FORMATO_FECHA_HORA))
        cmd.Parameters.AddWithValue("@hasta", hasta.ToString(FORMATO_FECHA_HORA))
        cmd.Parameters.AddWithValue("@tipo", tipo)
        cmd.Parameters.AddWithValue("@descuento", descuento)
        cmd.Parameters.AddWithValue("@horas", horas)
        cmd.Parameters.AddWithValue("@observaciones", observaciones)
        cmd.Parameters.AddWithValue("@empleado", empleado)
        cBD.GrabacionBD(cmd)
        Return CLng(cBD.ConsultaBD_DataTable("SELECT MAX(codigo) FROM PromocionesSMS").Rows(0)(0))
    End Function

    Private Sub ActualizarSeleccionadoMasivo(fila As DataGridViewRow, codigoPromocion As Long, tipo As Integer, desde As Date, hasta As Date, descuento As String, horas As String)
        Dim cmd As New SqlClient.SqlCommand("UPDATE PromocionesSMS SET codigoRegistro = @registro WHERE codigo = @codigo")
        cmd.Parameters.AddWithValue("@registro", CLng(fila.Cells("Codigo").Value))
        cmd.Parameters.AddWithValue("@codigo", codigoPromocion)
        cBD.GrabacionBD(cmd)
        fila.Cells("CodTipoLicencia").Value = SMS.TiposLicencia.PromocionSMS
        fila.Cells("TipoLicencia").Value = SMS.TiposLicencia.PromocionSMS_DESC
    End Sub

    ' Electronic invoicing of this session (frmClientes.TicketbaiVerifactu.vb): TicketBAI and VeriFactu as the host has them.
    Private ReadOnly Property conTicketbai As Boolean
        Get
            Return FacturacionElectronicaEnProduccion.TieneActivadoTicketBai
        End Get
    End Property

    Private ReadOnly Property conVerifactu As Boolean
        Get
            Return FacturacionElectronicaEnProduccion.TieneActivadoVeriFactu
        End Get
    End Property

    ' Once the sale is open, the customer screen is done with.
    Private Sub frAceptar()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ' frmClientes.BotoneraModulos.vb: the CRM screen's number among the host's permissions, the empty foreign key,
    ' where a till sale is opened from; the screen runs on a desktop, not on the host's PDA.
    Private Const ID_PermPantalla_PantallaCRM As Integer = 1, ValorNuloClaveAjena As Long = 0, Agnc_Rec_Str As String = "frmClientes"
    Private Const EsPDA As Boolean = False
    Private All_Datafonos_Enable As Boolean, sentidoMovBotonera As String = "", valorDesplegable As String = ""

    ' True when the employee may open that screen (no restriction on it).
    Private Function AbrirFPRM(formulario As String) As Boolean
        Return ConsultarStock(formulario)
    End Function

    Private ReadOnly Property ClienteCargado As Boolean
        Get
            Return codigo > 0
        End Get
    End Property

    ' The customer is shown again, with its registrations.
    Private Sub RefrescarFicha()
        CargarCliente()
    End Sub

    Private Sub FormularioVistaPrevia()
        CargarCliente()
    End Sub

    Private Sub CargarDatosTecnicosCliente()
        MostrarDatosRegistros()
    End Sub

    ' The vehicles' history (frmClientes.HistoricoVehiculos.vb) calls its insert in two other forms than the one
    ' written: a check (vehicle, text, vehicle type, dates, kilometres, customer, kind of check) and
    ' its Comprobado/Revisado line (that word, plate, vehicle type, vehicle, dates, kind, kilometres,
    ' customer).
    Private Function NuevoHistorico(idVehiculo As Long, msg As String, tipoVehiculo As Integer, fechaBaja As Date, fechaVto As Date, kms As Double, idCliente As Long, tipoComprobacion As Integer) As Long
        Return NuevoHistorico(idVehiculo, msg, fechaBaja, fechaVto, kms, CStr(tipoComprobacion), "", CStr(tipoVehiculo))
    End Function

    Private Function NuevoHistorico(comprobado As String, matricula As String, tipoVehiculo As Integer, idVehiculo As Long, fechaBaja As Date, fechaVto As Date, tipoComprobacion As Integer, kms As Double, idCliente As Long) As Long
        Return NuevoHistorico(idVehiculo, comprobado, fechaBaja, fechaVto, kms, CStr(tipoComprobacion), matricula, CStr(tipoVehiculo))
    End Function

    ' A deregistration changes the vehicle's deregistration entry: its text and its expiry.
    Private Sub ModificarHistoricoBaja(idVehiculo As Long, tipoComprobacion As Integer, msg As String, tipoVehiculo As Integer, fechaVto As Date)
        Dim cn As OleDb.OleDbConnection = ConexionBaseDatos.AbrirConexion()
        If ConexionBaseDatos.ComprobarConexion(cn) Then
            Dim cmd As New OleDb.OleDbCommand("UPDATE [Historico] SET [descripcion] = ?, [fecha_vto] = ?, [tipovehiculovarchar] = ? WHERE [idVehiculo] = ? AND [tipo] = ?", cn)
            cmd.Parameters.AddWithValue("@descripcion", msg)
            cmd.Parameters.AddWithValue("@fecha_vto", fechaVto.Date)
            cmd.Parameters.AddWithValue("@tipovehiculovarchar", CStr(tipoVehiculo))
            cmd.Parameters.AddWithValue("@idVehiculo", CInt(idVehiculo))
            cmd.Parameters.AddWithValue("@tipo", CStr(tipoComprobacion))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        cn.Close()
    End Sub

    ' frmClientes.FacturasCliente.vb lists a customer's invoices through the host's grid helper, which it names
    ' DataGridView (the name stands for that helper in expressions; as a type it is still the grid).
    Private ReadOnly Property DataGridView As New RellenoGrid
    Private NotInheritable Class RellenoGrid
        ' The rows of sql fill the table, which the grid shows; with ajustar, the columns fit them.
        Public Sub RellenaDataGridView(dt As DataTable, sql As String, dgv As System.Windows.Forms.DataGridView, bd As ConexionBD.ConexionBD, ajustar As Boolean)
            dt.Merge(bd.ConsultaBD_DataTable(sql))
            dgv.DataSource = dt
            If ajustar Then dgv.AutoResizeColumns()
        End Sub
    End Class

    ' The invoices' columns the listing starts with.
    Private Function SQLInicialNormal() As String
        Return "SELECT Facturas.*"
    End Function

End Class

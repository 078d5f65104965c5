' The layout of frmClientesTalleres (Clientes/src/frmClientesTalleres*.vb), which has none: every
' control the pieces declare, by its name, on the form; each grid column in the grid declared before it.
' Plainest form, no design: the controls stand one after another; the frames the code shows start hidden;
' a button or box is labelled with its name.
' Also the controls the code uses that no piece declares.
Partial Public Class frmClientesTalleres

    Friend WithEvents dtpSoloLoPdteHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDirEnv As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirFact As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.numero = New DataGridViewTextBoxColumn()
        Me.tipoToString = New DataGridViewTextBoxColumn()
        Me.NumPresuAsociado = New DataGridViewTextBoxColumn()
        Me.NumOTAsociado = New DataGridViewTextBoxColumn()
        Me.Num_factAsociado = New DataGridViewTextBoxColumn()
        Me.codTipoAlbaran = New DataGridViewTextBoxColumn()
        Me.fechaVenta = New DataGridViewTextBoxColumn()
        Me.datoscliente = New DataGridViewTextBoxColumn()
        Me.num_peritacion = New DataGridViewTextBoxColumn()
        Me.Conceptos = New DataGridViewTextBoxColumn()
        Me.MostrarFormaPago = New DataGridViewImageColumn()
        Me.convertirOT = New DataGridViewImageColumn()
        Me.convertirFactura = New DataGridViewImageColumn()
        Me.convertirAlbaran = New DataGridViewImageColumn()
        Me.cliente = New DataGridViewTextBoxColumn()
        Me.estado = New DataGridViewTextBoxColumn()
        Me.totalPresupuesto = New DataGridViewTextBoxColumn()
        Me.valirpf = New DataGridViewTextBoxColumn()
        Me.irpf_porcentaje = New DataGridViewTextBoxColumn()
        Me.valrEquiv = New DataGridViewTextBoxColumn()
        Me.rEquiv_porcentaje = New DataGridViewTextBoxColumn()
        Me.Ver = New DataGridViewImageColumn()
        Me.Enviar = New DataGridViewImageColumn()
        Me.movimientos = New DataGridViewImageColumn()
        Me.cmdHistoricoTrabajos = New Button()
        Me.lblMatricula = New Button()
        Me.Numero_v = New DataGridViewTextBoxColumn()
        Me.Fecha_v = New DataGridViewTextBoxColumn()
        Me.Descripcion_v = New DataGridViewTextBoxColumn()
        Me.kilometros = New DataGridViewTextBoxColumn()
        Me.peritaje = New DataGridViewTextBoxColumn()
        Me.seguro = New DataGridViewTextBoxColumn()
        Me.impuesto_v = New DataGridViewTextBoxColumn()
        Me.Descuento_v = New DataGridViewTextBoxColumn()
        Me.total_v = New DataGridViewTextBoxColumn()
        Me.Vehiculo = New DataGridViewTextBoxColumn()
        Me.Imprimir_v = New DataGridViewImageColumn()
        Me.chkEsExtranjero = New CheckBox()
        Me.HoraRegistro = New DataGridViewTextBoxColumn()
        Me.codRegistro = New DataGridViewTextBoxColumn()
        Me.codPrograma = New DataGridViewTextBoxColumn()
        Me.Quien = New DataGridViewTextBoxColumn()
        Me.Local = New DataGridViewTextBoxColumn()
        Me.Quitar = New DataGridViewTextBoxColumn()
        Me.Version = New DataGridViewTextBoxColumn()
        Me.ID = New DataGridViewTextBoxColumn()
        Me.frBuscaPresupuesto = New Panel()
        Me.GroupBox5 = New GroupBox()
        Me.dtpHasta = New DateTimePicker()
        Me.Label39 = New Label()
        Me.dtpDesde = New DateTimePicker()
        Me.Label40 = New Label()
        Me.cmdFiltroVentas = New Button()
        Me.GroupBox4 = New GroupBox()
        Me.txtNumero = New TextBox()
        Me.Label1 = New Label()
        Me.caducidad_Mantenimiento = New DataGridViewTextBoxColumn()
        Me.caducidad_Anual = New DataGridViewTextBoxColumn()
        Me.Licencia = New DataGridViewTextBoxColumn()
        Me.Procesador = New DataGridViewTextBoxColumn()
        Me.Button12 = New Button()
        Me.cmdVersionAnterior = New Button()
        Me.cmdAnalytics = New Button()
        Me.cmdMySQL = New Button()
        Me.cmdVisorAzure = New Button()
        Me.Disco = New DataGridViewTextBoxColumn()
        Me.NroLicencia = New DataGridViewTextBoxColumn()
        Me.FechaRegistro = New DataGridViewTextBoxColumn()
        Me.Eliminar = New DataGridViewImageColumn()
        Me.gridAzureNuevo = New DataGridView()
        Me.id_azure_1 = New DataGridViewTextBoxColumn()
        Me.programa_azure_1 = New DataGridViewTextBoxColumn()
        Me.Modificar_az_1 = New DataGridViewImageColumn()
        Me.cliente_azure_1 = New DataGridViewTextBoxColumn()
        Me.telefono_azure_1 = New DataGridViewTextBoxColumn()
        Me.email_azure_1 = New DataGridViewTextBoxColumn()
        Me.pais_azure_1 = New DataGridViewTextBoxColumn()
        Me.licencia_azure_1 = New DataGridViewTextBoxColumn()
        Me.FechaInicio_azure_1 = New DataGridViewTextBoxColumn()
        Me.f_caducidad_Azure_1 = New DataGridViewTextBoxColumn()
        Me.ultimo_Acceso_azure_1 = New DataGridViewTextBoxColumn()
        Me.HoraAcceso_azure_1 = New DataGridViewTextBoxColumn()
        Me.NroAccesos_Azure_1 = New DataGridViewTextBoxColumn()
        Me.NroFacutar_azure_1 = New DataGridViewTextBoxColumn()
        Me.estadoLicencia_Azure_1 = New DataGridViewTextBoxColumn()
        Me.cTipolicencia_azure_1 = New DataGridViewTextBoxColumn()
        Me.tipoLicencia_azure_1 = New DataGridViewTextBoxColumn()
        Me.version_azure_1 = New DataGridViewTextBoxColumn()
        Me.disco_azure_1 = New DataGridViewTextBoxColumn()
        Me.procesaador_azure_1 = New DataGridViewTextBoxColumn()
        Me.codPrograma_azure_1 = New DataGridViewTextBoxColumn()
        Me.TABLA_1 = New DataGridViewTextBoxColumn()
        Me.LicTemporal_Azure_1 = New DataGridViewTextBoxColumn()
        Me.Label4 = New Label()
        Me.gridObservaciones = New DataGridView()
        Me.codigoObs = New DataGridViewTextBoxColumn()
        Me.Fecha = New DataGridViewTextBoxColumn()
        Me.Texto = New DataGridViewTextBoxColumn()
        Me.frObservaciones = New Panel()
        Me.Button1 = New Button()
        Me.Button2 = New Button()
        Me.respCorreo = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        Me.Mostrar = New DataGridViewImageColumn()
        Me.DireccionEnvio = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn()
        Me.EliminarEnvio = New DataGridViewImageColumn()
        Me.Label48 = New Label()
        Me.numEnvio = New DataGridViewTextBoxColumn()
        Me.gridHistEnvios = New DataGridView()
        Me.frHistEnvios = New Panel()
        Me.cmdActualizarRegistrosNuevo = New Button()
        Me.cmdBuscarDemosLicencias = New Button()
        Me.cmdActualizarRegistros = New Button()
        Me.gridAzure = New DataGridView()
        Me.id_Azure = New DataGridViewTextBoxColumn()
        Me.Programa_Azure = New DataGridViewTextBoxColumn()
        Me.Modificar_Az = New DataGridViewImageColumn()
        Me.cliente_Azure = New DataGridViewTextBoxColumn()
        Me.Telefono_Azure = New DataGridViewTextBoxColumn()
        Me.Email_Azure = New DataGridViewTextBoxColumn()
        Me.Pais_Azure = New DataGridViewTextBoxColumn()
        Me.licencia_azure = New DataGridViewTextBoxColumn()
        Me.Fecha_Alta_Azure = New DataGridViewTextBoxColumn()
        Me.F_Caducidad_Azure = New DataGridViewTextBoxColumn()
        Me.Ultimo_Acceso_Azure = New DataGridViewTextBoxColumn()
        Me.Hora_Acceso_Azure = New DataGridViewTextBoxColumn()
        Me.NroAccesos_Azure = New DataGridViewTextBoxColumn()
        Me.NroFacturas_Azure = New DataGridViewTextBoxColumn()
        Me.estadoLicencia_Azure = New DataGridViewTextBoxColumn()
        Me.cTipoLicencia_Azure = New DataGridViewTextBoxColumn()
        Me.tipoLicencia_Azure = New DataGridViewTextBoxColumn()
        Me.VersionCliente_Azure = New DataGridViewTextBoxColumn()
        Me.disco_Azure = New DataGridViewTextBoxColumn()
        Me.procesador_Azure = New DataGridViewTextBoxColumn()
        Me.codPrograma_Azure = New DataGridViewTextBoxColumn()
        Me.Button11 = New Button()
        Me.lblFormaPago = New Label()
        Me.frRegistroAlbaranes = New Panel()
        Me.Label86 = New Label()
        Me.btnRegresar = New Button()
        Me.Label84 = New Label()
        Me.gridRegistroAlbaranes = New DataGridView()
        Me.DataGridViewImageColumn3 = New DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New DataGridViewTextBoxColumn()
        Me.gridRegistros = New DataGridView()
        Me.EliminarRegistro = New DataGridViewImageColumn()
        Me.Button8 = New Button()
        Me.Button9 = New Button()
        Me.Label72 = New Label()
        Me.lblLeyenda = New Label()
        Me.frPagos = New Panel()
        Me.frEliminarPago = New Panel()
        Me.frEliminacionFactura = New Panel()
        Me.Button4 = New Button()
        Me.Label62 = New Label()
        Me.Panel5 = New Panel()
        Me.Label63 = New Label()
        Me.Label64 = New Label()
        Me.Button5 = New Button()
        Me.Label65 = New Label()
        Me.Button6 = New Button()
        Me.Label10 = New Label()
        Me.Button7 = New Button()
        Me.lblInfoSaldo = New Label()
        Me.Label61 = New Label()
        Me.gridPagos = New DataGridView()
        Me.Borrar_hist = New DataGridViewImageColumn()
        Me.Historial = New DataGridViewImageColumn()
        Me.NroMovimiento = New DataGridViewTextBoxColumn()
        Me.fechapago = New DataGridViewTextBoxColumn()
        Me.Debe = New DataGridViewTextBoxColumn()
        Me.Haber = New DataGridViewTextBoxColumn()
        Me.Saldo = New DataGridViewTextBoxColumn()
        Me.importePago = New DataGridViewTextBoxColumn()
        Me.Pago = New DataGridViewTextBoxColumn()
        Me.codFPago = New DataGridViewTextBoxColumn()
        Me.Devolucion = New DataGridViewTextBoxColumn()
        Me.Deuda = New DataGridViewTextBoxColumn()
        Me.PagoXDevolucion = New DataGridViewTextBoxColumn()
        Me.Forma_Pago = New DataGridViewTextBoxColumn()
        Me.Observacion = New DataGridViewTextBoxColumn()
        Me.Empleado = New DataGridViewTextBoxColumn()
        Me.num_pago = New DataGridViewTextBoxColumn()
        Me.num_Abono = New DataGridViewTextBoxColumn()
        Me.lblTotalSaldo = New Label()
        Me.Label66 = New Label()
        Me.lblNumFacturaCobro = New Label()
        Me.Label67 = New Label()
        Me.Label2 = New Label()
        Me.txtEmail = New TextBox()
        Me.Label5 = New Label()
        Me.cbPais_Fact = New ComboBox()
        Me.txtCPFact = New TextBox()
        Me.txtDirFact = New TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtProvFact = New System.Windows.Forms.TextBox()
        Me.txtPobFact = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMovil = New System.Windows.Forms.TextBox()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tmrDatafono = New System.Windows.Forms.Timer(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.frRecargo = New System.Windows.Forms.GroupBox()
        Me.optNingunRecargo = New System.Windows.Forms.RadioButton()
        Me.optREquiv = New System.Windows.Forms.RadioButton()
        Me.optIRPF = New System.Windows.Forms.RadioButton()
        Me.txtRecargo = New System.Windows.Forms.TextBox()
        Me.lblRecargo = New System.Windows.Forms.Label()
        Me.txtCif = New System.Windows.Forms.TextBox()
        Me.txtNomComercial = New System.Windows.Forms.TextBox()
        Me.frDirFact = New System.Windows.Forms.Panel()
        Me.txtDescuento = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.tmrMovBotonera = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResaltoNuevo = New System.Windows.Forms.Timer(Me.components)
        Me.tmrNoAtender = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResaltoBoton = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMenosDatos = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMasDatos = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResaltoMensaje = New System.Windows.Forms.Timer(Me.components)
        Me.cmdContConfi = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.frModificacion = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdBuscar = New Button()
        Me.cmdVisor = New Button()
        Me.bote = New BoteLicencias()
        Me.lblInfoDistribucion = New Label()
        Me.Bandera = New PictureBox()
        Me.lblInfoCliente = New Label()
        Me.lblTitulo = New Label()
        Me.Label76 = New Label()
        Me.btnLimpiarBD = New Button()
        Me.cmdRegistroNew = New Button()
        Me.Panel2 = New Panel()
        Me.Panel3 = New Panel()
        Me.Button15 = New Button()
        Me.Button14 = New Button()
        Me.Button13 = New Button()
        Me.frEliminar = New Panel()
        Me.Panel4 = New Panel()
        Me.cmdEliminarProducto = New Button()
        Me.Label41 = New Label()
        Me.Button3 = New Button()
        Me.lblInfo = New Label()
        Me.lblDescripcion = New Label()
        Me.Label42 = New Label()
        Me.PictureBox4 = New PictureBox()
        Me.txtWhatsapp = New TextBox()
        Me.regSM = New RegistroGarraVio()
        Me.regAz = New RegistroAzure()
        Me.PictureBox1 = New PictureBox()
        Me.picEnviarCorreo1 = New PictureBox()
        Me.chkDistribuidor = New CheckBox()
        Me.frBotonera = New PanelRedondeado()
        Me.RadioButton2 = New RadioButton()
        Me.RadioButton1 = New RadioButton()
        Me.Botonera2 = New TableLayoutPanel()
        Me.Label90 = New Label()
        Me.Label89 = New Label()
        Me.Label81 = New Label()
        Me.Botonera1 = New TableLayoutPanel()
        Me.Label91 = New Label()
        Me.Label88 = New Label()
        Me.Label79 = New Label()
        Me.Label78 = New Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.frPasarelaCobros = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtPWPasarela = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtIDPasarela = New System.Windows.Forms.TextBox()
        Me.cbZona = New System.Windows.Forms.ComboBox()
        Me.txtTelefono2 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.frMasDatos = New System.Windows.Forms.Panel()
        Me.frEnviarEmail = New System.Windows.Forms.Panel()
        Me.lblCaracteres = New System.Windows.Forms.Label()
        Me.cmdCancelarEmail = New System.Windows.Forms.Button()
        Me.cmdEnviarEmail = New System.Windows.Forms.Button()
        Me.txtMensajeCorreo = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtDirEnvio = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtAsunto = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.frVencimientos = New System.Windows.Forms.Panel()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtVenc3 = New System.Windows.Forms.TextBox()
        Me.txtVenc1 = New System.Windows.Forms.TextBox()
        Me.txtVenc2 = New System.Windows.Forms.TextBox()
        Me.lblVencimiento = New System.Windows.Forms.Label()
        Me.optDebito = New System.Windows.Forms.RadioButton()
        Me.optCredito = New System.Windows.Forms.RadioButton()
        Me.frListaClientes = New System.Windows.Forms.Panel()
        Me.lblnomEmp = New System.Windows.Forms.Label()
        Me.gridClientes = New System.Windows.Forms.DataGridView()
        Me.codigo_cli = New DataGridViewTextBoxColumn()
        Me.Nombre = New DataGridViewTextBoxColumn()
        Me.Label54 = New Label()
        Me.cbEmpleados = New ComboBox()
        Me.GroupBox6 = New GroupBox()
        Me.txtYoutube = New TextBox()
        Me.Label60 = New Label()
        Me.txtLine = New TextBox()
        Me.Label52 = New Label()
        Me.txtTwitter = New TextBox()
        Me.Label49 = New Label()
        Me.txtFacebook = New TextBox()
        Me.txtEmail2 = New TextBox()
        Me.Label50 = New Label()
        Me.Label51 = New Label()
        Me.picClientesEmpleado = New PictureBox()
        Me.Label46 = New Label()
        Me.Label45 = New Label()
        Me.Label32 = New Label()
        Me.txtFechaAlta = New TextBox()
        Me.GroupBox3 = New GroupBox()
        Me.picCalcular = New PictureBox()
        Me.txtRiesgoCurso = New TextBox()
        Me.txtRiesgoMaximo = New TextBox()
        Me.Label36 = New Label()
        Me.Label38 = New Label()
        Me.GroupBox2 = New GroupBox()
        Me.cbTransportista = New ComboBox()
        Me.Label31 = New Label()
        Me.cbPortes = New ComboBox()
        Me.cbVencimientos = New ComboBox()
        Me.cbFPago = New ComboBox()
        Me.Label33 = New Label()
        Me.Label34 = New Label()
        Me.Label35 = New Label()
        Me.GroupBox1 = New GroupBox()
        Me.lblObligatorioCuenta = New Label()
        Me.lblObligatorioBanco = New Label()
        Me.txtSwift = New TextBox()
        Me.txtCuenta = New MaskedTextBox()
        Me.Label27 = New Label()
        Me.Label28 = New Label()
        Me.txtIBAN = New TextBox()
        Me.txtNomBanco = New TextBox()
        Me.Label29 = New Label()
        Me.Label30 = New Label()
        Me.cmdMenosDatos = New Button()
        Me.Label9 = New Label()
        Me.txtWeb = New TextBox()
        Me.PictureBox5 = New PictureBox()
        Me.Label44 = New Label()
        Me.cbTarifas = New ComboBox()
        Me.frMensaje = New Panel()
        Me.Label43 = New Label()
        Me.cmdMasDatos = New Button()
        Me.Label26 = New Label()
        Me.cbTipoCliente = New ComboBox()
        Me.frDirEnt = New Panel()
        Me.Panel7 = New Panel()
        Me.cbPais_Ent = New ComboBox()
        Me.txtDirEnt = New TextBox()
        Me.Label18 = New Label()
        Me.Label22 = New Label()
        Me.txtCPEnt = New TextBox()
        Me.Label21 = New Label()
        Me.txtProvEnt = New TextBox()
        Me.Label20 = New Label()
        Me.Label19 = New Label()
        Me.txtPobEnt = New TextBox()
        Me.txtContacto = New TextBox()
        Me.Label23 = New Label()
        Me.frTab = New Panel()
        Me.btnAgenda = New Button()
        Me.btnEnviarEmail = New Button()
        Me.btnEstadisticaXProducto = New Button()
        Me.btnVentasAnuales = New Button()
        Me.btnEstadisticas = New Button()
        Me.btnVentasDiarias = New Button()
        Me.btnTablonNotas = New Button()
        Me.frPresupuestos = New Panel()
        Me.cmdNuevoVentaTPV = New Button()
        Me.frRegistros = New Panel()
        Me.txtPendiente = New TextBox()
        Me.lblInfoPendiente = New Label()
        Me.cmdBuscarVenta = New Button()
        Me.cmdNuevoPresupuesto = New Button()
        Me.Label11 = New Label()
        Me.gridVentas = New DataGridView()
        Me.frLlamadas = New Panel()
        Me.frNuevaLlamada = New Panel()
        Me.cmdCancelarLlamada = New Button()
        Me.cmdAceptarLlamada = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNuevaLlamada = New System.Windows.Forms.TextBox()
        Me.frLlamaCliente = New System.Windows.Forms.Panel()
        Me.frLlamamos = New System.Windows.Forms.Panel()
        Me.lblLlaman = New System.Windows.Forms.Label()
        Me.lblLlamamos = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.gridLlamadas = New System.Windows.Forms.DataGridView()
        Me.idLlamada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaLlamada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraLlamada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescLlamada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmpleadoLlamada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoLlamada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.llamadarecibida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EliminarLlamada = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cmdLlamamos = New System.Windows.Forms.Button()
        Me.cmdNosLlaman = New System.Windows.Forms.Button()
        Me.frEstadisticas = New System.Windows.Forms.Panel()
        Me.chartEstadisticas = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.gridEstadisticas = New System.Windows.Forms.DataGridView()
        Me.Mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumVentas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Neto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalEntero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.lblIngMensaje = New System.Windows.Forms.Label()
        Me.cmdEliminarMensaje = New System.Windows.Forms.Button()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.cmdNuevoMensaje = New System.Windows.Forms.Button()
        Me.cmdGuardarMensaje = New System.Windows.Forms.Button()
        Me.cmdAlbaranes = New System.Windows.Forms.Button()
        Me.cmdPresupuestos = New System.Windows.Forms.Button()
        Me.cmdHistEnvios = New System.Windows.Forms.Button()
        Me.cmdFacturas = New System.Windows.Forms.Button()
        Me.cmdMensaje = New System.Windows.Forms.Button()
        Me.cmdComunicacion = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkVip = New System.Windows.Forms.CheckBox()
        Me.chkClienteMuerto = New System.Windows.Forms.CheckBox()
        Me.chkNoAtender = New System.Windows.Forms.CheckBox()
        Me.btnRespuestas = New System.Windows.Forms.Button()
        Me.frVehiculo = New System.Windows.Forms.Panel()
        Me.btnCitaVehiculo = New System.Windows.Forms.Button()
        Me.cmdHistorico = New System.Windows.Forms.Button()
        Me.btnNuevoVehiculo = New System.Windows.Forms.Button()
        Me.gridVehiculos = New System.Windows.Forms.DataGridView()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmdDirEnt = New System.Windows.Forms.Button()
        Me.frHistoricoVehiculos = New System.Windows.Forms.Panel()
        Me.gridHistoricoVehiculos = New System.Windows.Forms.DataGridView()
        Me.btSalirHistVehiculos = New System.Windows.Forms.Button()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.btnRecogida = New System.Windows.Forms.Button()
        Me.btnOrdenTrabajo = New System.Windows.Forms.Button()
        Me.picEnviarCorreo2 = New System.Windows.Forms.PictureBox()
        Me.picFacebook = New System.Windows.Forms.PictureBox()
        Me.cmdHistOTrabajo = New System.Windows.Forms.Button()
        Me.cmHistPresu = New System.Windows.Forms.Button()
        Me.cmdHistRecepcion = New System.Windows.Forms.Button()
        Me.cmdHistFacturas = New System.Windows.Forms.Button()
        Me.cmdDevoluciones = New System.Windows.Forms.Button()
        Me.cmdFacturasPendientes = New System.Windows.Forms.Button()
        Me.cmdHistDevoluciones = New System.Windows.Forms.Button()
        Me.cmdRevisiones = New System.Windows.Forms.Button()
        Me.tmrResaltoVehiculos = New System.Windows.Forms.Timer(Me.components)
        Me.cmdAlertas = New System.Windows.Forms.Button()
        Me.cmdHistEnvios2 = New System.Windows.Forms.Button()
        Me.cmdComunicacion2 = New System.Windows.Forms.Button()
        Me.lblTituloMenu = New System.Windows.Forms.Label()
        Me.cmdRecogidas = New System.Windows.Forms.Button()
        Me.cmdPresupuesto = New System.Windows.Forms.Button()
        Me.cmdOrdenesTrabajo = New System.Windows.Forms.Button()
        Me.cmdFactura = New System.Windows.Forms.Button()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.cmdRecuperar = New System.Windows.Forms.Button()
        Me.txtBuscarXMatricula = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.codigovehiculo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.matricula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nommarca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nommodelo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.borrar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Modificar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dtpSoloLoPdteHasta = New System.Windows.Forms.DateTimePicker()
        Me.chkDirEnv = New System.Windows.Forms.CheckBox()
        Me.chkDirFact = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.numero.Name = "numero"
        Me.tipoToString.Name = "tipoToString"
        Me.NumPresuAsociado.Name = "NumPresuAsociado"
        Me.NumOTAsociado.Name = "NumOTAsociado"
        Me.Num_factAsociado.Name = "Num_factAsociado"
        Me.codTipoAlbaran.Name = "codTipoAlbaran"
        Me.fechaVenta.Name = "fechaVenta"
        Me.datoscliente.Name = "datoscliente"
        Me.num_peritacion.Name = "num_peritacion"
        Me.Conceptos.Name = "Conceptos"
        Me.MostrarFormaPago.Name = "MostrarFormaPago"
        Me.convertirOT.Name = "convertirOT"
        Me.convertirFactura.Name = "convertirFactura"
        Me.convertirAlbaran.Name = "convertirAlbaran"
        Me.cliente.Name = "cliente"
        Me.estado.Name = "estado"
        Me.totalPresupuesto.Name = "totalPresupuesto"
        Me.valirpf.Name = "valirpf"
        Me.irpf_porcentaje.Name = "irpf_porcentaje"
        Me.valrEquiv.Name = "valrEquiv"
        Me.rEquiv_porcentaje.Name = "rEquiv_porcentaje"
        Me.Ver.Name = "Ver"
        Me.Enviar.Name = "Enviar"
        Me.movimientos.Name = "movimientos"
        Me.cmdHistoricoTrabajos.Name = "cmdHistoricoTrabajos"
        Me.cmdHistoricoTrabajos.Text = "cmdHistoricoTrabajos"
        Me.lblMatricula.Name = "lblMatricula"
        Me.lblMatricula.Text = "lblMatricula"
        Me.Numero_v.Name = "Numero_v"
        Me.Fecha_v.Name = "Fecha_v"
        Me.Descripcion_v.Name = "Descripcion_v"
        Me.kilometros.Name = "kilometros"
        Me.peritaje.Name = "peritaje"
        Me.seguro.Name = "seguro"
        Me.impuesto_v.Name = "impuesto_v"
        Me.Descuento_v.Name = "Descuento_v"
        Me.total_v.Name = "total_v"
        Me.Vehiculo.Name = "Vehiculo"
        Me.Imprimir_v.Name = "Imprimir_v"
        Me.chkEsExtranjero.Name = "chkEsExtranjero"
        Me.chkEsExtranjero.Text = "chkEsExtranjero"
        Me.HoraRegistro.Name = "HoraRegistro"
        Me.codRegistro.Name = "codRegistro"
        Me.codPrograma.Name = "codPrograma"
        Me.Quien.Name = "Quien"
        Me.Local.Name = "Local"
        Me.Quitar.Name = "Quitar"
        Me.Version.Name = "Version"
        Me.ID.Name = "ID"
        Me.frBuscaPresupuesto.Name = "frBuscaPresupuesto"
        Me.GroupBox5.Name = "GroupBox5"
        Me.dtpHasta.Name = "dtpHasta"
        Me.Label39.Name = "Label39"
        Me.dtpDesde.Name = "dtpDesde"
        Me.Label40.Name = "Label40"
        Me.cmdFiltroVentas.Name = "cmdFiltroVentas"
        Me.cmdFiltroVentas.Text = "cmdFiltroVentas"
        Me.GroupBox4.Name = "GroupBox4"
        Me.txtNumero.Name = "txtNumero"
        Me.Label1.Name = "Label1"
        Me.caducidad_Mantenimiento.Name = "caducidad_Mantenimiento"
        Me.caducidad_Anual.Name = "caducidad_Anual"
        Me.Licencia.Name = "Licencia"
        Me.Procesador.Name = "Procesador"
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "Button12"
        Me.cmdVersionAnterior.Name = "cmdVersionAnterior"
        Me.cmdVersionAnterior.Text = "cmdVersionAnterior"
        Me.cmdAnalytics.Name = "cmdAnalytics"
        Me.cmdAnalytics.Text = "cmdAnalytics"
        Me.cmdMySQL.Name = "cmdMySQL"
        Me.cmdMySQL.Text = "cmdMySQL"
        Me.cmdVisorAzure.Name = "cmdVisorAzure"
        Me.cmdVisorAzure.Text = "cmdVisorAzure"
        Me.Disco.Name = "Disco"
        Me.NroLicencia.Name = "NroLicencia"
        Me.FechaRegistro.Name = "FechaRegistro"
        Me.Eliminar.Name = "Eliminar"
        Me.gridAzureNuevo.Name = "gridAzureNuevo"
        Me.id_azure_1.Name = "id_azure_1"
        Me.programa_azure_1.Name = "programa_azure_1"
        Me.Modificar_az_1.Name = "Modificar_az_1"
        Me.cliente_azure_1.Name = "cliente_azure_1"
        Me.telefono_azure_1.Name = "telefono_azure_1"
        Me.email_azure_1.Name = "email_azure_1"
        Me.pais_azure_1.Name = "pais_azure_1"
        Me.licencia_azure_1.Name = "licencia_azure_1"
        Me.FechaInicio_azure_1.Name = "FechaInicio_azure_1"
        Me.f_caducidad_Azure_1.Name = "f_caducidad_Azure_1"
        Me.ultimo_Acceso_azure_1.Name = "ultimo_Acceso_azure_1"
        Me.HoraAcceso_azure_1.Name = "HoraAcceso_azure_1"
        Me.NroAccesos_Azure_1.Name = "NroAccesos_Azure_1"
        Me.NroFacutar_azure_1.Name = "NroFacutar_azure_1"
        Me.estadoLicencia_Azure_1.Name = "estadoLicencia_Azure_1"
        Me.cTipolicencia_azure_1.Name = "cTipolicencia_azure_1"
        Me.tipoLicencia_azure_1.Name = "tipoLicencia_azure_1"
        Me.version_azure_1.Name = "version_azure_1"
        Me.disco_azure_1.Name = "disco_azure_1"
        Me.procesaador_azure_1.Name = "procesaador_azure_1"
        Me.codPrograma_azure_1.Name = "codPrograma_azure_1"
        Me.TABLA_1.Name = "TABLA_1"
        Me.LicTemporal_Azure_1.Name = "LicTemporal_Azure_1"
        Me.Label4.Name = "Label4"
        Me.gridObservaciones.Name = "gridObservaciones"
        Me.codigoObs.Name = "codigoObs"
        Me.Fecha.Name = "Fecha"
        Me.Texto.Name = "Texto"
        Me.frObservaciones.Name = "frObservaciones"
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Button2"
        Me.respCorreo.Name = "respCorreo"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.Mostrar.Name = "Mostrar"
        Me.DireccionEnvio.Name = "DireccionEnvio"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.EliminarEnvio.Name = "EliminarEnvio"
        Me.Label48.Name = "Label48"
        Me.numEnvio.Name = "numEnvio"
        Me.gridHistEnvios.Name = "gridHistEnvios"
        Me.frHistEnvios.Name = "frHistEnvios"
        Me.cmdActualizarRegistrosNuevo.Name = "cmdActualizarRegistrosNuevo"
        Me.cmdActualizarRegistrosNuevo.Text = "cmdActualizarRegistrosNuevo"
        Me.cmdBuscarDemosLicencias.Name = "cmdBuscarDemosLicencias"
        Me.cmdBuscarDemosLicencias.Text = "cmdBuscarDemosLicencias"
        Me.cmdActualizarRegistros.Name = "cmdActualizarRegistros"
        Me.cmdActualizarRegistros.Text = "cmdActualizarRegistros"
        Me.gridAzure.Name = "gridAzure"
        Me.id_Azure.Name = "id_Azure"
        Me.Programa_Azure.Name = "Programa_Azure"
        Me.Modificar_Az.Name = "Modificar_Az"
        Me.cliente_Azure.Name = "cliente_Azure"
        Me.Telefono_Azure.Name = "Telefono_Azure"
        Me.Email_Azure.Name = "Email_Azure"
        Me.Pais_Azure.Name = "Pais_Azure"
        Me.licencia_azure.Name = "licencia_azure"
        Me.Fecha_Alta_Azure.Name = "Fecha_Alta_Azure"
        Me.F_Caducidad_Azure.Name = "F_Caducidad_Azure"
        Me.Ultimo_Acceso_Azure.Name = "Ultimo_Acceso_Azure"
        Me.Hora_Acceso_Azure.Name = "Hora_Acceso_Azure"
        Me.NroAccesos_Azure.Name = "NroAccesos_Azure"
        Me.NroFacturas_Azure.Name = "NroFacturas_Azure"
        Me.estadoLicencia_Azure.Name = "estadoLicencia_Azure"
        Me.cTipoLicencia_Azure.Name = "cTipoLicencia_Azure"
        Me.tipoLicencia_Azure.Name = "tipoLicencia_Azure"
        Me.VersionCliente_Azure.Name = "VersionCliente_Azure"
        Me.disco_Azure.Name = "disco_Azure"
        Me.procesador_Azure.Name = "procesador_Azure"
        Me.codPrograma_Azure.Name = "codPrograma_Azure"
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Button11"
        Me.lblFormaPago.Name = "lblFormaPago"
        Me.frRegistroAlbaranes.Name = "frRegistroAlbaranes"
        Me.Label86.Name = "Label86"
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Text = "btnRegresar"
        Me.Label84.Name = "Label84"
        Me.gridRegistroAlbaranes.Name = "gridRegistroAlbaranes"
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.gridRegistros.Name = "gridRegistros"
        Me.EliminarRegistro.Name = "EliminarRegistro"
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "Button8"
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Button9"
        Me.Label72.Name = "Label72"
        Me.lblLeyenda.Name = "lblLeyenda"
        Me.frPagos.Name = "frPagos"
        Me.frEliminarPago.Name = "frEliminarPago"
        Me.frEliminacionFactura.Name = "frEliminacionFactura"
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Button4"
        Me.Label62.Name = "Label62"
        Me.Panel5.Name = "Panel5"
        Me.Label63.Name = "Label63"
        Me.Label64.Name = "Label64"
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Button5"
        Me.Label65.Name = "Label65"
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Button6"
        Me.Label10.Name = "Label10"
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Button7"
        Me.lblInfoSaldo.Name = "lblInfoSaldo"
        Me.Label61.Name = "Label61"
        Me.gridPagos.Name = "gridPagos"
        Me.Borrar_hist.Name = "Borrar_hist"
        Me.Historial.Name = "Historial"
        Me.NroMovimiento.Name = "NroMovimiento"
        Me.fechapago.Name = "fechapago"
        Me.Debe.Name = "Debe"
        Me.Haber.Name = "Haber"
        Me.Saldo.Name = "Saldo"
        Me.importePago.Name = "importePago"
        Me.Pago.Name = "Pago"
        Me.codFPago.Name = "codFPago"
        Me.Devolucion.Name = "Devolucion"
        Me.Deuda.Name = "Deuda"
        Me.PagoXDevolucion.Name = "PagoXDevolucion"
        Me.Forma_Pago.Name = "Forma_Pago"
        Me.Observacion.Name = "Observacion"
        Me.Empleado.Name = "Empleado"
        Me.num_pago.Name = "num_pago"
        Me.num_Abono.Name = "num_Abono"
        Me.lblTotalSaldo.Name = "lblTotalSaldo"
        Me.Label66.Name = "Label66"
        Me.lblNumFacturaCobro.Name = "lblNumFacturaCobro"
        Me.Label67.Name = "Label67"
        Me.Label2.Name = "Label2"
        Me.txtEmail.Name = "txtEmail"
        Me.Label5.Name = "Label5"
        Me.cbPais_Fact.Name = "cbPais_Fact"
        Me.txtCPFact.Name = "txtCPFact"
        Me.txtDirFact.Name = "txtDirFact"
        Me.Label15.Name = "Label15"
        Me.Label3.Name = "Label3"
        Me.txtProvFact.Name = "txtProvFact"
        Me.txtPobFact.Name = "txtPobFact"
        Me.Label6.Name = "Label6"
        Me.Label7.Name = "Label7"
        Me.txtMovil.Name = "txtMovil"
        Me.txtTelefono.Name = "txtTelefono"
        Me.Label14.Name = "Label14"
        Me.Label13.Name = "Label13"
        Me.Label17.Name = "Label17"
        Me.Label16.Name = "Label16"
        Me.Label12.Name = "Label12"
        Me.frRecargo.Name = "frRecargo"
        Me.optNingunRecargo.Name = "optNingunRecargo"
        Me.optNingunRecargo.Text = "optNingunRecargo"
        Me.optREquiv.Name = "optREquiv"
        Me.optREquiv.Text = "optREquiv"
        Me.optIRPF.Name = "optIRPF"
        Me.optIRPF.Text = "optIRPF"
        Me.txtRecargo.Name = "txtRecargo"
        Me.lblRecargo.Name = "lblRecargo"
        Me.txtCif.Name = "txtCif"
        Me.txtNomComercial.Name = "txtNomComercial"
        Me.frDirFact.Name = "frDirFact"
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtNombre.Name = "txtNombre"
        Me.cmdContConfi.Name = "cmdContConfi"
        Me.cmdContConfi.Text = "cmdContConfi"
        Me.Panel6.Name = "Panel6"
        Me.frModificacion.Name = "frModificacion"
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Text = "cmdCancelar"
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Text = "cmdGuardar"
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Text = "cmdSalir"
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Text = "cmdNuevo"
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Text = "cmdEliminar"
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Text = "cmdBuscar"
        Me.cmdVisor.Name = "cmdVisor"
        Me.cmdVisor.Text = "cmdVisor"
        Me.bote.Name = "bote"
        Me.lblInfoDistribucion.Name = "lblInfoDistribucion"
        Me.Bandera.Name = "Bandera"
        Me.lblInfoCliente.Name = "lblInfoCliente"
        Me.lblTitulo.Name = "lblTitulo"
        Me.Label76.Name = "Label76"
        Me.btnLimpiarBD.Name = "btnLimpiarBD"
        Me.btnLimpiarBD.Text = "btnLimpiarBD"
        Me.cmdRegistroNew.Name = "cmdRegistroNew"
        Me.cmdRegistroNew.Text = "cmdRegistroNew"
        Me.Panel2.Name = "Panel2"
        Me.Panel3.Name = "Panel3"
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "Button15"
        Me.Button14.Name = "Button14"
        Me.Button14.Text = "Button14"
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "Button13"
        Me.frEliminar.Name = "frEliminar"
        Me.Panel4.Name = "Panel4"
        Me.cmdEliminarProducto.Name = "cmdEliminarProducto"
        Me.cmdEliminarProducto.Text = "cmdEliminarProducto"
        Me.Label41.Name = "Label41"
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Button3"
        Me.lblInfo.Name = "lblInfo"
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.Label42.Name = "Label42"
        Me.PictureBox4.Name = "PictureBox4"
        Me.txtWhatsapp.Name = "txtWhatsapp"
        Me.regSM.Name = "regSM"
        Me.regAz.Name = "regAz"
        Me.PictureBox1.Name = "PictureBox1"
        Me.picEnviarCorreo1.Name = "picEnviarCorreo1"
        Me.chkDistribuidor.Name = "chkDistribuidor"
        Me.chkDistribuidor.Text = "chkDistribuidor"
        Me.frBotonera.Name = "frBotonera"
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "RadioButton1"
        Me.Botonera2.Name = "Botonera2"
        Me.Label90.Name = "Label90"
        Me.Label89.Name = "Label89"
        Me.Label81.Name = "Label81"
        Me.Botonera1.Name = "Botonera1"
        Me.Label91.Name = "Label91"
        Me.Label88.Name = "Label88"
        Me.Label79.Name = "Label79"
        Me.Label78.Name = "Label78"
        Me.Label75.Name = "Label75"
        Me.Label82.Name = "Label82"
        Me.Label77.Name = "Label77"
        Me.Label80.Name = "Label80"
        Me.Label83.Name = "Label83"
        Me.Label87.Name = "Label87"
        Me.Label85.Name = "Label85"
        Me.Label47.Name = "Label47"
        Me.Label71.Name = "Label71"
        Me.frPasarelaCobros.Name = "frPasarelaCobros"
        Me.PictureBox3.Name = "PictureBox3"
        Me.Label74.Name = "Label74"
        Me.txtPWPasarela.Name = "txtPWPasarela"
        Me.Label73.Name = "Label73"
        Me.txtIDPasarela.Name = "txtIDPasarela"
        Me.cbZona.Name = "cbZona"
        Me.txtTelefono2.Name = "txtTelefono2"
        Me.Label53.Name = "Label53"
        Me.frMasDatos.Name = "frMasDatos"
        Me.frEnviarEmail.Name = "frEnviarEmail"
        Me.lblCaracteres.Name = "lblCaracteres"
        Me.cmdCancelarEmail.Name = "cmdCancelarEmail"
        Me.cmdCancelarEmail.Text = "cmdCancelarEmail"
        Me.cmdEnviarEmail.Name = "cmdEnviarEmail"
        Me.cmdEnviarEmail.Text = "cmdEnviarEmail"
        Me.txtMensajeCorreo.Name = "txtMensajeCorreo"
        Me.Label55.Name = "Label55"
        Me.txtDirEnvio.Name = "txtDirEnvio"
        Me.Label57.Name = "Label57"
        Me.Label58.Name = "Label58"
        Me.txtAsunto.Name = "txtAsunto"
        Me.Label56.Name = "Label56"
        Me.Label59.Name = "Label59"
        Me.GroupBox7.Name = "GroupBox7"
        Me.frVencimientos.Name = "frVencimientos"
        Me.Label70.Name = "Label70"
        Me.Label69.Name = "Label69"
        Me.Label68.Name = "Label68"
        Me.txtVenc3.Name = "txtVenc3"
        Me.txtVenc1.Name = "txtVenc1"
        Me.txtVenc2.Name = "txtVenc2"
        Me.lblVencimiento.Name = "lblVencimiento"
        Me.optDebito.Name = "optDebito"
        Me.optDebito.Text = "optDebito"
        Me.optCredito.Name = "optCredito"
        Me.optCredito.Text = "optCredito"
        Me.frListaClientes.Name = "frListaClientes"
        Me.lblnomEmp.Name = "lblnomEmp"
        Me.gridClientes.Name = "gridClientes"
        Me.codigo_cli.Name = "codigo_cli"
        Me.Nombre.Name = "Nombre"
        Me.Label54.Name = "Label54"
        Me.cbEmpleados.Name = "cbEmpleados"
        Me.GroupBox6.Name = "GroupBox6"
        Me.txtYoutube.Name = "txtYoutube"
        Me.Label60.Name = "Label60"
        Me.txtLine.Name = "txtLine"
        Me.Label52.Name = "Label52"
        Me.txtTwitter.Name = "txtTwitter"
        Me.Label49.Name = "Label49"
        Me.txtFacebook.Name = "txtFacebook"
        Me.txtEmail2.Name = "txtEmail2"
        Me.Label50.Name = "Label50"
        Me.Label51.Name = "Label51"
        Me.picClientesEmpleado.Name = "picClientesEmpleado"
        Me.Label46.Name = "Label46"
        Me.Label45.Name = "Label45"
        Me.Label32.Name = "Label32"
        Me.txtFechaAlta.Name = "txtFechaAlta"
        Me.GroupBox3.Name = "GroupBox3"
        Me.picCalcular.Name = "picCalcular"
        Me.txtRiesgoCurso.Name = "txtRiesgoCurso"
        Me.txtRiesgoMaximo.Name = "txtRiesgoMaximo"
        Me.Label36.Name = "Label36"
        Me.Label38.Name = "Label38"
        Me.GroupBox2.Name = "GroupBox2"
        Me.cbTransportista.Name = "cbTransportista"
        Me.Label31.Name = "Label31"
        Me.cbPortes.Name = "cbPortes"
        Me.cbVencimientos.Name = "cbVencimientos"
        Me.cbFPago.Name = "cbFPago"
        Me.Label33.Name = "Label33"
        Me.Label34.Name = "Label34"
        Me.Label35.Name = "Label35"
        Me.GroupBox1.Name = "GroupBox1"
        Me.lblObligatorioCuenta.Name = "lblObligatorioCuenta"
        Me.lblObligatorioBanco.Name = "lblObligatorioBanco"
        Me.txtSwift.Name = "txtSwift"
        Me.txtCuenta.Name = "txtCuenta"
        Me.Label27.Name = "Label27"
        Me.Label28.Name = "Label28"
        Me.txtIBAN.Name = "txtIBAN"
        Me.txtNomBanco.Name = "txtNomBanco"
        Me.Label29.Name = "Label29"
        Me.Label30.Name = "Label30"
        Me.cmdMenosDatos.Name = "cmdMenosDatos"
        Me.cmdMenosDatos.Text = "cmdMenosDatos"
        Me.Label9.Name = "Label9"
        Me.txtWeb.Name = "txtWeb"
        Me.PictureBox5.Name = "PictureBox5"
        Me.Label44.Name = "Label44"
        Me.cbTarifas.Name = "cbTarifas"
        Me.frMensaje.Name = "frMensaje"
        Me.Label43.Name = "Label43"
        Me.cmdMasDatos.Name = "cmdMasDatos"
        Me.cmdMasDatos.Text = "cmdMasDatos"
        Me.Label26.Name = "Label26"
        Me.cbTipoCliente.Name = "cbTipoCliente"
        Me.frDirEnt.Name = "frDirEnt"
        Me.Panel7.Name = "Panel7"
        Me.cbPais_Ent.Name = "cbPais_Ent"
        Me.txtDirEnt.Name = "txtDirEnt"
        Me.Label18.Name = "Label18"
        Me.Label22.Name = "Label22"
        Me.txtCPEnt.Name = "txtCPEnt"
        Me.Label21.Name = "Label21"
        Me.txtProvEnt.Name = "txtProvEnt"
        Me.Label20.Name = "Label20"
        Me.Label19.Name = "Label19"
        Me.txtPobEnt.Name = "txtPobEnt"
        Me.txtContacto.Name = "txtContacto"
        Me.Label23.Name = "Label23"
        Me.frTab.Name = "frTab"
        Me.btnAgenda.Name = "btnAgenda"
        Me.btnAgenda.Text = "btnAgenda"
        Me.btnEnviarEmail.Name = "btnEnviarEmail"
        Me.btnEnviarEmail.Text = "btnEnviarEmail"
        Me.btnEstadisticaXProducto.Name = "btnEstadisticaXProducto"
        Me.btnEstadisticaXProducto.Text = "btnEstadisticaXProducto"
        Me.btnVentasAnuales.Name = "btnVentasAnuales"
        Me.btnVentasAnuales.Text = "btnVentasAnuales"
        Me.btnEstadisticas.Name = "btnEstadisticas"
        Me.btnEstadisticas.Text = "btnEstadisticas"
        Me.btnVentasDiarias.Name = "btnVentasDiarias"
        Me.btnVentasDiarias.Text = "btnVentasDiarias"
        Me.btnTablonNotas.Name = "btnTablonNotas"
        Me.btnTablonNotas.Text = "btnTablonNotas"
        Me.frPresupuestos.Name = "frPresupuestos"
        Me.cmdNuevoVentaTPV.Name = "cmdNuevoVentaTPV"
        Me.cmdNuevoVentaTPV.Text = "cmdNuevoVentaTPV"
        Me.frRegistros.Name = "frRegistros"
        Me.txtPendiente.Name = "txtPendiente"
        Me.lblInfoPendiente.Name = "lblInfoPendiente"
        Me.cmdBuscarVenta.Name = "cmdBuscarVenta"
        Me.cmdBuscarVenta.Text = "cmdBuscarVenta"
        Me.cmdNuevoPresupuesto.Name = "cmdNuevoPresupuesto"
        Me.cmdNuevoPresupuesto.Text = "cmdNuevoPresupuesto"
        Me.Label11.Name = "Label11"
        Me.gridVentas.Name = "gridVentas"
        Me.frLlamadas.Name = "frLlamadas"
        Me.frNuevaLlamada.Name = "frNuevaLlamada"
        Me.cmdCancelarLlamada.Name = "cmdCancelarLlamada"
        Me.cmdCancelarLlamada.Text = "cmdCancelarLlamada"
        Me.cmdAceptarLlamada.Name = "cmdAceptarLlamada"
        Me.cmdAceptarLlamada.Text = "cmdAceptarLlamada"
        Me.Label25.Name = "Label25"
        Me.txtNuevaLlamada.Name = "txtNuevaLlamada"
        Me.frLlamaCliente.Name = "frLlamaCliente"
        Me.frLlamamos.Name = "frLlamamos"
        Me.lblLlaman.Name = "lblLlaman"
        Me.lblLlamamos.Name = "lblLlamamos"
        Me.Label24.Name = "Label24"
        Me.gridLlamadas.Name = "gridLlamadas"
        Me.idLlamada.Name = "idLlamada"
        Me.FechaLlamada.Name = "FechaLlamada"
        Me.HoraLlamada.Name = "HoraLlamada"
        Me.DescLlamada.Name = "DescLlamada"
        Me.EmpleadoLlamada.Name = "EmpleadoLlamada"
        Me.TipoLlamada.Name = "TipoLlamada"
        Me.llamadarecibida.Name = "llamadarecibida"
        Me.EliminarLlamada.Name = "EliminarLlamada"
        Me.cmdLlamamos.Name = "cmdLlamamos"
        Me.cmdLlamamos.Text = "cmdLlamamos"
        Me.cmdNosLlaman.Name = "cmdNosLlaman"
        Me.cmdNosLlaman.Text = "cmdNosLlaman"
        Me.frEstadisticas.Name = "frEstadisticas"
        Me.chartEstadisticas.Name = "chartEstadisticas"
        Me.Label37.Name = "Label37"
        Me.gridEstadisticas.Name = "gridEstadisticas"
        Me.Mes.Name = "Mes"
        Me.NumVentas.Name = "NumVentas"
        Me.Neto.Name = "Neto"
        Me.Descuento.Name = "Descuento"
        Me.Impuesto.Name = "Impuesto"
        Me.Total.Name = "Total"
        Me.totalEntero.Name = "totalEntero"
        Me.Panel8.Name = "Panel8"
        Me.txtMensaje.Name = "txtMensaje"
        Me.lblIngMensaje.Name = "lblIngMensaje"
        Me.cmdEliminarMensaje.Name = "cmdEliminarMensaje"
        Me.cmdEliminarMensaje.Text = "cmdEliminarMensaje"
        Me.lblMensaje.Name = "lblMensaje"
        Me.cmdNuevoMensaje.Name = "cmdNuevoMensaje"
        Me.cmdNuevoMensaje.Text = "cmdNuevoMensaje"
        Me.cmdGuardarMensaje.Name = "cmdGuardarMensaje"
        Me.cmdGuardarMensaje.Text = "cmdGuardarMensaje"
        Me.cmdAlbaranes.Name = "cmdAlbaranes"
        Me.cmdAlbaranes.Text = "cmdAlbaranes"
        Me.cmdPresupuestos.Name = "cmdPresupuestos"
        Me.cmdPresupuestos.Text = "cmdPresupuestos"
        Me.cmdHistEnvios.Name = "cmdHistEnvios"
        Me.cmdHistEnvios.Text = "cmdHistEnvios"
        Me.cmdFacturas.Name = "cmdFacturas"
        Me.cmdFacturas.Text = "cmdFacturas"
        Me.cmdMensaje.Name = "cmdMensaje"
        Me.cmdMensaje.Text = "cmdMensaje"
        Me.cmdComunicacion.Name = "cmdComunicacion"
        Me.cmdComunicacion.Text = "cmdComunicacion"
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Button10"
        Me.Panel1.Name = "Panel1"
        Me.Label8.Name = "Label8"
        Me.chkVip.Name = "chkVip"
        Me.chkVip.Text = "chkVip"
        Me.chkClienteMuerto.Name = "chkClienteMuerto"
        Me.chkClienteMuerto.Text = "chkClienteMuerto"
        Me.chkNoAtender.Name = "chkNoAtender"
        Me.chkNoAtender.Text = "chkNoAtender"
        Me.btnRespuestas.Name = "btnRespuestas"
        Me.btnRespuestas.Text = "btnRespuestas"
        Me.frVehiculo.Name = "frVehiculo"
        Me.btnCitaVehiculo.Name = "btnCitaVehiculo"
        Me.btnCitaVehiculo.Text = "btnCitaVehiculo"
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Text = "cmdHistorico"
        Me.btnNuevoVehiculo.Name = "btnNuevoVehiculo"
        Me.btnNuevoVehiculo.Text = "btnNuevoVehiculo"
        Me.gridVehiculos.Name = "gridVehiculos"
        Me.Button16.Name = "Button16"
        Me.Button16.Text = "Button16"
        Me.GroupBox8.Name = "GroupBox8"
        Me.cmdDirEnt.Name = "cmdDirEnt"
        Me.cmdDirEnt.Text = "cmdDirEnt"
        Me.frHistoricoVehiculos.Name = "frHistoricoVehiculos"
        Me.gridHistoricoVehiculos.Name = "gridHistoricoVehiculos"
        Me.btSalirHistVehiculos.Name = "btSalirHistVehiculos"
        Me.btSalirHistVehiculos.Text = "btSalirHistVehiculos"
        Me.Label92.Name = "Label92"
        Me.btnRecogida.Name = "btnRecogida"
        Me.btnRecogida.Text = "btnRecogida"
        Me.btnOrdenTrabajo.Name = "btnOrdenTrabajo"
        Me.btnOrdenTrabajo.Text = "btnOrdenTrabajo"
        Me.picEnviarCorreo2.Name = "picEnviarCorreo2"
        Me.picFacebook.Name = "picFacebook"
        Me.cmdHistOTrabajo.Name = "cmdHistOTrabajo"
        Me.cmdHistOTrabajo.Text = "cmdHistOTrabajo"
        Me.cmHistPresu.Name = "cmHistPresu"
        Me.cmHistPresu.Text = "cmHistPresu"
        Me.cmdHistRecepcion.Name = "cmdHistRecepcion"
        Me.cmdHistRecepcion.Text = "cmdHistRecepcion"
        Me.cmdHistFacturas.Name = "cmdHistFacturas"
        Me.cmdHistFacturas.Text = "cmdHistFacturas"
        Me.cmdDevoluciones.Name = "cmdDevoluciones"
        Me.cmdDevoluciones.Text = "cmdDevoluciones"
        Me.cmdFacturasPendientes.Name = "cmdFacturasPendientes"
        Me.cmdFacturasPendientes.Text = "cmdFacturasPendientes"
        Me.cmdHistDevoluciones.Name = "cmdHistDevoluciones"
        Me.cmdHistDevoluciones.Text = "cmdHistDevoluciones"
        Me.cmdRevisiones.Name = "cmdRevisiones"
        Me.cmdRevisiones.Text = "cmdRevisiones"
        Me.cmdAlertas.Name = "cmdAlertas"
        Me.cmdAlertas.Text = "cmdAlertas"
        Me.cmdHistEnvios2.Name = "cmdHistEnvios2"
        Me.cmdHistEnvios2.Text = "cmdHistEnvios2"
        Me.cmdComunicacion2.Name = "cmdComunicacion2"
        Me.cmdComunicacion2.Text = "cmdComunicacion2"
        Me.lblTituloMenu.Name = "lblTituloMenu"
        Me.cmdRecogidas.Name = "cmdRecogidas"
        Me.cmdRecogidas.Text = "cmdRecogidas"
        Me.cmdPresupuesto.Name = "cmdPresupuesto"
        Me.cmdPresupuesto.Text = "cmdPresupuesto"
        Me.cmdOrdenesTrabajo.Name = "cmdOrdenesTrabajo"
        Me.cmdOrdenesTrabajo.Text = "cmdOrdenesTrabajo"
        Me.cmdFactura.Name = "cmdFactura"
        Me.cmdFactura.Text = "cmdFactura"
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.cmdRecuperar.Name = "cmdRecuperar"
        Me.cmdRecuperar.Text = "cmdRecuperar"
        Me.txtBuscarXMatricula.Name = "txtBuscarXMatricula"
        Me.Label93.Name = "Label93"
        Me.codigovehiculo.Name = "codigovehiculo"
        Me.matricula.Name = "matricula"
        Me.Nommarca.Name = "Nommarca"
        Me.Nommodelo.Name = "Nommodelo"
        Me.borrar.Name = "borrar"
        Me.Modificar.Name = "Modificar"
        Me.dtpSoloLoPdteHasta.Name = "dtpSoloLoPdteHasta"
        Me.chkDirEnv.Name = "chkDirEnv"
        Me.chkDirEnv.Text = "chkDirEnv"
        Me.chkDirFact.Name = "chkDirFact"
        Me.chkDirFact.Text = "chkDirFact"
        Me.gridAzureNuevo.Columns.Add(Me.numero)
        Me.gridAzureNuevo.Columns.Add(Me.tipoToString)
        Me.gridAzureNuevo.Columns.Add(Me.NumPresuAsociado)
        Me.gridAzureNuevo.Columns.Add(Me.NumOTAsociado)
        Me.gridAzureNuevo.Columns.Add(Me.Num_factAsociado)
        Me.gridAzureNuevo.Columns.Add(Me.codTipoAlbaran)
        Me.gridAzureNuevo.Columns.Add(Me.fechaVenta)
        Me.gridAzureNuevo.Columns.Add(Me.datoscliente)
        Me.gridAzureNuevo.Columns.Add(Me.num_peritacion)
        Me.gridAzureNuevo.Columns.Add(Me.Conceptos)
        Me.gridAzureNuevo.Columns.Add(Me.MostrarFormaPago)
        Me.gridAzureNuevo.Columns.Add(Me.convertirOT)
        Me.gridAzureNuevo.Columns.Add(Me.convertirFactura)
        Me.gridAzureNuevo.Columns.Add(Me.convertirAlbaran)
        Me.gridAzureNuevo.Columns.Add(Me.cliente)
        Me.gridAzureNuevo.Columns.Add(Me.estado)
        Me.gridAzureNuevo.Columns.Add(Me.totalPresupuesto)
        Me.gridAzureNuevo.Columns.Add(Me.valirpf)
        Me.gridAzureNuevo.Columns.Add(Me.irpf_porcentaje)
        Me.gridAzureNuevo.Columns.Add(Me.valrEquiv)
        Me.gridAzureNuevo.Columns.Add(Me.rEquiv_porcentaje)
        Me.gridAzureNuevo.Columns.Add(Me.Ver)
        Me.gridAzureNuevo.Columns.Add(Me.Enviar)
        Me.gridAzureNuevo.Columns.Add(Me.movimientos)
        Me.gridAzureNuevo.Columns.Add(Me.Numero_v)
        Me.gridAzureNuevo.Columns.Add(Me.Fecha_v)
        Me.gridAzureNuevo.Columns.Add(Me.Descripcion_v)
        Me.gridAzureNuevo.Columns.Add(Me.kilometros)
        Me.gridAzureNuevo.Columns.Add(Me.peritaje)
        Me.gridAzureNuevo.Columns.Add(Me.seguro)
        Me.gridAzureNuevo.Columns.Add(Me.impuesto_v)
        Me.gridAzureNuevo.Columns.Add(Me.Descuento_v)
        Me.gridAzureNuevo.Columns.Add(Me.total_v)
        Me.gridAzureNuevo.Columns.Add(Me.Vehiculo)
        Me.gridAzureNuevo.Columns.Add(Me.Imprimir_v)
        Me.gridAzureNuevo.Columns.Add(Me.HoraRegistro)
        Me.gridAzureNuevo.Columns.Add(Me.codRegistro)
        Me.gridAzureNuevo.Columns.Add(Me.codPrograma)
        Me.gridAzureNuevo.Columns.Add(Me.Quien)
        Me.gridAzureNuevo.Columns.Add(Me.Local)
        Me.gridAzureNuevo.Columns.Add(Me.Quitar)
        Me.gridAzureNuevo.Columns.Add(Me.Version)
        Me.gridAzureNuevo.Columns.Add(Me.ID)
        Me.gridAzureNuevo.Columns.Add(Me.caducidad_Mantenimiento)
        Me.gridAzureNuevo.Columns.Add(Me.caducidad_Anual)
        Me.gridAzureNuevo.Columns.Add(Me.Licencia)
        Me.gridAzureNuevo.Columns.Add(Me.Procesador)
        Me.gridAzureNuevo.Columns.Add(Me.Disco)
        Me.gridAzureNuevo.Columns.Add(Me.NroLicencia)
        Me.gridAzureNuevo.Columns.Add(Me.FechaRegistro)
        Me.gridAzureNuevo.Columns.Add(Me.Eliminar)
        Me.gridAzureNuevo.Columns.Add(Me.id_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.programa_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.Modificar_az_1)
        Me.gridAzureNuevo.Columns.Add(Me.cliente_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.telefono_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.email_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.pais_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.licencia_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.FechaInicio_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.f_caducidad_Azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.ultimo_Acceso_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.HoraAcceso_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.NroAccesos_Azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.NroFacutar_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.estadoLicencia_Azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.cTipolicencia_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.tipoLicencia_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.version_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.disco_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.procesaador_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.codPrograma_azure_1)
        Me.gridAzureNuevo.Columns.Add(Me.TABLA_1)
        Me.gridAzureNuevo.Columns.Add(Me.LicTemporal_Azure_1)
        Me.gridObservaciones.Columns.Add(Me.codigoObs)
        Me.gridObservaciones.Columns.Add(Me.Fecha)
        Me.gridHistEnvios.Columns.Add(Me.Texto)
        Me.gridHistEnvios.Columns.Add(Me.respCorreo)
        Me.gridHistEnvios.Columns.Add(Me.DataGridViewTextBoxColumn5)
        Me.gridHistEnvios.Columns.Add(Me.DataGridViewTextBoxColumn4)
        Me.gridHistEnvios.Columns.Add(Me.Mostrar)
        Me.gridHistEnvios.Columns.Add(Me.DireccionEnvio)
        Me.gridHistEnvios.Columns.Add(Me.DataGridViewTextBoxColumn3)
        Me.gridHistEnvios.Columns.Add(Me.DataGridViewTextBoxColumn2)
        Me.gridHistEnvios.Columns.Add(Me.EliminarEnvio)
        Me.gridHistEnvios.Columns.Add(Me.numEnvio)
        Me.gridAzure.Columns.Add(Me.id_Azure)
        Me.gridAzure.Columns.Add(Me.Programa_Azure)
        Me.gridAzure.Columns.Add(Me.Modificar_Az)
        Me.gridAzure.Columns.Add(Me.cliente_Azure)
        Me.gridAzure.Columns.Add(Me.Telefono_Azure)
        Me.gridAzure.Columns.Add(Me.Email_Azure)
        Me.gridAzure.Columns.Add(Me.Pais_Azure)
        Me.gridAzure.Columns.Add(Me.licencia_azure)
        Me.gridAzure.Columns.Add(Me.Fecha_Alta_Azure)
        Me.gridAzure.Columns.Add(Me.F_Caducidad_Azure)
        Me.gridAzure.Columns.Add(Me.Ultimo_Acceso_Azure)
        Me.gridAzure.Columns.Add(Me.Hora_Acceso_Azure)
        Me.gridAzure.Columns.Add(Me.NroAccesos_Azure)
        Me.gridAzure.Columns.Add(Me.NroFacturas_Azure)
        Me.gridAzure.Columns.Add(Me.estadoLicencia_Azure)
        Me.gridAzure.Columns.Add(Me.cTipoLicencia_Azure)
        Me.gridAzure.Columns.Add(Me.tipoLicencia_Azure)
        Me.gridAzure.Columns.Add(Me.VersionCliente_Azure)
        Me.gridAzure.Columns.Add(Me.disco_Azure)
        Me.gridAzure.Columns.Add(Me.procesador_Azure)
        Me.gridAzure.Columns.Add(Me.codPrograma_Azure)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewImageColumn3)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn1)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn6)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn7)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn8)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn9)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn10)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn11)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn12)
        Me.gridRegistroAlbaranes.Columns.Add(Me.DataGridViewTextBoxColumn13)
        Me.gridRegistros.Columns.Add(Me.DataGridViewTextBoxColumn14)
        Me.gridRegistros.Columns.Add(Me.DataGridViewTextBoxColumn15)
        Me.gridRegistros.Columns.Add(Me.DataGridViewTextBoxColumn16)
        Me.gridRegistros.Columns.Add(Me.DataGridViewTextBoxColumn17)
        Me.gridRegistros.Columns.Add(Me.DataGridViewTextBoxColumn18)
        Me.gridRegistros.Columns.Add(Me.DataGridViewTextBoxColumn19)
        Me.gridRegistros.Columns.Add(Me.DataGridViewTextBoxColumn20)
        Me.gridRegistros.Columns.Add(Me.EliminarRegistro)
        Me.gridPagos.Columns.Add(Me.Borrar_hist)
        Me.gridPagos.Columns.Add(Me.Historial)
        Me.gridPagos.Columns.Add(Me.NroMovimiento)
        Me.gridPagos.Columns.Add(Me.fechapago)
        Me.gridPagos.Columns.Add(Me.Debe)
        Me.gridPagos.Columns.Add(Me.Haber)
        Me.gridPagos.Columns.Add(Me.Saldo)
        Me.gridPagos.Columns.Add(Me.importePago)
        Me.gridPagos.Columns.Add(Me.Pago)
        Me.gridPagos.Columns.Add(Me.codFPago)
        Me.gridPagos.Columns.Add(Me.Devolucion)
        Me.gridPagos.Columns.Add(Me.Deuda)
        Me.gridPagos.Columns.Add(Me.PagoXDevolucion)
        Me.gridPagos.Columns.Add(Me.Forma_Pago)
        Me.gridPagos.Columns.Add(Me.Observacion)
        Me.gridPagos.Columns.Add(Me.Empleado)
        Me.gridPagos.Columns.Add(Me.num_pago)
        Me.gridPagos.Columns.Add(Me.num_Abono)
        Me.gridAzureNuevo.Columns.Add(Me.codigo_cli)
        Me.gridAzureNuevo.Columns.Add(Me.Nombre)
        Me.gridLlamadas.Columns.Add(Me.idLlamada)
        Me.gridLlamadas.Columns.Add(Me.FechaLlamada)
        Me.gridLlamadas.Columns.Add(Me.HoraLlamada)
        Me.gridLlamadas.Columns.Add(Me.DescLlamada)
        Me.gridLlamadas.Columns.Add(Me.EmpleadoLlamada)
        Me.gridLlamadas.Columns.Add(Me.TipoLlamada)
        Me.gridLlamadas.Columns.Add(Me.llamadarecibida)
        Me.gridLlamadas.Columns.Add(Me.EliminarLlamada)
        Me.gridEstadisticas.Columns.Add(Me.Mes)
        Me.gridEstadisticas.Columns.Add(Me.NumVentas)
        Me.gridEstadisticas.Columns.Add(Me.Neto)
        Me.gridEstadisticas.Columns.Add(Me.Descuento)
        Me.gridEstadisticas.Columns.Add(Me.Impuesto)
        Me.gridEstadisticas.Columns.Add(Me.Total)
        Me.gridEstadisticas.Columns.Add(Me.totalEntero)
        Me.gridHistoricoVehiculos.Columns.Add(Me.codigovehiculo)
        Me.gridHistoricoVehiculos.Columns.Add(Me.matricula)
        Me.gridHistoricoVehiculos.Columns.Add(Me.Nommarca)
        Me.gridHistoricoVehiculos.Columns.Add(Me.Nommodelo)
        Me.gridHistoricoVehiculos.Columns.Add(Me.borrar)
        Me.gridHistoricoVehiculos.Columns.Add(Me.Modificar)
        Me.frBuscaPresupuesto.Visible = False
        Me.frObservaciones.Visible = False
        Me.frHistEnvios.Visible = False
        Me.frRegistroAlbaranes.Visible = False
        Me.frPagos.Visible = False
        Me.frEliminarPago.Visible = False
        Me.frDirFact.Visible = False
        Me.frModificacion.Visible = False
        Me.frEliminar.Visible = False
        Me.frBotonera.Visible = False
        Me.frMasDatos.Visible = False
        Me.frEnviarEmail.Visible = False
        Me.frVencimientos.Visible = False
        Me.frListaClientes.Visible = False
        Me.frMensaje.Visible = False
        Me.frDirEnt.Visible = False
        Me.frTab.Visible = False
        Me.frPresupuestos.Visible = False
        Me.frRegistros.Visible = False
        Me.frLlamadas.Visible = False
        Me.frNuevaLlamada.Visible = False
        Me.frHistoricoVehiculos.Visible = False
        Me.cmdHistoricoTrabajos.SetBounds(0, 0, 140, 24)
        Me.Controls.Add(Me.cmdHistoricoTrabajos)
        Me.lblMatricula.SetBounds(144, 0, 140, 24)
        Me.Controls.Add(Me.lblMatricula)
        Me.chkEsExtranjero.SetBounds(288, 0, 140, 24)
        Me.Controls.Add(Me.chkEsExtranjero)
        Me.frBuscaPresupuesto.SetBounds(432, 0, 140, 24)
        Me.Controls.Add(Me.frBuscaPresupuesto)
        Me.GroupBox5.SetBounds(576, 0, 140, 24)
        Me.Controls.Add(Me.GroupBox5)
        Me.dtpHasta.SetBounds(720, 0, 140, 24)
        Me.Controls.Add(Me.dtpHasta)
        Me.Label39.SetBounds(864, 0, 140, 24)
        Me.Controls.Add(Me.Label39)
        Me.dtpDesde.SetBounds(1008, 0, 140, 24)
        Me.Controls.Add(Me.dtpDesde)
        Me.Label40.SetBounds(0, 28, 140, 24)
        Me.Controls.Add(Me.Label40)
        Me.cmdFiltroVentas.SetBounds(144, 28, 140, 24)
        Me.Controls.Add(Me.cmdFiltroVentas)
        Me.GroupBox4.SetBounds(288, 28, 140, 24)
        Me.Controls.Add(Me.GroupBox4)
        Me.txtNumero.SetBounds(432, 28, 140, 24)
        Me.Controls.Add(Me.txtNumero)
        Me.Label1.SetBounds(576, 28, 140, 24)
        Me.Controls.Add(Me.Label1)
        Me.Button12.SetBounds(720, 28, 140, 24)
        Me.Controls.Add(Me.Button12)
        Me.cmdVersionAnterior.SetBounds(864, 28, 140, 24)
        Me.Controls.Add(Me.cmdVersionAnterior)
        Me.cmdAnalytics.SetBounds(1008, 28, 140, 24)
        Me.Controls.Add(Me.cmdAnalytics)
        Me.cmdMySQL.SetBounds(0, 56, 140, 24)
        Me.Controls.Add(Me.cmdMySQL)
        Me.cmdVisorAzure.SetBounds(144, 56, 140, 24)
        Me.Controls.Add(Me.cmdVisorAzure)
        Me.gridAzureNuevo.SetBounds(288, 56, 400, 150)
        Me.Controls.Add(Me.gridAzureNuevo)
        Me.Label4.SetBounds(692, 56, 140, 24)
        Me.Controls.Add(Me.Label4)
        Me.gridObservaciones.SetBounds(836, 56, 400, 150)
        Me.Controls.Add(Me.gridObservaciones)
        Me.frObservaciones.SetBounds(0, 210, 140, 24)
        Me.Controls.Add(Me.frObservaciones)
        Me.Button1.SetBounds(144, 210, 140, 24)
        Me.Controls.Add(Me.Button1)
        Me.Button2.SetBounds(288, 210, 140, 24)
        Me.Controls.Add(Me.Button2)
        Me.Label48.SetBounds(432, 210, 140, 24)
        Me.Controls.Add(Me.Label48)
        Me.gridHistEnvios.SetBounds(576, 210, 400, 150)
        Me.Controls.Add(Me.gridHistEnvios)
        Me.frHistEnvios.SetBounds(980, 210, 140, 24)
        Me.Controls.Add(Me.frHistEnvios)
        Me.cmdActualizarRegistrosNuevo.SetBounds(0, 364, 140, 24)
        Me.Controls.Add(Me.cmdActualizarRegistrosNuevo)
        Me.cmdBuscarDemosLicencias.SetBounds(144, 364, 140, 24)
        Me.Controls.Add(Me.cmdBuscarDemosLicencias)
        Me.cmdActualizarRegistros.SetBounds(288, 364, 140, 24)
        Me.Controls.Add(Me.cmdActualizarRegistros)
        Me.gridAzure.SetBounds(432, 364, 400, 150)
        Me.Controls.Add(Me.gridAzure)
        Me.Button11.SetBounds(836, 364, 140, 24)
        Me.Controls.Add(Me.Button11)
        Me.lblFormaPago.SetBounds(980, 364, 140, 24)
        Me.Controls.Add(Me.lblFormaPago)
        Me.frRegistroAlbaranes.SetBounds(0, 518, 140, 24)
        Me.Controls.Add(Me.frRegistroAlbaranes)
        Me.Label86.SetBounds(144, 518, 140, 24)
        Me.Controls.Add(Me.Label86)
        Me.btnRegresar.SetBounds(288, 518, 140, 24)
        Me.Controls.Add(Me.btnRegresar)
        Me.Label84.SetBounds(432, 518, 140, 24)
        Me.Controls.Add(Me.Label84)
        Me.gridRegistroAlbaranes.SetBounds(576, 518, 400, 150)
        Me.Controls.Add(Me.gridRegistroAlbaranes)
        Me.gridRegistros.SetBounds(0, 672, 400, 150)
        Me.Controls.Add(Me.gridRegistros)
        Me.Button8.SetBounds(404, 672, 140, 24)
        Me.Controls.Add(Me.Button8)
        Me.Button9.SetBounds(548, 672, 140, 24)
        Me.Controls.Add(Me.Button9)
        Me.Label72.SetBounds(692, 672, 140, 24)
        Me.Controls.Add(Me.Label72)
        Me.lblLeyenda.SetBounds(836, 672, 140, 24)
        Me.Controls.Add(Me.lblLeyenda)
        Me.frPagos.SetBounds(980, 672, 140, 24)
        Me.Controls.Add(Me.frPagos)
        Me.frEliminarPago.SetBounds(0, 826, 140, 24)
        Me.Controls.Add(Me.frEliminarPago)
        Me.frEliminacionFactura.SetBounds(144, 826, 140, 24)
        Me.Controls.Add(Me.frEliminacionFactura)
        Me.Button4.SetBounds(288, 826, 140, 24)
        Me.Controls.Add(Me.Button4)
        Me.Label62.SetBounds(432, 826, 140, 24)
        Me.Controls.Add(Me.Label62)
        Me.Panel5.SetBounds(576, 826, 140, 24)
        Me.Controls.Add(Me.Panel5)
        Me.Label63.SetBounds(720, 826, 140, 24)
        Me.Controls.Add(Me.Label63)
        Me.Label64.SetBounds(864, 826, 140, 24)
        Me.Controls.Add(Me.Label64)
        Me.Button5.SetBounds(1008, 826, 140, 24)
        Me.Controls.Add(Me.Button5)
        Me.Label65.SetBounds(0, 854, 140, 24)
        Me.Controls.Add(Me.Label65)
        Me.Button6.SetBounds(144, 854, 140, 24)
        Me.Controls.Add(Me.Button6)
        Me.Label10.SetBounds(288, 854, 140, 24)
        Me.Controls.Add(Me.Label10)
        Me.Button7.SetBounds(432, 854, 140, 24)
        Me.Controls.Add(Me.Button7)
        Me.lblInfoSaldo.SetBounds(576, 854, 140, 24)
        Me.Controls.Add(Me.lblInfoSaldo)
        Me.Label61.SetBounds(720, 854, 140, 24)
        Me.Controls.Add(Me.Label61)
        Me.gridPagos.SetBounds(0, 882, 400, 150)
        Me.Controls.Add(Me.gridPagos)
        Me.lblTotalSaldo.SetBounds(404, 882, 140, 24)
        Me.Controls.Add(Me.lblTotalSaldo)
        Me.Label66.SetBounds(548, 882, 140, 24)
        Me.Controls.Add(Me.Label66)
        Me.lblNumFacturaCobro.SetBounds(692, 882, 140, 24)
        Me.Controls.Add(Me.lblNumFacturaCobro)
        Me.Label67.SetBounds(836, 882, 140, 24)
        Me.Controls.Add(Me.Label67)
        Me.Label2.SetBounds(980, 882, 140, 24)
        Me.Controls.Add(Me.Label2)
        Me.txtEmail.SetBounds(0, 1036, 140, 24)
        Me.Controls.Add(Me.txtEmail)
        Me.Label5.SetBounds(144, 1036, 140, 24)
        Me.Controls.Add(Me.Label5)
        Me.cbPais_Fact.SetBounds(288, 1036, 140, 24)
        Me.Controls.Add(Me.cbPais_Fact)
        Me.txtCPFact.SetBounds(432, 1036, 140, 24)
        Me.Controls.Add(Me.txtCPFact)
        Me.txtDirFact.SetBounds(576, 1036, 140, 24)
        Me.Controls.Add(Me.txtDirFact)
        Me.Label15.SetBounds(720, 1036, 140, 24)
        Me.Controls.Add(Me.Label15)
        Me.Label3.SetBounds(864, 1036, 140, 24)
        Me.Controls.Add(Me.Label3)
        Me.txtProvFact.SetBounds(1008, 1036, 140, 24)
        Me.Controls.Add(Me.txtProvFact)
        Me.txtPobFact.SetBounds(0, 1064, 140, 24)
        Me.Controls.Add(Me.txtPobFact)
        Me.Label6.SetBounds(144, 1064, 140, 24)
        Me.Controls.Add(Me.Label6)
        Me.Label7.SetBounds(288, 1064, 140, 24)
        Me.Controls.Add(Me.Label7)
        Me.txtMovil.SetBounds(432, 1064, 140, 24)
        Me.Controls.Add(Me.txtMovil)
        Me.txtTelefono.SetBounds(576, 1064, 140, 24)
        Me.Controls.Add(Me.txtTelefono)
        Me.Label14.SetBounds(720, 1064, 140, 24)
        Me.Controls.Add(Me.Label14)
        Me.Label13.SetBounds(864, 1064, 140, 24)
        Me.Controls.Add(Me.Label13)
        Me.Label17.SetBounds(1008, 1064, 140, 24)
        Me.Controls.Add(Me.Label17)
        Me.Label16.SetBounds(0, 1092, 140, 24)
        Me.Controls.Add(Me.Label16)
        Me.Label12.SetBounds(144, 1092, 140, 24)
        Me.Controls.Add(Me.Label12)
        Me.frRecargo.SetBounds(288, 1092, 140, 24)
        Me.Controls.Add(Me.frRecargo)
        Me.optNingunRecargo.SetBounds(432, 1092, 140, 24)
        Me.Controls.Add(Me.optNingunRecargo)
        Me.optREquiv.SetBounds(576, 1092, 140, 24)
        Me.Controls.Add(Me.optREquiv)
        Me.optIRPF.SetBounds(720, 1092, 140, 24)
        Me.Controls.Add(Me.optIRPF)
        Me.txtRecargo.SetBounds(864, 1092, 140, 24)
        Me.Controls.Add(Me.txtRecargo)
        Me.lblRecargo.SetBounds(1008, 1092, 140, 24)
        Me.Controls.Add(Me.lblRecargo)
        Me.txtCif.SetBounds(0, 1120, 140, 24)
        Me.Controls.Add(Me.txtCif)
        Me.txtNomComercial.SetBounds(144, 1120, 140, 24)
        Me.Controls.Add(Me.txtNomComercial)
        Me.frDirFact.SetBounds(288, 1120, 140, 24)
        Me.Controls.Add(Me.frDirFact)
        Me.txtDescuento.SetBounds(432, 1120, 140, 24)
        Me.Controls.Add(Me.txtDescuento)
        Me.txtNombre.SetBounds(576, 1120, 140, 24)
        Me.Controls.Add(Me.txtNombre)
        Me.cmdContConfi.SetBounds(720, 1120, 140, 24)
        Me.Controls.Add(Me.cmdContConfi)
        Me.Panel6.SetBounds(864, 1120, 140, 24)
        Me.Controls.Add(Me.Panel6)
        Me.frModificacion.SetBounds(1008, 1120, 140, 24)
        Me.Controls.Add(Me.frModificacion)
        Me.cmdCancelar.SetBounds(0, 1148, 140, 24)
        Me.Controls.Add(Me.cmdCancelar)
        Me.cmdGuardar.SetBounds(144, 1148, 140, 24)
        Me.Controls.Add(Me.cmdGuardar)
        Me.cmdSalir.SetBounds(288, 1148, 140, 24)
        Me.Controls.Add(Me.cmdSalir)
        Me.cmdNuevo.SetBounds(432, 1148, 140, 24)
        Me.Controls.Add(Me.cmdNuevo)
        Me.cmdEliminar.SetBounds(576, 1148, 140, 24)
        Me.Controls.Add(Me.cmdEliminar)
        Me.cmdBuscar.SetBounds(720, 1148, 140, 24)
        Me.Controls.Add(Me.cmdBuscar)
        Me.cmdVisor.SetBounds(864, 1148, 140, 24)
        Me.Controls.Add(Me.cmdVisor)
        Me.bote.SetBounds(0, 1176, 400, 150)
        Me.Controls.Add(Me.bote)
        Me.lblInfoDistribucion.SetBounds(404, 1176, 140, 24)
        Me.Controls.Add(Me.lblInfoDistribucion)
        Me.Bandera.SetBounds(548, 1176, 140, 24)
        Me.Controls.Add(Me.Bandera)
        Me.lblInfoCliente.SetBounds(692, 1176, 140, 24)
        Me.Controls.Add(Me.lblInfoCliente)
        Me.lblTitulo.SetBounds(836, 1176, 140, 24)
        Me.Controls.Add(Me.lblTitulo)
        Me.Label76.SetBounds(980, 1176, 140, 24)
        Me.Controls.Add(Me.Label76)
        Me.btnLimpiarBD.SetBounds(0, 1330, 140, 24)
        Me.Controls.Add(Me.btnLimpiarBD)
        Me.cmdRegistroNew.SetBounds(144, 1330, 140, 24)
        Me.Controls.Add(Me.cmdRegistroNew)
        Me.Panel2.SetBounds(288, 1330, 140, 24)
        Me.Controls.Add(Me.Panel2)
        Me.Panel3.SetBounds(432, 1330, 140, 24)
        Me.Controls.Add(Me.Panel3)
        Me.Button15.SetBounds(576, 1330, 140, 24)
        Me.Controls.Add(Me.Button15)
        Me.Button14.SetBounds(720, 1330, 140, 24)
        Me.Controls.Add(Me.Button14)
        Me.Button13.SetBounds(864, 1330, 140, 24)
        Me.Controls.Add(Me.Button13)
        Me.frEliminar.SetBounds(1008, 1330, 140, 24)
        Me.Controls.Add(Me.frEliminar)
        Me.Panel4.SetBounds(0, 1358, 140, 24)
        Me.Controls.Add(Me.Panel4)
        Me.cmdEliminarProducto.SetBounds(144, 1358, 140, 24)
        Me.Controls.Add(Me.cmdEliminarProducto)
        Me.Label41.SetBounds(288, 1358, 140, 24)
        Me.Controls.Add(Me.Label41)
        Me.Button3.SetBounds(432, 1358, 140, 24)
        Me.Controls.Add(Me.Button3)
        Me.lblInfo.SetBounds(576, 1358, 140, 24)
        Me.Controls.Add(Me.lblInfo)
        Me.lblDescripcion.SetBounds(720, 1358, 140, 24)
        Me.Controls.Add(Me.lblDescripcion)
        Me.Label42.SetBounds(864, 1358, 140, 24)
        Me.Controls.Add(Me.Label42)
        Me.PictureBox4.SetBounds(1008, 1358, 140, 24)
        Me.Controls.Add(Me.PictureBox4)
        Me.txtWhatsapp.SetBounds(0, 1386, 140, 24)
        Me.Controls.Add(Me.txtWhatsapp)
        Me.regSM.SetBounds(144, 1386, 400, 150)
        Me.Controls.Add(Me.regSM)
        Me.regAz.SetBounds(548, 1386, 400, 150)
        Me.Controls.Add(Me.regAz)
        Me.PictureBox1.SetBounds(952, 1386, 140, 24)
        Me.Controls.Add(Me.PictureBox1)
        Me.picEnviarCorreo1.SetBounds(1096, 1386, 140, 24)
        Me.Controls.Add(Me.picEnviarCorreo1)
        Me.chkDistribuidor.SetBounds(0, 1540, 140, 24)
        Me.Controls.Add(Me.chkDistribuidor)
        Me.frBotonera.SetBounds(144, 1540, 140, 24)
        Me.Controls.Add(Me.frBotonera)
        Me.RadioButton2.SetBounds(288, 1540, 140, 24)
        Me.Controls.Add(Me.RadioButton2)
        Me.RadioButton1.SetBounds(432, 1540, 140, 24)
        Me.Controls.Add(Me.RadioButton1)
        Me.Botonera2.SetBounds(576, 1540, 140, 24)
        Me.Controls.Add(Me.Botonera2)
        Me.Label90.SetBounds(720, 1540, 140, 24)
        Me.Controls.Add(Me.Label90)
        Me.Label89.SetBounds(864, 1540, 140, 24)
        Me.Controls.Add(Me.Label89)
        Me.Label81.SetBounds(1008, 1540, 140, 24)
        Me.Controls.Add(Me.Label81)
        Me.Botonera1.SetBounds(0, 1568, 140, 24)
        Me.Controls.Add(Me.Botonera1)
        Me.Label91.SetBounds(144, 1568, 140, 24)
        Me.Controls.Add(Me.Label91)
        Me.Label88.SetBounds(288, 1568, 140, 24)
        Me.Controls.Add(Me.Label88)
        Me.Label79.SetBounds(432, 1568, 140, 24)
        Me.Controls.Add(Me.Label79)
        Me.Label78.SetBounds(576, 1568, 140, 24)
        Me.Controls.Add(Me.Label78)
        Me.Label75.SetBounds(720, 1568, 140, 24)
        Me.Controls.Add(Me.Label75)
        Me.Label82.SetBounds(864, 1568, 140, 24)
        Me.Controls.Add(Me.Label82)
        Me.Label77.SetBounds(1008, 1568, 140, 24)
        Me.Controls.Add(Me.Label77)
        Me.Label80.SetBounds(0, 1596, 140, 24)
        Me.Controls.Add(Me.Label80)
        Me.Label83.SetBounds(144, 1596, 140, 24)
        Me.Controls.Add(Me.Label83)
        Me.Label87.SetBounds(288, 1596, 140, 24)
        Me.Controls.Add(Me.Label87)
        Me.Label85.SetBounds(432, 1596, 140, 24)
        Me.Controls.Add(Me.Label85)
        Me.Label47.SetBounds(576, 1596, 140, 24)
        Me.Controls.Add(Me.Label47)
        Me.Label71.SetBounds(720, 1596, 140, 24)
        Me.Controls.Add(Me.Label71)
        Me.frPasarelaCobros.SetBounds(864, 1596, 140, 24)
        Me.Controls.Add(Me.frPasarelaCobros)
        Me.PictureBox3.SetBounds(1008, 1596, 140, 24)
        Me.Controls.Add(Me.PictureBox3)
        Me.Label74.SetBounds(0, 1624, 140, 24)
        Me.Controls.Add(Me.Label74)
        Me.txtPWPasarela.SetBounds(144, 1624, 140, 24)
        Me.Controls.Add(Me.txtPWPasarela)
        Me.Label73.SetBounds(288, 1624, 140, 24)
        Me.Controls.Add(Me.Label73)
        Me.txtIDPasarela.SetBounds(432, 1624, 140, 24)
        Me.Controls.Add(Me.txtIDPasarela)
        Me.cbZona.SetBounds(576, 1624, 140, 24)
        Me.Controls.Add(Me.cbZona)
        Me.txtTelefono2.SetBounds(720, 1624, 140, 24)
        Me.Controls.Add(Me.txtTelefono2)
        Me.Label53.SetBounds(864, 1624, 140, 24)
        Me.Controls.Add(Me.Label53)
        Me.frMasDatos.SetBounds(1008, 1624, 140, 24)
        Me.Controls.Add(Me.frMasDatos)
        Me.frEnviarEmail.SetBounds(0, 1652, 140, 24)
        Me.Controls.Add(Me.frEnviarEmail)
        Me.lblCaracteres.SetBounds(144, 1652, 140, 24)
        Me.Controls.Add(Me.lblCaracteres)
        Me.cmdCancelarEmail.SetBounds(288, 1652, 140, 24)
        Me.Controls.Add(Me.cmdCancelarEmail)
        Me.cmdEnviarEmail.SetBounds(432, 1652, 140, 24)
        Me.Controls.Add(Me.cmdEnviarEmail)
        Me.txtMensajeCorreo.SetBounds(576, 1652, 140, 24)
        Me.Controls.Add(Me.txtMensajeCorreo)
        Me.Label55.SetBounds(720, 1652, 140, 24)
        Me.Controls.Add(Me.Label55)
        Me.txtDirEnvio.SetBounds(864, 1652, 140, 24)
        Me.Controls.Add(Me.txtDirEnvio)
        Me.Label57.SetBounds(1008, 1652, 140, 24)
        Me.Controls.Add(Me.Label57)
        Me.Label58.SetBounds(0, 1680, 140, 24)
        Me.Controls.Add(Me.Label58)
        Me.txtAsunto.SetBounds(144, 1680, 140, 24)
        Me.Controls.Add(Me.txtAsunto)
        Me.Label56.SetBounds(288, 1680, 140, 24)
        Me.Controls.Add(Me.Label56)
        Me.Label59.SetBounds(432, 1680, 140, 24)
        Me.Controls.Add(Me.Label59)
        Me.GroupBox7.SetBounds(576, 1680, 140, 24)
        Me.Controls.Add(Me.GroupBox7)
        Me.frVencimientos.SetBounds(720, 1680, 140, 24)
        Me.Controls.Add(Me.frVencimientos)
        Me.Label70.SetBounds(864, 1680, 140, 24)
        Me.Controls.Add(Me.Label70)
        Me.Label69.SetBounds(1008, 1680, 140, 24)
        Me.Controls.Add(Me.Label69)
        Me.Label68.SetBounds(0, 1708, 140, 24)
        Me.Controls.Add(Me.Label68)
        Me.txtVenc3.SetBounds(144, 1708, 140, 24)
        Me.Controls.Add(Me.txtVenc3)
        Me.txtVenc1.SetBounds(288, 1708, 140, 24)
        Me.Controls.Add(Me.txtVenc1)
        Me.txtVenc2.SetBounds(432, 1708, 140, 24)
        Me.Controls.Add(Me.txtVenc2)
        Me.lblVencimiento.SetBounds(576, 1708, 140, 24)
        Me.Controls.Add(Me.lblVencimiento)
        Me.optDebito.SetBounds(720, 1708, 140, 24)
        Me.Controls.Add(Me.optDebito)
        Me.optCredito.SetBounds(864, 1708, 140, 24)
        Me.Controls.Add(Me.optCredito)
        Me.frListaClientes.SetBounds(1008, 1708, 140, 24)
        Me.Controls.Add(Me.frListaClientes)
        Me.lblnomEmp.SetBounds(0, 1736, 140, 24)
        Me.Controls.Add(Me.lblnomEmp)
        Me.gridClientes.SetBounds(144, 1736, 400, 150)
        Me.Controls.Add(Me.gridClientes)
        Me.Label54.SetBounds(548, 1736, 140, 24)
        Me.Controls.Add(Me.Label54)
        Me.cbEmpleados.SetBounds(692, 1736, 140, 24)
        Me.Controls.Add(Me.cbEmpleados)
        Me.GroupBox6.SetBounds(836, 1736, 140, 24)
        Me.Controls.Add(Me.GroupBox6)
        Me.txtYoutube.SetBounds(980, 1736, 140, 24)
        Me.Controls.Add(Me.txtYoutube)
        Me.Label60.SetBounds(0, 1890, 140, 24)
        Me.Controls.Add(Me.Label60)
        Me.txtLine.SetBounds(144, 1890, 140, 24)
        Me.Controls.Add(Me.txtLine)
        Me.Label52.SetBounds(288, 1890, 140, 24)
        Me.Controls.Add(Me.Label52)
        Me.txtTwitter.SetBounds(432, 1890, 140, 24)
        Me.Controls.Add(Me.txtTwitter)
        Me.Label49.SetBounds(576, 1890, 140, 24)
        Me.Controls.Add(Me.Label49)
        Me.txtFacebook.SetBounds(720, 1890, 140, 24)
        Me.Controls.Add(Me.txtFacebook)
        Me.txtEmail2.SetBounds(864, 1890, 140, 24)
        Me.Controls.Add(Me.txtEmail2)
        Me.Label50.SetBounds(1008, 1890, 140, 24)
        Me.Controls.Add(Me.Label50)
        Me.Label51.SetBounds(0, 1918, 140, 24)
        Me.Controls.Add(Me.Label51)
        Me.picClientesEmpleado.SetBounds(144, 1918, 140, 24)
        Me.Controls.Add(Me.picClientesEmpleado)
        Me.Label46.SetBounds(288, 1918, 140, 24)
        Me.Controls.Add(Me.Label46)
        Me.Label45.SetBounds(432, 1918, 140, 24)
        Me.Controls.Add(Me.Label45)
        Me.Label32.SetBounds(576, 1918, 140, 24)
        Me.Controls.Add(Me.Label32)
        Me.txtFechaAlta.SetBounds(720, 1918, 140, 24)
        Me.Controls.Add(Me.txtFechaAlta)
        Me.GroupBox3.SetBounds(864, 1918, 140, 24)
        Me.Controls.Add(Me.GroupBox3)
        Me.picCalcular.SetBounds(1008, 1918, 140, 24)
        Me.Controls.Add(Me.picCalcular)
        Me.txtRiesgoCurso.SetBounds(0, 1946, 140, 24)
        Me.Controls.Add(Me.txtRiesgoCurso)
        Me.txtRiesgoMaximo.SetBounds(144, 1946, 140, 24)
        Me.Controls.Add(Me.txtRiesgoMaximo)
        Me.Label36.SetBounds(288, 1946, 140, 24)
        Me.Controls.Add(Me.Label36)
        Me.Label38.SetBounds(432, 1946, 140, 24)
        Me.Controls.Add(Me.Label38)
        Me.GroupBox2.SetBounds(576, 1946, 140, 24)
        Me.Controls.Add(Me.GroupBox2)
        Me.cbTransportista.SetBounds(720, 1946, 140, 24)
        Me.Controls.Add(Me.cbTransportista)
        Me.Label31.SetBounds(864, 1946, 140, 24)
        Me.Controls.Add(Me.Label31)
        Me.cbPortes.SetBounds(1008, 1946, 140, 24)
        Me.Controls.Add(Me.cbPortes)
        Me.cbVencimientos.SetBounds(0, 1974, 140, 24)
        Me.Controls.Add(Me.cbVencimientos)
        Me.cbFPago.SetBounds(144, 1974, 140, 24)
        Me.Controls.Add(Me.cbFPago)
        Me.Label33.SetBounds(288, 1974, 140, 24)
        Me.Controls.Add(Me.Label33)
        Me.Label34.SetBounds(432, 1974, 140, 24)
        Me.Controls.Add(Me.Label34)
        Me.Label35.SetBounds(576, 1974, 140, 24)
        Me.Controls.Add(Me.Label35)
        Me.GroupBox1.SetBounds(720, 1974, 140, 24)
        Me.Controls.Add(Me.GroupBox1)
        Me.lblObligatorioCuenta.SetBounds(864, 1974, 140, 24)
        Me.Controls.Add(Me.lblObligatorioCuenta)
        Me.lblObligatorioBanco.SetBounds(1008, 1974, 140, 24)
        Me.Controls.Add(Me.lblObligatorioBanco)
        Me.txtSwift.SetBounds(0, 2002, 140, 24)
        Me.Controls.Add(Me.txtSwift)
        Me.txtCuenta.SetBounds(144, 2002, 140, 24)
        Me.Controls.Add(Me.txtCuenta)
        Me.Label27.SetBounds(288, 2002, 140, 24)
        Me.Controls.Add(Me.Label27)
        Me.Label28.SetBounds(432, 2002, 140, 24)
        Me.Controls.Add(Me.Label28)
        Me.txtIBAN.SetBounds(576, 2002, 140, 24)
        Me.Controls.Add(Me.txtIBAN)
        Me.txtNomBanco.SetBounds(720, 2002, 140, 24)
        Me.Controls.Add(Me.txtNomBanco)
        Me.Label29.SetBounds(864, 2002, 140, 24)
        Me.Controls.Add(Me.Label29)
        Me.Label30.SetBounds(1008, 2002, 140, 24)
        Me.Controls.Add(Me.Label30)
        Me.cmdMenosDatos.SetBounds(0, 2030, 140, 24)
        Me.Controls.Add(Me.cmdMenosDatos)
        Me.Label9.SetBounds(144, 2030, 140, 24)
        Me.Controls.Add(Me.Label9)
        Me.txtWeb.SetBounds(288, 2030, 140, 24)
        Me.Controls.Add(Me.txtWeb)
        Me.PictureBox5.SetBounds(432, 2030, 140, 24)
        Me.Controls.Add(Me.PictureBox5)
        Me.Label44.SetBounds(576, 2030, 140, 24)
        Me.Controls.Add(Me.Label44)
        Me.cbTarifas.SetBounds(720, 2030, 140, 24)
        Me.Controls.Add(Me.cbTarifas)
        Me.frMensaje.SetBounds(864, 2030, 140, 24)
        Me.Controls.Add(Me.frMensaje)
        Me.Label43.SetBounds(1008, 2030, 140, 24)
        Me.Controls.Add(Me.Label43)
        Me.cmdMasDatos.SetBounds(0, 2058, 140, 24)
        Me.Controls.Add(Me.cmdMasDatos)
        Me.Label26.SetBounds(144, 2058, 140, 24)
        Me.Controls.Add(Me.Label26)
        Me.cbTipoCliente.SetBounds(288, 2058, 140, 24)
        Me.Controls.Add(Me.cbTipoCliente)
        Me.frDirEnt.SetBounds(432, 2058, 140, 24)
        Me.Controls.Add(Me.frDirEnt)
        Me.Panel7.SetBounds(576, 2058, 140, 24)
        Me.Controls.Add(Me.Panel7)
        Me.cbPais_Ent.SetBounds(720, 2058, 140, 24)
        Me.Controls.Add(Me.cbPais_Ent)
        Me.txtDirEnt.SetBounds(864, 2058, 140, 24)
        Me.Controls.Add(Me.txtDirEnt)
        Me.Label18.SetBounds(1008, 2058, 140, 24)
        Me.Controls.Add(Me.Label18)
        Me.Label22.SetBounds(0, 2086, 140, 24)
        Me.Controls.Add(Me.Label22)
        Me.txtCPEnt.SetBounds(144, 2086, 140, 24)
        Me.Controls.Add(Me.txtCPEnt)
        Me.Label21.SetBounds(288, 2086, 140, 24)
        Me.Controls.Add(Me.Label21)
        Me.txtProvEnt.SetBounds(432, 2086, 140, 24)
        Me.Controls.Add(Me.txtProvEnt)
        Me.Label20.SetBounds(576, 2086, 140, 24)
        Me.Controls.Add(Me.Label20)
        Me.Label19.SetBounds(720, 2086, 140, 24)
        Me.Controls.Add(Me.Label19)
        Me.txtPobEnt.SetBounds(864, 2086, 140, 24)
        Me.Controls.Add(Me.txtPobEnt)
        Me.txtContacto.SetBounds(1008, 2086, 140, 24)
        Me.Controls.Add(Me.txtContacto)
        Me.Label23.SetBounds(0, 2114, 140, 24)
        Me.Controls.Add(Me.Label23)
        Me.frTab.SetBounds(144, 2114, 140, 24)
        Me.Controls.Add(Me.frTab)
        Me.btnAgenda.SetBounds(288, 2114, 140, 24)
        Me.Controls.Add(Me.btnAgenda)
        Me.btnEnviarEmail.SetBounds(432, 2114, 140, 24)
        Me.Controls.Add(Me.btnEnviarEmail)
        Me.btnEstadisticaXProducto.SetBounds(576, 2114, 140, 24)
        Me.Controls.Add(Me.btnEstadisticaXProducto)
        Me.btnVentasAnuales.SetBounds(720, 2114, 140, 24)
        Me.Controls.Add(Me.btnVentasAnuales)
        Me.btnEstadisticas.SetBounds(864, 2114, 140, 24)
        Me.Controls.Add(Me.btnEstadisticas)
        Me.btnVentasDiarias.SetBounds(1008, 2114, 140, 24)
        Me.Controls.Add(Me.btnVentasDiarias)
        Me.btnTablonNotas.SetBounds(0, 2142, 140, 24)
        Me.Controls.Add(Me.btnTablonNotas)
        Me.frPresupuestos.SetBounds(144, 2142, 140, 24)
        Me.Controls.Add(Me.frPresupuestos)
        Me.cmdNuevoVentaTPV.SetBounds(288, 2142, 140, 24)
        Me.Controls.Add(Me.cmdNuevoVentaTPV)
        Me.frRegistros.SetBounds(432, 2142, 140, 24)
        Me.Controls.Add(Me.frRegistros)
        Me.txtPendiente.SetBounds(576, 2142, 140, 24)
        Me.Controls.Add(Me.txtPendiente)
        Me.lblInfoPendiente.SetBounds(720, 2142, 140, 24)
        Me.Controls.Add(Me.lblInfoPendiente)
        Me.cmdBuscarVenta.SetBounds(864, 2142, 140, 24)
        Me.Controls.Add(Me.cmdBuscarVenta)
        Me.cmdNuevoPresupuesto.SetBounds(1008, 2142, 140, 24)
        Me.Controls.Add(Me.cmdNuevoPresupuesto)
        Me.Label11.SetBounds(0, 2170, 140, 24)
        Me.Controls.Add(Me.Label11)
        Me.gridVentas.SetBounds(144, 2170, 400, 150)
        Me.Controls.Add(Me.gridVentas)
        Me.frLlamadas.SetBounds(548, 2170, 140, 24)
        Me.Controls.Add(Me.frLlamadas)
        Me.frNuevaLlamada.SetBounds(692, 2170, 140, 24)
        Me.Controls.Add(Me.frNuevaLlamada)
        Me.cmdCancelarLlamada.SetBounds(836, 2170, 140, 24)
        Me.Controls.Add(Me.cmdCancelarLlamada)
        Me.cmdAceptarLlamada.SetBounds(980, 2170, 140, 24)
        Me.Controls.Add(Me.cmdAceptarLlamada)
        Me.Label25.SetBounds(0, 2324, 140, 24)
        Me.Controls.Add(Me.Label25)
        Me.txtNuevaLlamada.SetBounds(144, 2324, 140, 24)
        Me.Controls.Add(Me.txtNuevaLlamada)
        Me.frLlamaCliente.SetBounds(288, 2324, 140, 24)
        Me.Controls.Add(Me.frLlamaCliente)
        Me.frLlamamos.SetBounds(432, 2324, 140, 24)
        Me.Controls.Add(Me.frLlamamos)
        Me.lblLlaman.SetBounds(576, 2324, 140, 24)
        Me.Controls.Add(Me.lblLlaman)
        Me.lblLlamamos.SetBounds(720, 2324, 140, 24)
        Me.Controls.Add(Me.lblLlamamos)
        Me.Label24.SetBounds(864, 2324, 140, 24)
        Me.Controls.Add(Me.Label24)
        Me.gridLlamadas.SetBounds(0, 2352, 400, 150)
        Me.Controls.Add(Me.gridLlamadas)
        Me.cmdLlamamos.SetBounds(404, 2352, 140, 24)
        Me.Controls.Add(Me.cmdLlamamos)
        Me.cmdNosLlaman.SetBounds(548, 2352, 140, 24)
        Me.Controls.Add(Me.cmdNosLlaman)
        Me.frEstadisticas.SetBounds(692, 2352, 140, 24)
        Me.Controls.Add(Me.frEstadisticas)
        Me.chartEstadisticas.SetBounds(836, 2352, 400, 150)
        Me.Controls.Add(Me.chartEstadisticas)
        Me.Label37.SetBounds(0, 2506, 140, 24)
        Me.Controls.Add(Me.Label37)
        Me.gridEstadisticas.SetBounds(144, 2506, 400, 150)
        Me.Controls.Add(Me.gridEstadisticas)
        Me.Panel8.SetBounds(548, 2506, 140, 24)
        Me.Controls.Add(Me.Panel8)
        Me.txtMensaje.SetBounds(692, 2506, 140, 24)
        Me.Controls.Add(Me.txtMensaje)
        Me.lblIngMensaje.SetBounds(836, 2506, 140, 24)
        Me.Controls.Add(Me.lblIngMensaje)
        Me.cmdEliminarMensaje.SetBounds(980, 2506, 140, 24)
        Me.Controls.Add(Me.cmdEliminarMensaje)
        Me.lblMensaje.SetBounds(0, 2660, 140, 24)
        Me.Controls.Add(Me.lblMensaje)
        Me.cmdNuevoMensaje.SetBounds(144, 2660, 140, 24)
        Me.Controls.Add(Me.cmdNuevoMensaje)
        Me.cmdGuardarMensaje.SetBounds(288, 2660, 140, 24)
        Me.Controls.Add(Me.cmdGuardarMensaje)
        Me.cmdAlbaranes.SetBounds(432, 2660, 140, 24)
        Me.Controls.Add(Me.cmdAlbaranes)
        Me.cmdPresupuestos.SetBounds(576, 2660, 140, 24)
        Me.Controls.Add(Me.cmdPresupuestos)
        Me.cmdHistEnvios.SetBounds(720, 2660, 140, 24)
        Me.Controls.Add(Me.cmdHistEnvios)
        Me.cmdFacturas.SetBounds(864, 2660, 140, 24)
        Me.Controls.Add(Me.cmdFacturas)
        Me.cmdMensaje.SetBounds(1008, 2660, 140, 24)
        Me.Controls.Add(Me.cmdMensaje)
        Me.cmdComunicacion.SetBounds(0, 2688, 140, 24)
        Me.Controls.Add(Me.cmdComunicacion)
        Me.Button10.SetBounds(144, 2688, 140, 24)
        Me.Controls.Add(Me.Button10)
        Me.Panel1.SetBounds(288, 2688, 140, 24)
        Me.Controls.Add(Me.Panel1)
        Me.Label8.SetBounds(432, 2688, 140, 24)
        Me.Controls.Add(Me.Label8)
        Me.chkVip.SetBounds(576, 2688, 140, 24)
        Me.Controls.Add(Me.chkVip)
        Me.chkClienteMuerto.SetBounds(720, 2688, 140, 24)
        Me.Controls.Add(Me.chkClienteMuerto)
        Me.chkNoAtender.SetBounds(864, 2688, 140, 24)
        Me.Controls.Add(Me.chkNoAtender)
        Me.btnRespuestas.SetBounds(1008, 2688, 140, 24)
        Me.Controls.Add(Me.btnRespuestas)
        Me.frVehiculo.SetBounds(0, 2716, 140, 24)
        Me.Controls.Add(Me.frVehiculo)
        Me.btnCitaVehiculo.SetBounds(144, 2716, 140, 24)
        Me.Controls.Add(Me.btnCitaVehiculo)
        Me.cmdHistorico.SetBounds(288, 2716, 140, 24)
        Me.Controls.Add(Me.cmdHistorico)
        Me.btnNuevoVehiculo.SetBounds(432, 2716, 140, 24)
        Me.Controls.Add(Me.btnNuevoVehiculo)
        Me.gridVehiculos.SetBounds(576, 2716, 400, 150)
        Me.Controls.Add(Me.gridVehiculos)
        Me.Button16.SetBounds(980, 2716, 140, 24)
        Me.Controls.Add(Me.Button16)
        Me.GroupBox8.SetBounds(0, 2870, 140, 24)
        Me.Controls.Add(Me.GroupBox8)
        Me.cmdDirEnt.SetBounds(144, 2870, 140, 24)
        Me.Controls.Add(Me.cmdDirEnt)
        Me.frHistoricoVehiculos.SetBounds(288, 2870, 140, 24)
        Me.Controls.Add(Me.frHistoricoVehiculos)
        Me.gridHistoricoVehiculos.SetBounds(432, 2870, 400, 150)
        Me.Controls.Add(Me.gridHistoricoVehiculos)
        Me.btSalirHistVehiculos.SetBounds(836, 2870, 140, 24)
        Me.Controls.Add(Me.btSalirHistVehiculos)
        Me.Label92.SetBounds(980, 2870, 140, 24)
        Me.Controls.Add(Me.Label92)
        Me.btnRecogida.SetBounds(0, 3024, 140, 24)
        Me.Controls.Add(Me.btnRecogida)
        Me.btnOrdenTrabajo.SetBounds(144, 3024, 140, 24)
        Me.Controls.Add(Me.btnOrdenTrabajo)
        Me.picEnviarCorreo2.SetBounds(288, 3024, 140, 24)
        Me.Controls.Add(Me.picEnviarCorreo2)
        Me.picFacebook.SetBounds(432, 3024, 140, 24)
        Me.Controls.Add(Me.picFacebook)
        Me.cmdHistOTrabajo.SetBounds(576, 3024, 140, 24)
        Me.Controls.Add(Me.cmdHistOTrabajo)
        Me.cmHistPresu.SetBounds(720, 3024, 140, 24)
        Me.Controls.Add(Me.cmHistPresu)
        Me.cmdHistRecepcion.SetBounds(864, 3024, 140, 24)
        Me.Controls.Add(Me.cmdHistRecepcion)
        Me.cmdHistFacturas.SetBounds(1008, 3024, 140, 24)
        Me.Controls.Add(Me.cmdHistFacturas)
        Me.cmdDevoluciones.SetBounds(0, 3052, 140, 24)
        Me.Controls.Add(Me.cmdDevoluciones)
        Me.cmdFacturasPendientes.SetBounds(144, 3052, 140, 24)
        Me.Controls.Add(Me.cmdFacturasPendientes)
        Me.cmdHistDevoluciones.SetBounds(288, 3052, 140, 24)
        Me.Controls.Add(Me.cmdHistDevoluciones)
        Me.cmdRevisiones.SetBounds(432, 3052, 140, 24)
        Me.Controls.Add(Me.cmdRevisiones)
        Me.cmdAlertas.SetBounds(576, 3052, 140, 24)
        Me.Controls.Add(Me.cmdAlertas)
        Me.cmdHistEnvios2.SetBounds(720, 3052, 140, 24)
        Me.Controls.Add(Me.cmdHistEnvios2)
        Me.cmdComunicacion2.SetBounds(864, 3052, 140, 24)
        Me.Controls.Add(Me.cmdComunicacion2)
        Me.lblTituloMenu.SetBounds(1008, 3052, 140, 24)
        Me.Controls.Add(Me.lblTituloMenu)
        Me.cmdRecogidas.SetBounds(0, 3080, 140, 24)
        Me.Controls.Add(Me.cmdRecogidas)
        Me.cmdPresupuesto.SetBounds(144, 3080, 140, 24)
        Me.Controls.Add(Me.cmdPresupuesto)
        Me.cmdOrdenesTrabajo.SetBounds(288, 3080, 140, 24)
        Me.Controls.Add(Me.cmdOrdenesTrabajo)
        Me.cmdFactura.SetBounds(432, 3080, 140, 24)
        Me.Controls.Add(Me.cmdFactura)
        Me.fr_SeparacionH1.SetBounds(576, 3080, 140, 24)
        Me.Controls.Add(Me.fr_SeparacionH1)
        Me.cmdRecuperar.SetBounds(720, 3080, 140, 24)
        Me.Controls.Add(Me.cmdRecuperar)
        Me.txtBuscarXMatricula.SetBounds(864, 3080, 140, 24)
        Me.Controls.Add(Me.txtBuscarXMatricula)
        Me.Label93.SetBounds(1008, 3080, 140, 24)
        Me.Controls.Add(Me.Label93)
        Me.dtpSoloLoPdteHasta.SetBounds(0, 3108, 140, 24)
        Me.Controls.Add(Me.dtpSoloLoPdteHasta)
        Me.chkDirEnv.SetBounds(144, 3108, 140, 24)
        Me.Controls.Add(Me.chkDirEnv)
        Me.chkDirFact.SetBounds(288, 3108, 140, 24)
        Me.Controls.Add(Me.chkDirFact)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1280, 900)
        Me.Name = "frmClientesTalleres"
        Me.Text = "Clientes"
        Me.ResumeLayout(False)
    End Sub

End Class

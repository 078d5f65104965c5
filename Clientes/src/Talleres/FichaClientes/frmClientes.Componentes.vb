' frmClientes: the InitializeComponent its designer pieces lack (they declare the controls and nothing
' creates them). Written from the declarations, in the plainest working form: each control with its
' Name, on the form (buttons, then fields, labels and the rest, in declaration order); each grid with the columns declared for it and those the
' code reads by name (the code adds their rows: users add none). No design: positions are a plain flow.
Partial Public Class frmClientes

    Friend WithEvents colObservacionesFecha As DataGridViewTextBoxColumn
    Friend WithEvents colObservacionesUsuario As DataGridViewTextBoxColumn
    Friend WithEvents colObservacionesObservaciones As DataGridViewTextBoxColumn
    Friend WithEvents txtArticulo As TextBox
    Friend WithEvents chInformeAvanzado As CheckBox

    Private Sub InitializeComponent()
        AsignarAlias()
        components = New System.ComponentModel.Container()
        SuspendLayout()
        Panel1 = New Panel() With {.Name = "Panel1"}
        txtDescuento = New TextBox() With {.Name = "txtDescuento"}
        Label8 = New Label() With {.Name = "Label8"}
        chkVip = New CheckBox() With {.Name = "chkVip"}
        chkClienteMuerto = New CheckBox() With {.Name = "chkClienteMuerto"}
        chkNoAtender = New CheckBox() With {.Name = "chkNoAtender"}
        cmdBuscar = New Button() With {.Name = "cmdBuscar"}
        Button2 = New Button() With {.Name = "Button2"}
        Button1 = New Button() With {.Name = "Button1"}
        frDirEnt = New Panel() With {.Name = "frDirEnt"}
        Label18 = New Label() With {.Name = "Label18"}
        txtCPEnt = New TextBox() With {.Name = "txtCPEnt"}
        txtProvEnt = New TextBox() With {.Name = "txtProvEnt"}
        Label19 = New Label() With {.Name = "Label19"}
        txtPobEnt = New TextBox() With {.Name = "txtPobEnt"}
        Label20 = New Label() With {.Name = "Label20"}
        txtDirEnt = New TextBox() With {.Name = "txtDirEnt"}
        Label21 = New Label() With {.Name = "Label21"}
        Label22 = New Label() With {.Name = "Label22"}
        txtCif = New TextBox() With {.Name = "txtCif"}
        txtNombre = New TextBox() With {.Name = "txtNombre"}
        txtNomComercial = New TextBox() With {.Name = "txtNomComercial"}
        frDirFact = New Panel() With {.Name = "frDirFact"}
        Label17 = New Label() With {.Name = "Label17"}
        txtCPFact = New TextBox() With {.Name = "txtCPFact"}
        txtProvFact = New TextBox() With {.Name = "txtProvFact"}
        Label13 = New Label() With {.Name = "Label13"}
        txtPobFact = New TextBox() With {.Name = "txtPobFact"}
        Label7 = New Label() With {.Name = "Label7"}
        txtDirFact = New TextBox() With {.Name = "txtDirFact"}
        Label6 = New Label() With {.Name = "Label6"}
        Label16 = New Label() With {.Name = "Label16"}
        cmdDirEnt = New Button() With {.Name = "cmdDirEnt"}
        cmdDirFact = New Button() With {.Name = "cmdDirFact"}
        Label2 = New Label() With {.Name = "Label2"}
        txtEmail = New TextBox() With {.Name = "txtEmail"}
        Label5 = New Label() With {.Name = "Label5"}
        txtMovil = New TextBox() With {.Name = "txtMovil"}
        Label15 = New Label() With {.Name = "Label15"}
        Label50 = New Label() With {.Name = "Label50"}
        Label51 = New Label() With {.Name = "Label51"}
        picClientesEmpleado = New PictureBox() With {.Name = "picClientesEmpleado"}
        Label46 = New Label() With {.Name = "Label46"}
        Label45 = New Label() With {.Name = "Label45"}
        PictureBox5 = New PictureBox() With {.Name = "PictureBox5"}
        txtLine = New TextBox() With {.Name = "txtLine"}
        Label52 = New Label() With {.Name = "Label52"}
        txtWhatsapp = New TextBox() With {.Name = "txtWhatsapp"}
        Label47 = New Label() With {.Name = "Label47"}
        txtTelefono2 = New TextBox() With {.Name = "txtTelefono2"}
        Label53 = New Label() With {.Name = "Label53"}
        cbEmpleados = New ComboBox() With {.Name = "cbEmpleados"}
        lblnomEmp = New Label() With {.Name = "lblnomEmp"}
        gridClientes = New DataGridView() With {.Name = "gridClientes"}
        Label54 = New Label() With {.Name = "Label54"}
        codigo_cli = New DataGridViewTextBoxColumn() With {.Name = "codigo_cli"}
        Nombre = New DataGridViewTextBoxColumn() With {.Name = "Nombre"}
        frEnviarEmail = New Panel() With {.Name = "frEnviarEmail"}
        cmdCancelarEmail = New Button() With {.Name = "cmdCancelarEmail"}
        cmdEnviarEmail = New Button() With {.Name = "cmdEnviarEmail"}
        txtMensajeCorreo = New TextBox() With {.Name = "txtMensajeCorreo"}
        Label55 = New Label() With {.Name = "Label55"}
        txtDirEnvio = New TextBox() With {.Name = "txtDirEnvio"}
        Label57 = New Label() With {.Name = "Label57"}
        Label58 = New Label() With {.Name = "Label58"}
        txtAsunto = New TextBox() With {.Name = "txtAsunto"}
        Label56 = New Label() With {.Name = "Label56"}
        frListaClientes = New Panel() With {.Name = "frListaClientes"}
        lblCaracteres = New Label() With {.Name = "lblCaracteres"}
        Label59 = New Label() With {.Name = "Label59"}
        PictureBox1 = New PictureBox() With {.Name = "PictureBox1"}
        PictureBox2 = New PictureBox() With {.Name = "PictureBox2"}
        picYoutube = New PictureBox() With {.Name = "picYoutube"}
        txtYoutube = New TextBox() With {.Name = "txtYoutube"}
        Label60 = New Label() With {.Name = "Label60"}
        GroupBox7 = New GroupBox() With {.Name = "GroupBox7"}
        optDebito = New RadioButton() With {.Name = "optDebito"}
        optCredito = New RadioButton() With {.Name = "optCredito"}
        lblObligatorioCuenta = New Label() With {.Name = "lblObligatorioCuenta"}
        lblObligatorioBanco = New Label() With {.Name = "lblObligatorioBanco"}
        txtVenc2 = New TextBox() With {.Name = "txtVenc2"}
        lblVencimiento = New Label() With {.Name = "lblVencimiento"}
        txtPendiente = New TextBox() With {.Name = "txtPendiente"}
        lblInfoPendiente = New Label() With {.Name = "lblInfoPendiente"}
        frPagos = New Panel() With {.Name = "frPagos"}
        lblInfoSaldo = New Label() With {.Name = "lblInfoSaldo"}
        Label61 = New Label() With {.Name = "Label61"}
        frEliminarPago = New Panel() With {.Name = "frEliminarPago"}
        frEliminacionFactura = New Panel() With {.Name = "frEliminacionFactura"}
        Button4 = New Button() With {.Name = "Button4"}
        Label62 = New Label() With {.Name = "Label62"}
        Panel5 = New Panel() With {.Name = "Panel5"}
        Label63 = New Label() With {.Name = "Label63"}
        Label64 = New Label() With {.Name = "Label64"}
        Button5 = New Button() With {.Name = "Button5"}
        Label65 = New Label() With {.Name = "Label65"}
        Button6 = New Button() With {.Name = "Button6"}
        gridPagos = New DataGridView() With {.Name = "gridPagos"}
        lblTotalSaldo = New Label() With {.Name = "lblTotalSaldo"}
        Label66 = New Label() With {.Name = "Label66"}
        lblNumFacturaCobro = New Label() With {.Name = "lblNumFacturaCobro"}
        Label67 = New Label() With {.Name = "Label67"}
        Button7 = New Button() With {.Name = "Button7"}
        Label70 = New Label() With {.Name = "Label70"}
        Label69 = New Label() With {.Name = "Label69"}
        Label68 = New Label() With {.Name = "Label68"}
        txtVenc3 = New TextBox() With {.Name = "txtVenc3"}
        txtVenc1 = New TextBox() With {.Name = "txtVenc1"}
        frVencimientos = New Panel() With {.Name = "frVencimientos"}
        Label71 = New Label() With {.Name = "Label71"}
        cbZona = New ComboBox() With {.Name = "cbZona"}
        cbPais_Fact = New ComboBox() With {.Name = "cbPais_Fact"}
        cbPais_Ent = New ComboBox() With {.Name = "cbPais_Ent"}
        frRegistros = New Panel() With {.Name = "frRegistros"}
        Button9 = New Button() With {.Name = "Button9"}
        Label72 = New Label() With {.Name = "Label72"}
        gridRegistros = New DataGridView() With {.Name = "gridRegistros"}
        lblInfoCliente = New Label() With {.Name = "lblInfoCliente"}
        cmdNuevoVentaTPV = New Button() With {.Name = "cmdNuevoVentaTPV"}
        Label10 = New Label() With {.Name = "Label10"}
        regSM = New RegistroGarraVio() With {.Name = "regSM"}
        Button8 = New Button() With {.Name = "Button8"}
        frPasarelaCobros = New Panel() With {.Name = "frPasarelaCobros"}
        Label74 = New Label() With {.Name = "Label74"}
        txtPWPasarela = New TextBox() With {.Name = "txtPWPasarela"}
        Label73 = New Label() With {.Name = "Label73"}
        txtIDPasarela = New TextBox() With {.Name = "txtIDPasarela"}
        PictureBox3 = New PictureBox() With {.Name = "PictureBox3"}
        lblInfoDistribucion = New Label() With {.Name = "lblInfoDistribucion"}
        tmrDatafono = New Timer(components)
        frBotonera = New PanelRedondeado() With {.Name = "frBotonera"}
        Label75 = New Label() With {.Name = "Label75"}
        Botonera1 = New TableLayoutPanel() With {.Name = "Botonera1"}
        Label81 = New Label() With {.Name = "Label81"}
        Label79 = New Label() With {.Name = "Label79"}
        Label78 = New Label() With {.Name = "Label78"}
        email_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "email_azure_1"}
        pais_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "pais_azure_1"}
        licencia_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "licencia_azure_1"}
        FechaInicio_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "FechaInicio_azure_1"}
        f_caducidad_Azure_1 = New DataGridViewTextBoxColumn() With {.Name = "f_caducidad_Azure_1"}
        ultimo_Acceso_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "ultimo_Acceso_azure_1"}
        HoraAcceso_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "HoraAcceso_azure_1"}
        NroAccesos_Azure_1 = New DataGridViewTextBoxColumn() With {.Name = "NroAccesos_Azure_1"}
        NroFacutar_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "NroFacutar_azure_1"}
        estadoLicencia_Azure_1 = New DataGridViewTextBoxColumn() With {.Name = "estadoLicencia_Azure_1"}
        cTipolicencia_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "cTipolicencia_azure_1"}
        tipoLicencia_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "tipoLicencia_azure_1"}
        version_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "version_azure_1"}
        disco_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "disco_azure_1"}
        procesaador_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "procesaador_azure_1"}
        codPrograma_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "codPrograma_azure_1"}
        TABLA_1 = New DataGridViewTextBoxColumn() With {.Name = "TABLA_1"}
        LicTemporal_Azure_1 = New DataGridViewTextBoxColumn() With {.Name = "LicTemporal_Azure_1"}
        btnEnviarRenovaciones = New Button() With {.Name = "btnEnviarRenovaciones"}
        btnEnviarActualizaciones = New Button() With {.Name = "btnEnviarActualizaciones"}
        btnGuardarBoteAct = New Button() With {.Name = "btnGuardarBoteAct"}
        lblNumLlamadas = New Label() With {.Name = "lblNumLlamadas"}
        cmdTpv = New Button() With {.Name = "cmdTpv"}
        cmdRecuperar = New Button() With {.Name = "cmdRecuperar"}
        cmdComprobarAlbaranes = New Button() With {.Name = "cmdComprobarAlbaranes"}
        cmdComprobarRenovaciones = New Button() With {.Name = "cmdComprobarRenovaciones"}
        cmdEnviarPromos = New Button() With {.Name = "cmdEnviarPromos"}
        Copiar = New DataGridViewImageColumn() With {.Name = "Copiar"}
        borrar = New DataGridViewImageColumn() With {.Name = "borrar"}
        Modificar = New DataGridViewImageColumn() With {.Name = "Modificar"}
        numero = New DataGridViewTextBoxColumn() With {.Name = "numero"}
        tipoToString = New DataGridViewTextBoxColumn() With {.Name = "tipoToString"}
        codTipoAlbaran = New DataGridViewTextBoxColumn() With {.Name = "codTipoAlbaran"}
        fechaVenta = New DataGridViewTextBoxColumn() With {.Name = "fechaVenta"}
        datoscliente = New DataGridViewTextBoxColumn() With {.Name = "datoscliente"}
        VerEstadistica = New DataGridViewImageColumn() With {.Name = "VerEstadistica"}
        Conceptos = New DataGridViewTextBoxColumn() With {.Name = "Conceptos"}
        MostrarFormaPago = New DataGridViewImageColumn() With {.Name = "MostrarFormaPago"}
        colCliente = New DataGridViewTextBoxColumn() With {.Name = "cliente"}
        estado = New DataGridViewTextBoxColumn() With {.Name = "estado"}
        totalPresupuesto = New DataGridViewTextBoxColumn() With {.Name = "totalPresupuesto"}
        valirpf = New DataGridViewTextBoxColumn() With {.Name = "valirpf"}
        irpf_porcentaje = New DataGridViewTextBoxColumn() With {.Name = "irpf_porcentaje"}
        valrEquiv = New DataGridViewTextBoxColumn() With {.Name = "valrEquiv"}
        rEquiv_porcentaje = New DataGridViewTextBoxColumn() With {.Name = "rEquiv_porcentaje"}
        Ver = New DataGridViewImageColumn() With {.Name = "Ver"}
        Enviar = New DataGridViewImageColumn() With {.Name = "Enviar"}
        movimientos = New DataGridViewImageColumn() With {.Name = "movimientos"}
        frVerEstadisticas = New GroupBox() With {.Name = "frVerEstadisticas"}
        tmrTopBaja = New Timer(components)
        tmrTop = New Timer(components)
        frComparativa = New Panel() With {.Name = "frComparativa"}
        cbProductos = New ComboBox() With {.Name = "cbProductos"}
        frTotalGastos = New GroupBox() With {.Name = "frTotalGastos"}
        lblTotalGastos = New Label() With {.Name = "lblTotalGastos"}
        frTotalFacturas = New GroupBox() With {.Name = "frTotalFacturas"}
        lblTotalFacturas = New Label() With {.Name = "lblTotalFacturas"}
        cmdCerrarEstadistica = New Button() With {.Name = "cmdCerrarEstadistica"}
        chartComparativa = New DataVisualization.Charting.Chart() With {.Name = "chartComparativa"}
        Label92 = New Label() With {.Name = "Label92"}
        lblMensajePrivado = New Label() With {.Name = "lblMensajePrivado"}
        btnEnviarMP = New Button() With {.Name = "btnEnviarMP"}
        tmrMensajePrivado = New Timer(components)
        frPromo = New Panel() With {.Name = "frPromo"}
        lblClientesPromo = New Label() With {.Name = "lblClientesPromo"}
        chkClientesPromo = New CheckBox() With {.Name = "chkClientesPromo"}
        cmdCargarIA = New Button() With {.Name = "cmdCargarIA"}
        chkGenerico = New CheckBox() With {.Name = "chkGenerico"}
        cmdAlbaranesAVellerel = New Button() With {.Name = "cmdAlbaranesAVellerel"}
        Button16 = New Button() With {.Name = "Button16"}
        chartFacturas = New DataVisualization.Charting.Chart() With {.Name = "chartFacturas"}
        cmdVentasXMeses = New Button() With {.Name = "cmdVentasXMeses"}
        Label95 = New Label() With {.Name = "Label95"}
        GroupBox10 = New GroupBox() With {.Name = "GroupBox10"}
        frEstadisticaXMeses = New GroupBox() With {.Name = "frEstadisticaXMeses"}
        cmdGraficoFac = New Button() With {.Name = "cmdGraficoFac"}
        cmdGraficoAlb = New Button() With {.Name = "cmdGraficoAlb"}
        cmdGraficoPresu = New Button() With {.Name = "cmdGraficoPresu"}
        chkEsExtranjero = New CheckBox() With {.Name = "chkEsExtranjero"}
        cmdComprasWeb = New Button() With {.Name = "cmdComprasWeb"}
        cmdAsistenciaAzure = New Button() With {.Name = "cmdAsistenciaAzure"}
        Label3 = New Label() With {.Name = "Label3"}
        txtTelefono = New TextBox() With {.Name = "txtTelefono"}
        Label9 = New Label() With {.Name = "Label9"}
        Label14 = New Label() With {.Name = "Label14"}
        txtWeb = New TextBox() With {.Name = "txtWeb"}
        Label12 = New Label() With {.Name = "Label12"}
        Label4 = New Label() With {.Name = "Label4"}
        cmdGuardar = New Button() With {.Name = "cmdGuardar"}
        cmdEliminar = New Button() With {.Name = "cmdEliminar"}
        cmdNuevo = New Button() With {.Name = "cmdNuevo"}
        gridObservaciones = New DataGridView() With {.Name = "gridObservaciones"}
        cmdSalir = New Button() With {.Name = "cmdSalir"}
        cmdHistEnvios = New Button() With {.Name = "cmdHistEnvios"}
        Button10 = New Button() With {.Name = "Button10"}
        cmdComunicacion = New Button() With {.Name = "cmdComunicacion"}
        cmdMensaje = New Button() With {.Name = "cmdMensaje"}
        cmdFacturas = New Button() With {.Name = "cmdFacturas"}
        cmdPresupuestos = New Button() With {.Name = "cmdPresupuestos"}
        frTab = New Panel() With {.Name = "frTab"}
        frObservaciones = New Panel() With {.Name = "frObservaciones"}
        Panel2 = New Panel() With {.Name = "Panel2"}
        lblTitulo = New Label() With {.Name = "lblTitulo"}
        Panel6 = New Panel() With {.Name = "Panel6"}
        frPresupuestos = New Panel() With {.Name = "frPresupuestos"}
        txtContacto = New TextBox() With {.Name = "txtContacto"}
        Label23 = New Label() With {.Name = "Label23"}
        Panel8 = New Panel() With {.Name = "Panel8"}
        cmdEliminarMensaje = New Button() With {.Name = "cmdEliminarMensaje"}
        lblMensaje = New Label() With {.Name = "lblMensaje"}
        cmdNuevoMensaje = New Button() With {.Name = "cmdNuevoMensaje"}
        cmdGuardarMensaje = New Button() With {.Name = "cmdGuardarMensaje"}
        cmdBuscarVenta = New Button() With {.Name = "cmdBuscarVenta"}
        cmdNuevoPresupuesto = New Button() With {.Name = "cmdNuevoPresupuesto"}
        Label11 = New Label() With {.Name = "Label11"}
        gridVentas = New DataGridView() With {.Name = "gridVentas"}
        frModificacion = New Panel() With {.Name = "frModificacion"}
        cmdCancelar = New Button() With {.Name = "cmdCancelar"}
        tmrResaltoMensaje = New Timer(components)
        lblIngMensaje = New Label() With {.Name = "lblIngMensaje"}
        txtMensaje = New TextBox() With {.Name = "txtMensaje"}
        frLlamadas = New Panel() With {.Name = "frLlamadas"}
        lblLlaman = New Label() With {.Name = "lblLlaman"}
        lblLlamamos = New Label() With {.Name = "lblLlamamos"}
        Label24 = New Label() With {.Name = "Label24"}
        gridLlamadas = New DataGridView() With {.Name = "gridLlamadas"}
        cmdLlamamos = New Button() With {.Name = "cmdLlamamos"}
        cmdNosLlaman = New Button() With {.Name = "cmdNosLlaman"}
        frNuevaLlamada = New Panel() With {.Name = "frNuevaLlamada"}
        cmdCancelarLlamada = New Button() With {.Name = "cmdCancelarLlamada"}
        cmdAceptarLlamada = New Button() With {.Name = "cmdAceptarLlamada"}
        Label25 = New Label() With {.Name = "Label25"}
        txtNuevaLlamada = New TextBox() With {.Name = "txtNuevaLlamada"}
        Label26 = New Label() With {.Name = "Label26"}
        cbTipoCliente = New ComboBox() With {.Name = "cbTipoCliente"}
        frMasDatos = New Panel() With {.Name = "frMasDatos"}
        cmdMenosDatos = New Button() With {.Name = "cmdMenosDatos"}
        cmdMasDatos = New Button() With {.Name = "cmdMasDatos"}
        tmrMasDatos = New Timer(components)
        Label32 = New Label() With {.Name = "Label32"}
        txtFechaAlta = New TextBox() With {.Name = "txtFechaAlta"}
        GroupBox3 = New GroupBox() With {.Name = "GroupBox3"}
        txtRiesgoCurso = New TextBox() With {.Name = "txtRiesgoCurso"}
        txtRiesgoMaximo = New TextBox() With {.Name = "txtRiesgoMaximo"}
        Label36 = New Label() With {.Name = "Label36"}
        Label38 = New Label() With {.Name = "Label38"}
        GroupBox2 = New GroupBox() With {.Name = "GroupBox2"}
        cbTransportista = New ComboBox() With {.Name = "cbTransportista"}
        Label31 = New Label() With {.Name = "Label31"}
        cbPortes = New ComboBox() With {.Name = "cbPortes"}
        cbVencimientos = New ComboBox() With {.Name = "cbVencimientos"}
        cbFPago = New ComboBox() With {.Name = "cbFPago"}
        Label33 = New Label() With {.Name = "Label33"}
        Label34 = New Label() With {.Name = "Label34"}
        Label35 = New Label() With {.Name = "Label35"}
        GroupBox1 = New GroupBox() With {.Name = "GroupBox1"}
        txtSwift = New TextBox() With {.Name = "txtSwift"}
        txtCuenta = New MaskedTextBox() With {.Name = "txtCuenta"}
        Label27 = New Label() With {.Name = "Label27"}
        Label28 = New Label() With {.Name = "Label28"}
        txtIBAN = New TextBox() With {.Name = "txtIBAN"}
        txtNomBanco = New TextBox() With {.Name = "txtNomBanco"}
        Label29 = New Label() With {.Name = "Label29"}
        Label30 = New Label() With {.Name = "Label30"}
        tmrMenosDatos = New Timer(components)
        frEstadisticas = New Panel() With {.Name = "frEstadisticas"}
        Label37 = New Label() With {.Name = "Label37"}
        gridEstadisticas = New DataGridView() With {.Name = "gridEstadisticas"}
        picCalcular = New PictureBox() With {.Name = "picCalcular"}
        frBuscaPresupuesto = New Panel() With {.Name = "frBuscaPresupuesto"}
        GroupBox4 = New GroupBox() With {.Name = "GroupBox4"}
        txtNumero = New TextBox() With {.Name = "txtNumero"}
        Label1 = New Label() With {.Name = "Label1"}
        GroupBox5 = New GroupBox() With {.Name = "GroupBox5"}
        dtpHasta = New DateTimePicker() With {.Name = "dtpHasta"}
        Label39 = New Label() With {.Name = "Label39"}
        dtpDesde = New DateTimePicker() With {.Name = "dtpDesde"}
        Label40 = New Label() With {.Name = "Label40"}
        cmdFiltroVentas = New Button() With {.Name = "cmdFiltroVentas"}
        chartEstadisticas = New DataVisualization.Charting.Chart() With {.Name = "chartEstadisticas"}
        Mes = New DataGridViewTextBoxColumn() With {.Name = "Mes"}
        NumVentas = New DataGridViewTextBoxColumn() With {.Name = "NumVentas"}
        Neto = New DataGridViewTextBoxColumn() With {.Name = "Neto"}
        Descuento = New DataGridViewTextBoxColumn() With {.Name = "Descuento"}
        Impuesto = New DataGridViewTextBoxColumn() With {.Name = "Impuesto"}
        Total = New DataGridViewTextBoxColumn() With {.Name = "Total"}
        totalEntero = New DataGridViewTextBoxColumn() With {.Name = "totalEntero"}
        Bandera = New PictureBox() With {.Name = "Bandera"}
        frEliminar = New Panel() With {.Name = "frEliminar"}
        Panel4 = New Panel() With {.Name = "Panel4"}
        cmdEliminarProducto = New Button() With {.Name = "cmdEliminarProducto"}
        Label41 = New Label() With {.Name = "Label41"}
        Button3 = New Button() With {.Name = "Button3"}
        lblInfo = New Label() With {.Name = "lblInfo"}
        lblDescripcion = New Label() With {.Name = "lblDescripcion"}
        Label42 = New Label() With {.Name = "Label42"}
        txtRecargo = New TextBox() With {.Name = "txtRecargo"}
        lblRecargo = New Label() With {.Name = "lblRecargo"}
        frRecargo = New GroupBox() With {.Name = "frRecargo"}
        optNingunRecargo = New RadioButton() With {.Name = "optNingunRecargo"}
        optREquiv = New RadioButton() With {.Name = "optREquiv"}
        optIRPF = New RadioButton() With {.Name = "optIRPF"}
        tmrResaltoBoton = New Timer(components)
        frMensaje = New Panel() With {.Name = "frMensaje"}
        Label43 = New Label() With {.Name = "Label43"}
        tmrNoAtender = New Timer(components)
        tmrResaltoNuevo = New Timer(components)
        Label44 = New Label() With {.Name = "Label44"}
        cbTarifas = New ComboBox() With {.Name = "cbTarifas"}
        cmdAlbaranes = New Button() With {.Name = "cmdAlbaranes"}
        frHistEnvios = New Panel() With {.Name = "frHistEnvios"}
        Label48 = New Label() With {.Name = "Label48"}
        gridHistEnvios = New DataGridView() With {.Name = "gridHistEnvios"}
        frLlamaCliente = New Panel() With {.Name = "frLlamaCliente"}
        frLlamamos = New Panel() With {.Name = "frLlamamos"}
        GroupBox6 = New GroupBox() With {.Name = "GroupBox6"}
        picTwitter = New PictureBox() With {.Name = "picTwitter"}
        picFacebook = New PictureBox() With {.Name = "picFacebook"}
        txtTwitter = New TextBox() With {.Name = "txtTwitter"}
        Label49 = New Label() With {.Name = "Label49"}
        txtFacebook = New TextBox() With {.Name = "txtFacebook"}
        txtEmail2 = New TextBox() With {.Name = "txtEmail2"}
        Label76 = New Label() With {.Name = "Label76"}
        RadioButton2 = New RadioButton() With {.Name = "RadioButton2"}
        RadioButton1 = New RadioButton() With {.Name = "RadioButton1"}
        Botonera2 = New TableLayoutPanel() With {.Name = "Botonera2"}
        Label82 = New Label() With {.Name = "Label82"}
        tmrMovBotonera = New Timer(components)
        Label85 = New Label() With {.Name = "Label85"}
        chkDistribuidor = New CheckBox() With {.Name = "chkDistribuidor"}
        cmdYoutube = New Button() With {.Name = "cmdYoutube"}
        Button11 = New Button() With {.Name = "Button11"}
        cmdVisorAzure = New Button() With {.Name = "cmdVisorAzure"}
        cmdVersionAnterior = New Button() With {.Name = "cmdVersionAnterior"}
        cmdAnalytics = New Button() With {.Name = "cmdAnalytics"}
        cmdMySQL = New Button() With {.Name = "cmdMySQL"}
        lblFormaPago = New Label() With {.Name = "lblFormaPago"}
        picEnviarCorreo1 = New PictureBox() With {.Name = "picEnviarCorreo1"}
        EliminarRegistro = New DataGridViewImageColumn() With {.Name = "EliminarRegistro"}
        FechaRegistro = New DataGridViewTextBoxColumn() With {.Name = "FechaRegistro"}
        HoraRegistro = New DataGridViewTextBoxColumn() With {.Name = "HoraRegistro"}
        NroLicencia = New DataGridViewTextBoxColumn() With {.Name = "NroLicencia"}
        Disco = New DataGridViewTextBoxColumn() With {.Name = "Disco"}
        Procesador = New DataGridViewTextBoxColumn() With {.Name = "Procesador"}
        colLicencia = New DataGridViewTextBoxColumn() With {.Name = "Licencia"}
        caducidad_Anual = New DataGridViewTextBoxColumn() With {.Name = "caducidad_Anual"}
        caducidad_Mantenimiento = New DataGridViewTextBoxColumn() With {.Name = "caducidad_Mantenimiento"}
        ID = New DataGridViewTextBoxColumn() With {.Name = "ID"}
        Version = New DataGridViewTextBoxColumn() With {.Name = "Version"}
        Quitar = New DataGridViewTextBoxColumn() With {.Name = "Quitar"}
        Local = New DataGridViewTextBoxColumn() With {.Name = "Local"}
        Quien = New DataGridViewTextBoxColumn() With {.Name = "Quien"}
        codPrograma = New DataGridViewTextBoxColumn() With {.Name = "codPrograma"}
        codRegistro = New DataGridViewTextBoxColumn() With {.Name = "codRegistro"}
        numEnvio = New DataGridViewTextBoxColumn() With {.Name = "numEnvio"}
        EliminarEnvio = New DataGridViewImageColumn() With {.Name = "EliminarEnvio"}
        DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn2"}
        DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn3"}
        DireccionEnvio = New DataGridViewTextBoxColumn() With {.Name = "DireccionEnvio"}
        Mostrar = New DataGridViewImageColumn() With {.Name = "Mostrar"}
        DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn4"}
        DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn5"}
        respCorreo = New DataGridViewTextBoxColumn() With {.Name = "respCorreo"}
        codigoObs = New DataGridViewTextBoxColumn() With {.Name = "codigoObs"}
        Eliminar = New DataGridViewImageColumn() With {.Name = "Eliminar"}
        Fecha = New DataGridViewTextBoxColumn() With {.Name = "Fecha"}
        Texto = New DataGridViewTextBoxColumn() With {.Name = "Texto"}
        picEnviarCorreo2 = New PictureBox() With {.Name = "picEnviarCorreo2"}
        regAz = New RegistroAzure() With {.Name = "regAz"}
        Button12 = New Button() With {.Name = "Button12"}
        cmdVisor = New Button() With {.Name = "cmdVisor"}
        idLlamada = New DataGridViewTextBoxColumn() With {.Name = "idLlamada"}
        FechaLlamada = New DataGridViewTextBoxColumn() With {.Name = "FechaLlamada"}
        HoraLlamada = New DataGridViewTextBoxColumn() With {.Name = "HoraLlamada"}
        DescLlamada = New DataGridViewTextBoxColumn() With {.Name = "DescLlamada"}
        EmpleadoLlamada = New DataGridViewTextBoxColumn() With {.Name = "EmpleadoLlamada"}
        TipoLlamada = New DataGridViewTextBoxColumn() With {.Name = "TipoLlamada"}
        llamadarecibida = New DataGridViewTextBoxColumn() With {.Name = "llamadarecibida"}
        EliminarLlamada = New DataGridViewImageColumn() With {.Name = "EliminarLlamada"}
        lblLeyenda = New Label() With {.Name = "lblLeyenda"}
        gridAzure = New DataGridView() With {.Name = "gridAzure"}
        id_Azure = New DataGridViewTextBoxColumn() With {.Name = "id_Azure"}
        Programa_Azure = New DataGridViewTextBoxColumn() With {.Name = "Programa_Azure"}
        Modificar_Az = New DataGridViewImageColumn() With {.Name = "Modificar_Az"}
        cliente_Azure = New DataGridViewTextBoxColumn() With {.Name = "cliente_Azure"}
        Telefono_Azure = New DataGridViewTextBoxColumn() With {.Name = "Telefono_Azure"}
        Email_Azure = New DataGridViewTextBoxColumn() With {.Name = "Email_Azure"}
        Pais_Azure = New DataGridViewTextBoxColumn() With {.Name = "Pais_Azure"}
        licencia_azure = New DataGridViewTextBoxColumn() With {.Name = "licencia_azure"}
        Fecha_Alta_Azure = New DataGridViewTextBoxColumn() With {.Name = "Fecha_Alta_Azure"}
        F_Caducidad_Azure = New DataGridViewTextBoxColumn() With {.Name = "F_Caducidad_Azure"}
        Ultimo_Acceso_Azure = New DataGridViewTextBoxColumn() With {.Name = "Ultimo_Acceso_Azure"}
        Hora_Acceso_Azure = New DataGridViewTextBoxColumn() With {.Name = "Hora_Acceso_Azure"}
        NroAccesos_Azure = New DataGridViewTextBoxColumn() With {.Name = "NroAccesos_Azure"}
        NroFacturas_Azure = New DataGridViewTextBoxColumn() With {.Name = "NroFacturas_Azure"}
        estadoLicencia_Azure = New DataGridViewTextBoxColumn() With {.Name = "estadoLicencia_Azure"}
        cTipoLicencia_Azure = New DataGridViewTextBoxColumn() With {.Name = "cTipoLicencia_Azure"}
        tipoLicencia_Azure = New DataGridViewTextBoxColumn() With {.Name = "tipoLicencia_Azure"}
        VersionCliente_Azure = New DataGridViewTextBoxColumn() With {.Name = "VersionCliente_Azure"}
        disco_Azure = New DataGridViewTextBoxColumn() With {.Name = "disco_Azure"}
        procesador_Azure = New DataGridViewTextBoxColumn() With {.Name = "procesador_Azure"}
        codPrograma_Azure = New DataGridViewTextBoxColumn() With {.Name = "codPrograma_Azure"}
        cmdActualizarRegistros = New Button() With {.Name = "cmdActualizarRegistros"}
        cmdBuscarDemosLicencias = New Button() With {.Name = "cmdBuscarDemosLicencias"}
        cmdRegistroNew = New Button() With {.Name = "cmdRegistroNew"}
        frRegistroAlbaranes = New Panel() With {.Name = "frRegistroAlbaranes"}
        btnRegresar = New Button() With {.Name = "btnRegresar"}
        Label84 = New Label() With {.Name = "Label84"}
        gridRegistroAlbaranes = New DataGridView() With {.Name = "gridRegistroAlbaranes"}
        DataGridViewImageColumn3 = New DataGridViewImageColumn() With {.Name = "DataGridViewImageColumn3"}
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn1"}
        DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn6"}
        DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn7"}
        DataGridViewTextBoxColumn8 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn8"}
        DataGridViewTextBoxColumn9 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn9"}
        DataGridViewTextBoxColumn10 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn10"}
        DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn11"}
        DataGridViewTextBoxColumn12 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn12"}
        DataGridViewTextBoxColumn13 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn13"}
        DataGridViewTextBoxColumn14 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn14"}
        DataGridViewTextBoxColumn15 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn15"}
        DataGridViewTextBoxColumn16 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn16"}
        DataGridViewTextBoxColumn17 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn17"}
        DataGridViewTextBoxColumn18 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn18"}
        DataGridViewTextBoxColumn19 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn19"}
        DataGridViewTextBoxColumn20 = New DataGridViewTextBoxColumn() With {.Name = "DataGridViewTextBoxColumn20"}
        Label86 = New Label() With {.Name = "Label86"}
        cmdActualizarRegistrosNuevo = New Button() With {.Name = "cmdActualizarRegistrosNuevo"}
        gridAzureNuevo = New DataGridView() With {.Name = "gridAzureNuevo"}
        btnRespuestas = New Button() With {.Name = "btnRespuestas"}
        cmdContConfi = New Button() With {.Name = "cmdContConfi"}
        btnLimpiarBD = New Button() With {.Name = "btnLimpiarBD"}
        btnTablonNotas = New Button() With {.Name = "btnTablonNotas"}
        Button19 = New Button() With {.Name = "Button19"}
        btnAgenda = New Button() With {.Name = "btnAgenda"}
        btnEnviarEmail = New Button() With {.Name = "btnEnviarEmail"}
        btnImprimirSobre = New Button() With {.Name = "btnImprimirSobre"}
        btnEstadisticaXProducto = New Button() With {.Name = "btnEstadisticaXProducto"}
        btnVentasAnuales = New Button() With {.Name = "btnVentasAnuales"}
        btnEstadisticas = New Button() With {.Name = "btnEstadisticas"}
        btnVentasDiarias = New Button() With {.Name = "btnVentasDiarias"}
        PictureBox4 = New PictureBox() With {.Name = "PictureBox4"}
        Panel7 = New Panel() With {.Name = "Panel7"}
        Panel9 = New Panel() With {.Name = "Panel9"}
        Label77 = New Label() With {.Name = "Label77"}
        Label80 = New Label() With {.Name = "Label80"}
        Label90 = New Label() With {.Name = "Label90"}
        Label89 = New Label() With {.Name = "Label89"}
        Label88 = New Label() With {.Name = "Label88"}
        Label83 = New Label() With {.Name = "Label83"}
        Label87 = New Label() With {.Name = "Label87"}
        Label91 = New Label() With {.Name = "Label91"}
        Borrar_hist = New DataGridViewImageColumn() With {.Name = "Borrar_hist"}
        Historial = New DataGridViewImageColumn() With {.Name = "Historial"}
        NroMovimiento = New DataGridViewTextBoxColumn() With {.Name = "NroMovimiento"}
        fechapago = New DataGridViewTextBoxColumn() With {.Name = "fechapago"}
        Debe = New DataGridViewTextBoxColumn() With {.Name = "Debe"}
        Haber = New DataGridViewTextBoxColumn() With {.Name = "Haber"}
        Saldo = New DataGridViewTextBoxColumn() With {.Name = "Saldo"}
        importePago = New DataGridViewTextBoxColumn() With {.Name = "importePago"}
        Pago = New DataGridViewTextBoxColumn() With {.Name = "Pago"}
        codFPago = New DataGridViewTextBoxColumn() With {.Name = "codFPago"}
        Devolucion = New DataGridViewTextBoxColumn() With {.Name = "Devolucion"}
        Deuda = New DataGridViewTextBoxColumn() With {.Name = "Deuda"}
        PagoXDevolucion = New DataGridViewTextBoxColumn() With {.Name = "PagoXDevolucion"}
        Forma_Pago = New DataGridViewTextBoxColumn() With {.Name = "Forma_Pago"}
        Observacion = New DataGridViewTextBoxColumn() With {.Name = "Observacion"}
        Empleado = New DataGridViewTextBoxColumn() With {.Name = "Empleado"}
        num_pago = New DataGridViewTextBoxColumn() With {.Name = "num_pago"}
        num_Abono = New DataGridViewTextBoxColumn() With {.Name = "num_Abono"}
        Button14 = New Button() With {.Name = "Button14"}
        Button13 = New Button() With {.Name = "Button13"}
        Button15 = New Button() With {.Name = "Button15"}
        bote = New BoteLicencias() With {.Name = "bote"}
        id_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "id_azure_1"}
        programa_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "programa_azure_1"}
        Modificar_az_1 = New DataGridViewImageColumn() With {.Name = "Modificar_az_1"}
        enviar_promo_1 = New DataGridViewImageColumn() With {.Name = "enviar_promo_1"}
        cliente_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "cliente_azure_1"}
        telefono_azure_1 = New DataGridViewTextBoxColumn() With {.Name = "telefono_azure_1"}
        Panel3 = New Panel() With {.Name = "Panel3"}
        colObservacionesFecha = New DataGridViewTextBoxColumn() With {.Name = "colObservacionesFecha"}
        colObservacionesUsuario = New DataGridViewTextBoxColumn() With {.Name = "colObservacionesUsuario"}
        colObservacionesObservaciones = New DataGridViewTextBoxColumn() With {.Name = "colObservacionesObservaciones"}
        txtArticulo = New TextBox() With {.Name = "txtArticulo"}
        chInformeAvanzado = New CheckBox() With {.Name = "chInformeAvanzado"}
        gridClientes.AllowUserToAddRows = False
        gridClientes.Columns.AddRange(codigo_cli, Nombre)
        gridVentas.AllowUserToAddRows = False
        gridVentas.Columns.AddRange(Copiar, borrar, Modificar, numero, tipoToString, codTipoAlbaran, fechaVenta, datoscliente, VerEstadistica, Conceptos, MostrarFormaPago, colCliente, estado, totalPresupuesto, valirpf, irpf_porcentaje, valrEquiv, rEquiv_porcentaje, Ver, Enviar, movimientos)
        gridVentas.Columns.Add("Concepto", "Concepto")
        gridVentas.Columns.Add("Fecha", "Fecha")
        gridVentas.Columns.Add("Nombre", "Nombre")
        gridVentas.Columns.Add("Pagada", "Pagada")
        gridVentas.Columns.Add("Tienda", "Tienda")
        gridVentas.Columns.Add("Tipo", "Tipo")
        gridEstadisticas.AllowUserToAddRows = False
        gridEstadisticas.Columns.AddRange(Mes, NumVentas, Neto, Descuento, Impuesto, Total, totalEntero)
        gridRegistros.AllowUserToAddRows = False
        gridRegistros.Columns.AddRange(EliminarRegistro, FechaRegistro, HoraRegistro, NroLicencia, Disco, Procesador, colLicencia, caducidad_Anual, caducidad_Mantenimiento, ID, Version, Quitar, Local, Quien, codPrograma, codRegistro)
        gridRegistros.Columns.Add("Codigo", "Codigo")
        gridRegistros.Columns.Add("Tienda", "Tienda")
        gridRegistros.Columns.Add("clmBorrar", "clmBorrar")
        gridRegistros.Columns.Add("clmCaducidad", "clmCaducidad")
        gridRegistros.Columns.Add("clmLicencia", "clmLicencia")
        gridRegistros.Columns.Add("entidad", "entidad")
        gridHistEnvios.AllowUserToAddRows = False
        gridHistEnvios.Columns.AddRange(numEnvio, EliminarEnvio, DataGridViewTextBoxColumn2, DataGridViewTextBoxColumn3, DireccionEnvio, Mostrar, DataGridViewTextBoxColumn4, DataGridViewTextBoxColumn5, respCorreo)
        gridHistEnvios.Columns.Add("colBorrarEnvioEmail", "colBorrarEnvioEmail")
        gridHistEnvios.Columns.Add("colErrorEnvio", "colErrorEnvio")
        gridObservaciones.AllowUserToAddRows = False
        gridObservaciones.Columns.AddRange(colObservacionesFecha, colObservacionesUsuario, colObservacionesObservaciones, codigoObs, Eliminar, Fecha, Texto)
        gridObservaciones.Columns.Add("colBorrarObser", "colBorrarObser")
        gridObservaciones.Columns.Add("idemail", "idemail")
        gridLlamadas.AllowUserToAddRows = False
        gridLlamadas.Columns.AddRange(idLlamada, FechaLlamada, HoraLlamada, DescLlamada, EmpleadoLlamada, TipoLlamada, llamadarecibida, EliminarLlamada)
        gridLlamadas.Columns.Add("Diferencia", "Diferencia")
        gridLlamadas.Columns.Add("Eliminar", "Eliminar")
        gridLlamadas.Columns.Add("id", "id")
        gridAzure.AllowUserToAddRows = False
        gridAzure.Columns.AddRange(id_Azure, Programa_Azure, Modificar_Az, cliente_Azure, Telefono_Azure, Email_Azure, Pais_Azure, licencia_azure, Fecha_Alta_Azure, F_Caducidad_Azure, Ultimo_Acceso_Azure, Hora_Acceso_Azure, NroAccesos_Azure, NroFacturas_Azure, estadoLicencia_Azure, cTipoLicencia_Azure, tipoLicencia_Azure, VersionCliente_Azure, disco_Azure, procesador_Azure, codPrograma_Azure)
        gridAzure.Columns.Add("Visible", "Visible")
        gridAzure.Columns.Add("serieWebNo", "serieWebNo")
        gridRegistroAlbaranes.AllowUserToAddRows = False
        gridRegistroAlbaranes.Columns.AddRange(DataGridViewImageColumn3, DataGridViewTextBoxColumn1, DataGridViewTextBoxColumn6, DataGridViewTextBoxColumn7, DataGridViewTextBoxColumn8, DataGridViewTextBoxColumn9, DataGridViewTextBoxColumn10, DataGridViewTextBoxColumn11, DataGridViewTextBoxColumn12, DataGridViewTextBoxColumn13, DataGridViewTextBoxColumn14, DataGridViewTextBoxColumn15, DataGridViewTextBoxColumn16, DataGridViewTextBoxColumn17, DataGridViewTextBoxColumn18, DataGridViewTextBoxColumn19, DataGridViewTextBoxColumn20)
        gridPagos.AllowUserToAddRows = False
        gridPagos.Columns.AddRange(Borrar_hist, Historial, NroMovimiento, fechapago, Debe, Haber, Saldo, importePago, Pago, codFPago, Devolucion, Deuda, PagoXDevolucion, Forma_Pago, Observacion, Empleado, num_pago, num_Abono)
        gridPagos.Columns.Add("BtnRegistro", "BtnRegistro")
        gridPagos.Columns.Add("CodPago", "CodPago")
        gridPagos.Columns.Add("Eliminar", "Eliminar")
        gridPagos.Columns.Add("codFactura", "codFactura")
        gridAzureNuevo.AllowUserToAddRows = False
        gridAzureNuevo.Columns.AddRange(id_azure_1, programa_azure_1, Modificar_az_1, enviar_promo_1, cliente_azure_1, telefono_azure_1, email_azure_1, pais_azure_1, licencia_azure_1, FechaInicio_azure_1, f_caducidad_Azure_1, ultimo_Acceso_azure_1, HoraAcceso_azure_1, NroAccesos_Azure_1, NroFacutar_azure_1, estadoLicencia_Azure_1, cTipolicencia_azure_1, tipoLicencia_azure_1, version_azure_1, disco_azure_1, procesaador_azure_1, codPrograma_azure_1, TABLA_1, LicTemporal_Azure_1)
        For Each columna As DataGridViewColumn In New DataGridViewColumn() {codigo_cli, Nombre, Copiar, borrar, Modificar, numero, tipoToString, codTipoAlbaran, fechaVenta, datoscliente, VerEstadistica, Conceptos, MostrarFormaPago, colCliente, estado, totalPresupuesto, valirpf, irpf_porcentaje, valrEquiv, rEquiv_porcentaje, Ver, Enviar, movimientos, Mes, NumVentas, Neto, Descuento, Impuesto, Total, totalEntero, EliminarRegistro, FechaRegistro, HoraRegistro, NroLicencia, Disco, Procesador, colLicencia, caducidad_Anual, caducidad_Mantenimiento, ID, Version, Quitar, Local, Quien, codPrograma, codRegistro, numEnvio, EliminarEnvio, DataGridViewTextBoxColumn2, DataGridViewTextBoxColumn3, DireccionEnvio, Mostrar, DataGridViewTextBoxColumn4, DataGridViewTextBoxColumn5, respCorreo, colObservacionesFecha, colObservacionesUsuario, colObservacionesObservaciones, codigoObs, Eliminar, Fecha, Texto, idLlamada, FechaLlamada, HoraLlamada, DescLlamada, EmpleadoLlamada, TipoLlamada, llamadarecibida, EliminarLlamada, id_Azure, Programa_Azure, Modificar_Az, cliente_Azure, Telefono_Azure, Email_Azure, Pais_Azure, licencia_azure, Fecha_Alta_Azure, F_Caducidad_Azure, Ultimo_Acceso_Azure, Hora_Acceso_Azure, NroAccesos_Azure, NroFacturas_Azure, estadoLicencia_Azure, cTipoLicencia_Azure, tipoLicencia_Azure, VersionCliente_Azure, disco_Azure, procesador_Azure, codPrograma_Azure, DataGridViewImageColumn3, DataGridViewTextBoxColumn1, DataGridViewTextBoxColumn6, DataGridViewTextBoxColumn7, DataGridViewTextBoxColumn8, DataGridViewTextBoxColumn9, DataGridViewTextBoxColumn10, DataGridViewTextBoxColumn11, DataGridViewTextBoxColumn12, DataGridViewTextBoxColumn13, DataGridViewTextBoxColumn14, DataGridViewTextBoxColumn15, DataGridViewTextBoxColumn16, DataGridViewTextBoxColumn17, DataGridViewTextBoxColumn18, DataGridViewTextBoxColumn19, DataGridViewTextBoxColumn20, Borrar_hist, Historial, NroMovimiento, fechapago, Debe, Haber, Saldo, importePago, Pago, codFPago, Devolucion, Deuda, PagoXDevolucion, Forma_Pago, Observacion, Empleado, num_pago, num_Abono, id_azure_1, programa_azure_1, Modificar_az_1, enviar_promo_1, cliente_azure_1, telefono_azure_1, email_azure_1, pais_azure_1, licencia_azure_1, FechaInicio_azure_1, f_caducidad_Azure_1, ultimo_Acceso_azure_1, HoraAcceso_azure_1, NroAccesos_Azure_1, NroFacutar_azure_1, estadoLicencia_Azure_1, cTipolicencia_azure_1, tipoLicencia_azure_1, version_azure_1, disco_azure_1, procesaador_azure_1, codPrograma_azure_1, TABLA_1, LicTemporal_Azure_1}
            columna.HeaderText = columna.Name
            columna.DataPropertyName = columna.Name
        Next
        Dim controles As Control() = {cmdBuscar, Button2, Button1, cmdDirEnt, cmdDirFact, cmdCancelarEmail, cmdEnviarEmail, Button4, Button5, Button6, Button7, Button9, cmdNuevoVentaTPV, Button8, btnEnviarRenovaciones, btnEnviarActualizaciones, btnGuardarBoteAct, cmdTpv, cmdRecuperar, cmdComprobarAlbaranes, cmdComprobarRenovaciones, cmdEnviarPromos, cmdCerrarEstadistica, btnEnviarMP, cmdCargarIA, cmdAlbaranesAVellerel, Button16, cmdVentasXMeses, cmdGraficoFac, cmdGraficoAlb, cmdGraficoPresu, cmdComprasWeb, cmdAsistenciaAzure, cmdGuardar, cmdEliminar, cmdNuevo, cmdSalir, cmdHistEnvios, Button10, cmdComunicacion, cmdMensaje, cmdFacturas, cmdPresupuestos, cmdEliminarMensaje, cmdNuevoMensaje, cmdGuardarMensaje, cmdBuscarVenta, cmdNuevoPresupuesto, cmdCancelar, cmdLlamamos, cmdNosLlaman, cmdCancelarLlamada, cmdAceptarLlamada, cmdMenosDatos, cmdMasDatos, cmdFiltroVentas, cmdEliminarProducto, Button3, cmdAlbaranes, cmdYoutube, Button11, cmdVisorAzure, cmdVersionAnterior, cmdAnalytics, cmdMySQL, Button12, cmdVisor, cmdActualizarRegistros, cmdBuscarDemosLicencias, cmdRegistroNew, btnRegresar, cmdActualizarRegistrosNuevo, btnRespuestas, cmdContConfi, btnLimpiarBD, btnTablonNotas, Button19, btnAgenda, btnEnviarEmail, btnImprimirSobre, btnEstadisticaXProducto, btnVentasAnuales, btnEstadisticas, btnVentasDiarias, Button14, Button13, Button15, txtDescuento, chkVip, chkClienteMuerto, chkNoAtender, txtCPEnt, txtProvEnt, txtPobEnt, txtDirEnt, txtCif, txtNombre, txtNomComercial, txtCPFact, txtProvFact, txtPobFact, txtDirFact, txtEmail, txtMovil, txtLine, txtWhatsapp, txtTelefono2, cbEmpleados, txtMensajeCorreo, txtDirEnvio, txtAsunto, txtYoutube, optDebito, optCredito, txtVenc2, txtPendiente, txtVenc3, txtVenc1, cbZona, cbPais_Fact, cbPais_Ent, txtPWPasarela, txtIDPasarela, cbProductos, chkClientesPromo, chkGenerico, chkEsExtranjero, txtTelefono, txtWeb, txtContacto, txtMensaje, txtNuevaLlamada, cbTipoCliente, txtFechaAlta, txtRiesgoCurso, txtRiesgoMaximo, cbTransportista, cbPortes, cbVencimientos, cbFPago, txtSwift, txtCuenta, txtIBAN, txtNomBanco, txtNumero, dtpHasta, dtpDesde, txtRecargo, optNingunRecargo, optREquiv, optIRPF, cbTarifas, txtTwitter, txtFacebook, txtEmail2, RadioButton2, RadioButton1, chkDistribuidor, txtArticulo, chInformeAvanzado, Label8, Label18, Label19, Label20, Label21, Label22, Label17, Label13, Label7, Label6, Label16, Label2, Label5, Label15, Label50, Label51, Label46, Label45, Label52, Label47, Label53, lblnomEmp, Label54, Label55, Label57, Label58, Label56, lblCaracteres, Label59, Label60, lblObligatorioCuenta, lblObligatorioBanco, lblVencimiento, lblInfoPendiente, lblInfoSaldo, Label61, Label62, Label63, Label64, Label65, lblTotalSaldo, Label66, lblNumFacturaCobro, Label67, Label70, Label69, Label68, Label71, Label72, lblInfoCliente, Label10, Label74, Label73, lblInfoDistribucion, Label75, Label81, Label79, Label78, lblNumLlamadas, lblTotalGastos, lblTotalFacturas, Label92, lblMensajePrivado, lblClientesPromo, Label95, Label3, Label9, Label14, Label12, Label4, lblTitulo, Label23, lblMensaje, Label11, lblIngMensaje, lblLlaman, lblLlamamos, Label24, Label25, Label26, Label32, Label36, Label38, Label31, Label33, Label34, Label35, Label27, Label28, Label29, Label30, Label37, Label1, Label39, Label40, Label41, lblInfo, lblDescripcion, Label42, lblRecargo, Label43, Label44, Label48, Label49, Label76, Label82, Label85, lblFormaPago, lblLeyenda, Label84, Label86, Label77, Label80, Label90, Label89, Label88, Label83, Label87, Label91, Panel1, frDirEnt, frDirFact, picClientesEmpleado, PictureBox5, gridClientes, frEnviarEmail, frListaClientes, PictureBox1, PictureBox2, picYoutube, GroupBox7, frPagos, frEliminarPago, frEliminacionFactura, Panel5, gridPagos, frVencimientos, frRegistros, gridRegistros, regSM, frPasarelaCobros, PictureBox3, frBotonera, Botonera1, frVerEstadisticas, frComparativa, frTotalGastos, frTotalFacturas, chartComparativa, frPromo, chartFacturas, GroupBox10, frEstadisticaXMeses, gridObservaciones, frTab, frObservaciones, Panel2, Panel6, frPresupuestos, Panel8, gridVentas, frModificacion, frLlamadas, gridLlamadas, frNuevaLlamada, frMasDatos, GroupBox3, GroupBox2, GroupBox1, frEstadisticas, gridEstadisticas, picCalcular, frBuscaPresupuesto, GroupBox4, GroupBox5, chartEstadisticas, Bandera, frEliminar, Panel4, frRecargo, frMensaje, frHistEnvios, gridHistEnvios, frLlamaCliente, frLlamamos, GroupBox6, picTwitter, picFacebook, Botonera2, picEnviarCorreo1, picEnviarCorreo2, regAz, gridAzure, frRegistroAlbaranes, gridRegistroAlbaranes, gridAzureNuevo, PictureBox4, Panel7, Panel9, bote, Panel3}
        Dim x As Integer = 4, y As Integer = 4, alto As Integer = 0
        For Each control As Control In controles
            If x + control.Width > 1240 Then x = 4 : y += alto + 4 : alto = 0
            control.Location = New Point(x, y)
            If TypeOf control Is Label OrElse TypeOf control Is Button Then control.Text = control.Name
            x += control.Width + 4 : alto = Math.Max(alto, control.Height)
        Next
        ' The frames the code shows when their job comes start hidden.
        For Each marco As Control In {frBotonera, frBuscaPresupuesto, frDirEnt, frDirFact, frEliminar, frEnviarEmail, frEstadisticas, frHistEnvios, frListaClientes, frLlamadas, frMasDatos, frMensaje, frModificacion, frNuevaLlamada, frObservaciones, frPagos, frPresupuestos, frRegistroAlbaranes, frRegistros, frTab, frVerEstadisticas}
            marco.Visible = False
        Next
        Controls.AddRange(controles)
        Name = "frmClientes"
        AutoScroll = True
        ClientSize = New Size(1250, 900)
        ResumeLayout(False)
    End Sub

End Class

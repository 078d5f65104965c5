-- frmClientesTalleres (frmMenuTalleres, frmBuscarClientesTalleres): the tables and columns their SQL names,
-- plainest form. The customer table is the one the other screens use. guardar_datos (frmClientesTalleres.GrabarCliente.vb)
-- writes nombre, cif, direccion_fact ...; MostrarCliente (.MostrarCliente.vb) reads Nombre, Nif, DomicilioFiscal ...: the names it
-- reads are the written columns, as generated columns (as frmClientes' below). The values come quoted: text.
ALTER TABLE clientes ADD COLUMN IF NOT EXISTS activo citext,
  ADD COLUMN IF NOT EXISTS avisar_financiera citext,
  ADD COLUMN IF NOT EXISTS banco citext,
  ADD COLUMN IF NOT EXISTS cif citext,
  ADD COLUMN IF NOT EXISTS cliente_muerto citext,
  ADD COLUMN IF NOT EXISTS cliente_vip citext,
  ADD COLUMN IF NOT EXISTS contacto citext,
  ADD COLUMN IF NOT EXISTS cp_ent citext,
  ADD COLUMN IF NOT EXISTS cp_fact citext,
  ADD COLUMN IF NOT EXISTS cuenta_bancaria citext,
  ADD COLUMN IF NOT EXISTS descuento citext,
  ADD COLUMN IF NOT EXISTS direccion_ent citext,
  ADD COLUMN IF NOT EXISTS direccion_fact citext,
  ADD COLUMN IF NOT EXISTS distribuidoradscrito numeric,
  ADD COLUMN IF NOT EXISTS email citext,
  ADD COLUMN IF NOT EXISTS email2 citext,
  ADD COLUMN IF NOT EXISTS es_distribuidor citext,
  ADD COLUMN IF NOT EXISTS es_extranjero citext,
  ADD COLUMN IF NOT EXISTS esdebito boolean,
  ADD COLUMN IF NOT EXISTS facebook citext,
  ADD COLUMN IF NOT EXISTS fecha_creacion citext,
  ADD COLUMN IF NOT EXISTS iban citext,
  ADD COLUMN IF NOT EXISTS id numeric,
  ADD COLUMN IF NOT EXISTS id_comercial citext,
  ADD COLUMN IF NOT EXISTS id_distri_principal citext,
  ADD COLUMN IF NOT EXISTS id_forma_pago citext,
  ADD COLUMN IF NOT EXISTS id_pais_ent citext,
  ADD COLUMN IF NOT EXISTS id_pais_fact citext,
  ADD COLUMN IF NOT EXISTS id_tarifa citext,
  ADD COLUMN IF NOT EXISTS id_transportista citext,
  ADD COLUMN IF NOT EXISTS id_vencimiento citext,
  ADD COLUMN IF NOT EXISTS idtienda numeric,
  ADD COLUMN IF NOT EXISTS irpf numeric,
  ADD COLUMN IF NOT EXISTS line citext,
  ADD COLUMN IF NOT EXISTS menu_alternativo citext,
  ADD COLUMN IF NOT EXISTS movil citext,
  ADD COLUMN IF NOT EXISTS no_atender citext,
  ADD COLUMN IF NOT EXISTS nom_comercial citext,
  ADD COLUMN IF NOT EXISTS nombre citext,
  ADD COLUMN IF NOT EXISTS observaciones2 citext,
  ADD COLUMN IF NOT EXISTS op_ningun_recargo citext,
  ADD COLUMN IF NOT EXISTS persona_contacto citext,
  ADD COLUMN IF NOT EXISTS poblacion_ent citext,
  ADD COLUMN IF NOT EXISTS poblacion_fact citext,
  ADD COLUMN IF NOT EXISTS porcentaje_anticipo citext,
  ADD COLUMN IF NOT EXISTS porcentaje_cta_aho citext,
  ADD COLUMN IF NOT EXISTS portes citext,
  ADD COLUMN IF NOT EXISTS provincia_ent citext,
  ADD COLUMN IF NOT EXISTS provincia_fact citext,
  ADD COLUMN IF NOT EXISTS recargo numeric,
  ADD COLUMN IF NOT EXISTS riesgo_concedido citext,
  ADD COLUMN IF NOT EXISTS score numeric,
  ADD COLUMN IF NOT EXISTS swift citext,
  ADD COLUMN IF NOT EXISTS tanto_po_recargo citext,
  ADD COLUMN IF NOT EXISTS telefono citext,
  ADD COLUMN IF NOT EXISTS telefono2 citext,
  ADD COLUMN IF NOT EXISTS tipo_cliente citext,
  ADD COLUMN IF NOT EXISTS twitter citext,
  ADD COLUMN IF NOT EXISTS venc_1 citext,
  ADD COLUMN IF NOT EXISTS venc_2 citext,
  ADD COLUMN IF NOT EXISTS venc_3 citext,
  ADD COLUMN IF NOT EXISTS web citext,
  ADD COLUMN IF NOT EXISTS whatsapp citext,
  ADD COLUMN IF NOT EXISTS youtube citext,
  ADD COLUMN IF NOT EXISTS zona citext;
DO $$ BEGIN
  IF EXISTS (SELECT 1 FROM information_schema.columns WHERE table_name = 'clientes' AND is_generated = 'NEVER' AND column_name IN ('ncliente', 'domiciliofiscal', 'poblacionfiscal', 'provinciafiscal', 'cpfiscal', 'paisfiscal', 'domicilioent', 'poblacionent', 'provinciaent', 'cpent', 'paisent', 'tlfn2', 'nombrebanco', 'ncuenta', 'fpago', 'dia', 'transporte', 'riesgo', 'tarifa', 'empleado', 'tipo', 'vencimiento1', 'vencimiento2', 'vencimiento3', 'clientemuerto', 'noatender', 'vips', 'esextranjero', 'distribuidorgrupo')) THEN
    ALTER TABLE clientes DROP COLUMN IF EXISTS ncliente, DROP COLUMN IF EXISTS domiciliofiscal, DROP COLUMN IF EXISTS poblacionfiscal, DROP COLUMN IF EXISTS provinciafiscal, DROP COLUMN IF EXISTS cpfiscal, DROP COLUMN IF EXISTS paisfiscal, DROP COLUMN IF EXISTS domicilioent, DROP COLUMN IF EXISTS poblacionent, DROP COLUMN IF EXISTS provinciaent, DROP COLUMN IF EXISTS cpent, DROP COLUMN IF EXISTS paisent, DROP COLUMN IF EXISTS tlfn2, DROP COLUMN IF EXISTS nombrebanco, DROP COLUMN IF EXISTS ncuenta, DROP COLUMN IF EXISTS fpago, DROP COLUMN IF EXISTS dia, DROP COLUMN IF EXISTS transporte, DROP COLUMN IF EXISTS riesgo, DROP COLUMN IF EXISTS tarifa, DROP COLUMN IF EXISTS empleado, DROP COLUMN IF EXISTS tipo, DROP COLUMN IF EXISTS vencimiento1, DROP COLUMN IF EXISTS vencimiento2, DROP COLUMN IF EXISTS vencimiento3, DROP COLUMN IF EXISTS clientemuerto, DROP COLUMN IF EXISTS noatender, DROP COLUMN IF EXISTS vips, DROP COLUMN IF EXISTS esextranjero, DROP COLUMN IF EXISTS distribuidorgrupo;
  END IF;
END $$;
ALTER TABLE clientes ADD COLUMN IF NOT EXISTS ncliente citext GENERATED ALWAYS AS (nom_comercial) STORED,
  ADD COLUMN IF NOT EXISTS domiciliofiscal citext GENERATED ALWAYS AS (direccion_fact) STORED,
  ADD COLUMN IF NOT EXISTS poblacionfiscal citext GENERATED ALWAYS AS (poblacion_fact) STORED,
  ADD COLUMN IF NOT EXISTS provinciafiscal citext GENERATED ALWAYS AS (provincia_fact) STORED,
  ADD COLUMN IF NOT EXISTS cpfiscal citext GENERATED ALWAYS AS (cp_fact) STORED,
  ADD COLUMN IF NOT EXISTS paisfiscal citext GENERATED ALWAYS AS (id_pais_fact) STORED,
  ADD COLUMN IF NOT EXISTS domicilioent citext GENERATED ALWAYS AS (direccion_ent) STORED,
  ADD COLUMN IF NOT EXISTS poblacionent citext GENERATED ALWAYS AS (poblacion_ent) STORED,
  ADD COLUMN IF NOT EXISTS provinciaent citext GENERATED ALWAYS AS (provincia_ent) STORED,
  ADD COLUMN IF NOT EXISTS cpent citext GENERATED ALWAYS AS (cp_ent) STORED,
  ADD COLUMN IF NOT EXISTS paisent citext GENERATED ALWAYS AS (id_pais_ent) STORED,
  ADD COLUMN IF NOT EXISTS tlfn2 citext GENERATED ALWAYS AS (telefono2) STORED,
  ADD COLUMN IF NOT EXISTS nombrebanco citext GENERATED ALWAYS AS (banco) STORED,
  ADD COLUMN IF NOT EXISTS ncuenta citext GENERATED ALWAYS AS (cuenta_bancaria) STORED,
  ADD COLUMN IF NOT EXISTS fpago citext GENERATED ALWAYS AS (id_forma_pago) STORED,
  ADD COLUMN IF NOT EXISTS dia citext GENERATED ALWAYS AS (id_vencimiento) STORED,
  ADD COLUMN IF NOT EXISTS transporte citext GENERATED ALWAYS AS (id_transportista) STORED,
  ADD COLUMN IF NOT EXISTS riesgo citext GENERATED ALWAYS AS (riesgo_concedido) STORED,
  ADD COLUMN IF NOT EXISTS tarifa citext GENERATED ALWAYS AS (id_tarifa) STORED,
  ADD COLUMN IF NOT EXISTS empleado citext GENERATED ALWAYS AS (id_comercial) STORED,
  ADD COLUMN IF NOT EXISTS tipo citext GENERATED ALWAYS AS (tipo_cliente) STORED,
  ADD COLUMN IF NOT EXISTS vencimiento1 citext GENERATED ALWAYS AS (venc_1) STORED,
  ADD COLUMN IF NOT EXISTS vencimiento2 citext GENERATED ALWAYS AS (venc_2) STORED,
  ADD COLUMN IF NOT EXISTS vencimiento3 citext GENERATED ALWAYS AS (venc_3) STORED,
  ADD COLUMN IF NOT EXISTS clientemuerto boolean GENERATED ALWAYS AS (lower(cliente_muerto::text) IN ('true', '1')) STORED,
  ADD COLUMN IF NOT EXISTS noatender boolean GENERATED ALWAYS AS (lower(no_atender::text) IN ('true', '1')) STORED,
  ADD COLUMN IF NOT EXISTS vips boolean GENERATED ALWAYS AS (lower(cliente_vip::text) IN ('true', '1')) STORED,
  ADD COLUMN IF NOT EXISTS esextranjero boolean GENERATED ALWAYS AS (lower(es_extranjero::text) IN ('true', '1')) STORED,
  ADD COLUMN IF NOT EXISTS distribuidorgrupo boolean GENERATED ALWAYS AS (lower(es_distribuidor::text) IN ('true', '1')) STORED;
-- The shop of this installation (frmMenuTalleres.ObtenerIdTienda).
CREATE TABLE IF NOT EXISTS parametros3 (idtienda numeric);
-- Work orders saved twice; the menu deletes the rows marked Usuario when it opens.
CREATE TABLE IF NOT EXISTS ot_duplicadas (numero numeric, usuario boolean);
-- The calls log (frmClientesTalleres.sacoUltimasLlamadas).
CREATE TABLE IF NOT EXISTS tbregistro_llamadas (codigo numeric, fecha timestamp, idcliente numeric, descripcion citext);
-- A customer's vehicles, the visits of each to the workshop, and the kilometres of the year.
CREATE TABLE IF NOT EXISTS vehiculos (idvehiculo numeric, idcliente numeric, matricula citext, marca citext, modelo citext, fechagrabacion timestamp);
CREATE TABLE IF NOT EXISTS clientesvehiculos_historico_view (idcliente numeric, orden numeric, vehiculo numeric, tipoorden citext, motivoorden citext,
    anomatriculacion numeric, km numeric, matricula citext, fechaentrada timestamp, fechasalida timestamp, horaentrada timestamp, horasalida timestamp,
    estadoreparacion citext, sustituto1 citext, sustituto2 citext, acondicionado citext, tipovehiculo citext, importe numeric);
CREATE TABLE IF NOT EXISTS vehiculostotalkilometros_view (ano numeric, km numeric);
-- The record of each customer added (guardar_datos).
CREATE TABLE IF NOT EXISTS infsistema (fecha citext, hora citext, cliente citext, codigo citext);
-- The search of frmBuscarClientesTalleres (BuscarContactos).
CREATE TABLE IF NOT EXISTS datoshw (idcliente numeric, "Tipo Disco Duro" citext, cpu citext, "Licencia 1" citext);

-- frmClientes
-- The customer screen of the other program (Clientes/src/frmClientes*.vb), only what its SQL
-- names. Its pieces read the customer under other column names than the ones its save writes
-- (frmClientes.ClienteSeleccionado.vb reads nombreCliente, nif ...; frmClientes.GrabarCliente.vb writes nombre, cif ...): the
-- names it reads are the written columns, as generated columns. The values it writes come quoted,
-- so they are text.
ALTER TABLE clientes ADD COLUMN IF NOT EXISTS codigo numeric(18);
-- The customer code is a number (frmClientes compares it with numbers); nif and fechaalta are only
-- read (here and by frmClientesTalleres): they become the generated columns below.
DO $$ BEGIN
  IF (SELECT data_type FROM information_schema.columns WHERE table_name = 'clientes' AND column_name = 'codigo') <> 'numeric' THEN
    ALTER TABLE clientes ALTER COLUMN codigo TYPE numeric(18) USING NULLIF(codigo::text, '')::numeric;
  END IF;
  IF EXISTS (SELECT 1 FROM information_schema.columns WHERE table_name = 'clientes' AND column_name IN ('nif', 'fechaalta') AND is_generated = 'NEVER') THEN
    ALTER TABLE clientes DROP COLUMN IF EXISTS nif, DROP COLUMN IF EXISTS fechaalta;
  END IF;
END $$;
ALTER TABLE clientes ADD COLUMN IF NOT EXISTS nom_comercial citext, ADD COLUMN IF NOT EXISTS cif citext,
  ADD COLUMN IF NOT EXISTS telefono2 citext, ADD COLUMN IF NOT EXISTS movil citext,
  ADD COLUMN IF NOT EXISTS dir_fac citext, ADD COLUMN IF NOT EXISTS pob_fac citext, ADD COLUMN IF NOT EXISTS prov_fac citext,
  ADD COLUMN IF NOT EXISTS cp_fac citext, ADD COLUMN IF NOT EXISTS pais_fac citext, ADD COLUMN IF NOT EXISTS dir_fis citext,
  ADD COLUMN IF NOT EXISTS pob_fis citext, ADD COLUMN IF NOT EXISTS prov_fis citext, ADD COLUMN IF NOT EXISTS cp_fis citext,
  ADD COLUMN IF NOT EXISTS pais_fis citext, ADD COLUMN IF NOT EXISTS tipo_cliente citext,
  ADD COLUMN IF NOT EXISTS distribuidor_entidad citext, ADD COLUMN IF NOT EXISTS es_distribuidor citext,
  ADD COLUMN IF NOT EXISTS zona citext, ADD COLUMN IF NOT EXISTS cod_fpago citext, ADD COLUMN IF NOT EXISTS nombre_banco citext,
  ADD COLUMN IF NOT EXISTS iban citext, ADD COLUMN IF NOT EXISTS swift citext, ADD COLUMN IF NOT EXISTS cta_contable citext,
  ADD COLUMN IF NOT EXISTS f_vencimientos citext, ADD COLUMN IF NOT EXISTS portes citext, ADD COLUMN IF NOT EXISTS transportista citext,
  ADD COLUMN IF NOT EXISTS riesgo_max citext, ADD COLUMN IF NOT EXISTS contacto citext, ADD COLUMN IF NOT EXISTS no_atender citext,
  ADD COLUMN IF NOT EXISTS cliente_muerto citext, ADD COLUMN IF NOT EXISTS vip citext, ADD COLUMN IF NOT EXISTS descuento citext,
  ADD COLUMN IF NOT EXISTS pago_credito citext, ADD COLUMN IF NOT EXISTS venc_1 citext, ADD COLUMN IF NOT EXISTS venc_2 citext,
  ADD COLUMN IF NOT EXISTS venc_3 citext, ADD COLUMN IF NOT EXISTS tarifa_distri citext, ADD COLUMN IF NOT EXISTS empleado_visita citext,
  ADD COLUMN IF NOT EXISTS email2 citext, ADD COLUMN IF NOT EXISTS facebook citext, ADD COLUMN IF NOT EXISTS twitter citext,
  ADD COLUMN IF NOT EXISTS whatsapp citext, ADD COLUMN IF NOT EXISTS line citext, ADD COLUMN IF NOT EXISTS youtube citext,
  ADD COLUMN IF NOT EXISTS ning_recargo citext, ADD COLUMN IF NOT EXISTS irpf citext, ADD COLUMN IF NOT EXISTS recargo citext,
  ADD COLUMN IF NOT EXISTS r_equiv citext, ADD COLUMN IF NOT EXISTS honorarios citext, ADD COLUMN IF NOT EXISTS es_extranjero citext,
  ADD COLUMN IF NOT EXISTS fecha_alta citext, ADD COLUMN IF NOT EXISTS notacliente citext, ADD COLUMN IF NOT EXISTS promofam citext,
  ADD COLUMN IF NOT EXISTS generico numeric(1), ADD COLUMN IF NOT EXISTS idtiendadefecto numeric(18),
  ADD COLUMN IF NOT EXISTS tienda numeric(18), ADD COLUMN IF NOT EXISTS numllamadas numeric(18),
  ADD COLUMN IF NOT EXISTS eliminado numeric(1);
ALTER TABLE clientes ADD COLUMN IF NOT EXISTS cliente numeric(18) GENERATED ALWAYS AS (codigo) STORED,
  ADD COLUMN IF NOT EXISTS idcliente numeric(18) GENERATED ALWAYS AS (codigo) STORED,
  ADD COLUMN IF NOT EXISTS nombrecliente citext GENERATED ALWAYS AS (nombre) STORED,
  ADD COLUMN IF NOT EXISTS nombrecomercial citext GENERATED ALWAYS AS (nom_comercial) STORED,
  ADD COLUMN IF NOT EXISTS nif citext GENERATED ALWAYS AS (cif) STORED,
  ADD COLUMN IF NOT EXISTS poblacion citext GENERATED ALWAYS AS (pob_fac) STORED,
  ADD COLUMN IF NOT EXISTS provincia citext GENERATED ALWAYS AS (prov_fac) STORED,
  ADD COLUMN IF NOT EXISTS codpostal citext GENERATED ALWAYS AS (cp_fac) STORED,
  ADD COLUMN IF NOT EXISTS pais citext GENERATED ALWAYS AS (pais_fac) STORED,
  ADD COLUMN IF NOT EXISTS direntrega citext GENERATED ALWAYS AS (dir_fis) STORED,
  ADD COLUMN IF NOT EXISTS pobentrega citext GENERATED ALWAYS AS (pob_fis) STORED,
  ADD COLUMN IF NOT EXISTS proventrega citext GENERATED ALWAYS AS (prov_fis) STORED,
  ADD COLUMN IF NOT EXISTS cpentrega citext GENERATED ALWAYS AS (cp_fis) STORED,
  ADD COLUMN IF NOT EXISTS paisentrega citext GENERATED ALWAYS AS (pais_fis) STORED,
  ADD COLUMN IF NOT EXISTS muerto citext GENERATED ALWAYS AS (cliente_muerto) STORED,
  ADD COLUMN IF NOT EXISTS mal_pagador citext GENERATED ALWAYS AS (no_atender) STORED,
  ADD COLUMN IF NOT EXISTS fechaalta citext GENERATED ALWAYS AS (fecha_alta) STORED,
  ADD COLUMN IF NOT EXISTS idtipocliente citext GENERATED ALWAYS AS (tipo_cliente) STORED,
  ADD COLUMN IF NOT EXISTS distribuidor citext GENERATED ALWAYS AS (es_distribuidor) STORED,
  ADD COLUMN IF NOT EXISTS nombanco citext GENERATED ALWAYS AS (nombre_banco) STORED,
  ADD COLUMN IF NOT EXISTS ccc citext GENERATED ALWAYS AS (cta_contable) STORED,
  ADD COLUMN IF NOT EXISTS idfpago citext GENERATED ALWAYS AS (cod_fpago) STORED,
  ADD COLUMN IF NOT EXISTS idvencimiento citext GENERATED ALWAYS AS (f_vencimientos) STORED,
  ADD COLUMN IF NOT EXISTS idtransportista citext GENERATED ALWAYS AS (transportista) STORED,
  ADD COLUMN IF NOT EXISTS riesgomaximo citext GENERATED ALWAYS AS (riesgo_max) STORED,
  ADD COLUMN IF NOT EXISTS idtarifa citext GENERATED ALWAYS AS (tarifa_distri) STORED,
  ADD COLUMN IF NOT EXISTS idempleado citext GENERATED ALWAYS AS (empleado_visita) STORED,
  ADD COLUMN IF NOT EXISTS extranjero citext GENERATED ALWAYS AS (es_extranjero) STORED,
  ADD COLUMN IF NOT EXISTS recargoequivalencia citext GENERATED ALWAYS AS (r_equiv) STORED,
  ADD COLUMN IF NOT EXISTS exento citext GENERATED ALWAYS AS (recargo) STORED,
  ADD COLUMN IF NOT EXISTS iddistribuidor citext GENERATED ALWAYS AS (distribuidor_entidad) STORED,
  ADD COLUMN IF NOT EXISTS venccliente citext GENERATED ALWAYS AS (pago_credito) STORED,
  ADD COLUMN IF NOT EXISTS vto_1 citext GENERATED ALWAYS AS (venc_1) STORED,
  ADD COLUMN IF NOT EXISTS vto_2 citext GENERATED ALWAYS AS (venc_2) STORED,
  ADD COLUMN IF NOT EXISTS vto_3 citext GENERATED ALWAYS AS (venc_3) STORED;
CREATE TABLE IF NOT EXISTS tiendas (idtienda numeric(18));
ALTER TABLE tiendas ADD COLUMN IF NOT EXISTS razonsocial citext, ADD COLUMN IF NOT EXISTS numserieliquidaciones citext;
-- The screen's lists.
CREATE TABLE IF NOT EXISTS tiposcliente (idtipo numeric(18), descripcion citext, idcliente numeric(18), tienda numeric(18), estienda numeric(1));
CREATE TABLE IF NOT EXISTS paises (idpais numeric(18), descripcion citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS zonas (idzona numeric(18), descripcion citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS fpago (idfpago numeric(18), descripcion citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS vencimientos (idvencimientos numeric(18), descripcion citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS transportistas (idtransportista numeric(18), nombre citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS empleados (idempleado numeric(18), nombre citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS gnstarifas (idtarifa numeric(18), nombre citext, eliminado numeric(1) DEFAULT 0, fechadesde timestamp(3),
  fechahasta timestamp(3), idcliente numeric(18), tienda numeric(18));
-- Settings of the point of sale (CargarFacturacionElectronica) and of the screen (ConfiguracionCRM).
CREATE TABLE IF NOT EXISTS configpv (pcentral numeric(1), cadenaqr citext, mostrarlogoticket citext, campo11 citext);
CREATE TABLE IF NOT EXISTS configuracion (pcentral numeric(1), cadenaqr citext, mostrarlogoticket citext, campo11 citext);
CREATE TABLE IF NOT EXISTS configuracion_crm (vernumllamadas numeric(1), vernumplazos numeric(1), vermensajeprivado numeric(1),
  verclientegenerico numeric(1), verextranjero numeric(1));
-- Notes on the customer and who wrote them.
CREATE TABLE IF NOT EXISTS observaciones (numreg numeric(18), "cod cliente" numeric(18), "cod usuario" numeric(18),
  "telefono contactado" citext, observaciones citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS avisos (id numeric(18), "numReg observacion" numeric(18));
CREATE TABLE IF NOT EXISTS usuarios (numreg numeric(18), nombre citext);
CREATE TABLE IF NOT EXISTS tbclientesobservaciones (codigo numeric(18));
-- Calls and sends.
CREATE TABLE IF NOT EXISTS llamadasautomaticas (codcliente numeric(18), fechallamada date);
CREATE TABLE IF NOT EXISTS historicoenvios (fecha timestamp(3), tipo citext, email citext, direccion citext, descripcion citext,
  codigocliente numeric(18), codigoempleado numeric(18), clientepadre numeric(18), idcliente numeric(18), tienda numeric(18),
  tiendapadre numeric(18));
-- The customer's sales (cmdFiltroVentas): quotes, invoices, till sales and their lines.
CREATE TABLE IF NOT EXISTS facturas (idcliente numeric(18), tienda numeric(18), numero citext, tipo citext, fecha timestamp(3),
  concepto citext, total numeric(18,2));
CREATE TABLE IF NOT EXISTS facturaslineas (fecha timestamp(3), concepto citext);
CREATE TABLE IF NOT EXISTS presupuesto (idcliente numeric(18), tienda numeric(18), numero citext, tipo citext, fecha timestamp(3),
  concepto citext, aceptado numeric(1), fechaaceptacion timestamp(3));
CREATE TABLE IF NOT EXISTS presupuestolineas (fecha timestamp(3), concepto citext);
CREATE TABLE IF NOT EXISTS ventaterminal (idcliente numeric(18), tienda numeric(18), numero citext, tipo citext, fecha timestamp(3),
  identificador citext);
CREATE TABLE IF NOT EXISTS ventaterminallineas (fecha timestamp(3), concepto citext);
CREATE TABLE IF NOT EXISTS pagos_facturas (num_factura numeric(18), importepago numeric(18,2), estado citext);
CREATE TABLE IF NOT EXISTS pagos_albaranes (num_factura numeric(18), importepago numeric(18,2), estado citext);
-- Who did what (ConexionBD.GenerarIncidencia, and the screen's own row for a new customer) and the
-- employee's restrictions (PermisosEmpleado).
CREATE TABLE IF NOT EXISTS incidencias (tabla citext, clave citext, campo citext, valor citext, tipo citext,
  codigo_empleado numeric(18), descripcion citext, fecha timestamp(3), idcliente numeric(18), tienda numeric(18));
ALTER TABLE incidencias ADD COLUMN IF NOT EXISTS fecha_alta citext, ADD COLUMN IF NOT EXISTS hora citext,
  ADD COLUMN IF NOT EXISTS empleado citext;
CREATE TABLE IF NOT EXISTS restricciones_empleado (codigo_empleado citext, sistema citext, accion citext, control citext);
-- ClienteSeleccionado reads these without a null check: a customer always has them.
ALTER TABLE clientes ALTER COLUMN pago_credito SET DEFAULT 'False', ALTER COLUMN r_equiv SET DEFAULT 'False',
  ALTER COLUMN recargo SET DEFAULT '0';
-- SMS promotions (frmClientes.RegistrosPromociones.vb, PromocionSMS) and the registration each is tied to.
CREATE TABLE IF NOT EXISTS promocionessms (codigo serial, desde timestamp(3), hasta timestamp(3), tipo numeric(2),
  descuento citext, horas citext, observaciones citext, empleado citext, codigoregistro numeric(18));
-- frmClientesTalleres: the attention flags of a customer (guardarAtencion writes them as they change).
CREATE TABLE IF NOT EXISTS clientes_avisos (id_cliente numeric(18), no_atender citext, cliente_muerto citext, vip citext);

-- The small screens and licence controls (Clientes/src/Talleres/Talleres.vbproj): only what their SQL names.
-- The programs: BoteLicencias reads codprograma/programa, frmSelPrograma codprogramas/programa (ordered by
-- the 2nd and 3rd columns), RegistroAzure idprograma/descripcion: the same columns under their names.
CREATE TABLE IF NOT EXISTS programas (codprograma numeric(18), programa citext, registrar citext, procesable citext,
  renovablecliente citext, codprogramas numeric(18) GENERATED ALWAYS AS (codprograma) STORED,
  idprograma numeric(18) GENERATED ALWAYS AS (codprograma) STORED, descripcion citext GENERATED ALWAYS AS (programa) STORED);
-- frmBuscarClientes: the customers it searches.
CREATE TABLE IF NOT EXISTS t_clientes (codigo numeric(18), nombre citext, telefono citext, cif citext, email citext,
  contacto citext, direccion citext, poblacion citext, provincia citext, pais citext, disco citext, procesador citext,
  licencia citext, serie citext, whatsapp citext, distribuidor numeric(1));
-- frmRecuperarCliente: the customers taken off.
CREATE TABLE IF NOT EXISTS clientes_baja (codigo numeric(18), descripcion citext);
-- frmAlbaranesBorrados: the delivery notes deleted (the auxiliary copy), their totals and the notes that stand.
CREATE TABLE IF NOT EXISTS albaranes_ventas_auxiliar (id_ventas numeric(18), ref_externa numeric(18), cliente numeric(18),
  tienda numeric(18), fecha_auxiliar timestamp(3), modificado timestamp(3), num_albaran numeric(18), numero numeric(18),
  num_venta numeric(18), visto numeric(1), actualizado timestamp(3), nombre_h_fiscal citext, nombre_h_contacto citext,
  nombre_tienda citext, nombre_direccion citext, nombre_poblacion citext, nombre_cp citext, nombre_cif citext);
CREATE TABLE IF NOT EXISTS total_albaranes (idventa numeric(18), total numeric(18,2));
CREATE TABLE IF NOT EXISTS albaranes_ventas (numero numeric(18), num_albaran numeric(18), visto numeric(1));
-- frmClientesRenovacion: the invoiced customers to tell of their renewal.
CREATE TABLE IF NOT EXISTS fac_clientes (idcliente numeric(18), email citext, enviados numeric(1) DEFAULT 0,
  emailok numeric(1) DEFAULT 0, facturacion_email numeric(1) DEFAULT 0, emailnoenvia numeric(1) DEFAULT 0);
-- frmClientesActualizacion and BoteLicencias read the customers under these names. enviados holds the date of
-- the notice sent, '0' until then (the screen lists ENVIADOS<1); cod_cliente is the customer's code.
ALTER TABLE clientes ADD COLUMN IF NOT EXISTS cod_cliente numeric(18) GENERATED ALWAYS AS (codigo) STORED,
  ADD COLUMN IF NOT EXISTS fecha_nacimiento timestamp(3), ADD COLUMN IF NOT EXISTS apellido1 citext,
  ADD COLUMN IF NOT EXISTS apellido2 citext, ADD COLUMN IF NOT EXISTS enviados citext DEFAULT '0',
  ADD COLUMN IF NOT EXISTS contacto_tercero citext, ADD COLUMN IF NOT EXISTS programa numeric(18),
  ADD COLUMN IF NOT EXISTS f_ultcompra timestamp(3), ADD COLUMN IF NOT EXISTS codprograma numeric(18),
  ADD COLUMN IF NOT EXISTS f_alta timestamp(3), ADD COLUMN IF NOT EXISTS f_dias_limite numeric(18),
  ADD COLUMN IF NOT EXISTS limite numeric(18), ADD COLUMN IF NOT EXISTS renovado citext,
  ADD COLUMN IF NOT EXISTS estado citext, ADD COLUMN IF NOT EXISTS f_bajaproducto timestamp(3),
  ADD COLUMN IF NOT EXISTS numero numeric(18);
CREATE TABLE IF NOT EXISTS ventas_tipo_cliente (cod numeric(18), nombre citext);
-- BoteLicencias: the renewals processed, their mails, the sales of the point of sale and the kinds of customer.
CREATE TABLE IF NOT EXISTS clientes_procesados (codigo serial, codcliente numeric(18), fecha_compra timestamp(3));
CREATE TABLE IF NOT EXISTS clientes_procesados_renovaciones (codigoprocesado numeric(18), codcliente numeric(18));
CREATE TABLE IF NOT EXISTS clientes_procesados_renovaciones_emails (codigoprocesado numeric(18));
CREATE TABLE IF NOT EXISTS clientes_pv (codcliente numeric(18), codprograma numeric(18), f_fra timestamp(3));
ALTER TABLE tiposcliente ADD COLUMN IF NOT EXISTS codtipocliente numeric(18) GENERATED ALWAYS AS (idtipo) STORED,
  ADD COLUMN IF NOT EXISTS tipocliente citext GENERATED ALWAYS AS (descripcion) STORED;
-- frmVerEstadisticas: the lines of a sale and the monthly sales of each product (of the host's customer and
-- shop, when it names them).
CREATE TABLE IF NOT EXISTS v_ventas_lineas (numventa numeric(18), codproducto citext, concepto citext);
CREATE TABLE IF NOT EXISTS v_ventas_tipo_mensual (idproducto citext, ano numeric(4), mes numeric(2),
  unidades_totales numeric(18,2), ventas_totales numeric(18,2), idcliente numeric(18), idempresa numeric(18));
-- frmHistoricoConsumo: the tickets of a customer and the customer's rates and mail.
CREATE TABLE IF NOT EXISTS ventas_cabecera (numero numeric(18), codcliente numeric(18), tienda numeric(18),
  fechaventa timestamp(3), total numeric(18,2), liquidado numeric(1) DEFAULT 0);
CREATE TABLE IF NOT EXISTS clientestarifa (idcliente numeric(18), tienda numeric(18), valorirpf numeric(18,2),
  irpf numeric(18,2), valorrecequiv numeric(18,2), recargoequivalencia numeric(18,2), email1 citext);
-- frmEnviarMensajePrivado: the employees of the tablet, the private messages (maquina is text: the screen
-- reads it with LIKE '9999%' and writes it quoted) and the table its delete empties for the recipient.
CREATE TABLE IF NOT EXISTS vistaempleadosdetablet (codempleado numeric(18), nombrevisible citext, activo numeric(1),
  idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS privado (maquina citext, idempleadoquerecepciona numeric(18), mensaje citext,
  idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS mensaje (idempleadoquerecepciona numeric(18));
-- frmClientesTalleres: the customer's notes (RellenarObservaciones, gridObservaciones), its sent e-mails,
-- its insurer (GuardarDatosAseguradora), the lists of the card, the company's data, the invoices of its
-- statistics, and the workshop registrations (CargarFacturacionRegistros) with their payments.
CREATE TABLE IF NOT EXISTS observacionesclientes (codigo numeric(18), idcliente numeric(18), idempresa numeric(18), idtienda numeric(18),
  orden numeric(18), fecha timestamp, observaciones citext);
CREATE TABLE IF NOT EXISTS historicoemails (numerocorreo numeric(18), idcliente numeric(18), fecha timestamp, direccion citext, asunto citext, texto citext);
CREATE TABLE IF NOT EXISTS aseguradoras (codigo numeric(18), codigo_empresa_aseguradora citext, nombre citext, cif citext, contacto citext,
  direccion citext, localidad citext, provincia citext, cp citext, pais citext, telefono citext, movil citext, email citext, web citext,
  nombre_banco citext, cuenta citext, iban citext, swift citext, facebook citext, twitter citext, whatsapp citext, line_app citext, youtube citext);
CREATE TABLE IF NOT EXISTS formapago (codigo numeric(18), fpago citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS transportista (codigo numeric(18), fpago citext, idcliente numeric(18), tienda numeric(18));
CREATE TABLE IF NOT EXISTS tarifas (codigo numeric(18), tarifa citext, fechaalta timestamp, fechabaja timestamp, idcliente numeric(18), tienda numeric(18));
ALTER TABLE vencimientos ADD COLUMN IF NOT EXISTS cod_venci numeric(18), ADD COLUMN IF NOT EXISTS vencimiento citext;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS cod numeric(18), ADD COLUMN IF NOT EXISTS nombre citext, ADD COLUMN IF NOT EXISTS idcliente numeric(18), ADD COLUMN IF NOT EXISTS tienda numeric(18);
CREATE TABLE IF NOT EXISTS empresas (cod numeric(18), run_up citext, domicilio citext, provincia citext, poblacion citext, codigopostal citext,
  run_name citext, tlf citext, idempresamagis numeric(18), tienda numeric(18), idempresas numeric(18), nombree citext, idlinea numeric(18), idtienda numeric(18));
CREATE TABLE IF NOT EXISTS facturascab (numero numeric(18), cliente numeric(18), fecha timestamp, total numeric(18, 2), conta_cod_conexion numeric(18), tiendas_codigo numeric(18));
CREATE TABLE IF NOT EXISTS pagos (id numeric(18), numfactura numeric(18), importe numeric(18, 2), ifo_odbc numeric(1));
CREATE TABLE IF NOT EXISTS facturasalbaranes (numfactura numeric(18), numalbaran numeric(18));

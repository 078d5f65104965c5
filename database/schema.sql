-- Schema of the Elrivo database in plain SQL (PostgreSQL 15, behind the SQL Server stand-in in
-- stubs/SqlServer). Every table and column that the data libraries, Funcion and SentAuditoria read
-- or write. Codes and counters are numeric(18) (new keys are MAX + 1, no identity), amounts and
-- rates numeric(18,2), dates timestamp(3) (SQL Server datetime), text citext: compared without
-- regard to case, as SQL Server's default collation compares it. Names are unquoted (PostgreSQL
-- folds them; the stand-in gives them back as the code spells them).
CREATE EXTENSION IF NOT EXISTS citext;

CREATE TABLE auditoriamovimientos (
  codigo numeric(18),
  comprobante citext,
  cotizacion1 citext,
  cotizacion2 citext,
  eliminar numeric(18),
  empresa numeric(18),
  fecha timestamp(3) DEFAULT LOCALTIMESTAMP(3),
  fechamovimiento citext,
  fechaproceso citext,
  importe citext,
  insertar numeric(18),
  lineasdetalle citext,
  modificar numeric(18),
  moneda citext,
  movimiento citext,
  nivel citext,
  numero citext,
  referencia citext,
  sucursal citext,
  usuario citext
);
CREATE TABLE auditoriatablas (
  codigo numeric(18),
  descripcion citext,
  eliminar numeric(18),
  empresa numeric(18),
  fecha timestamp(3) DEFAULT LOCALTIMESTAMP(3),
  insertar numeric(18),
  modificar numeric(18),
  nivel citext,
  numcodigo citext,
  tabla citext,
  usuario citext
);
CREATE TABLE banco (
  codbanco numeric(18),
  codempresa numeric(18),
  desbanco citext,
  numbanco citext
);
CREATE TABLE base (
  codbase numeric(18)
);
CREATE TABLE caja (
  codcaja2 numeric(18),
  codcobrador numeric(18),
  numcaja citext,
  numerocaja citext
);
CREATE TABLE cajaapertura (
  codempresa numeric(18),
  codturno numeric(18),
  codusuario numeric(18),
  fecapertura timestamp(3),
  fecgra timestamp(3),
  numapertura numeric(18),
  numcaja citext
);
CREATE TABLE cajachequesrecibidos (
  codbanco numeric(18),
  codbanco_ref numeric(18),
  codcambio numeric(18),
  codcambio_ref numeric(18),
  codempresa numeric(18),
  codestado numeric(18),
  codformacobro numeric(18),
  codingreso numeric(18),
  codlibrador numeric(18),
  codmoneda numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  comisionable numeric(18),
  confirmado numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  fecgra timestamp(3),
  fechavcto timestamp(3),
  fecha_ingreso timestamp(3),
  importe numeric(18,2),
  librador citext,
  numcaja citext,
  numcheque citext,
  numcheque_ref citext
);
CREATE TABLE cajaegresos (
  codegreso numeric(18)
);
CREATE TABLE cajafacturascobradas (
  codingreso numeric(18),
  codventa numeric(18)
);
CREATE TABLE cajaformacobro (
  codforcobro numeric(18),
  codformacobro numeric(18),
  codingreso numeric(18),
  codmoneda numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  importe numeric(18,2)
);
CREATE TABLE cajaingresos (
  codempresa numeric(18),
  codforcobro numeric(18),
  codingreso numeric(18),
  codmoneda numeric(18),
  codtipoegreso numeric(18),
  codusuario numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  fecgra timestamp(3),
  fechaproceso timestamp(3),
  fecingreso timestamp(3),
  importe numeric(18,2),
  numcaja citext,
  observacion citext,
  tipoingreso numeric(18),
  vuelto numeric(18,2)
);
CREATE TABLE cambiocheque (
  codbanco numeric(18),
  codcambio numeric(18),
  codcobranza numeric(18),
  codempresa numeric(18),
  codingreso numeric(18),
  codmepresa numeric(18),
  codusuario numeric(18),
  fecgra timestamp(3),
  fechacambio timestamp(3),
  interes numeric(18,2),
  modalidad numeric(18),
  numcambio citext,
  numcheque citext,
  tipocambio numeric(18),
  total numeric(18,2)
);
CREATE TABLE cambiochequedet (
  codbanco numeric(18),
  codcambio numeric(18),
  codforcobro numeric(18),
  fechavcto timestamp(3),
  importe numeric(18,2),
  interes numeric(18,2),
  numcheque citext
);
CREATE TABLE cambiochequefacturaafectada (
  codcambio numeric(18),
  codventa numeric(18)
);
CREATE TABLE cambiofacturascobradas (
  codcambio numeric(18),
  codventa numeric(18)
);
CREATE TABLE cargocontacto (
  codcargo numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  descargo citext,
  fecgra timestamp(3),
  numcargo citext
);
CREATE TABLE centrocosto (
  codcentro numeric(18),
  codempresa numeric(18),
  descentro citext,
  numcentro citext
);
CREATE TABLE chequeemitido (
  numerocheque citext
);
CREATE TABLE chequera (
  codbanco numeric(18),
  codempresa numeric(18),
  codtipocheque numeric(18),
  numcuenta citext,
  ultimonumero numeric(18,2)
);
CREATE TABLE chequerecibido (
  codbanco numeric(18),
  codbanco_ref numeric(18),
  codcambio numeric(18),
  codcambio_ref numeric(18),
  codcobranza numeric(18),
  codempresa numeric(18),
  codestado numeric(18),
  codforcobro numeric(18),
  codlibrador numeric(18),
  codmoneda numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  cob_codmoneda numeric(18),
  comisionable numeric(18),
  confirmado numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  fecgra timestamp(3),
  fechavcto timestamp(3),
  fecha_ingreso timestamp(3),
  importe numeric(18,2),
  librador citext,
  numcaja numeric(18),
  numcheque citext,
  numcheque_ref citext
);
CREATE TABLE chequesreemplazados (
  codbanco numeric(18),
  codcobranza numeric(18),
  codempresa numeric(18),
  codestado numeric(18),
  codforcobro numeric(18),
  codformacobro numeric(18),
  codingreso numeric(18),
  codlibrador numeric(18),
  codmoneda numeric(18),
  codoperacion numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  chequeanterior citext,
  chequenuevo citext,
  cob_codmoneda numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  fecgra timestamp(3),
  importe numeric(18,2),
  numcaja citext,
  numcheque citext,
  observacion citext
);
CREATE TABLE choferes (
  codchofer numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  cedula citext,
  deschofer citext,
  direccion citext,
  fecgra timestamp(3),
  numchofer citext
);
CREATE TABLE circuito (
  codcircuito numeric(18),
  codempresa numeric(18),
  descircuito citext,
  numcircuito citext
);
CREATE TABLE circuitodias (
  coddias numeric(18),
  desdias citext,
  numdias citext
);
CREATE TABLE circuitovisitas (
  codcircuito numeric(18),
  coddias numeric(18),
  codempresa numeric(18)
);
CREATE TABLE ciudad (
  codciudad numeric(18),
  coddepartamento numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  desciudad citext,
  fecgra timestamp(3),
  numciudad citext
);
CREATE TABLE clientes (
  codcliente numeric(18),
  codcobrador numeric(18),
  codempresa numeric(18),
  codplancuenta numeric(18),
  codtipocliente numeric(18),
  codusuario numeric(18),
  codvendedor numeric(18),
  codzona numeric(18),
  apellido citext,
  celular citext,
  condicionventa citext,
  diasvencimiento numeric(18),
  direccion citext,
  email citext,
  fax citext,
  fecgra timestamp(3),
  fechaingreso timestamp(3),
  limcredito numeric(18,2),
  nombre citext,
  numcedula citext,
  numcliente citext,
  observacion citext,
  porcentaje numeric(18,2),
  ruc citext,
  telefono citext,
  web citext
);
CREATE TABLE cobrador (
  codcobrador numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  descobrador citext,
  fecgra timestamp(3),
  numcobrador citext,
  usuario numeric(18)
);
CREATE TABLE cobranzas (
  codcliente numeric(18),
  codcobrador numeric(18),
  codcobranza numeric(18),
  codcomprobante numeric(18),
  codempresa numeric(18),
  codforcobro numeric(18),
  codmoneda numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion1mr numeric(18,2),
  cotizacion2 numeric(18,2),
  cotizacion2mr numeric(18,2),
  fecgra timestamp(3),
  fechacobro timestamp(3),
  fechaproceso timestamp(3),
  importecobro numeric(18,2),
  importerecibo numeric(18,2),
  monedarecibo numeric(18),
  mon_codmoneda numeric(18),
  numcomprobante citext,
  saldocobro numeric(18,2),
  saldorecibo numeric(18,2),
  tipcobro numeric(18),
  totaldescuento numeric(18,2),
  vueltomr numeric(18,2)
);
CREATE TABLE codeudores (
  codcivil numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  apellido citext,
  cedula citext,
  direccion citext,
  fecgra timestamp(3),
  fechanacimiento timestamp(3),
  nombre citext
);
CREATE TABLE comisionadministrativa (
  codcomisionadministrativa numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  descomisionadministrativa citext,
  estadocomisionadministrativa numeric(18),
  fecgra timestamp(3),
  numcomisionadministrativa citext,
  usuario citext,
  zona numeric(18)
);
CREATE TABLE compras (
  codcentro numeric(18),
  codcompra numeric(18),
  codcomprobante numeric(18),
  codempresa numeric(18),
  codmoneda numeric(18),
  codproveedor numeric(18),
  codsucursal numeric(18),
  codtipogastodet numeric(18),
  codusuario numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  estado numeric(18),
  fecgra timestamp(3),
  fechacompra timestamp(3),
  modalidadpago numeric(18),
  nroorden numeric(18),
  numcompra citext,
  numresponsable citext,
  res_codempresa numeric(18),
  totalcompra numeric(18,2),
  totaldescuento numeric(18,2),
  totalexenta numeric(18,2),
  totalgravada numeric(18,2),
  totaliva numeric(18,2)
);
CREATE TABLE compraschequesemitidos (
  codcompra numeric(18),
  coddebito numeric(18)
);
CREATE TABLE comprasformapago (
  codcompra numeric(18),
  codegreso numeric(18)
);
CREATE TABLE comprasnotacredito (
  codcompra numeric(18)
);
CREATE TABLE comprasretencion (
  codcompra numeric(18),
  codreten numeric(18)
);
CREATE TABLE comprastarjetas (
  codcompra numeric(18)
);
CREATE TABLE confirmarchequedetalle (
  codbanco numeric(18),
  fechavcto timestamp(3),
  librador citext,
  numcheque citext
);
CREATE TABLE cotizacion (
  codcotizacion numeric(18),
  codempresa numeric(18),
  codmoneda numeric(18),
  codusuario numeric(18),
  cotizacion1compra numeric(18,2),
  cotizacion1venta numeric(18,2),
  cotizacion2compra numeric(18,2),
  cotizacion2venta numeric(18,2),
  factorcobro numeric(18,2),
  fecgra timestamp(3),
  fechamovimiento timestamp(3),
  moneda1 numeric(18),
  moneda2 numeric(18)
);
CREATE TABLE creditos (
  codbanco numeric(18),
  codcredito numeric(18),
  codempresa numeric(18),
  efectivo numeric(18,2),
  fechaconciliacion timestamp(3),
  importe numeric(18,2),
  numcuenta citext,
  numdeposito citext,
  tipo numeric(18)
);
CREATE TABLE creditoscheque (
  codbanco numeric(18),
  codcredito numeric(18),
  numcheque citext
);
CREATE TABLE cuentabancaria (
  codbanco numeric(18),
  codempresa numeric(18),
  codmoneda numeric(18),
  descripcion citext,
  numcuenta citext
);
CREATE TABLE debitos (
  codbanco numeric(18),
  codcaja numeric(18),
  codcaja2 numeric(18),
  coddebito numeric(18),
  codempresa numeric(18),
  codempresaorden numeric(18),
  codingreso numeric(18),
  codingreso2 numeric(18),
  codtipocheque numeric(18),
  codtipodebito numeric(18),
  codusuario numeric(18),
  anulado numeric(18),
  apellido citext,
  autorizado citext,
  ciautorizado citext,
  comprobantenro citext,
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  debitado numeric(18),
  fecgra timestamp(3),
  fecha timestamp(3),
  fechaconciliacion timestamp(3),
  fechavencimiento timestamp(3),
  importe numeric(18,2),
  imported numeric(18,2),
  nombre citext,
  nombrebene citext,
  nroorden citext,
  numboleta citext,
  numcedula citext,
  numcuenta citext
);
CREATE TABLE departamento (
  coddepartamento numeric(18),
  codempresa numeric(18),
  codpais numeric(18),
  codusuario numeric(18),
  desdepartamento citext,
  fecgra timestamp(3),
  numdepartamento citext
);
CREATE TABLE depositoerror (
  coddepositoerror numeric(18),
  codventa numeric(18),
  fecgra timestamp(3),
  fechaerror timestamp(3),
  tipoerror numeric(18)
);
CREATE TABLE depositoerrordetalle (
  coddepositoerror numeric(18),
  codproducto numeric(18),
  codproductofac numeric(18),
  cantidad numeric(18),
  descripcion citext,
  enfactura numeric(18)
);
CREATE TABLE descuentoproducto (
  coddescuento numeric(18),
  codempresa numeric(18),
  numdescuento citext,
  porcentajedescuento numeric(18,2)
);
CREATE TABLE detpc (
  codcomprobante numeric(18),
  codempresa numeric(18),
  codsucursal numeric(18),
  ip citext,
  ultimo numeric(18,2)
);
CREATE TABLE devolucioncompra (
  codcompra numeric(18),
  codcomprobante numeric(18),
  totaldevolucion numeric(18,2)
);
CREATE TABLE documentosdevueltos (
  codcobrador numeric(18),
  codcomprobante numeric(18),
  codempresa numeric(18),
  codventa numeric(18),
  fecgra timestamp(3),
  fechaorden timestamp(3),
  fechaplanilla timestamp(3),
  numeroplanilla citext
);
CREATE TABLE documentosentregados (
  codchofer numeric(18),
  codcobrador numeric(18),
  codcomprobante numeric(18),
  codempresa numeric(18),
  codnumerocuota numeric(18),
  codpagare numeric(18),
  codusuario numeric(18),
  codventa numeric(18),
  cotizacion numeric(18,2),
  fecgra timestamp(3),
  fechaplanilla timestamp(3),
  importe numeric(18,2),
  lineanumero numeric(18),
  numeroplanilla citext,
  observacion citext,
  rendido citext
);
CREATE TABLE ejecutivocta (
  codejecutivocta numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  desejecutivo citext,
  fecgra timestamp(3),
  numejecutivo citext
);
CREATE TABLE empresa (
  codempresa numeric(18),
  codusuario numeric(18),
  desempresa citext,
  direccion citext,
  fecgra timestamp(3),
  numempresa citext,
  ruc citext,
  telefono citext
);
CREATE TABLE estadocheque (
  codempresa numeric(18),
  codestado numeric(18),
  codplancuenta numeric(18),
  codusuario numeric(18),
  desestado citext,
  fecgra timestamp(3),
  numestado citext,
  prioridad numeric(18)
);
CREATE TABLE estadocivil (
  codcivil numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  descivil citext,
  fecgra timestamp(3),
  numcivil citext
);
CREATE TABLE estadocupon (
  codempresa numeric(18),
  codestadocupon numeric(18),
  codusuario numeric(18),
  desestadocupon citext,
  fecgra timestamp(3),
  numestadocupon citext,
  prioridad citext
);
CREATE TABLE estadoproducto (
  codempresa numeric(18),
  codestadoproducto numeric(18),
  desestadoproducto citext,
  numestadoproducto citext
);
CREATE TABLE facturaafectada (
  codafectada numeric(18),
  codcobranza numeric(18),
  codempresa numeric(18),
  codforcobro numeric(18),
  codmoneda numeric(18),
  codnumerocuota numeric(18),
  codusuario numeric(18),
  codventa numeric(18),
  fecgra timestamp(3),
  importe numeric(18,2)
);
CREATE TABLE facturacobrar (
  codempresa numeric(18),
  codnumerocuota numeric(18),
  codusuario numeric(18),
  codventa numeric(18),
  fecgra timestamp(3),
  fechavcto timestamp(3),
  importecuota numeric(18,2),
  saldocuota numeric(18,2)
);
CREATE TABLE facturapagar (
  codcompra numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  fecgra timestamp(3),
  fechavcto timestamp(3),
  importecuota numeric(18,2),
  numerocuota citext,
  saldocuota numeric(18,2)
);
CREATE TABLE familia (
  codempresa numeric(18),
  codfamilia numeric(18),
  desfamilia citext,
  numfamilia citext
);
CREATE TABLE importardatos (
  codbanco numeric(18),
  codoperacion numeric(18),
  comprobantenro citext,
  numcuenta citext
);
CREATE TABLE importardatosdetalle (
  codoperacion numeric(18),
  comprobantenro citext,
  importec numeric(18,2),
  imported numeric(18,2),
  realizado numeric(18),
  tipo_mov citext
);
CREATE TABLE iva (
  codempresa numeric(18),
  codiva numeric(18),
  codusuario numeric(18),
  coheficiente numeric(18,2),
  cuentadebe numeric(18),
  cuentahaber numeric(18),
  desiva citext,
  fecgra timestamp(3),
  numiva citext,
  porcentajeiva numeric(18,2),
  prioridad numeric(18)
);
CREATE TABLE librador (
  codempresa numeric(18),
  codlibrador numeric(18),
  deslibrador citext,
  numlibrador citext
);
CREATE TABLE linea (
  codempresa numeric(18),
  codlinea numeric(18),
  deslinea citext,
  numlinea citext
);
CREATE TABLE listaruc (
  codigo citext,
  denominacion citext,
  fechabase timestamp(3),
  numruc citext
);
CREATE TABLE magiciva (
  codcompra numeric(18),
  codconcompra numeric(18),
  codconventas numeric(18),
  codiva numeric(18),
  codmagiciva numeric(18),
  importe numeric(18,2),
  impuesto numeric(18,2)
);
CREATE TABLE metas (
  codanho numeric(18),
  codcomisionadministrativa numeric(18),
  codempresa numeric(18),
  amarillo numeric(18,2),
  desmes citext,
  fecgra timestamp(3),
  mes citext,
  rojo numeric(18,2),
  verde numeric(18,2)
);
CREATE TABLE modelo (
  codmodelo numeric(18),
  desmodelo citext
);
CREATE TABLE modulos (
  codempresa numeric(18),
  codmodulo numeric(18),
  codsistemas numeric(18),
  codusuario numeric(18),
  desmodulo citext,
  fecgra timestamp(3),
  nummodulo citext
);
CREATE TABLE modulousuario (
  codempresa numeric(18),
  codmodulo numeric(18),
  codusuario numeric(18),
  consultar numeric(18),
  eliminar numeric(18),
  fecgra timestamp(3),
  informe numeric(18),
  insertar numeric(18),
  modificar numeric(18)
);
CREATE TABLE moneda (
  codempresa numeric(18),
  codmoneda numeric(18),
  decimales numeric(18,2),
  desmoneda citext,
  nummoneda citext,
  prioridad numeric(18)
);
CREATE TABLE nombrecontacto2 (
  codcargo numeric(18),
  codcliente numeric(18),
  codempresa numeric(18),
  codnombrecontacto2 numeric(18),
  codusuario numeric(18),
  desnombrecontacto2 citext,
  fecgra timestamp(3),
  numcontacto citext
);
CREATE TABLE ordenpago (
  codcompra numeric(18),
  codempresa numeric(18),
  codmoneda numeric(18),
  codproveedor numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  concepto citext,
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  estado numeric(18),
  fecgra timestamp(3),
  fecorden timestamp(3),
  importe numeric(18,2),
  nroorden numeric(18)
);
CREATE TABLE ordenpagocheque (
  codafectada numeric(18),
  coddebito numeric(18),
  codempresa numeric(18),
  codmoneda numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  importe numeric(18,2),
  importepago numeric(18,2),
  nroorden numeric(18)
);
CREATE TABLE pagare (
  codcliente numeric(18),
  codcomprobante numeric(18),
  codempresa numeric(18),
  codmoneda numeric(18),
  codoperacion numeric(18),
  codpagare numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  despagare citext,
  fecgra timestamp(3),
  fechaemision timestamp(3),
  fechavcto timestamp(3),
  importe numeric(18,2),
  numpagare citext,
  saldopagare numeric(18,2)
);
CREATE TABLE pagarecuotas (
  codpagare numeric(18),
  fecvencimiento timestamp(3),
  importe numeric(18,2),
  numerocuota citext,
  saldo numeric(18,2)
);
CREATE TABLE pagaredeudores (
  codempresa numeric(18),
  codpagare numeric(18),
  cedula citext
);
CREATE TABLE pagarefactura (
  codempresa numeric(18),
  codnumerocuota numeric(18),
  codpagare numeric(18),
  codusuario numeric(18),
  codventa numeric(18),
  fecgra timestamp(3),
  importe numeric(18,2),
  numerocuotapagare citext
);
CREATE TABLE pagoretencion (
  codreten numeric(18)
);
CREATE TABLE pagoretenfactura (
  codcompra numeric(18),
  codreten numeric(18),
  codtiporeten numeric(18),
  importeiva numeric(18,2)
);
CREATE TABLE pais (
  codempresa numeric(18),
  codpais numeric(18),
  codusuario numeric(18),
  despais citext,
  fecgra timestamp(3),
  numpais citext,
  prioridad numeric(18)
);
CREATE TABLE plancuentas (
  codempresa numeric(18),
  codplancuenta numeric(18),
  desplancuenta citext,
  dessubcuenta citext,
  numplancuenta citext,
  subcuenta numeric(18)
);
CREATE TABLE precio (
  codempresa numeric(18),
  codmoneda numeric(18),
  codprioridad numeric(18),
  codproducto numeric(18),
  codsucursal numeric(18),
  codtipocliente numeric(18),
  precioventa numeric(18,2)
);
CREATE TABLE precioprioridad (
  codprioridad numeric(18),
  orden numeric(18)
);
CREATE TABLE preparador (
  codpreparador numeric(18),
  despreparador citext,
  numpreparador citext
);
CREATE TABLE productos (
  coddescuento numeric(18),
  codempresa numeric(18),
  codestadoproducto numeric(18),
  codfamilia numeric(18),
  codigobarra citext,
  codigooriginal citext,
  codiva numeric(18),
  codlinea numeric(18),
  codmedida numeric(18),
  codmoneda numeric(18),
  codproducto numeric(18),
  codrubro numeric(18),
  costoanterior numeric(18,2),
  cuentacosto numeric(18),
  cuentamercaderia numeric(18),
  cuentaventa numeric(18),
  desproducto citext,
  fechaingreso timestamp(3),
  porcencomi numeric(18),
  stockmaximo numeric(18),
  stockminimo numeric(18),
  ultimocosto numeric(18,2)
);
CREATE TABLE productosucursal (
  codproducto numeric(18),
  codsucursal numeric(18),
  cantidad numeric(18),
  fecgra timestamp(3)
);
CREATE TABLE proveedor (
  codempresa numeric(18),
  codproveedor numeric(18),
  codusuario numeric(18),
  codzona numeric(18),
  apellido citext,
  nombre citext,
  numproveedor citext,
  ruc citext,
  direccion citext,
  telefono citext,
  celular citext,
  fecgra timestamp(3)
);
CREATE TABLE responsable (
  codempresa numeric(18),
  codusuario numeric(18),
  desresponsable citext,
  fecgra timestamp(3),
  numresponsable citext
);
CREATE TABLE rubro (
  codempresa numeric(18),
  codrubro numeric(18),
  desrubro citext,
  numrubro citext
);
CREATE TABLE rutas (
  codempresa numeric(18),
  codruta numeric(18),
  codusuario numeric(18),
  desruta citext,
  fecgra timestamp(3),
  numruta citext
);
CREATE TABLE sistemas (
  codempresa numeric(18),
  codsistemas numeric(18),
  codusuario numeric(18),
  dessistemas citext,
  fecgra timestamp(3),
  numsistemas citext
);
CREATE TABLE sucursal (
  codempresa numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  codzona numeric(18),
  dessucursal citext,
  direccion citext,
  fecgra timestamp(3),
  numsucursal citext,
  telefono citext
);
CREATE TABLE supervisorventa (
  codempresa numeric(18),
  codsucursal numeric(18),
  codsupervisor numeric(18),
  codusuario numeric(18),
  codzona numeric(18),
  celular citext,
  descripcion citext,
  fecgra timestamp(3),
  numsupervisor citext,
  telefono citext
);
CREATE TABLE tintometrico (
  codbase numeric(18),
  codcliente numeric(18),
  codempresa numeric(18),
  codigocolor citext,
  codlinea numeric(18),
  codpreparador numeric(18),
  codsucursal numeric(18),
  codtintometrico numeric(18),
  codunidadmedida numeric(18),
  fecgra timestamp(3),
  fechatintometrico timestamp(3),
  horagra citext,
  monto numeric(18,2),
  nropresupuesto numeric(18),
  observacion citext,
  usagra numeric(18)
);
CREATE TABLE tipocheque (
  codempresa numeric(18),
  codtipocheque numeric(18),
  destipocheque citext,
  numtipocheque citext
);
CREATE TABLE tipocliente (
  codempresa numeric(18),
  codtipocliente numeric(18),
  codusuario numeric(18),
  destipocliente citext,
  direccion citext,
  fecgra timestamp(3),
  numtipocliente citext,
  ruc citext,
  telefono citext
);
CREATE TABLE tipocomprobante (
  codcomprobante numeric(18),
  codempresa numeric(18),
  descomprobante citext,
  numtipocompro citext
);
CREATE TABLE tipocredito (
  codempresa numeric(18),
  codtipocredito numeric(18),
  codusuario numeric(18),
  destipocredito citext,
  fecgra timestamp(3),
  numtipocredito citext,
  prioridad citext
);
CREATE TABLE tipodebito (
  codempresa numeric(18),
  codtipodebito numeric(18),
  destipodebito citext,
  imprimecheque numeric(18),
  numtipodebito citext
);
CREATE TABLE tipoegreso (
  codempresa numeric(18),
  codtipoegreso numeric(18),
  prioridad numeric(18)
);
CREATE TABLE tipoformacobro (
  codempresa numeric(18),
  codforcobro numeric(18),
  codplancuenta numeric(18),
  codusuario numeric(18),
  caja citext,
  cobranzas citext,
  desforcobro citext,
  fecgra timestamp(3),
  numforcobro citext,
  prioridad citext
);
CREATE TABLE tipogasto (
  codempresa numeric(18),
  codtipogastodet numeric(18),
  destipogastodet citext,
  numtipogastodet citext,
  predeterminado numeric(18)
);
CREATE TABLE tipogastodet (
  codempresa numeric(18),
  codplancuenta numeric(18),
  codtipogasto numeric(18),
  codtipogastodet numeric(18),
  codusuario numeric(18),
  destipogastodet citext,
  fecgra timestamp(3),
  numtipogastodet citext
);
CREATE TABLE tipolista (
  codempresa numeric(18),
  codlista numeric(18),
  codlistabase numeric(18),
  codmoneda numeric(18),
  codusuario numeric(18),
  deslista citext,
  fecgra timestamp(3),
  numlista citext,
  porcentaje numeric(18,2),
  redondeo numeric(18,2)
);
CREATE TABLE tiponotificacion (
  codempresa numeric(18),
  codtiponotificacion numeric(18),
  codusuario numeric(18),
  destiponotificacion citext,
  fecgra timestamp(3),
  numtiponotificacion citext
);
CREATE TABLE tipopago (
  codempresa numeric(18),
  codtipopago numeric(18),
  codusuario numeric(18),
  destipopago citext,
  fecgra timestamp(3),
  numtipopago citext,
  prioridad citext
);
CREATE TABLE tipovendedor (
  codempresa numeric(18),
  codtipovendedor numeric(18),
  codusuario numeric(18),
  destipovendedor citext,
  fecgra timestamp(3),
  numtipovendedor citext
);
CREATE TABLE tranferencia (
  codcontrolador numeric(18),
  codpreparador numeric(18),
  codtransferencia numeric(18),
  bulto numeric(18),
  deposito_entregado numeric(18)
);
CREATE TABLE transferenciachequedetalle (
  codbanco numeric(18),
  fechavcto timestamp(3),
  librador citext,
  numcheque citext
);
CREATE TABLE transferenciaentrega (
  codempresa numeric(18),
  codentrega numeric(18),
  codproducto numeric(18),
  codsucursal numeric(18),
  codtransferencia numeric(18),
  codusuario numeric(18),
  cantidad numeric(18),
  fecgra timestamp(3),
  fechaentrega timestamp(3),
  observacion citext
);
CREATE TABLE transferenciaerror (
  codtransferencia numeric(18),
  codtransferenciaerror numeric(18),
  fecgra timestamp(3),
  fechaerror timestamp(3),
  tipoerror numeric(18)
);
CREATE TABLE transferenciaerrordetalle (
  codproducto numeric(18),
  codproductofac numeric(18),
  codtransferenciaerror numeric(18),
  cantidad numeric(18),
  descripcion citext,
  enfactura numeric(18)
);
CREATE TABLE turno (
  codempresa numeric(18),
  codturno numeric(18),
  codusuario numeric(18),
  desturno citext,
  fecgra timestamp(3),
  numturno citext
);
CREATE TABLE unidadmedida (
  codempresa numeric(18),
  codmedida numeric(18),
  desmedida citext,
  nummedida citext
);
CREATE TABLE usuario (
  codempresa numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  desusuario citext,
  fecgra timestamp(3),
  nivelcuenta numeric(18),
  numusuario citext,
  passusuario citext
);
CREATE TABLE vendedor (
  codempresa numeric(18),
  codsucursalpertenece numeric(18),
  codsucursalproducto numeric(18),
  codsupervisor numeric(18),
  codtipovendedor numeric(18),
  codusuario numeric(18),
  codvendedor numeric(18),
  celular citext,
  desvendedor citext,
  direccion citext,
  fecgra timestamp(3),
  numvendedor citext,
  telefono citext,
  usuario numeric(18)
);
CREATE TABLE ventas (
  codcliente numeric(18),
  codcomprobante numeric(18),
  codcontrolador numeric(18),
  codempresa numeric(18),
  codmoneda numeric(18),
  codpreparador numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  codvendedor numeric(18),
  codventa numeric(18),
  bulto numeric(18),
  cotizacion1 numeric(18,2),
  cotizacion2 numeric(18,2),
  deposito_entregado numeric(18),
  estado numeric(18),
  fecgra timestamp(3),
  fechaventa timestamp(3),
  modalidadpago numeric(18),
  numventa citext,
  porcentajedescuento numeric(18,2),
  tipoventa numeric(18),
  totaldescuento numeric(18,2),
  totalexenta numeric(18,2),
  totalgravada numeric(18,2),
  totaliva numeric(18,2)
);
CREATE TABLE ventasconfig (
  codconfig numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  controllimite citext,
  fecgra timestamp(3),
  modificaprecio numeric(18),
  porcientodescuento citext,
  stocknegativo numeric(18),
  vencimientofactura citext
);
CREATE TABLE ventasdetalle (
  codmoneda numeric(18),
  codproducto numeric(18),
  codventa numeric(18),
  cantidadventa numeric(18),
  costopromedio numeric(18,2),
  costoultimo numeric(18,2),
  "desc" citext,
  iva numeric(18,2),
  porcencomi numeric(18,2),
  precioventabruto numeric(18,2),
  precioventalista numeric(18,2),
  precioventaneto numeric(18,2)
);
CREATE TABLE ventasentrega (
  codempresa numeric(18),
  codentrega numeric(18),
  codproducto numeric(18),
  codsucursal numeric(18),
  codusuario numeric(18),
  codventa numeric(18),
  cantidad numeric(18),
  fecgra timestamp(3),
  fechaentrega timestamp(3),
  observacion citext
);
CREATE TABLE zona (
  codciudad numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  codzona numeric(18),
  deszona citext,
  fecgra timestamp(3),
  numzona citext
);

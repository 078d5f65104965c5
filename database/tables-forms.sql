-- Screens outside the main window's menus: what they keep that the schema lacks.
-- frmConfiguracionEmail keeps the outgoing-mail settings in one row.
CREATE TABLE IF NOT EXISTS configuracion_email (
  puerto citext,
  host citext,
  credencialmail citext,
  credencialpassw citext,
  correodeenvio citext,
  cc citext,
  bcc citext
);
-- RangoDevolucionesVentas lists the returns (DEVOLUCION) by branch and voucher type as well.
CREATE TABLE IF NOT EXISTS devolucion (
  coddevolucion numeric(18),
  codempresa numeric(18)
);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS codsucursal numeric(18);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS codcomprobante numeric(18);
-- CambioPoseedorCheque hands received cheques to a holder of POSEEDORCHEQUES.
CREATE TABLE IF NOT EXISTS poseedorcheques (
  codposeedor_cheques numeric(18),
  codempresa numeric(18),
  nombre citext
);
ALTER TABLE chequerecibido ADD COLUMN IF NOT EXISTS codposeedor_cheques numeric(18);
-- CircuitoVisitas looks the visit days up by company, like the other tables.
ALTER TABLE circuitodias ADD COLUMN IF NOT EXISTS codempresa numeric(18);

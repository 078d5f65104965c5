-- Archivos > Tablas (MDIClientes2.ArchivosTablas.vb): what its screens keep that the data libraries do not.
-- Bancos and Tipos de Comprobantes write their own rows (the libraries only read BANCO and
-- TIPOCOMPROBANTE), Datos Cta Bancaria - Clientes keeps a customer's bank accounts, and the
-- ledger-account search of Estado de Cheques lists only the accounts that take entries.
ALTER TABLE banco ADD COLUMN IF NOT EXISTS codempresa numeric(18);
ALTER TABLE banco ADD COLUMN IF NOT EXISTS codusuario numeric(18);
ALTER TABLE banco ADD COLUMN IF NOT EXISTS fecgra timestamp(3);
ALTER TABLE tipocomprobante ADD COLUMN IF NOT EXISTS codempresa numeric(18);
ALTER TABLE tipocomprobante ADD COLUMN IF NOT EXISTS codusuario numeric(18);
ALTER TABLE tipocomprobante ADD COLUMN IF NOT EXISTS fecgra timestamp(3);
ALTER TABLE plancuentas ADD COLUMN IF NOT EXISTS asentable numeric(18);
CREATE TABLE IF NOT EXISTS clientesctabancaria (
  codctabancaria numeric(18),
  codbanco numeric(18),
  codcliente numeric(18),
  codempresa numeric(18),
  codusuario numeric(18),
  fecgra timestamp(3),
  numcuenta citext,
  titular citext
);

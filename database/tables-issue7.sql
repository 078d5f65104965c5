-- Tables of the Archivos > Tablas screens (MDIClientes2.2.vb) that the data libraries do not
-- create: the screens Banco and Tipos de Comprobantes keep their own rows (the libraries only read
-- BANCO and TIPOCOMPROBANTE), Datos Cta Bancaria - Clientes keeps a customer's bank accounts, and
-- the ledger-account search of Estado de Cheques lists only accounts that take entries.

CREATE TABLE IF NOT EXISTS BANCO (
    CODBANCO numeric(18) NOT NULL PRIMARY KEY,
    NUMBANCO varchar(5),
    DESBANCO varchar(40)
);
ALTER TABLE BANCO ADD COLUMN IF NOT EXISTS CODUSUARIO numeric(18);
ALTER TABLE BANCO ADD COLUMN IF NOT EXISTS CODEMPRESA numeric(18);
ALTER TABLE BANCO ADD COLUMN IF NOT EXISTS FECGRA timestamp;

CREATE TABLE IF NOT EXISTS TIPOCOMPROBANTE (
    CODCOMPROBANTE numeric(18) NOT NULL PRIMARY KEY,
    NUMTIPOCOMPRO varchar(5),
    DESCOMPROBANTE varchar(40)
);
ALTER TABLE TIPOCOMPROBANTE ADD COLUMN IF NOT EXISTS CODUSUARIO numeric(18);
ALTER TABLE TIPOCOMPROBANTE ADD COLUMN IF NOT EXISTS CODEMPRESA numeric(18);
ALTER TABLE TIPOCOMPROBANTE ADD COLUMN IF NOT EXISTS FECGRA timestamp;

CREATE TABLE IF NOT EXISTS CLIENTESCTABANCARIA (
    CODCTABANCARIA numeric(18) NOT NULL PRIMARY KEY,
    CODCLIENTE numeric(18),
    CODBANCO numeric(18),
    NUMCUENTA varchar(30),
    TITULAR varchar(60),
    CODUSUARIO numeric(18),
    CODEMPRESA numeric(18),
    FECGRA timestamp
);

CREATE TABLE IF NOT EXISTS PLANCUENTAS (
    CODPLANCUENTA numeric(18) NOT NULL PRIMARY KEY,
    NUMPLANCUENTA varchar(20),
    DESPLANCUENTA varchar(60),
    CODEMPRESA numeric(18)
);
ALTER TABLE PLANCUENTAS ADD COLUMN IF NOT EXISTS ASENTABLE numeric(1) DEFAULT 1;

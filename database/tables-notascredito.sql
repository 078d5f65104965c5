-- Tables of the main window's own screens (MDIClientes2.vb, MDIClientes2.MenuClientesExtracto.vb) that schema.sql lacks, in its style (codes numeric(18), amounts
-- numeric(18,2), dates timestamp(3), text citext).
-- DEVOLUCION: the customers' credit notes (sales returns) that "Uso de Notas de Créditos"
-- (RangoUsoNCE) lists; SALDO is the part of IMPORTE not yet applied to an invoice.
CREATE TABLE IF NOT EXISTS devolucion (
  coddevolucion numeric(18),
  codempresa numeric(18)
);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS numdevolucion citext;
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS fechadevolucion timestamp(3);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS codcliente numeric(18);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS codventa numeric(18);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS codmoneda numeric(18);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS importe numeric(18,2);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS saldo numeric(18,2);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS codusuario numeric(18);
ALTER TABLE devolucion ADD COLUMN IF NOT EXISTS fecgra timestamp(3);

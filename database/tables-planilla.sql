-- Tables and columns the screens of MDIClientes2.MovimientosPlanillaFacturas.vb (Movimientos, Planilla, Procesos and
-- Informes > Facturas) need and schema.sql lacks. Same conventions as schema.sql; loaded after it.

-- Funcion.Validar_Tabla and Descripcion_Tabla filter every table by company, also the voucher
-- types of the delivery sheets and promissory notes.
ALTER TABLE tipocomprobante ADD COLUMN IF NOT EXISTS codempresa numeric(18);

-- The cheque intake looks its bank up by company like every other code.
ALTER TABLE banco ADD COLUMN IF NOT EXISTS codempresa numeric(18);

-- A return sheet (Documentos Devueltos) brings back lines of a delivery sheet: it keeps the
-- delivery sheet's number, the instalment, the amount, a remark and its writer.
ALTER TABLE documentosdevueltos ADD COLUMN IF NOT EXISTS numeroplanilla_entrega citext;
ALTER TABLE documentosdevueltos ADD COLUMN IF NOT EXISTS codcomprobante_entrega numeric(18);
ALTER TABLE documentosdevueltos ADD COLUMN IF NOT EXISTS codnumerocuota numeric(18);
ALTER TABLE documentosdevueltos ADD COLUMN IF NOT EXISTS importe numeric(18,2);
ALTER TABLE documentosdevueltos ADD COLUMN IF NOT EXISTS observacion citext;
ALTER TABLE documentosdevueltos ADD COLUMN IF NOT EXISTS codusuario numeric(18);

-- Rango de Comprobantes: each voucher type, branch and PC numbers its documents within a range
-- (DESDE..HASTA); ULTIMO is the last number used, which the movement screens advance.
ALTER TABLE detpc ADD COLUMN IF NOT EXISTS desde numeric(18);
ALTER TABLE detpc ADD COLUMN IF NOT EXISTS hasta numeric(18);
ALTER TABLE detpc ADD COLUMN IF NOT EXISTS codusuario numeric(18);
ALTER TABLE detpc ADD COLUMN IF NOT EXISTS fecgra timestamp(3);

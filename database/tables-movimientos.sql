-- Tables and columns the screens of MDIClientes2.TablasMovimientos.vb (Archivos > Tablas, Movimientos) need and
-- schema.sql lacks. Same conventions as schema.sql; loaded after it.

-- Tipos de Tarjeta de Crédito (screen tipotarjeta).
CREATE TABLE IF NOT EXISTS tipotarjeta (
  codempresa numeric(18),
  codtarjeta numeric(18),
  codusuario numeric(18),
  destarjeta citext,
  fecgra timestamp(3),
  numtarjeta citext
);

-- Monedas records its last writer like the other tables.
ALTER TABLE moneda ADD COLUMN IF NOT EXISTS codusuario numeric(18);
ALTER TABLE moneda ADD COLUMN IF NOT EXISTS fecgra timestamp(3);


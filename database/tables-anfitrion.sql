-- Tables of ProductosRecargoEquiv (the form the example in examples/Anfitrion opens), which
-- schema.sql lacks. Same conventions as schema.sql; loaded after it.

-- The sections with their tax and equivalence surcharge (frmPrincipal: add, change, delete, search).
CREATE TABLE IF NOT EXISTS configuracion_prod_recargo_equiv (
  codigo numeric(18),
  nombre citext,
  impuesto numeric(18,2),
  recargoequiv numeric(18,3)
);

-- The taxes the form offers (cargarImpuestos): the rates of the IVA table.
CREATE OR REPLACE VIEW configuracion_impuestos AS SELECT porcentajeiva AS impuesto FROM iva;

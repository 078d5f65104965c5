-- The clustered key of the tables the screens browse (the code each data part draws as MAX + 1
-- and deletes by), as SQL Server keeps its tables in that order. Marked as PostgreSQL's clustered
-- index (ALTER TABLE .. CLUSTER ON), an index that enforces nothing: the SQL Server stand-in gives
-- a plain SELECT of one of these tables without ORDER BY in this order, as SQL Server does.
DO $$
DECLARE k text[];
BEGIN
  FOREACH k SLICE 1 IN ARRAY ARRAY[
    ['auditoriatablas', 'codigo'], ['banco', 'codbanco'], ['cajaingresos', 'codingreso'], ['cambiocheque', 'codcambio'],
    ['cargocontacto', 'codcargo'], ['chequesreemplazados', 'codoperacion'], ['choferes', 'codchofer'], ['ciudad', 'codciudad'],
    ['clientes', 'codcliente'], ['clientesctabancaria', 'codctabancaria'], ['cobrador', 'codcobrador'], ['cobranzas', 'codcobranza'],
    ['codeudores', 'cedula'], ['comisionadministrativa', 'codcomisionadministrativa'], ['compras', 'codcompra'], ['cotizacion', 'codcotizacion'],
    ['creditos', 'codcredito'], ['debitos', 'coddebito'], ['departamento', 'coddepartamento'], ['devolucion', 'coddevolucion'],
    ['ejecutivocta', 'codejecutivocta'], ['empresa', 'codempresa'], ['estadocheque', 'codestado'], ['estadocivil', 'codcivil'],
    ['facturacobrar', 'codventa, codnumerocuota'], ['iva', 'codiva'], ['librador', 'codlibrador'], ['modulos', 'codmodulo'],
    ['moneda', 'codmoneda'], ['nombrecontacto2', 'codnombrecontacto2'], ['ordenpago', 'nroorden'], ['pagare', 'codpagare'],
    ['pais', 'codpais'], ['pc', 'codpc'], ['rutas', 'codruta'], ['sistemas', 'codsistemas'],
    ['sucursal', 'codsucursal'], ['supervisorventa', 'codsupervisor'], ['tintometrico', 'codtintometrico'], ['tipocliente', 'codtipocliente'],
    ['tipocomprobante', 'codcomprobante'], ['tipoegreso', 'codtipoegreso'], ['tipoformacobro', 'codforcobro'], ['tipolista', 'codlista'],
    ['tiponotificacion', 'codtiponotificacion'], ['tipotarjeta', 'codtarjeta'], ['tipovendedor', 'codtipovendedor'], ['usuario', 'codusuario'],
    ['vendedor', 'codvendedor'], ['ventas', 'codventa'], ['zona', 'codzona']
  ] LOOP
    IF to_regclass(k[1]) IS NOT NULL THEN
      EXECUTE format('CREATE INDEX IF NOT EXISTS %I ON %I (%s)', k[1] || '_clave', k[1], k[2]);
      EXECUTE format('ALTER TABLE %I CLUSTER ON %I', k[1], k[1] || '_clave');
    END IF;
  END LOOP;
END $$;

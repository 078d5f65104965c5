-- The clustered key of the tables the screens browse (the code each data part draws as MAX + 1
-- and deletes by) and of every table a data part or screen reads through a one-table SELECT
-- without ORDER BY (the columns the code finds a row by), as SQL Server keeps its tables in that
-- order. Marked as PostgreSQL's clustered index (ALTER TABLE .. CLUSTER ON), an index that
-- enforces nothing: the SQL Server stand-in gives a plain SELECT of one of these tables without
-- ORDER BY in this order, as SQL Server does. Loaded after the other tables-*.sql files
-- (scripts/db.sh), so that it finds their tables.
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
    ['vendedor', 'codvendedor'], ['ventas', 'codventa'], ['zona', 'codzona'],
    ['cajachequesrecibidos', 'numcheque, codbanco'], ['cajaformacobro', 'codformacobro, codingreso'], ['chequerecibido', 'numcheque, codbanco'], ['circuito', 'codcircuito'],
    ['compraschequesemitidos', 'codcompra, coddebito'], ['comprasformapago', 'codcompra, codegreso'], ['comprasretencion', 'codcompra, codreten'], ['creditoscheque', 'codcredito, numcheque'],
    ['facturapagar', 'codcompra, numerocuota'], ['metas', 'codanho, codempresa, codcomisionadministrativa, mes'], ['modelo', 'codmodelo'],
    ['pagarefactura', 'codpagare, numerocuotapagare, codventa, codnumerocuota'], ['precio', 'codproducto, codtipocliente, codprioridad, codmoneda'], ['productos', 'codproducto'],
    ['productosucursal', 'codproducto, codsucursal'], ['tipogasto', 'codtipogastodet'], ['tipogastodet', 'codtipogastodet'], ['ventasconfig', 'codconfig'], ['ventasdetalle', 'codventa, codproducto'],
    -- the other program's screens (database/tables-talleres.sql)
    ['albaranes_ventas', 'numero'], ['aseguradoras', 'codigo'], ['clientes_baja', 'codigo'], ['clientes_procesados', 'codigo'], ['clientestarifa', 'idcliente, tienda'],
    ['empleados', 'idempleado'], ['empresas', 'idempresas'], ['fac_clientes', 'idcliente'], ['formapago', 'codigo'], ['fpago', 'idfpago'], ['gnstarifas', 'idtarifa'],
    ['paises', 'idpais'], ['t_clientes', 'codigo'], ['tarifas', 'codigo'], ['tiposcliente', 'idtipo'], ['transportista', 'codigo'], ['transportistas', 'idtransportista'],
    ['vencimientos', 'idvencimientos'], ['ventas_tipo_cliente', 'cod'], ['zonas', 'idzona']
  ] LOOP
    IF to_regclass(k[1]) IS NOT NULL THEN
      EXECUTE format('CREATE INDEX IF NOT EXISTS %I ON %I (%s)', k[1] || '_clave', k[1], k[2]);
      EXECUTE format('ALTER TABLE %I CLUSTER ON %I', k[1], k[1] || '_clave');
    END IF;
  END LOOP;
END $$;

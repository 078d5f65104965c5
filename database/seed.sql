-- Rows the program needs to start and to check menu permissions: one company, one branch, one
-- user (code 1, as Clientes/src/OndaNet.xml names it) with every right on every module of the
-- Clientes system (NUMSISTEMAS 1), the currencies and the IVA rates the screens look up.
-- No business data.
INSERT INTO empresa (codempresa, numempresa, desempresa, ruc, direccion, telefono, codusuario, fecgra)
VALUES (1, '1', 'EMPRESA', '', '', '', 1, LOCALTIMESTAMP(3));

-- The branch's zone (with its city, department and country): the Sucursal and Zona screens
-- show only a branch or zone whose rows they join are there.
INSERT INTO pais (codpais, codempresa, numpais, despais, prioridad, codusuario, fecgra)
VALUES (1, 1, 'PY', 'PARAGUAY', 0, 1, LOCALTIMESTAMP(3));
INSERT INTO departamento (coddepartamento, codempresa, codpais, numdepartamento, desdepartamento, codusuario, fecgra)
VALUES (1, 1, 1, '1', 'CAPITAL', 1, LOCALTIMESTAMP(3));
INSERT INTO ciudad (codciudad, codempresa, coddepartamento, numciudad, desciudad, codusuario, fecgra)
VALUES (1, 1, 1, '1', 'ASUNCION', 1, LOCALTIMESTAMP(3));
INSERT INTO zona (codzona, codempresa, codciudad, numzona, deszona, codusuario, fecgra)
VALUES (1, 1, 1, '1', 'CENTRO', 1, LOCALTIMESTAMP(3));

INSERT INTO sucursal (codsucursal, codempresa, numsucursal, dessucursal, direccion, telefono, codzona, codusuario, fecgra)
VALUES (1, 1, '1', 'CASA CENTRAL', '', '', 1, 1, LOCALTIMESTAMP(3));

-- NIVELCUENTA: 1 Administrador, 2 Supervisor, 3 Operador.
INSERT INTO usuario (codusuario, codempresa, codsucursal, numusuario, desusuario, passusuario, nivelcuenta, fecgra)
VALUES (1, 1, 1, '1', 'ADMINISTRADOR', '', 1, LOCALTIMESTAMP(3));

INSERT INTO sistemas (codsistemas, codempresa, numsistemas, dessistemas, codusuario, fecgra)
VALUES (1, 1, '1', 'CLIENTES', 1, LOCALTIMESTAMP(3));

-- The modules are the titles the menus pass to Funcion's permission checks.
INSERT INTO modulos (codmodulo, codsistemas, codempresa, nummodulo, desmodulo, codusuario, fecgra) VALUES
  (1, 1, 1, '1', 'Aplicar Recibo Anticipos', 1, LOCALTIMESTAMP(3)),
  (2, 1, 1, '2', 'Banco', 1, LOCALTIMESTAMP(3)),
  (3, 1, 1, '3', 'Cambio de Estado de Cheque', 1, LOCALTIMESTAMP(3)),
  (4, 1, 1, '4', 'Cargo del Contacto', 1, LOCALTIMESTAMP(3)),
  (5, 1, 1, '5', 'Chofer', 1, LOCALTIMESTAMP(3)),
  (6, 1, 1, '6', 'Ciudad', 1, LOCALTIMESTAMP(3)),
  (7, 1, 1, '7', 'Cliente Ctas. Bancarias', 1, LOCALTIMESTAMP(3)),
  (8, 1, 1, '8', 'Clientes', 1, LOCALTIMESTAMP(3)),
  (9, 1, 1, '9', 'Clientes Sin Movimiento', 1, LOCALTIMESTAMP(3)),
  (10, 1, 1, '10', 'Cobrador', 1, LOCALTIMESTAMP(3)),
  (11, 1, 1, '11', 'Codeudor', 1, LOCALTIMESTAMP(3)),
  (12, 1, 1, '12', 'ConsultaDebitoCliente', 1, LOCALTIMESTAMP(3)),
  (13, 1, 1, '13', 'Contaco del Cliente', 1, LOCALTIMESTAMP(3)),
  (14, 1, 1, '14', 'Control de Créditos', 1, LOCALTIMESTAMP(3)),
  (15, 1, 1, '15', 'Control de Documentos', 1, LOCALTIMESTAMP(3)),
  (16, 1, 1, '16', 'Control de Movimientos', 1, LOCALTIMESTAMP(3)),
  (17, 1, 1, '17', 'Control de Movimientos por Cliente', 1, LOCALTIMESTAMP(3)),
  (18, 1, 1, '18', 'Cotización de Monedas', 1, LOCALTIMESTAMP(3)),
  (19, 1, 1, '19', 'Crédito Automático', 1, LOCALTIMESTAMP(3)),
  (20, 1, 1, '20', 'Créditos', 1, LOCALTIMESTAMP(3)),
  (21, 1, 1, '21', 'Departamento', 1, LOCALTIMESTAMP(3)),
  (22, 1, 1, '22', 'Diferencia de Cambio', 1, LOCALTIMESTAMP(3)),
  (23, 1, 1, '23', 'Documentos Pendientes', 1, LOCALTIMESTAMP(3)),
  (24, 1, 1, '24', 'Documentos Vencidos', 1, LOCALTIMESTAMP(3)),
  (25, 1, 1, '25', 'Documentos a Vencer', 1, LOCALTIMESTAMP(3)),
  (26, 1, 1, '26', 'DocumentosDevueltos', 1, LOCALTIMESTAMP(3)),
  (27, 1, 1, '27', 'DocumentosEntregados', 1, LOCALTIMESTAMP(3)),
  (28, 1, 1, '28', 'Débitos', 1, LOCALTIMESTAMP(3)),
  (29, 1, 1, '29', 'Débitos por Cliente', 1, LOCALTIMESTAMP(3)),
  (30, 1, 1, '30', 'Débitos por Tipo de Comprobante', 1, LOCALTIMESTAMP(3)),
  (31, 1, 1, '31', 'Empresa', 1, LOCALTIMESTAMP(3)),
  (32, 1, 1, '32', 'Estadistico de Recibos por Cliente', 1, LOCALTIMESTAMP(3)),
  (33, 1, 1, '33', 'Estado Civil', 1, LOCALTIMESTAMP(3)),
  (34, 1, 1, '34', 'Estado de Cheques', 1, LOCALTIMESTAMP(3)),
  (35, 1, 1, '35', 'Estadístico de Pagos por Cliente', 1, LOCALTIMESTAMP(3)),
  (36, 1, 1, '36', 'Extracto Resumen Cliente', 1, LOCALTIMESTAMP(3)),
  (37, 1, 1, '37', 'Extracto Resumen Cliente Vendedor', 1, LOCALTIMESTAMP(3)),
  (38, 1, 1, '38', 'Extracto de Cuenta para Cliente', 1, LOCALTIMESTAMP(3)),
  (39, 1, 1, '39', 'Extracto de Cuentas a la Fecha', 1, LOCALTIMESTAMP(3)),
  (40, 1, 1, '40', 'Extracto de Cuentas por Cliente', 1, LOCALTIMESTAMP(3)),
  (41, 1, 1, '41', 'Extracto de Cuentas por Tipo de Cliente', 1, LOCALTIMESTAMP(3)),
  (42, 1, 1, '42', 'Generación de Pagaré', 1, LOCALTIMESTAMP(3)),
  (43, 1, 1, '43', 'Habilitar Máquinas', 1, LOCALTIMESTAMP(3)),
  (44, 1, 1, '44', 'Impresion de Pagaré', 1, LOCALTIMESTAMP(3)),
  (45, 1, 1, '45', 'Ingreso de Cheque', 1, LOCALTIMESTAMP(3)),
  (46, 1, 1, '46', 'Listado Débitos y Créditos', 1, LOCALTIMESTAMP(3)),
  (47, 1, 1, '47', 'Listado de Clientes', 1, LOCALTIMESTAMP(3)),
  (48, 1, 1, '48', 'Listado de Clientes por Vendedor', 1, LOCALTIMESTAMP(3)),
  (49, 1, 1, '49', 'Listado de Cotización de Monedas', 1, LOCALTIMESTAMP(3)),
  (50, 1, 1, '50', 'Madre', 1, LOCALTIMESTAMP(3)),
  (51, 1, 1, '51', 'MigraCuentaCorriente', 1, LOCALTIMESTAMP(3)),
  (52, 1, 1, '52', 'Modulos', 1, LOCALTIMESTAMP(3)),
  (53, 1, 1, '53', 'Monedas', 1, LOCALTIMESTAMP(3)),
  (54, 1, 1, '54', 'Movimientos Registrados', 1, LOCALTIMESTAMP(3)),
  (55, 1, 1, '55', 'Notificaciones', 1, LOCALTIMESTAMP(3)),
  (56, 1, 1, '56', 'Pagaré por Fecha', 1, LOCALTIMESTAMP(3)),
  (57, 1, 1, '57', 'Pais', 1, LOCALTIMESTAMP(3)),
  (58, 1, 1, '58', 'Rango Cargo del Contacto', 1, LOCALTIMESTAMP(3)),
  (59, 1, 1, '59', 'Rango Cobrador', 1, LOCALTIMESTAMP(3)),
  (60, 1, 1, '60', 'Rango Control de Documentos', 1, LOCALTIMESTAMP(3)),
  (61, 1, 1, '61', 'Rango Tipo de Cliente', 1, LOCALTIMESTAMP(3)),
  (62, 1, 1, '62', 'Rango Vendedor', 1, LOCALTIMESTAMP(3)),
  (63, 1, 1, '63', 'Rango de Cheque Recibido', 1, LOCALTIMESTAMP(3)),
  (64, 1, 1, '64', 'Rango de Cheques Cobrados', 1, LOCALTIMESTAMP(3)),
  (65, 1, 1, '65', 'Rango de Cheques Diferidos', 1, LOCALTIMESTAMP(3)),
  (66, 1, 1, '66', 'Rango de Cheques por Estado', 1, LOCALTIMESTAMP(3)),
  (67, 1, 1, '67', 'Rango de Cobros por Cobrador', 1, LOCALTIMESTAMP(3)),
  (68, 1, 1, '68', 'Rango de Cobros por Fecha', 1, LOCALTIMESTAMP(3)),
  (69, 1, 1, '69', 'Rango de Cobros por Forma de Cobro', 1, LOCALTIMESTAMP(3)),
  (70, 1, 1, '70', 'Rango de Comprobantes', 1, LOCALTIMESTAMP(3)),
  (71, 1, 1, '71', 'Rango de Estado Civil', 1, LOCALTIMESTAMP(3)),
  (72, 1, 1, '72', 'Rango de Tipo de Comprobante', 1, LOCALTIMESTAMP(3)),
  (73, 1, 1, '73', 'Rango de Tipo de Forma de Cobro', 1, LOCALTIMESTAMP(3)),
  (74, 1, 1, '74', 'RangoAntiguedad', 1, LOCALTIMESTAMP(3)),
  (75, 1, 1, '75', 'RangoAntiguedadCliente', 1, LOCALTIMESTAMP(3)),
  (76, 1, 1, '76', 'RangoAntiguedadSaldo', 1, LOCALTIMESTAMP(3)),
  (77, 1, 1, '77', 'RangoChequeRecibido', 1, LOCALTIMESTAMP(3)),
  (78, 1, 1, '78', 'RangoCobroAdelantadoNoAplicados', 1, LOCALTIMESTAMP(3)),
  (79, 1, 1, '79', 'RangoDocumentosNoDevueltos', 1, LOCALTIMESTAMP(3)),
  (80, 1, 1, '80', 'RangoFacturasAcobrar', 1, LOCALTIMESTAMP(3)),
  (81, 1, 1, '81', 'RangoRendicionCobranzas', 1, LOCALTIMESTAMP(3)),
  (82, 1, 1, '82', 'Resumen de IVA en Facturas', 1, LOCALTIMESTAMP(3)),
  (83, 1, 1, '83', 'Rutas', 1, LOCALTIMESTAMP(3)),
  (84, 1, 1, '84', 'Sistemas', 1, LOCALTIMESTAMP(3)),
  (85, 1, 1, '85', 'Sucursal', 1, LOCALTIMESTAMP(3)),
  (86, 1, 1, '86', 'Tipo de Cliente', 1, LOCALTIMESTAMP(3)),
  (87, 1, 1, '87', 'Tipo de Comprobante', 1, LOCALTIMESTAMP(3)),
  (88, 1, 1, '88', 'Tipo de Forma de Cobro', 1, LOCALTIMESTAMP(3)),
  (89, 1, 1, '89', 'Tipo de Tarjeta de Crédito', 1, LOCALTIMESTAMP(3)),
  (90, 1, 1, '90', 'TipoListaPrecio', 1, LOCALTIMESTAMP(3)),
  (91, 1, 1, '91', 'TipoNotificacion', 1, LOCALTIMESTAMP(3)),
  (92, 1, 1, '92', 'Usuario', 1, LOCALTIMESTAMP(3)),
  (93, 1, 1, '93', 'Vendedor', 1, LOCALTIMESTAMP(3)),
  (94, 1, 1, '94', 'Zona', 1, LOCALTIMESTAMP(3)),
  (95, 1, 1, '95', 'Rango Nota Crédito Por cliente', 1, LOCALTIMESTAMP(3)),
  (96, 1, 1, '96', 'Listado de Clientes por Vendedor (Créditos)', 1, LOCALTIMESTAMP(3)),
  (97, 1, 1, '97', 'Rango de Geografía', 1, LOCALTIMESTAMP(3));

INSERT INTO modulousuario (codmodulo, codusuario, codempresa, consultar, insertar, modificar, eliminar, informe, fecgra)
SELECT codmodulo, 1, 1, 1, 1, 1, 1, 1, LOCALTIMESTAMP(3) FROM modulos WHERE codempresa = 1;

-- Currencies: PRIORIDAD 1 is the local one; DECIMALES how many decimals its amounts show.
INSERT INTO moneda (codmoneda, codempresa, nummoneda, desmoneda, decimales, prioridad) VALUES
  (1, 1, 'GS', 'GUARANIES', 0, 1),
  (2, 1, 'US$', 'DOLARES AMERICANOS', 2, 0);

-- IVA rates: COHEFICIENTE divides a price that includes the tax to give the tax (11 for 10%, 21 for 5%).
INSERT INTO iva (codiva, codempresa, numiva, desiva, porcentajeiva, coheficiente, prioridad, codusuario, fecgra) VALUES
  (1, 1, '1', 'EXENTA', 0, 0, 0, 1, LOCALTIMESTAMP(3)),
  (2, 1, '2', 'IVA 5%', 5, 21, 0, 1, LOCALTIMESTAMP(3)),
  (3, 1, '3', 'IVA 10%', 10, 11, 1, 1, LOCALTIMESTAMP(3));

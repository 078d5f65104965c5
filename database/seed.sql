-- Rows the program needs to start: one company, one branch, one user with every right on the
-- Clientes system and its modules, the currencies and IVA rates the screens look up. No business data.
INSERT INTO empresa (codempresa, numempresa, desempresa, ruc, direccion, telefono, codusuario, fecgra)
VALUES (1, '1', 'EMPRESA', '', '', '', 1, LOCALTIMESTAMP(3));

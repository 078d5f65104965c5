-- Tables of the jobs only the older main windows (MdiClientes, MDI) offer, in the style of
-- schema.sql: PC holds the machines allowed to work with the system (Procesos > Habilitar
-- Máquinas); NUMPC is the PC number a machine keeps in OndaNet.xml (IpMaquina).
CREATE TABLE IF NOT EXISTS pc (
  codempresa numeric(18),
  codpc numeric(18),
  codusuario numeric(18),
  despc citext,
  fecgra timestamp(3),
  numpc citext
);

using System;
using System.Data;

namespace SentInformes
{
    // Report data of the jobs only the older main windows (MdiClientes, MDI) offer: the "Informes >
    // Tablas" listings, the geography listings, the customers' credit and balance summaries and the
    // cheque exchanges. Each method reads with parameterised SQL and returns, like the methods of
    // Informes.Inicio.cs, a "Cabecera" table (company, title, criteria) and a "Detalle" table.
    // Range ends left empty do not filter.
    public partial class Informes
    {
        // Listing of one code table of the company: number, description and, where the table keeps
        // them (conGrabacion), date and user of the last change, for the numbers in the range.
        private DataSet ListadoTabla(long EmpCodigo, string EmpDescripcion, string titulo, string tabla, string num, string des, bool conGrabacion, string desde, string hasta)
        {
            string sentencia = "SELECT RTRIM(T." + num + ") AS NUMERO, RTRIM(T." + des + ") AS DESCRIPCION" +
                               (conGrabacion ? ", T.FECGRA, (SELECT RTRIM(U.DESUSUARIO) FROM USUARIO U WHERE U.CODUSUARIO = T.CODUSUARIO) AS DESUSUARIO" : "") +
                               " FROM " + tabla + " T WHERE T.CODEMPRESA = @EmpCodigo";
            if (!string.IsNullOrEmpty(desde)) sentencia += " AND T." + num + " >= @Desde";
            if (!string.IsNullOrEmpty(hasta)) sentencia += " AND T." + num + " <= @Hasta";
            DataTable det = Consulta(sentencia + " ORDER BY T." + num, "@EmpCodigo", EmpCodigo, "@Desde", desde, "@Hasta", hasta);
            return Informe(EmpDescripcion, titulo, Rango("Números", desde, hasta), det);
        }

        public DataSet InfCargoContacto(long EmpCodigo, string EmpDescripcion, string desde, string hasta)
        {
            return ListadoTabla(EmpCodigo, EmpDescripcion, "Listado de Cargos del Contacto", "CARGOCONTACTO", "NUMCARGO", "DESCARGO", true, desde, hasta);
        }

        public DataSet InfEstadoCivil(long EmpCodigo, string EmpDescripcion, string desde, string hasta)
        {
            return ListadoTabla(EmpCodigo, EmpDescripcion, "Listado de Estados Civiles", "ESTADOCIVIL", "NUMCIVIL", "DESCIVIL", true, desde, hasta);
        }

        public DataSet InfTipoComprobante(long EmpCodigo, string EmpDescripcion, string desde, string hasta)
        {
            return ListadoTabla(EmpCodigo, EmpDescripcion, "Listado de Tipos de Comprobantes", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", "DESCOMPROBANTE", false, desde, hasta);
        }

        public DataSet InfTipoCliente(long EmpCodigo, string EmpDescripcion, string desde, string hasta)
        {
            return ListadoTabla(EmpCodigo, EmpDescripcion, "Listado de Tipos de Clientes", "TIPOCLIENTE", "NUMTIPOCLIENTE", "DESTIPOCLIENTE", true, desde, hasta);
        }

        public DataSet InfCobrador(long EmpCodigo, string EmpDescripcion, string desde, string hasta)
        {
            return ListadoTabla(EmpCodigo, EmpDescripcion, "Listado de Cobradores", "COBRADOR", "NUMCOBRADOR", "DESCOBRADOR", true, desde, hasta);
        }

        public DataSet InfVendedor(long EmpCodigo, string EmpDescripcion, string desde, string hasta)
        {
            return ListadoTabla(EmpCodigo, EmpDescripcion, "Listado de Vendedores", "VENDEDOR", "NUMVENDEDOR", "DESVENDEDOR", true, desde, hasta);
        }

        // Informes > Tablas > Geografía: every country, zone (with its city) and city (with its
        // department) of the company.
        public DataSet InfGeografiaPais(long EmpCodigo, string EmpDescripcion)
        {
            return ListadoTabla(EmpCodigo, EmpDescripcion, "Listado de Países", "PAIS", "NUMPAIS", "DESPAIS", true, "", "");
        }

        public DataSet InfGeografiaZona(long EmpCodigo, string EmpDescripcion)
        {
            DataTable det = Consulta("SELECT RTRIM(Z.NUMZONA) AS NUMERO, RTRIM(Z.DESZONA) AS DESCRIPCION, ISNULL(RTRIM(C.DESCIUDAD), '') AS CIUDAD, Z.FECGRA " +
                                     "FROM ZONA Z LEFT JOIN CIUDAD C ON C.CODCIUDAD = Z.CODCIUDAD AND C.CODEMPRESA = Z.CODEMPRESA WHERE Z.CODEMPRESA = @EmpCodigo ORDER BY Z.NUMZONA",
                                     "@EmpCodigo", EmpCodigo);
            return Informe(EmpDescripcion, "Listado de Zonas", "", det);
        }

        public DataSet InfGeografiaCiudad(long EmpCodigo, string EmpDescripcion)
        {
            DataTable det = Consulta("SELECT RTRIM(C.NUMCIUDAD) AS NUMERO, RTRIM(C.DESCIUDAD) AS DESCRIPCION, ISNULL(RTRIM(D.DESDEPARTAMENTO), '') AS DEPARTAMENTO, C.FECGRA " +
                                     "FROM CIUDAD C LEFT JOIN DEPARTAMENTO D ON D.CODDEPARTAMENTO = C.CODDEPARTAMENTO AND D.CODEMPRESA = C.CODEMPRESA WHERE C.CODEMPRESA = @EmpCodigo ORDER BY C.NUMCIUDAD",
                                     "@EmpCodigo", EmpCodigo);
            return Informe(EmpDescripcion, "Listado de Ciudades", "", det);
        }

        // The company's customers with their seller, for the seller and customer ranges.
        private DataTable ClientesVendedor(long EmpCodigo, string desdeVendedor, string hastaVendedor, string desdeCliente, string hastaCliente)
        {
            string sentencia = "SELECT C.CODCLIENTE, RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, RTRIM(V.NUMVENDEDOR) AS NUMVENDEDOR, RTRIM(V.DESVENDEDOR) AS DESVENDEDOR FROM CLIENTES C " +
                               "INNER JOIN VENDEDOR V ON V.CODVENDEDOR = C.CODVENDEDOR AND V.CODEMPRESA = C.CODEMPRESA WHERE C.CODEMPRESA = @EmpCodigo";
            if (!string.IsNullOrEmpty(desdeVendedor)) sentencia += " AND V.NUMVENDEDOR >= @DesdeV";
            if (!string.IsNullOrEmpty(hastaVendedor)) sentencia += " AND V.NUMVENDEDOR <= @HastaV";
            if (!string.IsNullOrEmpty(desdeCliente)) sentencia += " AND C.NUMCLIENTE >= @DesdeC";
            if (!string.IsNullOrEmpty(hastaCliente)) sentencia += " AND C.NUMCLIENTE <= @HastaC";
            return Consulta(sentencia, "@EmpCodigo", EmpCodigo, "@DesdeV", desdeVendedor, "@HastaV", hastaVendedor, "@DesdeC", desdeCliente, "@HastaC", hastaCliente);
        }

        // Por Vendedor (Créditos): each seller's customers with their credit limit, balance today
        // and the credit still available.
        public DataSet InfClientesCredito(long EmpCodigo, string EmpDescripcion, string desdeVendedor, string hastaVendedor, string desdeCliente, string hastaCliente)
        {
            DataTable saldos = Saldos(EmpCodigo, desdeCliente, hastaCliente, null, null);
            DataTable det = new DataTable();
            det.Columns.Add("NUMVENDEDOR");
            det.Columns.Add("VENDEDOR");
            det.Columns.Add("NUMCLIENTE");
            det.Columns.Add("CLIENTE");
            det.Columns.Add("LIMCREDITO", typeof(decimal));
            det.Columns.Add("SALDO", typeof(decimal));
            det.Columns.Add("DISPONIBLE", typeof(decimal));
            DataTable clientes = ClientesVendedor(EmpCodigo, desdeVendedor, hastaVendedor, desdeCliente, hastaCliente);
            foreach (DataRow c in clientes.Rows)
                foreach (DataRow s in saldos.Select("NUMCLIENTE = '" + Texto(c["NUMCLIENTE"]).Replace("'", "''") + "'"))
                    det.Rows.Add(c["NUMVENDEDOR"], c["DESVENDEDOR"], s["NUMCLIENTE"], s["CLIENTE"], s["LIMCREDITO"], s["SALDO"], (decimal)s["LIMCREDITO"] - (decimal)s["SALDO"]);
            det.DefaultView.Sort = "NUMVENDEDOR, NUMCLIENTE";
            return Informe(EmpDescripcion, "Clientes por Vendedor (Créditos)",
                Rango("Vendedores", desdeVendedor, hastaVendedor) + Rango("Clientes", desdeCliente, hastaCliente), det.DefaultView.ToTable("Detalle"));
        }

        // Clientes sin Movimientos: the customers of the range with no invoice nor receipt between
        // the dates, with the date of their last movement before.
        public DataSet InfClientesSinMovimiento(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable mov = Movimientos(EmpCodigo, hastaFecha);
            DataTable det = new DataTable();
            det.Columns.Add("NUMCLIENTE");
            det.Columns.Add("CLIENTE");
            det.Columns.Add("ULTIMOMOVIMIENTO", typeof(DateTime));
            foreach (DataRow c in ClientesRango(EmpCodigo, desdeCliente, hastaCliente).Rows)
            {
                object ultimo = DBNull.Value;
                bool movio = false;
                foreach (DataRow m in mov.Select("CODCLIENTE = " + Convert.ToInt64(c["CODCLIENTE"]), "FECHA"))
                {
                    if ((DateTime)m["FECHA"] >= desdeFecha.Date) movio = true;
                    else ultimo = m["FECHA"];
                }
                if (!movio) det.Rows.Add(Texto(c["NUMCLIENTE"]), Nombre(c), ultimo);
            }
            return Informe(EmpDescripcion, "Clientes sin Movimientos",
                Rango("Clientes", desdeCliente, hastaCliente) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Débitos por Cliente: how many invoices on account each customer took between the dates
        // and their total.
        public DataSet InfEstadisticoComprasClientes(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable mov = Movimientos(EmpCodigo, hastaFecha);
            DataTable det = new DataTable();
            det.Columns.Add("NUMCLIENTE");
            det.Columns.Add("CLIENTE");
            det.Columns.Add("CANTIDAD", typeof(int));
            det.Columns.Add("TOTAL", typeof(decimal));
            foreach (DataRow c in ClientesRango(EmpCodigo, desdeCliente, hastaCliente).Rows)
            {
                int cantidad = 0;
                decimal total = 0m;
                foreach (DataRow m in mov.Select("CODCLIENTE = " + Convert.ToInt64(c["CODCLIENTE"]) + " AND DEBITO > 0"))
                    if ((DateTime)m["FECHA"] >= desdeFecha.Date)
                    {
                        cantidad += 1;
                        total += (decimal)m["DEBITO"];
                    }
                if (cantidad > 0) det.Rows.Add(Texto(c["NUMCLIENTE"]), Nombre(c), cantidad, total);
            }
            return Informe(EmpDescripcion, "Débitos por Cliente",
                Rango("Clientes", desdeCliente, hastaCliente) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Resumen Saldo - Cliente: each customer's balance before the first date, debits and
        // credits between the dates and the balance at the second; soloConSaldo leaves out the
        // customers with nothing to show.
        public DataSet InfExtractoResumenClientes(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, DateTime desdeFecha, DateTime hastaFecha, bool soloConSaldo)
        {
            DataTable saldos = Saldos(EmpCodigo, desdeCliente, hastaCliente, desdeFecha, hastaFecha);
            DataTable det = saldos.Clone();
            det.Columns.Remove("CODTIPOCLIENTE");
            det.Columns.Remove("LIMCREDITO");
            foreach (DataRow s in saldos.Rows)
            {
                if (soloConSaldo && (decimal)s["SALDOANTERIOR"] == 0m && (decimal)s["DEBITO"] == 0m && (decimal)s["CREDITO"] == 0m) continue;
                det.Rows.Add(s["NUMCLIENTE"], s["CLIENTE"], s["SALDOANTERIOR"], s["DEBITO"], s["CREDITO"], s["SALDO"]);
            }
            return Informe(EmpDescripcion, "Resumen Saldo - Cliente",
                Rango("Clientes", desdeCliente, hastaCliente) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Resumen Saldo Cliente - Vendedor: the same summary, by seller, for the customers with
        // something to show.
        public DataSet InfExtractoResumenVendedor(long EmpCodigo, string EmpDescripcion, string desdeVendedor, string hastaVendedor, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable saldos = Saldos(EmpCodigo, "", "", desdeFecha, hastaFecha);
            DataTable det = new DataTable();
            det.Columns.Add("NUMVENDEDOR");
            det.Columns.Add("VENDEDOR");
            foreach (DataColumn col in saldos.Columns)
                if (col.ColumnName != "CODTIPOCLIENTE" && col.ColumnName != "LIMCREDITO") det.Columns.Add(col.ColumnName, col.DataType);
            foreach (DataRow c in ClientesVendedor(EmpCodigo, desdeVendedor, hastaVendedor, "", "").Rows)
                foreach (DataRow s in saldos.Select("NUMCLIENTE = '" + Texto(c["NUMCLIENTE"]).Replace("'", "''") + "'"))
                {
                    if ((decimal)s["SALDOANTERIOR"] == 0m && (decimal)s["DEBITO"] == 0m && (decimal)s["CREDITO"] == 0m) continue;
                    det.Rows.Add(c["NUMVENDEDOR"], c["DESVENDEDOR"], s["NUMCLIENTE"], s["CLIENTE"], s["SALDOANTERIOR"], s["DEBITO"], s["CREDITO"], s["SALDO"]);
                }
            det.DefaultView.Sort = "NUMVENDEDOR, NUMCLIENTE";
            return Informe(EmpDescripcion, "Resumen Saldo Cliente - Vendedor",
                Rango("Vendedores", desdeVendedor, hastaVendedor) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det.DefaultView.ToTable("Detalle"));
        }

        // Cheques Cobrados / No Cobrados: the received cheques due between the dates; estado 1
        // keeps the collected (confirmed) ones, 0 the others, any other value all of them.
        public DataSet InfChequesCobrados(long EmpCodigo, string EmpDescripcion, DateTime desdeFecha, DateTime hastaFecha, int estado)
        {
            string sentencia = "SELECT RTRIM(C.NUMCHEQUE) AS NUMCHEQUE, ISNULL(RTRIM(B.DESBANCO), '') AS BANCO, RTRIM(C.LIBRADOR) AS LIBRADOR, C.FECHAVCTO, C.IMPORTE, " +
                               "ISNULL(RTRIM(E.DESESTADO), '') AS ESTADO, CASE WHEN ISNULL(C.CONFIRMADO, 0) = 1 THEN 'SI' ELSE 'NO' END AS COBRADO " +
                               "FROM CHEQUERECIBIDO C LEFT JOIN BANCO B ON B.CODBANCO = C.CODBANCO " +
                               "LEFT JOIN ESTADOCHEQUE E ON E.CODESTADO = C.CODESTADO AND E.CODEMPRESA = C.CODEMPRESA " +
                               "WHERE C.CODEMPRESA = @EmpCodigo AND C.FECHAVCTO >= @Desde AND C.FECHAVCTO < @Hasta";
            if (estado == 1) sentencia += " AND ISNULL(C.CONFIRMADO, 0) = 1";
            if (estado == 0) sentencia += " AND ISNULL(C.CONFIRMADO, 0) <> 1";
            DataTable det = Consulta(sentencia + " ORDER BY C.FECHAVCTO, C.NUMCHEQUE", "@EmpCodigo", EmpCodigo, "@Desde", desdeFecha.Date, "@Hasta", hastaFecha.Date.AddDays(1));
            return Informe(EmpDescripcion, "Cheques " + (estado == 1 ? "Cobrados" : estado == 0 ? "No Cobrados" : "Cobrados / No Cobrados"),
                "Vencimientos: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // The company's exchanges, one row each: an exchange of several cheques keeps one
        // CAMBIOCHEQUE row per cheque it took in, under one code, each with the exchange's number,
        // date and totals.
        private const string CambioUnaFila = "(SELECT CODCAMBIO, MAX(NUMCAMBIO) AS NUMCAMBIO, MAX(FECHACAMBIO) AS FECHACAMBIO, MAX(INTERES) AS INTERES, MAX(TOTAL) AS TOTAL " +
                                             "FROM CAMBIOCHEQUE WHERE CODEMPRESA = @EmpCodigo GROUP BY CODCAMBIO)";

        // Detalle Cheques Cambiados: each cheque exchange between the dates with the cheques it
        // handed over.
        public DataSet InfDetalleChequesCambiados(long EmpCodigo, string EmpDescripcion, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable det = Consulta("SELECT RTRIM(C.NUMCAMBIO) AS NUMCAMBIO, C.FECHACAMBIO, RTRIM(D.NUMCHEQUE) AS NUMCHEQUE, ISNULL(RTRIM(B.DESBANCO), '') AS BANCO, " +
                                     "D.FECHAVCTO, D.IMPORTE, D.INTERES FROM " + CambioUnaFila + " C INNER JOIN CAMBIOCHEQUEDET D ON D.CODCAMBIO = C.CODCAMBIO " +
                                     "LEFT JOIN BANCO B ON B.CODBANCO = D.CODBANCO WHERE C.FECHACAMBIO >= @Desde AND C.FECHACAMBIO < @Hasta " +
                                     "ORDER BY C.FECHACAMBIO, C.NUMCAMBIO, D.NUMCHEQUE",
                                     "@EmpCodigo", EmpCodigo, "@Desde", desdeFecha.Date, "@Hasta", hastaFecha.Date.AddDays(1));
            return Informe(EmpDescripcion, "Detalle de Cheques Cambiados", "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Resumen de Cheques Cambiados: one line an exchange between the dates, with how many
        // cheques it handed over, its interest and its total.
        public DataSet InfResumenChequesCambiados(long EmpCodigo, string EmpDescripcion, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable det = Consulta("SELECT RTRIM(C.NUMCAMBIO) AS NUMCAMBIO, C.FECHACAMBIO, (SELECT COUNT(*) FROM CAMBIOCHEQUEDET D WHERE D.CODCAMBIO = C.CODCAMBIO) AS CHEQUES, " +
                                     "ISNULL(C.INTERES, 0) AS INTERES, ISNULL(C.TOTAL, 0) AS TOTAL FROM " + CambioUnaFila + " C " +
                                     "WHERE C.FECHACAMBIO >= @Desde AND C.FECHACAMBIO < @Hasta ORDER BY C.FECHACAMBIO, C.NUMCAMBIO",
                                     "@EmpCodigo", EmpCodigo, "@Desde", desdeFecha.Date, "@Hasta", hastaFecha.Date.AddDays(1));
            return Informe(EmpDescripcion, "Resumen de Cheques Cambiados", "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }
    }
}

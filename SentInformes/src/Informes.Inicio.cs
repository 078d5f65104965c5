using System;
using System.Data;
using System.Data.SqlClient;

namespace SentInformes
{
    // Report data of the main window's Clientes and Extracto de Cuenta menus: each method reads the
    // company's customers, their invoices on account (VENTAS with their FACTURACOBRAR instalments),
    // their receipts (COBRANZAS) or the collection sheets (DOCUMENTOSENTREGADOS) with parameterised
    // SQL and returns a DataSet with a "Cabecera" table (company, title, criteria) and a "Detalle"
    // table with the report's rows. Criteria left empty do not filter.
    public partial class Informes
    {
        private static DataSet Informe(string EmpDescripcion, string titulo, string criterios, DataTable detalle)
        {
            DataSet xDs = new DataSet("Informe");
            DataTable cab = new DataTable("Cabecera");
            cab.Columns.Add("Empresa");
            cab.Columns.Add("Titulo");
            cab.Columns.Add("Criterios");
            cab.Columns.Add("Registros", typeof(int));
            cab.Rows.Add(EmpDescripcion, titulo, criterios, detalle.Rows.Count);
            detalle.TableName = "Detalle";
            xDs.Tables.Add(cab);
            xDs.Tables.Add(detalle);
            return xDs;
        }

        private DataTable Consulta(string sentencia, params object[] parametros)
        {
            DataTable tabla = new DataTable();
            SqlConnection conexion = new BD.ABD().Abrir();
            try
            {
                SqlCommand comando = new SqlCommand(sentencia, conexion);
                for (int i = 0; i < parametros.Length; i += 2)
                    comando.Parameters.AddWithValue((string)parametros[i], parametros[i + 1] ?? DBNull.Value);
                new SqlDataAdapter(comando).Fill(tabla);
            }
            finally
            {
                conexion.Close();
            }
            return tabla;
        }

        private static string Texto(object valor)
        {
            return valor == null || valor is DBNull ? "" : valor.ToString().Trim();
        }

        private static decimal Numero(object valor)
        {
            return valor == null || valor is DBNull ? 0m : Convert.ToDecimal(valor);
        }

        // The company's customers whose number lies in the range (text order, as the range screens compare).
        private DataTable ClientesRango(long EmpCodigo, string desdeCliente, string hastaCliente)
        {
            string sentencia = "SELECT C.CODCLIENTE, RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, RTRIM(C.APELLIDO) AS APELLIDO, RTRIM(C.NOMBRE) AS NOMBRE, " +
                               "ISNULL(C.CODTIPOCLIENTE, 0) AS CODTIPOCLIENTE, ISNULL(C.LIMCREDITO, 0) AS LIMCREDITO FROM CLIENTES C WHERE C.CODEMPRESA = @EmpCodigo";
            if (!string.IsNullOrEmpty(desdeCliente)) sentencia += " AND C.NUMCLIENTE >= @Desde";
            if (!string.IsNullOrEmpty(hastaCliente)) sentencia += " AND C.NUMCLIENTE <= @Hasta";
            return Consulta(sentencia + " ORDER BY C.NUMCLIENTE", "@EmpCodigo", EmpCodigo, "@Desde", desdeCliente, "@Hasta", hastaCliente);
        }

        private static string Nombre(DataRow cliente)
        {
            return (Texto(cliente["APELLIDO"]) + " " + Texto(cliente["NOMBRE"])).Trim();
        }

        // Every movement of the company's account customers up to hasta (inclusive; null: all): the
        // invoices on account (debit: the sum of their instalments) and the receipts (credit).
        private DataTable Movimientos(long EmpCodigo, DateTime? hasta)
        {
            DataTable mov = new DataTable();
            mov.Columns.Add("CODCLIENTE", typeof(long));
            mov.Columns.Add("FECHA", typeof(DateTime));
            mov.Columns.Add("COMPROBANTE");
            mov.Columns.Add("NUMERO");
            mov.Columns.Add("DEBITO", typeof(decimal));
            mov.Columns.Add("CREDITO", typeof(decimal));
            DataTable ventas = Consulta("SELECT V.CODVENTA, V.CODCLIENTE, V.FECHAVENTA, RTRIM(V.NUMVENTA) AS NUMVENTA, SUM(F.IMPORTECUOTA) AS IMPORTE " +
                                        "FROM VENTAS V INNER JOIN FACTURACOBRAR F ON F.CODVENTA = V.CODVENTA WHERE V.CODEMPRESA = @EmpCodigo " +
                                        "GROUP BY V.CODVENTA, V.CODCLIENTE, V.FECHAVENTA, V.NUMVENTA", "@EmpCodigo", EmpCodigo);
            foreach (DataRow v in ventas.Rows)
            {
                DateTime fecha = Convert.ToDateTime(v["FECHAVENTA"]).Date;
                if (hasta == null || fecha <= hasta.Value.Date)
                    mov.Rows.Add(Convert.ToInt64(v["CODCLIENTE"]), fecha, "FACTURA", Texto(v["NUMVENTA"]), Numero(v["IMPORTE"]), 0m);
            }
            DataTable cobros = Consulta("SELECT CODCLIENTE, FECHACOBRO, RTRIM(NUMCOMPROBANTE) AS NUMCOMPROBANTE, IMPORTECOBRO FROM COBRANZAS WHERE CODEMPRESA = @EmpCodigo",
                                        "@EmpCodigo", EmpCodigo);
            foreach (DataRow c in cobros.Rows)
            {
                DateTime fecha = Convert.ToDateTime(c["FECHACOBRO"]).Date;
                if (hasta == null || fecha <= hasta.Value.Date)
                    mov.Rows.Add(Convert.ToInt64(c["CODCLIENTE"]), fecha, "RECIBO", Texto(c["NUMCOMPROBANTE"]), 0m, Numero(c["IMPORTECOBRO"]));
            }
            return mov;
        }

        private static DataTable Extracto()
        {
            DataTable det = new DataTable();
            det.Columns.Add("NUMCLIENTE");
            det.Columns.Add("CLIENTE");
            det.Columns.Add("FECHA", typeof(DateTime));
            det.Columns.Add("COMPROBANTE");
            det.Columns.Add("NUMERO");
            det.Columns.Add("DEBITO", typeof(decimal));
            det.Columns.Add("CREDITO", typeof(decimal));
            det.Columns.Add("SALDO", typeof(decimal));
            return det;
        }

        // Statement rows of one customer between two dates: an opening balance row, then each
        // movement by date with the running balance.
        private static void ExtractoCliente(DataTable det, DataRow cliente, DataTable mov, DateTime desde, DateTime hasta)
        {
            long cod = Convert.ToInt64(cliente["CODCLIENTE"]);
            decimal saldo = 0m;
            DataRow[] filas = mov.Select("CODCLIENTE = " + cod, "FECHA, DEBITO DESC");
            foreach (DataRow m in filas)
                if (((DateTime)m["FECHA"]) < desde.Date) saldo += (decimal)m["DEBITO"] - (decimal)m["CREDITO"];
            bool hay = saldo != 0m;
            foreach (DataRow m in filas)
                if (((DateTime)m["FECHA"]) >= desde.Date && ((DateTime)m["FECHA"]) <= hasta.Date) hay = true;
            if (!hay) return;
            det.Rows.Add(Texto(cliente["NUMCLIENTE"]), Nombre(cliente), desde.Date, "SALDO ANTERIOR", "", 0m, 0m, saldo);
            foreach (DataRow m in filas)
            {
                DateTime f = (DateTime)m["FECHA"];
                if (f < desde.Date || f > hasta.Date) continue;
                saldo += (decimal)m["DEBITO"] - (decimal)m["CREDITO"];
                det.Rows.Add(Texto(cliente["NUMCLIENTE"]), Nombre(cliente), f, m["COMPROBANTE"], m["NUMERO"], m["DEBITO"], m["CREDITO"], saldo);
            }
        }

        private static string Rango(string nombre, string desde, string hasta)
        {
            if (string.IsNullOrEmpty(desde) && string.IsNullOrEmpty(hasta)) return "";
            return nombre + ": " + (string.IsNullOrEmpty(desde) ? "*" : desde) + " a " + (string.IsNullOrEmpty(hasta) ? "*" : hasta) + ". ";
        }

        // Extracto de Cuentas por Cliente: the statement of each customer in the range.
        public DataSet InfExtractoCuentaClientes(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable det = Extracto();
            DataTable mov = Movimientos(EmpCodigo, hastaFecha);
            foreach (DataRow c in ClientesRango(EmpCodigo, desdeCliente, hastaCliente).Rows)
                ExtractoCliente(det, c, mov, desdeFecha, hastaFecha);
            return Informe(EmpDescripcion, "Extracto de Cuentas por Cliente",
                Rango("Clientes", desdeCliente, hastaCliente) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Extracto de Cuenta para Cliente: the statement handed to one customer.
        public DataSet InfExtractoCuentaParaCliente(long EmpCodigo, string EmpDescripcion, string numCliente, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable det = Extracto();
            DataTable mov = Movimientos(EmpCodigo, hastaFecha);
            foreach (DataRow c in ClientesRango(EmpCodigo, numCliente, numCliente).Rows)
                ExtractoCliente(det, c, mov, desdeFecha, hastaFecha);
            return Informe(EmpDescripcion, "Extracto de Cuenta", "Cliente: " + numCliente + ". Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Saldos: debits, credits and balance of each customer of the range up to hasta (and the
        // customer type, its credit limit and the first unpaid due date).
        private DataTable Saldos(long EmpCodigo, string desdeCliente, string hastaCliente, DateTime? desde, DateTime? hasta)
        {
            DataTable det = new DataTable();
            det.Columns.Add("NUMCLIENTE");
            det.Columns.Add("CLIENTE");
            det.Columns.Add("CODTIPOCLIENTE", typeof(long));
            det.Columns.Add("LIMCREDITO", typeof(decimal));
            det.Columns.Add("SALDOANTERIOR", typeof(decimal));
            det.Columns.Add("DEBITO", typeof(decimal));
            det.Columns.Add("CREDITO", typeof(decimal));
            det.Columns.Add("SALDO", typeof(decimal));
            DataTable mov = Movimientos(EmpCodigo, hasta);
            foreach (DataRow c in ClientesRango(EmpCodigo, desdeCliente, hastaCliente).Rows)
            {
                decimal anterior = 0m, debito = 0m, credito = 0m;
                foreach (DataRow m in mov.Select("CODCLIENTE = " + Convert.ToInt64(c["CODCLIENTE"])))
                {
                    if (desde != null && (DateTime)m["FECHA"] < desde.Value.Date)
                        anterior += (decimal)m["DEBITO"] - (decimal)m["CREDITO"];
                    else
                    {
                        debito += (decimal)m["DEBITO"];
                        credito += (decimal)m["CREDITO"];
                    }
                }
                det.Rows.Add(Texto(c["NUMCLIENTE"]), Nombre(c), Convert.ToInt64(c["CODTIPOCLIENTE"]), Numero(c["LIMCREDITO"]), anterior, debito, credito, anterior + debito - credito);
            }
            return det;
        }

        // Extracto de Cuentas por Tipo de Cliente: each customer's movements between the dates,
        // grouped by customer type.
        public DataSet InfExtractoCuentasClientes(long EmpCodigo, string EmpDescripcion, string desdeTipo, string hastaTipo, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable tipos = Consulta("SELECT CODTIPOCLIENTE, RTRIM(NUMTIPOCLIENTE) AS NUMTIPOCLIENTE, RTRIM(DESTIPOCLIENTE) AS DESTIPOCLIENTE FROM TIPOCLIENTE WHERE CODEMPRESA = @EmpCodigo",
                                       "@EmpCodigo", EmpCodigo);
            DataTable saldos = Saldos(EmpCodigo, "", "", desdeFecha, hastaFecha);
            DataTable det = new DataTable();
            det.Columns.Add("TIPOCLIENTE");
            foreach (DataColumn col in saldos.Columns)
                if (col.ColumnName != "CODTIPOCLIENTE" && col.ColumnName != "LIMCREDITO") det.Columns.Add(col.ColumnName, col.DataType);
            foreach (DataRow s in saldos.Select("", "CODTIPOCLIENTE, NUMCLIENTE"))
            {
                string num = "", des = "SIN TIPO";
                foreach (DataRow t in tipos.Select("CODTIPOCLIENTE = " + s["CODTIPOCLIENTE"]))
                {
                    num = Texto(t["NUMTIPOCLIENTE"]);
                    des = Texto(t["DESTIPOCLIENTE"]);
                }
                if (!string.IsNullOrEmpty(desdeTipo) && string.CompareOrdinal(num, desdeTipo) < 0) continue;
                if (!string.IsNullOrEmpty(hastaTipo) && string.CompareOrdinal(num, hastaTipo) > 0) continue;
                if ((decimal)s["SALDOANTERIOR"] == 0m && (decimal)s["DEBITO"] == 0m && (decimal)s["CREDITO"] == 0m) continue;
                det.Rows.Add(des, s["NUMCLIENTE"], s["CLIENTE"], s["SALDOANTERIOR"], s["DEBITO"], s["CREDITO"], s["SALDO"]);
            }
            return Informe(EmpDescripcion, "Extracto de Cuentas por Tipo de Cliente",
                Rango("Tipos", desdeTipo, hastaTipo) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Extracto de Cuentas a la Fecha: the balance of each customer with one at the date.
        public DataSet InfExtractoResumenHasta(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, DateTime hastaFecha)
        {
            DataTable saldos = Saldos(EmpCodigo, desdeCliente, hastaCliente, null, hastaFecha);
            DataTable det = saldos.Clone();
            det.Columns.Remove("CODTIPOCLIENTE");
            det.Columns.Remove("LIMCREDITO");
            det.Columns.Remove("SALDOANTERIOR");
            foreach (DataRow s in saldos.Rows)
                if ((decimal)s["SALDO"] != 0m) det.Rows.Add(s["NUMCLIENTE"], s["CLIENTE"], s["DEBITO"], s["CREDITO"], s["SALDO"]);
            return Informe(EmpDescripcion, "Extracto de Cuentas a la Fecha", Rango("Clientes", desdeCliente, hastaCliente) + "Hasta: " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Listado Débitos y Créditos: every invoice on account and receipt between the dates.
        public DataSet InfDebitosCreditos(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, DateTime desdeFecha, DateTime hastaFecha)
        {
            DataTable det = Extracto();
            det.Columns.Remove("SALDO");
            DataTable mov = Movimientos(EmpCodigo, hastaFecha);
            foreach (DataRow c in ClientesRango(EmpCodigo, desdeCliente, hastaCliente).Rows)
                foreach (DataRow m in mov.Select("CODCLIENTE = " + Convert.ToInt64(c["CODCLIENTE"]), "FECHA"))
                    if ((DateTime)m["FECHA"] >= desdeFecha.Date)
                        det.Rows.Add(Texto(c["NUMCLIENTE"]), Nombre(c), m["FECHA"], m["COMPROBANTE"], m["NUMERO"], m["DEBITO"], m["CREDITO"]);
            det.DefaultView.Sort = "FECHA, NUMCLIENTE";
            det = det.DefaultView.ToTable("Detalle");
            return Informe(EmpDescripcion, "Listado de Débitos y Créditos",
                Rango("Clientes", desdeCliente, hastaCliente) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Control de Créditos: each customer's credit limit against its balance today; with
        // soloExcedidos only those whose balance passes the limit.
        public DataSet InfControlCreditoClientes(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, bool soloExcedidos)
        {
            DataTable saldos = Saldos(EmpCodigo, desdeCliente, hastaCliente, null, null);
            DataTable det = new DataTable();
            det.Columns.Add("NUMCLIENTE");
            det.Columns.Add("CLIENTE");
            det.Columns.Add("LIMCREDITO", typeof(decimal));
            det.Columns.Add("SALDO", typeof(decimal));
            det.Columns.Add("DISPONIBLE", typeof(decimal));
            foreach (DataRow s in saldos.Rows)
            {
                decimal disponible = (decimal)s["LIMCREDITO"] - (decimal)s["SALDO"];
                if (soloExcedidos && disponible >= 0m) continue;
                det.Rows.Add(s["NUMCLIENTE"], s["CLIENTE"], s["LIMCREDITO"], s["SALDO"], disponible);
            }
            return Informe(EmpDescripcion, "Control de Créditos", Rango("Clientes", desdeCliente, hastaCliente) + (soloExcedidos ? "Sólo excedidos." : ""), det);
        }

        // Notificaciones: the unpaid instalments already due at the date, by customer.
        public DataSet InfNotificaciones(long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, DateTime fecha)
        {
            DataTable det = new DataTable();
            det.Columns.Add("NUMCLIENTE");
            det.Columns.Add("CLIENTE");
            det.Columns.Add("DIRECCION");
            det.Columns.Add("FACTURA");
            det.Columns.Add("CUOTA");
            det.Columns.Add("VENCIMIENTO", typeof(DateTime));
            det.Columns.Add("DIASATRASO", typeof(int));
            det.Columns.Add("SALDO", typeof(decimal));
            DataTable cuotas = Consulta("SELECT V.CODCLIENTE, RTRIM(V.NUMVENTA) AS NUMVENTA, F.CODNUMEROCUOTA, F.FECHAVCTO, F.SALDOCUOTA FROM VENTAS V INNER JOIN FACTURACOBRAR F ON F.CODVENTA = V.CODVENTA " +
                                        "WHERE V.CODEMPRESA = @EmpCodigo AND F.SALDOCUOTA > 0", "@EmpCodigo", EmpCodigo);
            DataTable direcciones = Consulta("SELECT CODCLIENTE, RTRIM(DIRECCION) AS DIRECCION FROM CLIENTES WHERE CODEMPRESA = @EmpCodigo", "@EmpCodigo", EmpCodigo);
            foreach (DataRow c in ClientesRango(EmpCodigo, desdeCliente, hastaCliente).Rows)
            {
                string cod = Convert.ToInt64(c["CODCLIENTE"]).ToString();
                string dir = "";
                foreach (DataRow d in direcciones.Select("CODCLIENTE = " + cod)) dir = Texto(d["DIRECCION"]);
                foreach (DataRow q in cuotas.Select("CODCLIENTE = " + cod, "FECHAVCTO"))
                {
                    DateTime vence = Convert.ToDateTime(q["FECHAVCTO"]).Date;
                    if (vence >= fecha.Date) continue;
                    det.Rows.Add(Texto(c["NUMCLIENTE"]), Nombre(c), dir, q["NUMVENTA"], Texto(q["CODNUMEROCUOTA"]), vence, (int)(fecha.Date - vence).TotalDays, Numero(q["SALDOCUOTA"]));
                }
            }
            return Informe(EmpDescripcion, "Notificación de Deuda", Rango("Clientes", desdeCliente, hastaCliente) + "Vencidos al: " + fecha.ToString("dd/MM/yyyy"), det);
        }

        // Planilla de Cobranza y Caja: the documents handed to the collectors on the sheets dated
        // between the two dates, with what each sheet carries and what was rendered.
        public DataSet InfControlPlanilla(long EmpCodigo, string EmpDescripcion, string desdeCobrador, string hastaCobrador, DateTime desdeFecha, DateTime hastaFecha)
        {
            string sentencia = "SELECT RTRIM(D.NUMEROPLANILLA) AS PLANILLA, D.FECHAPLANILLA, RTRIM(C.NUMCOBRADOR) AS NUMCOBRADOR, RTRIM(C.DESCOBRADOR) AS COBRADOR, " +
                               "RTRIM(V.NUMVENTA) AS FACTURA, D.CODNUMEROCUOTA AS CUOTA, D.IMPORTE, RTRIM(D.RENDIDO) AS RENDIDO, RTRIM(D.OBSERVACION) AS OBSERVACION " +
                               "FROM DOCUMENTOSENTREGADOS D INNER JOIN COBRADOR C ON C.CODCOBRADOR = D.CODCOBRADOR AND C.CODEMPRESA = D.CODEMPRESA " +
                               "LEFT JOIN VENTAS V ON V.CODVENTA = D.CODVENTA WHERE D.CODEMPRESA = @EmpCodigo";
            if (!string.IsNullOrEmpty(desdeCobrador)) sentencia += " AND C.NUMCOBRADOR >= @Desde";
            if (!string.IsNullOrEmpty(hastaCobrador)) sentencia += " AND C.NUMCOBRADOR <= @Hasta";
            DataTable todas = Consulta(sentencia + " ORDER BY D.FECHAPLANILLA, D.NUMEROPLANILLA", "@EmpCodigo", EmpCodigo, "@Desde", desdeCobrador, "@Hasta", hastaCobrador);
            DataTable det = todas.Clone();
            foreach (DataRow d in todas.Rows)
            {
                DateTime f = Convert.ToDateTime(d["FECHAPLANILLA"]).Date;
                if (f >= desdeFecha.Date && f <= hastaFecha.Date) det.ImportRow(d);
            }
            return Informe(EmpDescripcion, "Planilla de Cobranza y Caja",
                Rango("Cobradores", desdeCobrador, hastaCobrador) + "Fechas: " + desdeFecha.ToString("dd/MM/yyyy") + " a " + hastaFecha.ToString("dd/MM/yyyy"), det);
        }

        // Informe Recibo Migrados: the company's receipts by collector, each with its customer,
        // for the collectors' rendering of what they collected.
        public DataSet InfRendicionMigracion(long EmpCodigo, string EmpDescripcion)
        {
            DataTable det = Consulta("SELECT ISNULL(RTRIM(CO.NUMCOBRADOR), '') AS NUMCOBRADOR, ISNULL(RTRIM(CO.DESCOBRADOR), '') AS COBRADOR, RTRIM(B.NUMCOMPROBANTE) AS RECIBO, B.FECHACOBRO AS FECHA, " +
                                     "RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, RTRIM(C.APELLIDO) AS APELLIDO, RTRIM(C.NOMBRE) AS NOMBRE, B.IMPORTECOBRO AS IMPORTE " +
                                     "FROM COBRANZAS B INNER JOIN CLIENTES C ON C.CODCLIENTE = B.CODCLIENTE " +
                                     "LEFT JOIN COBRADOR CO ON CO.CODCOBRADOR = B.CODCOBRADOR AND CO.CODEMPRESA = B.CODEMPRESA " +
                                     "WHERE B.CODEMPRESA = @EmpCodigo ORDER BY CO.NUMCOBRADOR, B.FECHACOBRO, B.NUMCOMPROBANTE", "@EmpCodigo", EmpCodigo);
            return Informe(EmpDescripcion, "Rendición de Recibos", "", det);
        }
        // Uso de Notas de Crédito: the customers' credit notes (DEVOLUCION) that meet condiciones
        // (the range screen's "AND ..." text over CL, the customer, and D, the note); estado 1 keeps
        // the used ones (no balance left), 2 the unused ones (balance left), 0 all.
        public DataSet InfUsoNotaCredito(long EmpCodigo, string EmpDescripcion, string condiciones, int estado)
        {
            string sentencia = "SELECT RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) AS APELLIDO, RTRIM(CL.NOMBRE) AS NOMBRE, RTRIM(D.NUMDEVOLUCION) AS NOTACREDITO, " +
                               "D.FECHADEVOLUCION AS FECHA, D.IMPORTE, D.SALDO, D.IMPORTE - D.SALDO AS USADO " +
                               "FROM DEVOLUCION D INNER JOIN CLIENTES CL ON CL.CODCLIENTE = D.CODCLIENTE " +
                               "WHERE D.CODEMPRESA = @EmpCodigo " + condiciones;
            if (estado == 1) sentencia += " AND D.SALDO = 0";
            if (estado == 2) sentencia += " AND D.SALDO > 0";
            DataTable det = Consulta(sentencia + " ORDER BY CL.NUMCLIENTE, D.FECHADEVOLUCION", "@EmpCodigo", EmpCodigo);
            return Informe(EmpDescripcion, "Uso de Notas de Crédito", estado == 1 ? "Usadas" : estado == 2 ? "No usadas" : "Todas", det);
        }
    }
}

using System;
using System.Data;
using System.Data.SqlClient;

namespace SentInformes
{
    // Report data of the range screens that stand outside the main window's menus
    // (RangoClientesVendedor ...). Each method returns a DataSet with a "Cabecera" table (Campo1:
    // the company, Numero1: the number of rows) and a "Detalle" table whose Campo1..N columns hold
    // the report's rows, as the other report methods of Informes hand them to SetDataSource.
    public partial class Informes
    {
        // Builds the report's data set from a query: the command's rows become Detalle rows,
        // column by column in their order.
        private static DataSet PantallaInforme(string EmpDescripcion, SqlCommand comando)
        {
            DataTable filas = new DataTable();
            SqlConnection conexion = new BD.ABD().Abrir();
            try
            {
                comando.Connection = conexion;
                new SqlDataAdapter(comando).Fill(filas);
            }
            finally
            {
                conexion.Close();
            }

            DataSet xDs = new DataSet("DsBalance");
            DataTable cabecera = xDs.Tables.Add("Cabecera");
            cabecera.Columns.Add("Campo1");
            cabecera.Columns.Add("Numero1", typeof(long));
            DataTable detalle = xDs.Tables.Add("Detalle");
            for (int i = 1; i <= filas.Columns.Count; i++)
                detalle.Columns.Add("Campo" + i, filas.Columns[i - 1].DataType);
            foreach (DataRow fila in filas.Rows)
                detalle.Rows.Add(fila.ItemArray);
            cabecera.Rows.Add(EmpDescripcion, (long)detalle.Rows.Count);
            return xDs;
        }

        // Listado de Clientes por Vendedor: the company's customers with their seller (seller and
        // customer ranges come in condiciones, over V.NUMVENDEDOR and CL.NUMCLIENTE) and the
        // balance of their instalments still to be collected.
        public DataSet InfClientesVendedor(long EmpCodigo, string EmpDescripcion, string condiciones)
        {
            SqlCommand comando = new SqlCommand(
                "SELECT RTRIM(V.NUMVENDEDOR) AS NUMVENDEDOR, RTRIM(V.DESVENDEDOR) AS DESVENDEDOR, RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, " +
                "RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(CL.RUC) AS RUC, RTRIM(CL.TELEFONO) AS TELEFONO, RTRIM(CL.DIRECCION) AS DIRECCION, " +
                "ISNULL((SELECT SUM(F.SALDOCUOTA) FROM FACTURACOBRAR F, VENTAS VE WHERE F.CODVENTA = VE.CODVENTA AND VE.CODCLIENTE = CL.CODCLIENTE AND VE.CODEMPRESA = CL.CODEMPRESA), 0) AS SALDO " +
                "FROM CLIENTES CL, VENDEDOR V WHERE CL.CODVENDEDOR = V.CODVENDEDOR AND CL.CODEMPRESA = @EmpCodigo AND V.CODEMPRESA = @EmpCodigo " +
                condiciones + " ORDER BY V.NUMVENDEDOR, CL.NUMCLIENTE");
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            return PantallaInforme(EmpDescripcion, comando);
        }
            // A date typed as dd/mm/yyyy, or null when the text is empty or no date.
        private static object PantallaFecha(string fecha)
        {
            DateTime valor;
            if (DateTime.TryParseExact((fecha ?? "").Trim(), new[] { "dd/MM/yyyy", "d/M/yyyy" }, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out valor))
                return valor;
            return null;
        }

        // The key a screen keeps in a box's Tag (0 when there is none).
        private static long PantallaClave(object tag)
        {
            long valor;
            return tag != null && long.TryParse(tag.ToString().Trim(), out valor) ? valor : 0;
        }

        // Received collections still to be applied to invoices on hasta, in the chosen currency:
        // each collection's amount less what the applications (AR, the FACTURAAFECTADA rows with
        // their date as FECHAAPLICACION) up to that date took from it. condiciones filters the
        // customer (CL), customer type (TCL) and voucher type (TC); cuentas adds the customer's
        // ledger account (PL) when the report groups by account.
        private DataSet CobrosPendientes(long EmpCodigo, string EmpDescripcion, object codMoneda, string hasta, string condiciones, string condicionesApli, string orden, bool cuentas)
        {
            SqlCommand comando = new SqlCommand();
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            string filtro = "";
            if (PantallaClave(codMoneda) != 0)
            {
                filtro += " AND CO.CODMONEDA = @CodMoneda";
                comando.Parameters.AddWithValue("@CodMoneda", PantallaClave(codMoneda));
            }
            if (PantallaFecha(hasta) != null)
            {
                filtro += " AND CO.FECHACOBRO <= @Hasta";
                comando.Parameters.AddWithValue("@Hasta", PantallaFecha(hasta));
            }
            comando.CommandText =
                "SELECT * FROM (SELECT " + (cuentas ? "RTRIM(PL.NUMPLANCUENTA) AS NUMPLANCUENTA, RTRIM(PL.DESPLANCUENTA) AS DESPLANCUENTA, " : "") +
                "CO.FECHACOBRO AS FECHAORDEN, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPROORDEN, RTRIM(CO.NUMCOMPROBANTE) AS NUMCOMPROBANTEORDEN, " +
                "RTRIM(CL.NUMCLIENTE) AS NUMCLIENTEORDEN, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, CO.IMPORTECOBRO, " +
                "CO.IMPORTECOBRO - ISNULL((SELECT SUM(AR.IMPORTE) FROM (SELECT FA.CODCOBRANZA, FA.IMPORTE, FA.FECGRA AS FECHAAPLICACION FROM FACTURAAFECTADA FA) AR " +
                "WHERE AR.CODCOBRANZA = CO.CODCOBRANZA " + condicionesApli + "), 0) AS SALDO " +
                "FROM COBRANZAS CO INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE LEFT JOIN TIPOCLIENTE TCL ON TCL.CODTIPOCLIENTE = CL.CODTIPOCLIENTE " +
                "LEFT JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = CO.CODCOMPROBANTE " +
                (cuentas ? "LEFT JOIN PLANCUENTAS PL ON PL.CODPLANCUENTA = CL.CODPLANCUENTA " : "") +
                "WHERE CO.CODEMPRESA = @EmpCodigo" + filtro + " " + condiciones + ") X WHERE X.SALDO > 0 ORDER BY " +
                (cuentas ? "X.NUMPLANCUENTA, " : "") + (string.IsNullOrEmpty(orden) ? "NUMCLIENTEORDEN" : orden);
            return PantallaInforme(EmpDescripcion, comando);
        }

        // Listado de Cobros Adelantados no Aplicados (RangoCobroAplicacion). The descriptions of
        // the criteria are shown on the screen; Direccion (the DsBalance.xsd layout) is not needed,
        // as the data set is built here with the same Cabecera and Detalle tables.
        public DataSet InfCobroAplicacionPendiente(string Direccion, long EmpCodigo, string EmpDescripcion, object codMoneda, string numMoneda, string desMoneda, string cotizacion, int decimales,
            string desdeCliente, string desDesdeCliente, string hastaCliente, string desHastaCliente, string desdeTipo, string desDesdeTipo, string hastaTipo, string desHastaTipo,
            string desdeComprobante, string desDesdeComprobante, string hastaComprobante, string desHastaComprobante, string hasta, string condiciones, string condicionesApli, string orden)
        {
            return CobrosPendientes(EmpCodigo, EmpDescripcion, codMoneda, hasta, condiciones, condicionesApli, orden, false);
        }

        // The same grouped by the customers' ledger account (RangoCobroAplicacionCtaContable).
        public DataSet InfCobroAplicacionPendienteCtaContable(string Direccion, long EmpCodigo, string EmpDescripcion, object codMoneda, string numMoneda, string desMoneda, string cotizacion, int decimales,
            string desdeCliente, string desDesdeCliente, string hastaCliente, string desHastaCliente, string desdeTipo, string desDesdeTipo, string hastaTipo, string desHastaTipo,
            string desdeComprobante, string desDesdeComprobante, string hastaComprobante, string desHastaComprobante, string hasta, string desdeCuenta, string hastaCuenta,
            string condiciones, string condicionesApli, string orden)
        {
            return CobrosPendientes(EmpCodigo, EmpDescripcion, codMoneda, hasta, condiciones, condicionesApli, orden, true);
        }

        // Aplicación de Cobros (RangoCobroAplicacionN): each application (AR) of a collection to an
        // invoice instalment in the dates of condicionesApli, with the user (U) who made it.
        public DataSet InfCobroAplicacionTotal(string Direccion, long EmpCodigo, string EmpDescripcion, object codMoneda, string numMoneda, string desMoneda, string cotizacion, int decimales,
            string desdeCliente, string desDesdeCliente, string hastaCliente, string desHastaCliente, string desdeTipo, string desDesdeTipo, string hastaTipo, string desHastaTipo,
            string desdeComprobante, string desDesdeComprobante, string hastaComprobante, string desHastaComprobante, string desde, string hasta,
            string condiciones, string orden, string condicionesApli, string usuario)
        {
            SqlCommand comando = new SqlCommand();
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            string filtro = "";
            if (PantallaClave(codMoneda) != 0)
            {
                filtro = " AND CO.CODMONEDA = @CodMoneda";
                comando.Parameters.AddWithValue("@CodMoneda", PantallaClave(codMoneda));
            }
            comando.CommandText =
                "SELECT CO.FECHACOBRO AS FECHAORDEN, AR.FECHAAPLICACION AS FECHAORDENAPLI, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPROORDEN, RTRIM(CO.NUMCOMPROBANTE) AS NUMCOMPROBANTEORDEN, " +
                "RTRIM(CL.NUMCLIENTE) AS NUMCLIENTEORDEN, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(V.NUMVENTA) AS NUMVENTA, AR.CODNUMEROCUOTA, AR.IMPORTE, RTRIM(U.DESUSUARIO) AS DESUSUARIO " +
                "FROM (SELECT FA.CODCOBRANZA, FA.CODVENTA, FA.CODNUMEROCUOTA, FA.IMPORTE, FA.CODUSUARIO, FA.FECGRA AS FECHAAPLICACION FROM FACTURAAFECTADA FA) AR " +
                "INNER JOIN COBRANZAS CO ON CO.CODCOBRANZA = AR.CODCOBRANZA INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE " +
                "LEFT JOIN TIPOCLIENTE TCL ON TCL.CODTIPOCLIENTE = CL.CODTIPOCLIENTE LEFT JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = CO.CODCOMPROBANTE " +
                "LEFT JOIN VENTAS V ON V.CODVENTA = AR.CODVENTA LEFT JOIN USUARIO U ON U.CODUSUARIO = AR.CODUSUARIO " +
                "WHERE CO.CODEMPRESA = @EmpCodigo" + filtro + " " + condiciones + " " + condicionesApli +
                " ORDER BY " + (string.IsNullOrEmpty(orden) ? "NUMCLIENTEORDEN" : orden);
            return PantallaInforme(EmpDescripcion, comando);
        }

        // Saldo por Cta Contable (SaldoClientesCtaContable): the balance of the customers'
        // instalments to be collected, by ledger account (PL), per customer (p) in the detail and
        // per account in the summary; zone Z. numMoneda (empty: every currency) picks the currency.
        private DataSet SaldosCuenta(long EmpCodigo, string EmpDescripcion, string numMoneda, string condiciones, bool detalle)
        {
            SqlCommand comando = new SqlCommand();
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            string filtro = "";
            if (!string.IsNullOrEmpty((numMoneda ?? "").Trim()))
            {
                filtro = " AND M.NUMMONEDA = @NumMoneda";
                comando.Parameters.AddWithValue("@NumMoneda", numMoneda.Trim());
            }
            string grupo = "RTRIM(PL.NUMPLANCUENTA), RTRIM(PL.DESPLANCUENTA)" + (detalle ? ", RTRIM(p.NUMCLIENTE), RTRIM(p.APELLIDO) + ' ' + RTRIM(p.NOMBRE)" : "");
            comando.CommandText =
                "SELECT " + grupo + ", SUM(FC.SALDOCUOTA) AS SALDO FROM FACTURACOBRAR FC INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA " +
                "INNER JOIN CLIENTES p ON p.CODCLIENTE = V.CODCLIENTE LEFT JOIN MONEDA M ON M.CODMONEDA = V.CODMONEDA LEFT JOIN ZONA Z ON Z.CODZONA = p.CODZONA " +
                "LEFT JOIN PLANCUENTAS PL ON PL.CODPLANCUENTA = p.CODPLANCUENTA " +
                "WHERE p.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA <> 0" + filtro + " " + condiciones +
                " GROUP BY " + grupo + " ORDER BY " + grupo;
            return PantallaInforme(EmpDescripcion, comando);
        }

        public DataSet InfResumenSaldoClienteCtaCble(string Direccion, long EmpCodigo, string EmpDescripcion, string numMoneda, string desMoneda, decimal cotizacion, string desdeCliente, string desDesdeCliente,
            string hastaCliente, string desHastaCliente, int decimales, string desdeZona, string desDesdeZona, string desHastaZona, string titulo, string hastaZona, string numMoneda2, string desMoneda2,
            decimal cotizacion2, string condiciones, int resumen)
        {
            return SaldosCuenta(EmpCodigo, EmpDescripcion, numMoneda, condiciones, false);
        }

        public DataSet InfResumenSaldoClienteCtaCbleDet(string Direccion, long EmpCodigo, string EmpDescripcion, string numMoneda, string desMoneda, decimal cotizacion, string desdeCliente, string desDesdeCliente,
            string hastaCliente, string desHastaCliente, int decimales, string desdeZona, string desDesdeZona, string desHastaZona, string titulo, string hastaZona, string numMoneda2, string desMoneda2,
            decimal cotizacion2, string condiciones, int resumen)
        {
            return SaldosCuenta(EmpCodigo, EmpDescripcion, numMoneda, condiciones, true);
        }

        // Clientes Deuda (RangoClientesDeuda): per customer and currency, what their invoice
        // instalments (FC, condiciones1) and promissory-note instalments (PC, condiciones2) still
        // owe; condicionesCliente filters customer CL, zone Z, collector C and seller VN.
        public DataSet InfClientesDeuda(long EmpCodigo, string EmpDescripcion, string condicionesCliente, string condiciones1, string condiciones2)
        {
            string cliente = "RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(M.DESMONEDA) AS DESMONEDA, ";
            string juntas = "LEFT JOIN ZONA Z ON Z.CODZONA = CL.CODZONA LEFT JOIN COBRADOR C ON C.CODCOBRADOR = CL.CODCOBRADOR LEFT JOIN VENDEDOR VN ON VN.CODVENDEDOR = CL.CODVENDEDOR ";
            SqlCommand comando = new SqlCommand(
                "SELECT X.NUMCLIENTE, X.CLIENTE, X.DESMONEDA, SUM(X.SALDO) AS DEUDA FROM (" +
                "SELECT " + cliente + "FC.SALDOCUOTA AS SALDO FROM FACTURACOBRAR FC INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE " +
                "LEFT JOIN MONEDA M ON M.CODMONEDA = V.CODMONEDA " + juntas + "WHERE CL.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA > 0 " + condicionesCliente + " " + condiciones1 +
                " UNION ALL SELECT " + cliente + "PC.SALDO AS SALDO FROM PAGARECUOTAS PC INNER JOIN PAGARE P ON P.CODPAGARE = PC.CODPAGARE INNER JOIN CLIENTES CL ON CL.CODCLIENTE = P.CODCLIENTE " +
                "LEFT JOIN MONEDA M ON M.CODMONEDA = P.CODMONEDA " + juntas + "WHERE CL.CODEMPRESA = @EmpCodigo AND PC.SALDO > 0 " + condicionesCliente + " " + condiciones2 +
                ") X GROUP BY X.NUMCLIENTE, X.CLIENTE, X.DESMONEDA ORDER BY X.NUMCLIENTE, X.DESMONEDA");
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            return PantallaInforme(EmpDescripcion, comando);
        }

        // Estado de Cheques - Librador (RangoEstadoChequeLibrador): per drawer and state, how many
        // received cheques (CR) fall due between desde and hasta and their amount; condiciones
        // filters customer C, bank B, state E, due date and seller VN.
        public DataSet InfEstadoChequeLibrador(long EmpCodigo, string EmpDescripcion, string desde, string hasta, string condiciones)
        {
            SqlCommand comando = new SqlCommand(
                "SELECT RTRIM(ISNULL(L.DESLIBRADOR, CR.LIBRADOR)) AS LIBRADOR, RTRIM(E.DESESTADO) AS ESTADO, COUNT(*) AS CHEQUES, SUM(CR.IMPORTE) AS IMPORTE " +
                "FROM CHEQUERECIBIDO CR LEFT JOIN LIBRADOR L ON L.CODLIBRADOR = CR.CODLIBRADOR LEFT JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO " +
                "LEFT JOIN BANCO B ON B.CODBANCO = CR.CODBANCO LEFT JOIN COBRANZAS CO ON CO.CODCOBRANZA = CR.CODCOBRANZA LEFT JOIN CLIENTES C ON C.CODCLIENTE = CO.CODCLIENTE " +
                "LEFT JOIN VENDEDOR VN ON VN.CODVENDEDOR = C.CODVENDEDOR " +
                "WHERE CR.CODEMPRESA = @EmpCodigo AND CR.FECHAVCTO >= @Desde AND CR.FECHAVCTO < @Hasta " + condiciones +
                " GROUP BY RTRIM(ISNULL(L.DESLIBRADOR, CR.LIBRADOR)), RTRIM(E.DESESTADO) ORDER BY 1, 2");
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            comando.Parameters.AddWithValue("@Desde", PantallaFecha(desde) ?? DateTime.MinValue);
            comando.Parameters.AddWithValue("@Hasta", ((DateTime)(PantallaFecha(hasta) ?? DateTime.MaxValue.Date)).AddDays(1));
            return PantallaInforme(EmpDescripcion, comando);
        }

        // Imprimir Cheques Cambiados (ImprimirChequesCambiados): the exchange request codCambio and
        // the cheques it gave (CAMBIOCHEQUEDET) with their bank.
        public DataSet InfChequesCambiados(long EmpCodigo, string EmpDescripcion, long codCambio)
        {
            SqlCommand comando = new SqlCommand(
                "SELECT RTRIM(CC.NUMCAMBIO) AS NUMCAMBIO, CC.FECHACAMBIO, RTRIM(B.DESBANCO) AS DESBANCO, RTRIM(D.NUMCHEQUE) AS NUMCHEQUE, D.FECHAVCTO, D.IMPORTE, D.INTERES " +
                "FROM " + CambioUnaFila + " CC INNER JOIN CAMBIOCHEQUEDET D ON D.CODCAMBIO = CC.CODCAMBIO LEFT JOIN BANCO B ON B.CODBANCO = D.CODBANCO " +
                "WHERE CC.CODCAMBIO = @CodCambio ORDER BY D.FECHAVCTO, D.NUMCHEQUE");
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            comando.Parameters.AddWithValue("@CodCambio", codCambio);
            return PantallaInforme(EmpDescripcion, comando);
        }

        // Tintometric records (ReporteTintometrico, Tintometrico): the colour formulas of the
        // customers (C) and dates of condicion over TINTOMETRICO t, with their preparer; only the
        // record codTintometrico when one is given.
        public DataSet infRangoTinto(string desdeCliente, string hastaCliente, string desde, string hasta, string condicion, string orden, long EmpCodigo, long? codTintometrico = null)
        {
            SqlCommand comando = new SqlCommand(
                "SELECT RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS CLIENTE, t.FECHATINTOMETRICO, RTRIM(t.CODIGOCOLOR) AS CODIGOCOLOR, " +
                "RTRIM(P.DESPREPARADOR) AS PREPARADOR, t.MONTO, RTRIM(t.OBSERVACION) AS OBSERVACION " +
                "FROM TINTOMETRICO t INNER JOIN CLIENTES C ON C.CODCLIENTE = t.CODCLIENTE LEFT JOIN PREPARADOR P ON P.CODPREPARADOR = t.CODPREPARADOR " +
                "WHERE t.CODEMPRESA = @EmpCodigo " + (codTintometrico.HasValue ? "AND t.CODTINTOMETRICO = @CodTintometrico " : "") + condicion +
                " ORDER BY " + (string.IsNullOrEmpty((orden ?? "").Trim()) ? "1, 3" : orden));
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            if (codTintometrico.HasValue) comando.Parameters.AddWithValue("@CodTintometrico", codTintometrico.Value);
            return PantallaInforme("", comando);
        }
            // Cities of a department (RangoGeografia): all of them, or only codCiudad when todas is false.
        public DataSet InfCiudad(long EmpCodigo, string EmpDescripcion, object codDepartamento, object codCiudad, bool todas)
        {
            SqlCommand comando = new SqlCommand(
                "SELECT RTRIM(C.NUMCIUDAD) AS NUMCIUDAD, RTRIM(C.DESCIUDAD) AS DESCIUDAD, RTRIM(D.DESDEPARTAMENTO) AS DESDEPARTAMENTO, RTRIM(U.DESUSUARIO) AS DESUSUARIO " +
                "FROM CIUDAD C INNER JOIN DEPARTAMENTO D ON D.CODDEPARTAMENTO = C.CODDEPARTAMENTO LEFT JOIN USUARIO U ON U.CODUSUARIO = C.CODUSUARIO " +
                "WHERE C.CODEMPRESA = @EmpCodigo AND C.CODDEPARTAMENTO = @CodDepartamento" + (todas ? "" : " AND C.CODCIUDAD = @CodCiudad") + " ORDER BY C.NUMCIUDAD");
            comando.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            comando.Parameters.AddWithValue("@CodDepartamento", PantallaClave(codDepartamento));
            comando.Parameters.AddWithValue("@CodCiudad", PantallaClave(codCiudad));
            return PantallaInforme(EmpDescripcion, comando);
        }
            // Resumen de Devoluciones de Ventas (RangoDevolucionesVentas): the sales returns (D) that
        // meet condiciones (branch S, customer CL, voucher type TC, return number and date, currency
        // M, user U, the sale's payment mode V), sorted by the grouping orden names, then by date.
        public DataSet infRangoDevolucionesVenta(object codMoneda, string desMoneda, string cotizacion, int decimales,
            string desdeSucursal, string desDesdeSucursal, string hastaSucursal, string desHastaSucursal, string desdeCliente, string desDesdeCliente,
            string hastaCliente, string desHastaCliente, string desdeComprobante, string desDesdeComprobante, string hastaComprobante, string desHastaComprobante,
            string desdeDevolucion, string hastaDevolucion, string desdeMoneda, string desDesdeMoneda, string hastaMoneda, string desHastaMoneda,
            string desde, string hasta, string condiciones, byte totales, string usuario, byte agrupado, string orden, byte modalidad)
        {
            SqlCommand comando = new SqlCommand(
                "SELECT RTRIM(D.NUMDEVOLUCION) AS NUMDEVOLUCION, D.FECHADEVOLUCION, RTRIM(TC.DESCOMPROBANTE) AS DESCOMPROBANTE, " +
                "RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, RTRIM(M.DESMONEDA) AS DESMONEDA, D.IMPORTE, RTRIM(U.DESUSUARIO) AS DESUSUARIO " +
                "FROM DEVOLUCION D INNER JOIN CLIENTES CL ON CL.CODCLIENTE = D.CODCLIENTE LEFT JOIN SUCURSAL S ON S.CODSUCURSAL = D.CODSUCURSAL " +
                "LEFT JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = D.CODCOMPROBANTE LEFT JOIN MONEDA M ON M.CODMONEDA = D.CODMONEDA " +
                "LEFT JOIN USUARIO U ON U.CODUSUARIO = D.CODUSUARIO LEFT JOIN VENTAS V ON V.CODVENTA = D.CODVENTA " +
                "WHERE 1 = 1 " + condiciones + " ORDER BY " + orden + " D.FECHADEVOLUCION, D.NUMDEVOLUCION");
            return PantallaInforme("", comando);
        }
            // Listado de Clientes (RangoCliente): the customers (C) that meet condicion (customer,
        // zone Z, customer type TC, seller V, collector CO, entry date, observation), sorted by the
        // grouping and order orden names; correcto keeps the customers whose RUC's check digit is
        // right (1), wrong (2), all (3) or those without RUC (4).
        public DataSet infRangoClientes(string desdeCliente, string hastaCliente, string desdeTipo, string hastaTipo, string desdeVendedor, string hastaVendedor,
            string desdeCobrador, string hastaCobrador, string desde, string hasta, string desdeZona, string hastaZona, int sucursal, string condicion, string orden,
            int total, int tipo, int correcto, string descorrecto)
        {
            SqlCommand comando = new SqlCommand(
                "SELECT RTRIM(C.NUMCLIENTE) AS ORDENCLIENTE, RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS DESCLIENTE, RTRIM(C.RUC) AS RUC, RTRIM(C.TELEFONO) AS TELEFONO, " +
                "RTRIM(C.DIRECCION) AS DIRECCION, RTRIM(Z.DESZONA) AS DESZONA, RTRIM(TC.DESTIPOCLIENTE) AS DESTIPOCLIENTE, RTRIM(V.DESVENDEDOR) AS DESVENDEDOR, RTRIM(CO.DESCOBRADOR) AS DESCOBRADOR " +
                "FROM CLIENTES C LEFT JOIN ZONA Z ON Z.CODZONA = C.CODZONA LEFT JOIN TIPOCLIENTE TC ON TC.CODTIPOCLIENTE = C.CODTIPOCLIENTE " +
                "LEFT JOIN VENDEDOR V ON V.CODVENDEDOR = C.CODVENDEDOR LEFT JOIN COBRADOR CO ON CO.CODCOBRADOR = C.CODCOBRADOR " +
                "WHERE 1 = 1 " + condicion + " ORDER BY " + (string.IsNullOrEmpty(orden) ? "DESCLIENTE" : orden));
            DataSet xDs = PantallaInforme("", comando);
            if (correcto == 1 || correcto == 2 || correcto == 4)
            {
                DataTable detalle = xDs.Tables["Detalle"];
                foreach (DataRow fila in detalle.Select())
                {
                    string ruc = fila["Campo3"] is DBNull ? "" : (string)fila["Campo3"];
                    bool sinRuc = ruc.Trim() == "";
                    bool bien = !sinRuc && RucCorrecto(ruc);
                    if ((correcto == 1 && !bien) || (correcto == 2 && (sinRuc || bien)) || (correcto == 4 && !sinRuc))
                        detalle.Rows.Remove(fila);
                }
                xDs.Tables["Cabecera"].Rows[0]["Numero1"] = (long)detalle.Rows.Count;
            }
            return xDs;
        }

        // Whether "number-digit" carries the check digit of the tax office's modulo-11 rule
        // (Funcion.getDV) for its number.
        private static bool RucCorrecto(string ruc)
        {
            string[] partes = ruc.Trim().Split('-');
            return partes.Length == 2 && new Funcion.Funcion().getDV(partes[0]) == partes[1];
        }
    }
}

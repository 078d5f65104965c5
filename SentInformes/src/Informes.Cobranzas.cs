using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;

namespace SentInformes
{
    /// <summary>
    /// Data of the collection, cheque and account-movement reports (Informes > Cobros, Cheques and
    /// Extracto de Cuenta). Each method fills the tables Cabecera and Detalle of the layout read
    /// from Direccion (DsBalance.xsd). A range end left empty leaves that side of the range open.
    /// </summary>
    public partial class Informes
    {
        /// <summary>
        /// " AND campo >= @Desde..." and " AND campo <= @Hasta..." for the ends that were typed.
        /// A parameter already on the command (a second part of a UNION) is used again.
        /// </summary>
        private static string Rango(SqlCommand comando, string campo, string nombre, string desde, string hasta)
        {
            string condicion = "";
            if (!string.IsNullOrEmpty(desde))
            {
                condicion += " AND " + campo + " >= @Desde" + nombre;
                if (!comando.Parameters.Contains("@Desde" + nombre))
                    comando.Parameters.AddWithValue("@Desde" + nombre, desde);
            }
            if (!string.IsNullOrEmpty(hasta))
            {
                condicion += " AND " + campo + " <= @Hasta" + nombre;
                if (!comando.Parameters.Contains("@Hasta" + nombre))
                    comando.Parameters.AddWithValue("@Hasta" + nombre, hasta);
            }
            return condicion;
        }

        /// <summary>
        /// Date range from the screens' dd/MM/yyyy text. The end day is taken whole: the upper
        /// bound is the start of the following day.
        /// </summary>
        private static string RangoFecha(SqlCommand comando, string campo, string desde, string hasta)
        {
            string condicion = "";
            if (!string.IsNullOrEmpty(desde))
            {
                condicion += " AND " + campo + " >= @DesdeFecha";
                if (!comando.Parameters.Contains("@DesdeFecha"))
                    comando.Parameters.AddWithValue("@DesdeFecha", FechaTexto(desde));
            }
            if (!string.IsNullOrEmpty(hasta))
            {
                condicion += " AND " + campo + " < @HastaFecha";
                if (!comando.Parameters.Contains("@HastaFecha"))
                    comando.Parameters.AddWithValue("@HastaFecha", FechaTexto(hasta).AddDays(1));
            }
            return condicion;
        }

        private static DateTime FechaTexto(string fecha)
        {
            return DateTime.ParseExact(fecha.Trim(), new string[] { "dd/MM/yyyy", "d/M/yyyy" }, CultureInfo.InvariantCulture, DateTimeStyles.None);
        }

        private static string FechaInforme(object fecha)
        {
            if (fecha == DBNull.Value)
                return "";
            return Convert.ToDateTime(fecha).ToString("dd/MM/yyyy");
        }

        private static string NombreCliente(SqlDataReader lector)
        {
            return (lector["APELLIDO"].ToString().Trim() + " " + lector["NOMBRE"].ToString().Trim()).Trim();
        }

        private static void Cabecera(DataSet xDs, string EmpDescripcion, long nuregistro)
        {
            DataRow dr = xDs.Tables["Cabecera"].NewRow();
            dr["Campo1"] = EmpDescripcion;
            dr["Numero1"] = nuregistro;
            xDs.Tables["Cabecera"].Rows.Add(dr);
        }

        /// <summary>
        /// Reads the layout from Direccion, runs the statement that sentencia builds on a command
        /// holding @EmpCodigo (the ranges add their own parameters), and fills one Detalle row per
        /// row read (fila leaves it out by returning false), then the Cabecera row with the count.
        /// </summary>
        private DataSet Detalle(string Direccion, long EmpCodigo, string EmpDescripcion, Func<SqlCommand, string> sentencia, Func<SqlDataReader, DataRow, bool> fila)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            cmd = new SqlCommand("", cnn);
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
            try
            {
                sql = sentencia(cmd);
                cmd.CommandText = sql;
                dar = cmd.ExecuteReader();
                long nuregistro = 0;
                while (dar.Read())
                {
                    dr = xDs.Tables["Detalle"].NewRow();
                    if (!fila(dar, dr))
                        continue;
                    xDs.Tables["Detalle"].Rows.Add(dr);
                    nuregistro += 1;
                }
                dar.Close();
                Cabecera(xDs, EmpDescripcion, nuregistro);
            }
            finally
            {
                cnn.Close();
                ser.Cerrar(ref cnn);
            }
            return xDs;
        }

        /// <summary>
        /// The received cheques of the company with the collection that brought each one in, its
        /// client, bank and state: the statement the cheque reports add their conditions to.
        /// </summary>
        private const string Cheques = "SELECT CO.FECHACOBRO, CH.FECHAVCTO, B.DESBANCO, CH.NUMCHEQUE, CH.LIBRADOR, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, E.DESESTADO, CH.IMPORTE" +
                  " FROM CHEQUERECIBIDO CH" +
                  " INNER JOIN COBRANZAS CO ON CO.CODCOBRANZA = CH.CODCOBRANZA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN BANCO B ON B.CODBANCO = CH.CODBANCO" +
                  " LEFT JOIN ESTADOCHEQUE E ON E.CODESTADO = CH.CODESTADO" +
                  " WHERE CH.CODEMPRESA = @EmpCodigo";

        private static bool FilaCheque(SqlDataReader lector, DataRow dr)
        {
            dr["Campo1"] = FechaInforme(lector["FECHACOBRO"]);
            dr["Campo2"] = FechaInforme(lector["FECHAVCTO"]);
            dr["Campo3"] = lector["DESBANCO"];
            dr["Campo4"] = lector["NUMCHEQUE"];
            dr["Campo5"] = lector["LIBRADOR"];
            dr["Campo6"] = lector["NUMCLIENTE"];
            dr["Campo7"] = NombreCliente(lector);
            dr["Campo8"] = lector["DESESTADO"];
            dr["Campo9"] = lector["IMPORTE"];
            return true;
        }

        /// <summary>
        /// Applications of collections to invoices (RangoAnticiposAplicados). condiciones and orden
        /// come built by the screen over the aliases CO, CL, TCL and TC and the ...ORDEN columns.
        /// </summary>
        public DataSet InfAnticiposAplicados(string Direccion, long EmpCodigo, string EmpDescripcion, string condiciones, string orden)
        {
            if (string.IsNullOrEmpty(orden))
                orden = "FECHAORDEN";
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CO.FECHACOBRO AS FECHAORDEN, TC.NUMTIPOCOMPRO AS NUMTIPOCOMPROORDEN, CO.NUMCOMPROBANTE AS NUMCOMPROBANTEORDEN," +
                  " CL.NUMCLIENTE AS NUMCLIENTEORDEN, CL.APELLIDO AS CLIENTE, CL.APELLIDO, CL.NOMBRE, V.NUMVENTA, FA.CODNUMEROCUOTA, FA.IMPORTE, CO.IMPORTECOBRO" +
                  " FROM FACTURAAFECTADA FA" +
                  " INNER JOIN COBRANZAS CO ON CO.CODCOBRANZA = FA.CODCOBRANZA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN TIPOCLIENTE TCL ON TCL.CODTIPOCLIENTE = CL.CODTIPOCLIENTE" +
                  " LEFT JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = CO.CODCOMPROBANTE" +
                  " LEFT JOIN VENTAS V ON V.CODVENTA = FA.CODVENTA" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo " + condiciones +
                  " ORDER BY " + orden,
                (lector, dr) =>
                {
                    dr["Campo1"] = FechaInforme(lector["FECHAORDEN"]);
                    dr["Campo2"] = lector["NUMTIPOCOMPROORDEN"];
                    dr["Campo3"] = lector["NUMCOMPROBANTEORDEN"];
                    dr["Campo4"] = lector["NUMCLIENTEORDEN"];
                    dr["Campo5"] = NombreCliente(lector);
                    dr["Campo6"] = lector["NUMVENTA"];
                    dr["Campo7"] = lector["CODNUMEROCUOTA"];
                    dr["Campo8"] = lector["IMPORTE"];
                    dr["Campo9"] = lector["IMPORTECOBRO"];
                    return true;
                });
        }

        /// <summary>
        /// Ageing of what clients owe at a date (RangoAntiguedadSaldo): each instalment of a sale up
        /// to that date, less what collections up to that date applied to it and what pagarés issued
        /// up to that date took from it, by days past due.
        /// condiciones1 filters the sales (V, M), condiciones2 the collections (CO, M) and
        /// condicionesCliente the client and salesman (CL, VN); the screen builds them.
        /// </summary>
        public DataSet InfAntiguedadSaldo(string Direccion, long EmpCodigo, string EmpDescripcion, string fecha, string condiciones1, string condiciones2, string condicionesCliente, string orden)
        {
            DateTime corte = string.IsNullOrEmpty(fecha) ? DateTime.Today : FechaTexto(fecha);
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, VN.DESVENDEDOR, M.DESMONEDA, V.NUMVENTA, FC.CODNUMEROCUOTA, FC.FECHAVCTO, FC.IMPORTECUOTA," +
                  " (SELECT SUM(FA.IMPORTE) FROM FACTURAAFECTADA FA INNER JOIN COBRANZAS CO ON CO.CODCOBRANZA = FA.CODCOBRANZA" +
                  " WHERE FA.CODVENTA = FC.CODVENTA AND FA.CODNUMEROCUOTA = FC.CODNUMEROCUOTA " + condiciones2 + ") AS COBRADO," +
                  " (SELECT SUM(PF.IMPORTE) FROM PAGAREFACTURA PF INNER JOIN PAGARE P ON P.CODPAGARE = PF.CODPAGARE" +
                  " WHERE PF.CODVENTA = FC.CODVENTA AND PF.CODNUMEROCUOTA = FC.CODNUMEROCUOTA" +
                  RangoFecha(comando, "P.FECHAEMISION", null, fecha) + ") AS PAGARE" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN VENDEDOR VN ON VN.CODVENDEDOR = V.CODVENDEDOR" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = V.CODMONEDA" +
                  " WHERE V.CODEMPRESA = @EmpCodigo " + condiciones1 + " " + condicionesCliente +
                  " ORDER BY " + (string.IsNullOrEmpty(orden) ? "CL.NUMCLIENTE" : orden) + ", FC.FECHAVCTO",
                (lector, dr) =>
                {
                    decimal saldo = Convert.ToDecimal(lector["IMPORTECUOTA"]);
                    if (lector["COBRADO"] != DBNull.Value)
                        saldo -= Convert.ToDecimal(lector["COBRADO"]);
                    if (lector["PAGARE"] != DBNull.Value)
                        saldo -= Convert.ToDecimal(lector["PAGARE"]);
                    if (saldo <= 0)
                        return false;
                    // Days past due at the cut-off date; 0 or less is not yet due.
                    int dias = (corte - Convert.ToDateTime(lector["FECHAVCTO"]).Date).Days;
                    dr["Campo1"] = lector["NUMCLIENTE"];
                    dr["Campo2"] = NombreCliente(lector);
                    dr["Campo3"] = lector["DESVENDEDOR"];
                    dr["Campo4"] = lector["DESMONEDA"];
                    dr["Campo5"] = lector["NUMVENTA"];
                    dr["Campo6"] = lector["CODNUMEROCUOTA"];
                    dr["Campo7"] = FechaInforme(lector["FECHAVCTO"]);
                    dr["Campo8"] = dias <= 0 ? saldo : 0;
                    dr["Campo9"] = dias > 0 && dias <= 30 ? saldo : 0;
                    dr["Campo10"] = dias > 30 && dias <= 60 ? saldo : 0;
                    dr["Campo11"] = dias > 60 && dias <= 90 ? saldo : 0;
                    dr["Campo12"] = dias > 90 ? saldo : 0;
                    return true;
                });
        }

        /// <summary>
        /// Collections received between two dates, by client and collector.
        /// </summary>
        public DataSet InfCobroFecha(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente, string desdecobrador, string hastacobrador)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CO.FECHACOBRO, CO.NUMCOMPROBANTE, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, CB.DESCOBRADOR, M.DESMONEDA, CO.IMPORTECOBRO" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = CO.CODMONEDA" +
                  " LEFT JOIN COBRADOR CB ON CB.CODCOBRADOR = CO.CODCOBRADOR" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  Rango(comando, "CB.NUMCOBRADOR", "Cobrador", desdecobrador, hastacobrador) +
                  " ORDER BY CO.FECHACOBRO, CO.NUMCOMPROBANTE",
                (lector, dr) =>
                {
                    dr["Campo1"] = FechaInforme(lector["FECHACOBRO"]);
                    dr["Campo2"] = lector["NUMCOMPROBANTE"];
                    dr["Campo3"] = lector["NUMCLIENTE"];
                    dr["Campo4"] = NombreCliente(lector);
                    dr["Campo5"] = lector["DESCOBRADOR"];
                    dr["Campo6"] = lector["DESMONEDA"];
                    dr["Campo7"] = lector["IMPORTECOBRO"];
                    return true;
                });
        }

        /// <summary>
        /// Number and total of the collections each collector took between two dates.
        /// </summary>
        public DataSet InfMontoCobranzas(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecobrador, string hastacobrador)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CB.NUMCOBRADOR, CB.DESCOBRADOR, M.DESMONEDA, COUNT(*) AS CANTIDAD, SUM(CO.IMPORTECOBRO) AS IMPORTE" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN COBRADOR CB ON CB.CODCOBRADOR = CO.CODCOBRADOR" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = CO.CODMONEDA" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CB.NUMCOBRADOR", "Cobrador", desdecobrador, hastacobrador) +
                  " GROUP BY CB.NUMCOBRADOR, CB.DESCOBRADOR, M.DESMONEDA ORDER BY CB.NUMCOBRADOR",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["NUMCOBRADOR"];
                    dr["Campo2"] = lector["DESCOBRADOR"];
                    dr["Campo3"] = lector["DESMONEDA"];
                    dr["Campo4"] = lector["CANTIDAD"];
                    dr["Campo5"] = lector["IMPORTE"];
                    return true;
                });
        }

        /// <summary>
        /// Collections grouped by their form of payment.
        /// </summary>
        public DataSet InfCobrosRealizados(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdeformacobro, string hastaformacobro, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT TF.NUMFORCOBRO, TF.DESFORCOBRO, CO.FECHACOBRO, CO.NUMCOMPROBANTE, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, M.DESMONEDA, CO.IMPORTECOBRO" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = CO.CODMONEDA" +
                  " INNER JOIN TIPOFORMACOBRO TF ON TF.CODFORCOBRO = CO.CODFORCOBRO" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "TF.NUMFORCOBRO", "FormaCobro", desdeformacobro, hastaformacobro) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY TF.NUMFORCOBRO, CO.FECHACOBRO",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["NUMFORCOBRO"];
                    dr["Campo2"] = lector["DESFORCOBRO"];
                    dr["Campo3"] = FechaInforme(lector["FECHACOBRO"]);
                    dr["Campo4"] = lector["NUMCOMPROBANTE"];
                    dr["Campo5"] = lector["NUMCLIENTE"];
                    dr["Campo6"] = NombreCliente(lector);
                    dr["Campo7"] = lector["DESMONEDA"];
                    dr["Campo8"] = lector["IMPORTECOBRO"];
                    return true;
                });
        }

        /// <summary>
        /// The invoices each collection of a form of payment (such as a tax withholding) was applied to.
        /// </summary>
        public DataSet InfCobrosRetenciones(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdeformacobro, string hastaformacobro, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT TF.DESFORCOBRO, CO.FECHACOBRO, CO.NUMCOMPROBANTE, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, V.NUMVENTA, FA.CODNUMEROCUOTA, FA.IMPORTE" +
                  " FROM FACTURAAFECTADA FA" +
                  " INNER JOIN COBRANZAS CO ON CO.CODCOBRANZA = FA.CODCOBRANZA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FA.CODVENTA" +
                  " INNER JOIN TIPOFORMACOBRO TF ON TF.CODFORCOBRO = CO.CODFORCOBRO" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "TF.NUMFORCOBRO", "FormaCobro", desdeformacobro, hastaformacobro) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY CO.FECHACOBRO, CO.NUMCOMPROBANTE, V.NUMVENTA",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["DESFORCOBRO"];
                    dr["Campo2"] = FechaInforme(lector["FECHACOBRO"]);
                    dr["Campo3"] = lector["NUMCOMPROBANTE"];
                    dr["Campo4"] = lector["NUMCLIENTE"];
                    dr["Campo5"] = NombreCliente(lector);
                    dr["Campo6"] = lector["NUMVENTA"];
                    dr["Campo7"] = lector["CODNUMEROCUOTA"];
                    dr["Campo8"] = lector["IMPORTE"];
                    return true;
                });
        }

        /// <summary>
        /// For each client and currency, how many collections it paid between two dates, their total and their average.
        /// </summary>
        public DataSet InfEstadisticoPagosClientes(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, M.DESMONEDA, COUNT(*) AS CANTIDAD, SUM(CO.IMPORTECOBRO) AS IMPORTE, MIN(CO.FECHACOBRO) AS PRIMERO, MAX(CO.FECHACOBRO) AS ULTIMO" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = CO.CODMONEDA" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " GROUP BY CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, M.DESMONEDA ORDER BY CL.NUMCLIENTE, M.DESMONEDA",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["NUMCLIENTE"];
                    dr["Campo2"] = NombreCliente(lector);
                    dr["Campo3"] = lector["CANTIDAD"];
                    dr["Campo4"] = lector["IMPORTE"];
                    dr["Campo5"] = Convert.ToDecimal(lector["IMPORTE"]) / Convert.ToDecimal(lector["CANTIDAD"]);
                    dr["Campo6"] = FechaInforme(lector["PRIMERO"]);
                    dr["Campo7"] = FechaInforme(lector["ULTIMO"]);
                    dr["Campo8"] = lector["DESMONEDA"];
                    return true;
                });
        }

        /// <summary>
        /// For each client, kind of voucher and currency, how many receipts were issued between two dates and their total.
        /// </summary>
        public DataSet InfEstadisticoRecibosClientes(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente, string desdecomprobante, string hastacomprobante)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, TC.NUMTIPOCOMPRO, TC.DESCOMPROBANTE, M.DESMONEDA, COUNT(*) AS CANTIDAD, SUM(CO.IMPORTECOBRO) AS IMPORTE" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = CO.CODMONEDA" +
                  " LEFT JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = CO.CODCOMPROBANTE" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  Rango(comando, "TC.NUMTIPOCOMPRO", "Comprobante", desdecomprobante, hastacomprobante) +
                  " GROUP BY CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, TC.NUMTIPOCOMPRO, TC.DESCOMPROBANTE, M.DESMONEDA ORDER BY CL.NUMCLIENTE, TC.NUMTIPOCOMPRO, M.DESMONEDA",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["NUMCLIENTE"];
                    dr["Campo2"] = NombreCliente(lector);
                    dr["Campo3"] = lector["NUMTIPOCOMPRO"];
                    dr["Campo4"] = lector["DESCOMPROBANTE"];
                    dr["Campo5"] = lector["CANTIDAD"];
                    dr["Campo6"] = lector["IMPORTE"];
                    dr["Campo7"] = lector["DESMONEDA"];
                    return true;
                });
        }

        /// <summary>
        /// What each collector has to hand in: his collections between two dates by form of payment.
        /// </summary>
        public DataSet InfRendicionCobranzas(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecobrador, string hastacobrador)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CB.NUMCOBRADOR, CB.DESCOBRADOR, TF.DESFORCOBRO, CO.FECHACOBRO, CO.NUMCOMPROBANTE, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, M.DESMONEDA, CO.IMPORTECOBRO" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = CO.CODMONEDA" +
                  " INNER JOIN COBRADOR CB ON CB.CODCOBRADOR = CO.CODCOBRADOR" +
                  " LEFT JOIN TIPOFORMACOBRO TF ON TF.CODFORCOBRO = CO.CODFORCOBRO" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CB.NUMCOBRADOR", "Cobrador", desdecobrador, hastacobrador) +
                  " ORDER BY CB.NUMCOBRADOR, TF.DESFORCOBRO, CO.FECHACOBRO",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["NUMCOBRADOR"];
                    dr["Campo2"] = lector["DESCOBRADOR"];
                    dr["Campo3"] = lector["DESFORCOBRO"];
                    dr["Campo4"] = FechaInforme(lector["FECHACOBRO"]);
                    dr["Campo5"] = lector["NUMCOMPROBANTE"];
                    dr["Campo6"] = NombreCliente(lector);
                    dr["Campo7"] = lector["DESMONEDA"];
                    dr["Campo8"] = lector["IMPORTECOBRO"];
                    return true;
                });
        }

        /// <summary>
        /// Collections with a part not yet applied to any invoice (advances pending application).
        /// </summary>
        public DataSet InfCobroAdelantadoNoAplicados(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CO.FECHACOBRO, CO.NUMCOMPROBANTE, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, M.DESMONEDA, CO.IMPORTECOBRO, CO.SALDOCOBRO" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = CO.CODMONEDA" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo AND CO.SALDOCOBRO > 0" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY CL.NUMCLIENTE, CO.FECHACOBRO",
                (lector, dr) =>
                {
                    dr["Campo1"] = FechaInforme(lector["FECHACOBRO"]);
                    dr["Campo2"] = lector["NUMCOMPROBANTE"];
                    dr["Campo3"] = lector["NUMCLIENTE"];
                    dr["Campo4"] = NombreCliente(lector);
                    dr["Campo5"] = lector["DESMONEDA"];
                    dr["Campo6"] = lector["IMPORTECOBRO"];
                    dr["Campo7"] = lector["SALDOCOBRO"];
                    return true;
                });
        }

        /// <summary>
        /// Exchange differences: invoices collected at another rate than the one they were issued at.
        /// </summary>
        public DataSet InfCobroClienteDifCam(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CO.FECHACOBRO, CO.NUMCOMPROBANTE, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, V.NUMVENTA, FA.IMPORTE, V.COTIZACION1 AS COTIZACIONVENTA, CO.COTIZACION1 AS COTIZACIONCOBRO" +
                  " FROM FACTURAAFECTADA FA" +
                  " INNER JOIN COBRANZAS CO ON CO.CODCOBRANZA = FA.CODCOBRANZA" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FA.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo AND CO.COTIZACION1 <> V.COTIZACION1" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY CO.FECHACOBRO, CO.NUMCOMPROBANTE",
                (lector, dr) =>
                {
                    dr["Campo1"] = FechaInforme(lector["FECHACOBRO"]);
                    dr["Campo2"] = lector["NUMCOMPROBANTE"];
                    dr["Campo3"] = lector["NUMCLIENTE"];
                    dr["Campo4"] = NombreCliente(lector);
                    dr["Campo5"] = lector["NUMVENTA"];
                    dr["Campo6"] = lector["IMPORTE"];
                    dr["Campo7"] = lector["COTIZACIONVENTA"];
                    dr["Campo8"] = lector["COTIZACIONCOBRO"];
                    dr["Campo9"] = Convert.ToDecimal(lector["IMPORTE"]) * (Convert.ToDecimal(lector["COTIZACIONCOBRO"]) - Convert.ToDecimal(lector["COTIZACIONVENTA"]));
                    return true;
                });
        }

        /// <summary>
        /// Credit documents issued between two dates with their amount and what is still owed on them.
        /// </summary>
        public DataSet InfControlDocumentos(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente, string desdecomprobante, string hastacomprobante)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT V.FECHAVENTA, TC.NUMTIPOCOMPRO, V.NUMVENTA, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, SUM(FC.IMPORTECUOTA) AS IMPORTE, SUM(FC.SALDOCUOTA) AS SALDO" +
                  " FROM VENTAS V" +
                  " INNER JOIN FACTURACOBRAR FC ON FC.CODVENTA = V.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "V.FECHAVENTA", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  Rango(comando, "TC.NUMTIPOCOMPRO", "Comprobante", desdecomprobante, hastacomprobante) +
                  " GROUP BY V.FECHAVENTA, TC.NUMTIPOCOMPRO, V.NUMVENTA, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE ORDER BY V.FECHAVENTA, V.NUMVENTA",
                (lector, dr) =>
                {
                    dr["Campo1"] = FechaInforme(lector["FECHAVENTA"]);
                    dr["Campo2"] = lector["NUMTIPOCOMPRO"];
                    dr["Campo3"] = lector["NUMVENTA"];
                    dr["Campo4"] = lector["NUMCLIENTE"];
                    dr["Campo5"] = NombreCliente(lector);
                    dr["Campo6"] = lector["IMPORTE"];
                    dr["Campo7"] = lector["SALDO"];
                    return true;
                });
        }

        /// <summary>
        /// Every debit (sale) and credit (collection) registered between two dates, with the user who entered it.
        /// </summary>
        public DataSet InfMovimientosRegistrados(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT 'DEBITO' AS MOVIMIENTO, V.FECHAVENTA AS FECHA, V.NUMVENTA AS NUMERO, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, U.DESUSUARIO, ISNULL(V.TOTALEXENTA, 0) + ISNULL(V.TOTALGRAVADA, 0) AS IMPORTE" +
                  " FROM VENTAS V" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN USUARIO U ON U.CODUSUARIO = V.CODUSUARIO" +
                  " WHERE V.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "V.FECHAVENTA", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " UNION ALL " +
                  "SELECT 'CREDITO' AS MOVIMIENTO, CO.FECHACOBRO AS FECHA, CO.NUMCOMPROBANTE AS NUMERO, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, U.DESUSUARIO, CO.IMPORTECOBRO AS IMPORTE" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN USUARIO U ON U.CODUSUARIO = CO.CODUSUARIO" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY FECHA, MOVIMIENTO, NUMERO",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["MOVIMIENTO"];
                    dr["Campo2"] = FechaInforme(lector["FECHA"]);
                    dr["Campo3"] = lector["NUMERO"];
                    dr["Campo4"] = lector["NUMCLIENTE"];
                    dr["Campo5"] = NombreCliente(lector);
                    dr["Campo6"] = lector["DESUSUARIO"];
                    dr["Campo7"] = lector["IMPORTE"];
                    return true;
                });
        }

        /// <summary>
        /// Cheques received between two dates (the date of the collection that brought them in).
        /// </summary>
        public DataSet InfChequeRecibido(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdebanco, string hastabanco, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                Cheques +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "B.NUMBANCO", "Banco", desdebanco, hastabanco) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY CO.FECHACOBRO, B.DESBANCO, CH.NUMCHEQUE",
                FilaCheque);
        }

        /// <summary>
        /// Deferred cheques: received before their due date, listed by due date.
        /// </summary>
        public DataSet InfChequesDiferidos(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdebanco, string hastabanco, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                Cheques + " AND CH.FECHAVCTO > CO.FECHACOBRO" +
                  RangoFecha(comando, "CH.FECHAVCTO", desdefecha, hastafecha) +
                  Rango(comando, "B.NUMBANCO", "Banco", desdebanco, hastabanco) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY CH.FECHAVCTO, B.DESBANCO, CH.NUMCHEQUE",
                FilaCheque);
        }

        /// <summary>
        /// Cheques available for deposit: due on or before the day they were received.
        /// </summary>
        public DataSet InfChequesDisponibles(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdebanco, string hastabanco, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                Cheques + " AND CH.FECHAVCTO <= CO.FECHACOBRO" +
                  RangoFecha(comando, "CH.FECHAVCTO", desdefecha, hastafecha) +
                  Rango(comando, "B.NUMBANCO", "Banco", desdebanco, hastabanco) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY CH.FECHAVCTO, B.DESBANCO, CH.NUMCHEQUE",
                FilaCheque);
        }

        /// <summary>
        /// Detail of the received cheques falling due between two dates, by bank and state.
        /// </summary>
        public DataSet InfChequesaEnviar(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdebanco, string hastabanco, string desdeestado, string hastaestado)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                Cheques +
                  RangoFecha(comando, "CH.FECHAVCTO", desdefecha, hastafecha) +
                  Rango(comando, "B.NUMBANCO", "Banco", desdebanco, hastabanco) +
                  Rango(comando, "E.NUMESTADO", "Estado", desdeestado, hastaestado) +
                  " ORDER BY B.DESBANCO, CH.FECHAVCTO, CH.NUMCHEQUE",
                FilaCheque);
        }

        /// <summary>
        /// Received cheques by their state and client.
        /// </summary>
        public DataSet InfEstadoChequeClientes(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdeestado, string hastaestado, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                Cheques +
                  RangoFecha(comando, "CH.FECHAVCTO", desdefecha, hastafecha) +
                  Rango(comando, "E.NUMESTADO", "Estado", desdeestado, hastaestado) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY E.DESESTADO, CL.NUMCLIENTE, CH.FECHAVCTO",
                FilaCheque);
        }

        /// <summary>
        /// Instalments still owed that fall due between two dates, by client and salesman.
        /// </summary>
        public DataSet InfFacturasAcobrar(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente, string desdevendedor, string hastavendedor)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT FC.FECHAVCTO, V.NUMVENTA, FC.CODNUMEROCUOTA, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, VN.DESVENDEDOR, FC.IMPORTECUOTA, FC.SALDOCUOTA" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN VENDEDOR VN ON VN.CODVENDEDOR = V.CODVENDEDOR" +
                  " WHERE V.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA > 0" +
                  RangoFecha(comando, "FC.FECHAVCTO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  Rango(comando, "VN.NUMVENDEDOR", "Vendedor", desdevendedor, hastavendedor) +
                  " ORDER BY FC.FECHAVCTO, CL.NUMCLIENTE",
                (lector, dr) =>
                {
                    dr["Campo1"] = FechaInforme(lector["FECHAVCTO"]);
                    dr["Campo2"] = lector["NUMVENTA"];
                    dr["Campo3"] = lector["CODNUMEROCUOTA"];
                    dr["Campo4"] = lector["NUMCLIENTE"];
                    dr["Campo5"] = NombreCliente(lector);
                    dr["Campo6"] = lector["DESVENDEDOR"];
                    dr["Campo7"] = lector["IMPORTECUOTA"];
                    dr["Campo8"] = lector["SALDOCUOTA"];
                    return true;
                });
        }

        /// <summary>
        /// Promissory notes issued between two dates.
        /// </summary>
        public DataSet InfPagareporFecha(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT P.FECHAEMISION, P.NUMPAGARE, CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, P.FECHAVCTO, M.DESMONEDA, P.IMPORTE, P.SALDOPAGARE" +
                  " FROM PAGARE P" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = P.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = P.CODMONEDA" +
                  " WHERE P.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "P.FECHAEMISION", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY P.FECHAEMISION, P.NUMPAGARE",
                (lector, dr) =>
                {
                    dr["Campo1"] = FechaInforme(lector["FECHAEMISION"]);
                    dr["Campo2"] = lector["NUMPAGARE"];
                    dr["Campo3"] = lector["NUMCLIENTE"];
                    dr["Campo4"] = NombreCliente(lector);
                    dr["Campo5"] = FechaInforme(lector["FECHAVCTO"]);
                    dr["Campo6"] = lector["DESMONEDA"];
                    dr["Campo7"] = lector["IMPORTE"];
                    dr["Campo8"] = lector["SALDOPAGARE"];
                    return true;
                });
        }

        /// <summary>
        /// Each client's debits and credits between two dates in date order, with the running balance.
        /// </summary>
        public DataSet InfMovimientoExtractoClientes(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente)
        {
            string cliente = null;
            decimal saldo = 0;
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, V.FECHAVENTA AS FECHA, V.NUMVENTA AS NUMERO, ISNULL(V.TOTALEXENTA, 0) + ISNULL(V.TOTALGRAVADA, 0) AS DEBITO, 0 AS CREDITO" +
                  " FROM VENTAS V" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "V.FECHAVENTA", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " UNION ALL " +
                  "SELECT CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, CO.FECHACOBRO AS FECHA, CO.NUMCOMPROBANTE AS NUMERO, 0 AS DEBITO, CO.IMPORTECOBRO AS CREDITO" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  " ORDER BY NUMCLIENTE, FECHA, CREDITO",
                (lector, dr) =>
                {
                    // The balance starts again at each client.
                    if (cliente != lector["NUMCLIENTE"].ToString())
                    {
                        cliente = lector["NUMCLIENTE"].ToString();
                        saldo = 0;
                    }
                    saldo += Convert.ToDecimal(lector["DEBITO"]) - Convert.ToDecimal(lector["CREDITO"]);
                    dr["Campo1"] = lector["NUMCLIENTE"];
                    dr["Campo2"] = NombreCliente(lector);
                    dr["Campo3"] = FechaInforme(lector["FECHA"]);
                    dr["Campo4"] = lector["NUMERO"];
                    dr["Campo5"] = lector["DEBITO"];
                    dr["Campo6"] = lector["CREDITO"];
                    dr["Campo7"] = saldo;
                    return true;
                });
        }

        /// <summary>
        /// For each client, the total of its debits and credits between two dates and the difference.
        /// </summary>
        public DataSet InfMovimientosClientes(string Direccion, long EmpCodigo, string EmpDescripcion, string desdefecha, string hastafecha, string desdecliente, string hastacliente, string desdetipocliente, string hastatipocliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT NUMCLIENTE, APELLIDO, NOMBRE, SUM(DEBITO) AS DEBITO, SUM(CREDITO) AS CREDITO FROM (" +
                  "SELECT CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, ISNULL(V.TOTALEXENTA, 0) + ISNULL(V.TOTALGRAVADA, 0) AS DEBITO, 0 AS CREDITO" +
                  " FROM VENTAS V" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN TIPOCLIENTE TCL ON TCL.CODTIPOCLIENTE = CL.CODTIPOCLIENTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "V.FECHAVENTA", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  Rango(comando, "TCL.NUMTIPOCLIENTE", "TipoCliente", desdetipocliente, hastatipocliente) +
                  " UNION ALL " +
                  "SELECT CL.NUMCLIENTE, CL.APELLIDO, CL.NOMBRE, 0 AS DEBITO, CO.IMPORTECOBRO AS CREDITO" +
                  " FROM COBRANZAS CO" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = CO.CODCLIENTE" +
                  " LEFT JOIN TIPOCLIENTE TCL ON TCL.CODTIPOCLIENTE = CL.CODTIPOCLIENTE" +
                  " WHERE CO.CODEMPRESA = @EmpCodigo" +
                  RangoFecha(comando, "CO.FECHACOBRO", desdefecha, hastafecha) +
                  Rango(comando, "CL.NUMCLIENTE", "Cliente", desdecliente, hastacliente) +
                  Rango(comando, "TCL.NUMTIPOCLIENTE", "TipoCliente", desdetipocliente, hastatipocliente) +
                  ") MOVIMIENTOS GROUP BY NUMCLIENTE, APELLIDO, NOMBRE ORDER BY NUMCLIENTE",
                (lector, dr) =>
                {
                    dr["Campo1"] = lector["NUMCLIENTE"];
                    dr["Campo2"] = NombreCliente(lector);
                    dr["Campo3"] = lector["DEBITO"];
                    dr["Campo4"] = lector["CREDITO"];
                    dr["Campo5"] = Convert.ToDecimal(lector["DEBITO"]) - Convert.ToDecimal(lector["CREDITO"]);
                    return true;
                });
        }
    }
}

using System;
using System.Data;
using System.Data.SqlClient;

namespace SentInformes
{
    /// <summary>
    /// Data of the movement, sheet and invoice reports (Movimientos, Planilla and Informes >
    /// Facturas). Each method fills the tables Cabecera and Detalle of the layout read from
    /// Direccion (DsBalance.xsd). A range end left empty leaves that side of the range open.
    /// </summary>
    public partial class Informes
    {
        /// <summary>
        /// Copies the row's columns, in order, into Campo1.. of Detalle; dates as dd/MM/yyyy.
        /// </summary>
        private static bool Columnas(SqlDataReader lector, DataRow dr)
        {
            for (int i = 0; i < lector.FieldCount; i++)
            {
                object valor = lector.GetValue(i);
                dr["Campo" + (i + 1)] = valor is DateTime ? FechaInforme(valor) : valor;
            }
            return true;
        }

        /// <summary>
        /// The lines of one delivery sheet (DocumentosEntregados): debit, instalment, client,
        /// currency, amount and remark.
        /// </summary>
        public DataSet InfDocumentosEntregados(string Direccion, long EmpCodigo, string EmpDescripcion, long CodComprobante, string NumeroPlanilla)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
            {
                comando.Parameters.AddWithValue("@CodComprobante", CodComprobante);
                comando.Parameters.AddWithValue("@NumeroPlanilla", NumeroPlanilla);
                return "SELECT RTRIM(DE.NUMEROPLANILLA) AS NUMEROPLANILLA, DE.FECHAPLANILLA," +
                  " ISNULL(RTRIM(CO.DESCOBRADOR), RTRIM(CH.DESCHOFER)) AS ENTREGADO," +
                  " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(V.NUMVENTA) AS NUMVENTA, DE.CODNUMEROCUOTA," +
                  " RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS CLIENTE," +
                  " RTRIM(M.NUMMONEDA) AS NUMMONEDA, DE.IMPORTE, ISNULL(DE.OBSERVACION, '') AS OBSERVACION" +
                  " FROM DOCUMENTOSENTREGADOS DE" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = DE.CODVENTA" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " INNER JOIN CLIENTES C ON C.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = V.CODMONEDA" +
                  " LEFT JOIN COBRADOR CO ON CO.CODCOBRADOR = DE.CODCOBRADOR" +
                  " LEFT JOIN CHOFERES CH ON CH.CODCHOFER = DE.CODCHOFER" +
                  " WHERE DE.CODEMPRESA = @EmpCodigo AND DE.CODCOMPROBANTE = @CodComprobante AND DE.NUMEROPLANILLA = @NumeroPlanilla" +
                  " ORDER BY C.NUMCLIENTE, V.NUMVENTA";
            }, Columnas);
        }

        /// <summary>
        /// The promissory notes of one operation (Pagare, Imprimir), one row an instalment: note
        /// number, dates, client with identity and address, currency, instalment and amounts.
        /// </summary>
        public DataSet InfPagare(string Direccion, long EmpCodigo, string EmpDescripcion, long CodOperacion)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
            {
                comando.Parameters.AddWithValue("@CodOperacion", CodOperacion);
                return "SELECT RTRIM(P.NUMPAGARE) AS NUMPAGARE, P.FECHAEMISION, PC.FECVENCIMIENTO," +
                  " RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS CLIENTE, RTRIM(C.NUMCEDULA) AS NUMCEDULA, RTRIM(C.RUC) AS RUC, RTRIM(C.DIRECCION) AS DIRECCION," +
                  " RTRIM(M.DESMONEDA) AS DESMONEDA, RTRIM(PC.NUMEROCUOTA) AS NUMEROCUOTA, PC.IMPORTE, P.IMPORTE AS TOTAL, ISNULL(RTRIM(P.DESPAGARE), '') AS DESPAGARE" +
                  " FROM PAGARE P" +
                  " INNER JOIN PAGARECUOTAS PC ON PC.CODPAGARE = P.CODPAGARE" +
                  " INNER JOIN CLIENTES C ON C.CODCLIENTE = P.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = P.CODMONEDA" +
                  " WHERE P.CODEMPRESA = @EmpCodigo AND P.CODOPERACION = @CodOperacion" +
                  " ORDER BY P.CODPAGARE, PC.FECVENCIMIENTO";
            }, Columnas);
        }

        /// <summary>
        /// Clients of a range of numbers (RangoClientes): number, name, RUC, identity card, address,
        /// phone and seller.
        /// </summary>
        public DataSet InfRangoClientes(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, ISNULL(RTRIM(CL.RUC), '') AS RUC," +
                  " ISNULL(RTRIM(CL.NUMCEDULA), '') AS NUMCEDULA, ISNULL(RTRIM(CL.DIRECCION), '') AS DIRECCION, ISNULL(RTRIM(CL.TELEFONO), '') AS TELEFONO," +
                  " ISNULL(RTRIM(VN.DESVENDEDOR), '') AS DESVENDEDOR" +
                  " FROM CLIENTES CL" +
                  " LEFT JOIN VENDEDOR VN ON VN.CODVENDEDOR = CL.CODVENDEDOR" +
                  " WHERE CL.CODEMPRESA = @EmpCodigo"
                  + Rango(comando, "CL.NUMCLIENTE", "Cliente", desdeCliente, hastaCliente)
                  + " ORDER BY CL.NUMCLIENTE", Columnas);
        }

        /// <summary>
        /// Ageing of the clients' balances at a date (RangoAntiguedad): each instalment with a balance
        /// of a sale up to that date, its balance under not yet due, 1-30, 31-60, 61-90 or over 90
        /// days past due.
        /// </summary>
        public DataSet InfRangoAntiguedad(string Direccion, long EmpCodigo, string EmpDescripcion, string fechaCorte, string desdeCliente, string hastaCliente)
        {
            DateTime corte = string.IsNullOrEmpty(fechaCorte) ? DateTime.Today : FechaTexto(fechaCorte);
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
            {
                comando.Parameters.AddWithValue("@Corte", corte);
                comando.Parameters.AddWithValue("@Corte30", corte.AddDays(-30));
                comando.Parameters.AddWithValue("@Corte60", corte.AddDays(-60));
                comando.Parameters.AddWithValue("@Corte90", corte.AddDays(-90));
                comando.Parameters.AddWithValue("@Hasta", corte.AddDays(1));
                return "SELECT RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO," +
                  " RTRIM(V.NUMVENTA) AS NUMVENTA, FC.CODNUMEROCUOTA, FC.FECHAVCTO, FC.SALDOCUOTA," +
                  " CASE WHEN FC.FECHAVCTO >= @Corte THEN FC.SALDOCUOTA ELSE 0 END AS AVENCER," +
                  " CASE WHEN FC.FECHAVCTO < @Corte AND FC.FECHAVCTO >= @Corte30 THEN FC.SALDOCUOTA ELSE 0 END AS DIAS30," +
                  " CASE WHEN FC.FECHAVCTO < @Corte30 AND FC.FECHAVCTO >= @Corte60 THEN FC.SALDOCUOTA ELSE 0 END AS DIAS60," +
                  " CASE WHEN FC.FECHAVCTO < @Corte60 AND FC.FECHAVCTO >= @Corte90 THEN FC.SALDOCUOTA ELSE 0 END AS DIAS90," +
                  " CASE WHEN FC.FECHAVCTO < @Corte90 THEN FC.SALDOCUOTA ELSE 0 END AS MAS90" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA > 0 AND V.FECHAVENTA < @Hasta"
                  + Rango(comando, "CL.NUMCLIENTE", "Cliente", desdeCliente, hastaCliente)
                  + " ORDER BY CL.NUMCLIENTE, FC.FECHAVCTO";
            }, Columnas);
        }

        /// <summary>
        /// Debits by voucher type (RangoDebitoTipoComprobante): each sale of the types and dates with
        /// its client, currency, total and what is still owed on it.
        /// </summary>
        public DataSet InfRangoDebitoTipoComprobante(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeComprobante, string hastaComprobante, string desdeFecha, string hastaFecha)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(TC.DESCOMPROBANTE) AS DESCOMPROBANTE, RTRIM(V.NUMVENTA) AS NUMVENTA, V.FECHAVENTA," +
                  " RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, ISNULL(RTRIM(M.NUMMONEDA), '') AS NUMMONEDA," +
                  " ISNULL(V.TOTALGRAVADA, 0) + ISNULL(V.TOTALIVA, 0) + ISNULL(V.TOTALEXENTA, 0) - ISNULL(V.TOTALDESCUENTO, 0) AS TOTAL," +
                  " ISNULL((SELECT SUM(FC.SALDOCUOTA) FROM FACTURACOBRAR FC WHERE FC.CODVENTA = V.CODVENTA), 0) AS SALDO" +
                  " FROM VENTAS V" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN MONEDA M ON M.CODMONEDA = V.CODMONEDA" +
                  " WHERE V.CODEMPRESA = @EmpCodigo"
                  + Rango(comando, "TC.NUMTIPOCOMPRO", "Comprobante", desdeComprobante, hastaComprobante)
                  + RangoFecha(comando, "V.FECHAVENTA", desdeFecha, hastaFecha)
                  + " ORDER BY TC.NUMTIPOCOMPRO, V.FECHAVENTA, V.NUMVENTA", Columnas);
        }

        /// <summary>
        /// Documents handed over and not returned (RangoDocumentosNoDevueltos): each line of a delivery
        /// sheet of the collectors and dates that no DOCUMENTOSDEVUELTOS row brings back.
        /// </summary>
        public DataSet InfRangoDocumentosNoDevueltos(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeCobrador, string hastaCobrador, string desdeFecha, string hastaFecha)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT RTRIM(DE.NUMEROPLANILLA) AS NUMEROPLANILLA, DE.FECHAPLANILLA, ISNULL(RTRIM(CO.DESCOBRADOR), ISNULL(RTRIM(CH.DESCHOFER), '')) AS ENTREGADO," +
                  " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(V.NUMVENTA) AS NUMVENTA, DE.CODNUMEROCUOTA, RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, DE.IMPORTE" +
                  " FROM DOCUMENTOSENTREGADOS DE" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = DE.CODVENTA" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " LEFT JOIN COBRADOR CO ON CO.CODCOBRADOR = DE.CODCOBRADOR" +
                  " LEFT JOIN CHOFERES CH ON CH.CODCHOFER = DE.CODCHOFER" +
                  " WHERE DE.CODEMPRESA = @EmpCodigo AND NOT EXISTS (SELECT 1 FROM DOCUMENTOSDEVUELTOS DD WHERE DD.CODEMPRESA = DE.CODEMPRESA" +
                  " AND DD.NUMEROPLANILLA_ENTREGA = DE.NUMEROPLANILLA AND DD.CODVENTA = DE.CODVENTA AND ISNULL(DD.CODNUMEROCUOTA, 0) = ISNULL(DE.CODNUMEROCUOTA, 0))"
                  + Rango(comando, "CO.NUMCOBRADOR", "Cobrador", desdeCobrador, hastaCobrador)
                  + RangoFecha(comando, "DE.FECHAPLANILLA", desdeFecha, hastaFecha)
                  + " ORDER BY DE.FECHAPLANILLA, DE.NUMEROPLANILLA, CL.NUMCLIENTE", Columnas);
        }

        /// <summary>
        /// Pending documents (RangoDocumentosPendientes): each instalment with a balance of the clients'
        /// sales of the dates, by client.
        /// </summary>
        public DataSet InfRangoDocumentosPendientes(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeCliente, string hastaCliente, string desdeFecha, string hastaFecha)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO," +
                  " RTRIM(V.NUMVENTA) AS NUMVENTA, V.FECHAVENTA, FC.CODNUMEROCUOTA, FC.FECHAVCTO, FC.IMPORTECUOTA, FC.SALDOCUOTA" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA > 0"
                  + Rango(comando, "CL.NUMCLIENTE", "Cliente", desdeCliente, hastaCliente)
                  + RangoFecha(comando, "V.FECHAVENTA", desdeFecha, hastaFecha)
                  + " ORDER BY CL.NUMCLIENTE, V.NUMVENTA, FC.CODNUMEROCUOTA", Columnas);
        }

        /// <summary>
        /// Pending documents by seller (RangoDocumentosPendientesCOPIA): each instalment with a balance
        /// of the sales of the sellers and clients, by seller and client.
        /// </summary>
        public DataSet InfRangoDocumentosPendientesVendedor(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeVendedor, string hastaVendedor, string desdeCliente, string hastaCliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT ISNULL(RTRIM(VN.DESVENDEDOR), '') AS DESVENDEDOR, RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE," +
                  " RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(V.NUMVENTA) AS NUMVENTA, FC.CODNUMEROCUOTA, FC.FECHAVCTO, FC.SALDOCUOTA" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " LEFT JOIN VENDEDOR VN ON VN.CODVENDEDOR = V.CODVENDEDOR" +
                  " WHERE V.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA > 0"
                  + Rango(comando, "VN.NUMVENDEDOR", "Vendedor", desdeVendedor, hastaVendedor)
                  + Rango(comando, "CL.NUMCLIENTE", "Cliente", desdeCliente, hastaCliente)
                  + " ORDER BY VN.NUMVENDEDOR, CL.NUMCLIENTE, FC.FECHAVCTO", Columnas);
        }

        /// <summary>
        /// Documents falling due (RangoDocumentosVencer): each instalment with a balance that falls due
        /// between the dates, by due date.
        /// </summary>
        public DataSet InfRangoDocumentosVencer(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeFecha, string hastaFecha, string desdeCliente, string hastaCliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT FC.FECHAVCTO, RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO," +
                  " RTRIM(V.NUMVENTA) AS NUMVENTA, FC.CODNUMEROCUOTA, FC.IMPORTECUOTA, FC.SALDOCUOTA" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA > 0"
                  + RangoFecha(comando, "FC.FECHAVCTO", desdeFecha, hastaFecha)
                  + Rango(comando, "CL.NUMCLIENTE", "Cliente", desdeCliente, hastaCliente)
                  + " ORDER BY FC.FECHAVCTO, CL.NUMCLIENTE", Columnas);
        }

        /// <summary>
        /// Documents past due (RangoDocumentosVencidos): each instalment with a balance that fell due
        /// before the date, by client.
        /// </summary>
        public DataSet InfRangoDocumentosVencidos(string Direccion, long EmpCodigo, string EmpDescripcion, string fechaCorte, string desdeCliente, string hastaCliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
            {
                comando.Parameters.AddWithValue("@Corte", string.IsNullOrEmpty(fechaCorte) ? DateTime.Today : FechaTexto(fechaCorte));
                return "SELECT RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO," +
                  " RTRIM(V.NUMVENTA) AS NUMVENTA, FC.CODNUMEROCUOTA, FC.FECHAVCTO, FC.IMPORTECUOTA, FC.SALDOCUOTA" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo AND FC.SALDOCUOTA > 0 AND FC.FECHAVCTO < @Corte"
                  + Rango(comando, "CL.NUMCLIENTE", "Cliente", desdeCliente, hastaCliente)
                  + " ORDER BY CL.NUMCLIENTE, FC.FECHAVCTO";
            }, Columnas);
        }

        /// <summary>
        /// Control of documents (RangoFacturasaCobrarporFecha): each instalment of the sales of the dates
        /// and voucher types with its amount and balance, by date.
        /// </summary>
        public DataSet InfRangoFacturasaCobrarporFecha(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeFecha, string hastaFecha, string desdeComprobante, string hastaComprobante)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT V.FECHAVENTA, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(V.NUMVENTA) AS NUMVENTA, RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE," +
                  " RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, FC.CODNUMEROCUOTA, FC.FECHAVCTO, FC.IMPORTECUOTA, FC.SALDOCUOTA" +
                  " FROM FACTURACOBRAR FC" +
                  " INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo"
                  + RangoFecha(comando, "V.FECHAVENTA", desdeFecha, hastaFecha)
                  + Rango(comando, "TC.NUMTIPOCOMPRO", "Comprobante", desdeComprobante, hastaComprobante)
                  + " ORDER BY V.FECHAVENTA, V.NUMVENTA, FC.CODNUMEROCUOTA", Columnas);
        }

        /// <summary>
        /// Exchange rates (RangoMonedaCotizacion): each rate of the currencies between the dates, buying
        /// and selling for both rates.
        /// </summary>
        public DataSet InfRangoMonedaCotizacion(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeMoneda, string hastaMoneda, string desdeFecha, string hastaFecha)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT C.FECHAMOVIMIENTO, RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, C.COTIZACION1COMPRA, C.COTIZACION1VENTA," +
                  " C.COTIZACION2COMPRA, C.COTIZACION2VENTA" +
                  " FROM COTIZACION C" +
                  " INNER JOIN MONEDA M ON M.CODMONEDA = C.CODMONEDA" +
                  " WHERE C.CODEMPRESA = @EmpCodigo"
                  + Rango(comando, "M.NUMMONEDA", "Moneda", desdeMoneda, hastaMoneda)
                  + RangoFecha(comando, "C.FECHAMOVIMIENTO", desdeFecha, hastaFecha)
                  + " ORDER BY M.NUMMONEDA, C.FECHAMOVIMIENTO", Columnas);
        }

        /// <summary>
        /// Tax summary of the invoices (RangoResumenIVA): each sale of the dates and clients with its
        /// taxed, tax, exempt and total amounts.
        /// </summary>
        public DataSet InfRangoResumenIVA(string Direccion, long EmpCodigo, string EmpDescripcion, string desdeFecha, string hastaFecha, string desdeCliente, string hastaCliente)
        {
            return Detalle(Direccion, EmpCodigo, EmpDescripcion, comando =>
                "SELECT V.FECHAVENTA, RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(V.NUMVENTA) AS NUMVENTA, RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE) AS CLIENTE, ISNULL(RTRIM(CL.RUC), '') AS RUC," +
                  " ISNULL(V.TOTALGRAVADA, 0) AS TOTALGRAVADA, ISNULL(V.TOTALIVA, 0) AS TOTALIVA, ISNULL(V.TOTALEXENTA, 0) AS TOTALEXENTA," +
                  " ISNULL(V.TOTALGRAVADA, 0) + ISNULL(V.TOTALIVA, 0) + ISNULL(V.TOTALEXENTA, 0) - ISNULL(V.TOTALDESCUENTO, 0) AS TOTAL" +
                  " FROM VENTAS V" +
                  " INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" +
                  " INNER JOIN CLIENTES CL ON CL.CODCLIENTE = V.CODCLIENTE" +
                  " WHERE V.CODEMPRESA = @EmpCodigo"
                  + RangoFecha(comando, "V.FECHAVENTA", desdeFecha, hastaFecha)
                  + Rango(comando, "CL.NUMCLIENTE", "Cliente", desdeCliente, hastaCliente)
                  + " ORDER BY V.FECHAVENTA, V.NUMVENTA", Columnas);
        }
    }
}

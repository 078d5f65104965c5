/*
 * Builds report DataSets from SQL Server tables such as DEPARTAMENTO, ESTADOCUPON, CODEUDORES and
 * PROVEEDOR, each filtered by the value passed as EmpCodigo. Each public method loads an XML
 * layout from Direccion into a new DataSet and opens a connection through ser.Abrir. It runs one
 * SELECT, copies each reader row into a new "Detalle" row under positional Campo columns, and then
 * appends one "Cabecera" row with EmpDescripcion and the detail count. Finally it closes the
 * reader and the connection and passes cnn to ser.Cerrar before returning. Every method reassigns
 * the shared instance fields cnn, sql, cmd and dar, so calls on one Informes instance must run one
 * at a time.
 */
using Microsoft.VisualBasic;
using System;
using System.Data;
using System.Data.SqlClient;

namespace SentInformes
{
    public partial class Informes
    {

        public DataSet InfDepartamento(string Direccion, string EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string codpais, bool checkpais)
        {

            DataSet xDs = new DataSet();
            DataRow dr;
            // The XML at Direccion must define a "Detalle" table with Campo1 to Campo5 and a
            // "Cabecera" table with Campo1 and Numero1. If a table is missing, the Tables indexer
            // returns null and the NewRow calls below fail.
            xDs.ReadXml(Direccion);

            long nuregistro;
            // The single space keeps the concatenated WHERE clause well formed when no country
            // condition is added.
            string paiscod = " ";
            if (!checkpais)
                paiscod = " AND D.CODPAIS = @CodPais ";




            // ser.Abrir must return an already open connection, because ExecuteReader below is
            // called without opening it. The result is stored in the shared cnn field.
            cnn = ser.Abrir();
            sql = "";
            // The join on CODPAIS drops departments whose CODPAIS has no PAIS row. The correlated
            // USUARIO subquery yields NULL for DESUSUARIO when no user matches. SQL Server raises
            // an error if that subquery finds more than one user.
            sql = "declare @Empre numeric(9) " +
                  "set @Empre = @EmpCodigo " +
                  "SELECT RTRIM(D.NUMDEPARTAMENTO) AS NUMDEPARTAMENTO, RTRIM(D.DESDEPARTAMENTO) AS DESDEPARTAMENTO,RTRIM(D.FECGRA) AS FECGRA, (SELECT RTRIM(U.DESUSUARIO) FROM USUARIO U WHERE U.CODUSUARIO = D.CODUSUARIO) AS DESUSUARIO, D.CODPAIS, RTRIM(P.DESPAIS) AS DESPAIS  FROM DEPARTAMENTO D, PAIS P WHERE D.CODEMPRESA = @EmpCodigo AND D.CODPAIS = P.CODPAIS " + paiscod + " ";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                // The batch assigns this string to a numeric(9) variable, so it must be a number
                // of at most nine digits. For example, "12" converts, while "A1" makes the command
                // fail when it executes.
                cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo);
                if (!checkpais)
                    cmd.Parameters.AddWithValue("@CodPais", codpais);
                dar = cmd.ExecuteReader();
                try
                {
                    // nuregistro counts the rows added to Detalle and becomes Cabecera.Numero1.
                    // With no matching departments it stays 0, and the header row is still
                    // written.
                    nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();

                        // Columns are filled by position, not by meaning: Campo3 receives the
                        // country description and Campo4 receives the trimmed FECGRA text. The
                        // report layout must expect that order.
                        dr["Campo1"] = dar["NUMDEPARTAMENTO"];
                        dr["Campo2"] = dar["DESDEPARTAMENTO"];
                        dr["Campo3"] = dar["DESPAIS"];
                        dr["Campo4"] = dar["FECGRA"];
                       
                        dr["Campo5"] = dar["DESUSUARIO"];
                    
                        xDs.Tables["Detalle"].Rows.Add(dr);
                       nuregistro += 1;
                    }
                    // The header row is created only after the reader is exhausted, so this path
                    // adds exactly one Cabecera row per call.
                    dr = xDs.Tables["Cabecera"].NewRow();

                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                    

                }
                catch(Exception ex)
                {

                }
                finally
                {
                    // The reader is closed before the connection because a SqlDataReader keeps its
                    // connection busy until it is closed.
                    dar.Close();
                    cnn.Close();
                    // Cerrar receives cnn by reference, so it can reassign the shared field after
                    // the explicit Close.
                    ser.Cerrar(ref cnn);
                }

            }
            finally
            {

            }

            return xDs;
        }

        /// <summary>
        /// Lists ESTADOCUPON rows for EmpCodigo, joined to USUARIO and ordered by NUMESTADOCUPON.
        /// EmpCodigo is a long and is written into the text as digits; for example, 7 becomes
        /// "CODEMPRESA = 7".
        /// </summary>
        public DataSet InfEstadoCupon(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string desdecodigo = " ", string hastacodigo = "ZZZZZZZZZZ", long menu = 0)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // PREDETERMINADO maps PRIORIDAD through a CASE with no ELSE: 0 gives 'NO', 1 gives
            // 'SI', and any other value or NULL gives NULL, which reaches Campo5 as DBNull. The
            // unqualified CODEMPRESA inside each subquery resolves to TS. Each subquery must
            // return at most one row, so CODESTADOCUPON must be unique for that EmpCodigo or SQL
            // Server raises an error.
            sql = " SELECT T.CODESTADOCUPON AS CODESTADOCUPON,RTRIM(T.NUMESTADOCUPON) AS NUMESTADOCUPON, RTRIM(T.DESESTADOCUPON) AS DESESTADOCUPON,RTRIM(T.PRIORIDAD) AS PRIORIDAD,RTRIM(T.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO, (SELECT CASE WHEN(SELECT (TS.PRIORIDAD) FROM ESTADOCUPON TS WHERE T.CODESTADOCUPON = TS.CODESTADOCUPON AND CODEMPRESA = " + EmpCodigo + ") = 0 THEN 'NO' WHEN(SELECT (TS.PRIORIDAD) " +
                  "FROM ESTADOCUPON TS WHERE T.CODESTADOCUPON = TS.CODESTADOCUPON AND CODEMPRESA = " + EmpCodigo + ") = 1 THEN 'SI' END AS PREDETERMINADO) AS PREDETERMINADO" +
                  " FROM ESTADOCUPON T,USUARIO U WHERE T.CODEMPRESA = " + EmpCodigo + " AND T.CODUSUARIO = U.CODUSUARIO " +
                  "ORDER BY T.NUMESTADOCUPON";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                // The plain join with USUARIO drops any ESTADOCUPON row whose CODUSUARIO has no
                // user. This differs from the subquery in InfDepartamento, which keeps the row
                // with a NULL user.
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        dr["Campo1"] = dar["NUMESTADOCUPON"];
                        dr["Campo2"] = dar["DESESTADOCUPON"];
                        dr["Campo3"] = dar["FECGRA"];
                        dr["Campo4"] = dar["DESUSUARIO"];
                        // Campo5 holds the 'SI'/'NO' text rather than the numeric PRIORIDAD.
                        dr["Campo5"] = dar["PREDETERMINADO"];
                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

        /// <summary>
        /// Lists CODEUDORES rows for EmpCodigo, ordered by CEDULA, with seven detail columns per
        /// row.
        /// </summary>
        public DataSet InfCodeudores(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string desdecodigo = "", string hastacodigo = "", long menu = 0)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // RTRIM is applied to every selected column, including FECHANACIMIENTO and FECGRA, so
            // they arrive as strings. If those columns hold dates, the text follows the server's
            // default conversion format. Rows whose CODUSUARIO has no USUARIO match are excluded
            // by the join.
            sql = " SELECT RTRIM(C.CEDULA) AS CEDULA, RTRIM(C.NOMBRE) AS NOMBRE, RTRIM(C.APELLIDO) AS APELLIDO, " +
                  " RTRIM(C.DIRECCION) AS DIRECCION, RTRIM(C.FECHANACIMIENTO) AS FECHANACIMIENTO, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " +
                  " FROM CODEUDORES C, USUARIO U WHERE C.CODEMPRESA = " + EmpCodigo + " AND C.CODUSUARIO = U.CODUSUARIO " +
                  "ORDER BY C.CEDULA";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        // The layout's Detalle table needs Campo1 to Campo7 here. Assigning to a
                        // column the layout lacks throws.
                        dr["Campo1"] = dar["CEDULA"];
                        dr["Campo2"] = dar["NOMBRE"];
                        dr["Campo3"] = dar["APELLIDO"];
                        dr["Campo4"] = dar["DIRECCION"];
                        dr["Campo5"] = dar["FECHANACIMIENTO"];
                        dr["Campo6"] = dar["FECGRA"];
                        dr["Campo7"] = dar["DESUSUARIO"];
                        
                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

        /// <summary>
        /// Lists TIPOFORMACOBRO rows for EmpCodigo, ordered by NUMFORCOBRO, and turns three 0/1
        /// columns into 'SI'/'NO' text.
        /// </summary>
        public DataSet InfTipoFormaCobro(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string desdecodigo = "", string hastacodigo = "", long menu = 0)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // Three CASE blocks map PRIORIDAD, COBRANZAS and CAJA separately: 0 gives 'NO', 1
            // gives 'SI', anything else gives NULL. For example, PRIORIDAD 1, COBRANZAS 0 and CAJA
            // 1 produce SI, NO, SI. Each block repeats two single-row subqueries keyed by
            // CODFORCOBRO and TS.CODEMPRESA, so a duplicate CODFORCOBRO within one EmpCodigo makes
            // SQL Server raise an error.
            sql = " SELECT T.CODFORCOBRO AS CODFORCOBRO,RTRIM(T.NUMFORCOBRO) AS NUMFORCOBRO,RTRIM(T.COBRANZAS) AS COBRANZAS,RTRIM(T.CAJA) AS CAJA,RTRIM(T.DESFORCOBRO) AS DESFORCOBRO,RTRIM(T.PRIORIDAD) AS PRIORIDAD,RTRIM(T.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO, (SELECT CASE WHEN(SELECT (TS.PRIORIDAD) " +
                   "FROM TIPOFORMACOBRO TS WHERE T.CODFORCOBRO = TS.CODFORCOBRO AND CODEMPRESA = " + EmpCodigo + ") = 0 THEN 'NO' WHEN(SELECT (TS.PRIORIDAD) FROM TIPOFORMACOBRO TS WHERE T.CODFORCOBRO = TS.CODFORCOBRO AND CODEMPRESA = " + EmpCodigo + ") = 1 THEN 'SI' END AS PREDETERMINADO) " +
                   "AS PREDETERMINADO, (SELECT CASE WHEN(SELECT (TS.COBRANZAS) FROM TIPOFORMACOBRO TS WHERE T.CODFORCOBRO = TS.CODFORCOBRO AND CODEMPRESA = " + EmpCodigo + ") = 0 THEN 'NO' WHEN(SELECT (TS.COBRANZAS) FROM TIPOFORMACOBRO TS WHERE T.CODFORCOBRO = TS.CODFORCOBRO AND CODEMPRESA = " + EmpCodigo + ") = 1 THEN 'SI' END AS COBRANZA) AS COBRANZA, (SELECT CASE WHEN(SELECT (TS.CAJA) FROM TIPOFORMACOBRO TS WHERE T.CODFORCOBRO = TS.CODFORCOBRO AND CODEMPRESA = " + EmpCodigo + ") = 0 THEN 'NO' WHEN(SELECT (TS.CAJA) FROM TIPOFORMACOBRO TS WHERE T.CODFORCOBRO = TS.CODFORCOBRO AND CODEMPRESA = " + EmpCodigo + ") = 1 THEN 'SI' END AS CAJAS) AS CAJAS" +
                   " FROM TIPOFORMACOBRO T,USUARIO U WHERE T.CODEMPRESA = " + EmpCodigo + " AND T.CODUSUARIO = U.CODUSUARIO " +
                   "ORDER BY T.NUMFORCOBRO";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        dr["Campo1"] = dar["NUMFORCOBRO"];
                        dr["Campo2"] = dar["DESFORCOBRO"];
                        dr["Campo3"] = dar["FECGRA"];
                        dr["Campo4"] = dar["DESUSUARIO"];
                        // Campo5 to Campo7 receive the PREDETERMINADO, COBRANZA and CAJAS texts in
                        // that order, so the layout must place them the same way.
                        dr["Campo5"] = dar["PREDETERMINADO"];
                        dr["Campo6"] = dar["COBRANZA"];
                        dr["Campo7"] = dar["CAJAS"];

                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

        /// <summary>
        /// Lists TIPOCREDITO rows for EmpCodigo, ordered by NUMTIPOCREDITO. It follows the same
        /// query and copy pattern as InfEstadoCupon.
        /// </summary>
        public DataSet InfTipoCredito(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string desdecodigo = "", string hastacodigo = "", long menu = 0)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // The PREDETERMINADO CASE yields 'NO' for PRIORIDAD 0, 'SI' for 1, and NULL otherwise.
            // CODTIPOCREDITO must be unique for the EmpCodigo so that each subquery returns at
            // most one row.
            sql = " SELECT T.CODTIPOCREDITO AS CODTIPOCREDITO,RTRIM(T.NUMTIPOCREDITO) AS NUMTIPOCREDITO, RTRIM(T.DESTIPOCREDITO) AS DESTIPOCREDITO,RTRIM(T.PRIORIDAD) AS PRIORIDAD,RTRIM(T.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO, (SELECT CASE WHEN(SELECT (TS.PRIORIDAD) FROM TIPOCREDITO TS WHERE T.CODTIPOCREDITO = TS.CODTIPOCREDITO AND CODEMPRESA = " + EmpCodigo + ") = 0 THEN 'NO' WHEN(SELECT (TS.PRIORIDAD) " +
                  "FROM TIPOCREDITO TS WHERE T.CODTIPOCREDITO = TS.CODTIPOCREDITO AND CODEMPRESA = " + EmpCodigo + ") = 1 THEN 'SI' END AS PREDETERMINADO) AS PREDETERMINADO" +
                  " FROM TIPOCREDITO T,USUARIO U WHERE T.CODEMPRESA = " + EmpCodigo + " AND T.CODUSUARIO = U.CODUSUARIO " +
                  "ORDER BY T.NUMTIPOCREDITO";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        dr["Campo1"] = dar["NUMTIPOCREDITO"];
                        dr["Campo2"] = dar["DESTIPOCREDITO"];
                        dr["Campo3"] = dar["FECGRA"];
                        dr["Campo4"] = dar["DESUSUARIO"];
                        dr["Campo5"] = dar["PREDETERMINADO"];
                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

        /// <summary>
        /// Lists TIPOPAGO rows for EmpCodigo, ordered by NUMTIPOPAGO, with the same five detail
        /// columns as InfTipoCredito.
        /// </summary>
        public DataSet InfTipoPago(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string desdecodigo = "", string hastacodigo = "", long menu = 0)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // PRIORIDAD 0 becomes 'NO' and 1 becomes 'SI'; any other value leaves PREDETERMINADO
            // NULL, and Campo5 then holds DBNull.
            sql = " SELECT T.CODTIPOPAGO AS CODTIPOPAGO,RTRIM(T.NUMTIPOPAGO) AS NUMTIPOPAGO, RTRIM(T.DESTIPOPAGO) AS DESTIPOPAGO,RTRIM(T.PRIORIDAD) AS PRIORIDAD,RTRIM(T.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO, (SELECT CASE WHEN(SELECT (TS.PRIORIDAD) FROM TIPOPAGO TS WHERE T.CODTIPOPAGO = TS.CODTIPOPAGO AND CODEMPRESA = " + EmpCodigo + ") = 0 THEN 'NO' WHEN(SELECT (TS.PRIORIDAD) " +
                  "FROM TIPOPAGO TS WHERE T.CODTIPOPAGO = TS.CODTIPOPAGO AND CODEMPRESA = " + EmpCodigo + ") = 1 THEN 'SI' END AS PREDETERMINADO) AS PREDETERMINADO" +
                  " FROM TIPOPAGO T,USUARIO U WHERE T.CODEMPRESA = " + EmpCodigo + " AND T.CODUSUARIO = U.CODUSUARIO " +
                  "ORDER BY T.NUMTIPOPAGO";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        dr["Campo1"] = dar["NUMTIPOPAGO"];
                        dr["Campo2"] = dar["DESTIPOPAGO"];
                        dr["Campo3"] = dar["FECGRA"];
                        dr["Campo4"] = dar["DESUSUARIO"];
                        dr["Campo5"] = dar["PREDETERMINADO"];
                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

        /// <summary>
        /// Lists PROVEEDOR rows for EmpCodigo, joined to ZONA and USUARIO. The caller can extend
        /// the WHERE clause or add an ordering through condiciones.
        /// </summary>
        public DataSet InfProveedores(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string condiciones = "")
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // CONVERT style 103 turns FECGRA into ten characters of day/month/year text.
            // NUMPROVEEDORORDEN left-pads the number with zeros to ten characters; for example,
            // '42' becomes '0000000042'. A code longer than ten characters makes REPLICATE return
            // NULL, and the concatenation then also gives NULL. DESUSUARIO is not trimmed here,
            // unlike the other columns.
            sql = "SELECT RTRIM(P.NUMPROVEEDOR) AS NUMPROVEEDOR, RTRIM(P.NOMBRE) AS NOMBRE, RTRIM(P.APELLIDO) AS APELLIDO, " +
                " RTRIM(P.RUC) AS RUC, RTRIM(P.DIRECCION) AS DIRECCION, RTRIM(P.TELEFONO) AS TELEFONO, RTRIM(P.CELULAR) AS CELULAR, " +
                " CONVERT(VARCHAR(10),P.FECGRA,103)AS FECHAGRABACION, RTRIM(Z.NUMZONA) AS NUMZONA, RTRIM(Z.DESZONA) AS DESZONA,(U.DESUSUARIO) AS DESUSUARIO, " +
                "REPLICATE('0',10-len(P.NUMPROVEEDOR))+ltrim(rtrim(P.NUMPROVEEDOR)) as NUMPROVEEDORORDEN" +
                " FROM PROVEEDOR P, ZONA Z, USUARIO U WHERE P.CODEMPRESA = " + EmpCodigo + " And P.CODUSUARIO = U.CODUSUARIO AND P.CODZONA = Z.CODZONA ";
                  
            // Trim is called before the emptiness test, so condiciones must not be null, though
            // the default "" is fine. A whitespace-only value adds nothing.
            if (!String.IsNullOrWhiteSpace(condiciones.Trim()))
            {
                // The fragment is appended right after the trailing space of the WHERE clause, so
                // it must continue that clause, for example by starting with AND. It can use the
                // aliases P, Z and U. The base text has no ORDER BY, so row order comes only from
                // the fragment. Ordering by NUMPROVEEDORORDEN puts '0000000009' before
                // '0000000010', whereas plain text order would put '10' before '9'.
                sql += condiciones;
            }

            
            try
            {
                cmd = new SqlCommand(sql, cnn);
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        // Campo8 takes the zone description and Campo10 the style-103 date text.
                        // NUMZONA and NUMPROVEEDORORDEN are read by the query but not copied into
                        // Detalle.
                        dr["Campo1"] = dar["NUMPROVEEDOR"];
                        dr["Campo2"] = dar["NOMBRE"];
                        dr["Campo3"] = dar["APELLIDO"];
                        dr["Campo4"] = dar["RUC"];
                        dr["Campo5"] = dar["DIRECCION"];
                        dr["Campo6"] = dar["TELEFONO"];
                        dr["Campo7"] = dar["CELULAR"];
                        dr["Campo8"] = dar["DESZONA"];
                        dr["Campo9"] = dar["DESUSUARIO"];
                        dr["Campo10"] = dar["FECHAGRABACION"];
                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

        /// <summary>
        /// Reports the VentasConfig rows for EmpCodigo with the user who recorded them. The query
        /// has no ORDER BY, so the order of several rows is whatever SQL Server returns.
        /// </summary>
        public DataSet InfVentasConfig(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion, string desdecodigo = "", string hastacodigo = "", long menu = 0)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // Every configuration value is passed through RTRIM, so the numeric-looking
            // VENCIMIENTOFACTURA and PORCIENTODESCUENTO reach the report as text.
            sql = " SELECT RTRIM(V.VENCIMIENTOFACTURA) AS VENCIMIENTOFACTURA, RTRIM(V.PORCIENTODESCUENTO) AS PORCIENTODESCUENTO, RTRIM(V.CONTROLLIMITE) AS CONTROLLIMITE, RTRIM(V.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " +
                  " FROM VentasConfig V, USUARIO U WHERE V.CODEMPRESA = " + EmpCodigo + " AND V.CODUSUARIO = U.CODUSUARIO ";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        dr["Campo1"] = dar["VENCIMIENTOFACTURA"];
                        dr["Campo2"] = dar["PORCIENTODESCUENTO"];
                        // CONTROLLIMITE goes to Campo5 while FECGRA and DESUSUARIO fill Campo3 and
                        // Campo4. Columns are addressed by name, so the order of these assignments
                        // does not change the result.
                        dr["Campo5"] = dar["CONTROLLIMITE"];
                        dr["Campo3"] = dar["FECGRA"];
                        dr["Campo4"] = dar["DESUSUARIO"];
                        
                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

        /// <summary>
        /// Lists Responsable rows for EmpCodigo with four detail columns. Without an ORDER BY, the
        /// order of the rows is not fixed.
        /// </summary>
        public DataSet InfResponsable(string Direccion, long EmpCodigo, string EmpDescripcion, long SucCodigo, string SucDescripcion)
        {
            DataSet xDs = new DataSet();
            DataRow dr;
            xDs.ReadXml(Direccion);
            cnn = ser.Abrir();
            sql = "";
            // Only rows whose CODUSUARIO matches a USUARIO row appear, because the user is joined
            // rather than looked up in a subquery.
            sql = " SELECT RTRIM(C.NUMResponsable) AS NUMResponsable, RTRIM(C.DESResponsable) AS DESResponsable, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " +
                  " FROM Responsable C, USUARIO U WHERE C.CODEMPRESA = " + EmpCodigo + " AND C.CODUSUARIO = U.CODUSUARIO ";
            try
            {
                cmd = new SqlCommand(sql, cnn);
                dar = cmd.ExecuteReader();
                try
                {
                    long nuregistro = 0;
                    while (dar.Read())
                    {
                        dr = xDs.Tables["Detalle"].NewRow();
                        dr["Campo1"] = dar["NUMResponsable"];
                        dr["Campo2"] = dar["DESResponsable"];
                        dr["Campo3"] = dar["FECGRA"];
                        dr["Campo4"] = dar["DESUSUARIO"];
                        xDs.Tables["Detalle"].Rows.Add(dr);
                        nuregistro += 1;
                    }
                    // Numero1 equals the number of Responsable rows copied above; for example,
                    // three matching rows give 3.
                    dr = xDs.Tables["Cabecera"].NewRow();
                    dr["Campo1"] = EmpDescripcion;
                    dr["Numero1"] = nuregistro;
                    xDs.Tables["Cabecera"].Rows.Add(dr);
                }
                catch (Exception e)
                {
                }
                finally
                {
                    // Closing in this order frees the reader before the connection is closed and
                    // handed to Cerrar.
                    dar.Close();
                    cnn.Close();
                    ser.Cerrar(ref cnn);
                }
            }
            finally
            {
            }
            return xDs;
        }

    }
}

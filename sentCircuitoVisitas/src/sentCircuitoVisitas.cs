/*
 * Reads circuit data for one company from SQL Server by building SELECT text from numeric
 * arguments and running it on one shared SqlCommand and SqlConnection. Each query method passes
 * the connection to ser.Abrir before the query and to ser.Cerrar in a finally block. The methods
 * that return a table fill DataTable fields that live as long as the instance, clearing them
 * first, so each call hands back the same table object with new rows. The two Existe methods read
 * a single 'True' or 'False' cell that a CASE over a COUNT produces.
 */
#pragma warning disable 1591

namespace sentCircuitoVisitas
{
    
    
    /// <summary>
    ///Represents the sentCircuitoVisitas.
    ///</summary>
    public partial class sentCircuitoVisitas
    {
        private Funcion.Funcion funcion;
        private SentAuditoria.Auditoria auditoria;
        private BD.ABD ser;
        private System.Data.SqlClient.SqlConnection sqlc;
        /// <summary>
        /// One command object is reused by every query method, and each method resets its text and
        /// connection before running it.
        /// </summary>
        private System.Data.SqlClient.SqlCommand cmd;
        private System.Data.SqlClient.SqlTransaction myTrans;
        private string sql;
        private System.Data.DataTable dtCodigo;
        private System.Data.DataTable dtDescripcion;
        private System.Data.SqlClient.SqlDataReader dr;
        private System.Data.SqlClient.SqlDataAdapter da;
        private System.Data.DataSet ds;
        private System.Data.DataTable dt;
        
        public sentCircuitoVisitas()
        {
            this.funcion = new Funcion.Funcion();
            this.auditoria = new SentAuditoria.Auditoria();
            this.ser = new BD.ABD();
            this.dtCodigo = new System.Data.DataTable("CODIGO");
            this.dtDescripcion = new System.Data.DataTable("DESCRIPCION");
            this.dt = new System.Data.DataTable("RESULTADO");
            this.cmd = new System.Data.SqlClient.SqlCommand();
            this.sqlc = new System.Data.SqlClient.SqlConnection();
        }
        
        /// <summary>
        /// Asks WMI for network adapter configurations with IPEnabled true and returns the
        /// MacAddress of the first one that has a value, or an empty string when none does.
        /// </summary>
        private static string GetMacAddress()
        {
            string consultaQuery = "SELECT * FROM Win32_NetworkAdapterConfiguration where IPEnabled = true";
            System.Management.ManagementObjectSearcher buscarQuery = new System.Management.ManagementObjectSearcher(consultaQuery);
            System.Management.ManagementObjectCollection busquedaRecopilada = buscarQuery.Get();
            foreach(System.Management.ManagementObject agen in busquedaRecopilada)
            {
                if (agen["MacAddress"] != null)
                {
                    return agen["MacAddress"].ToString();
                }
            }
            return "";
        }
        
        public System.Data.DataTable DsRecorrerCodigo(long CodEmpresa)
        {
            // The table is a field reused on every call, so clearing it keeps rows from an earlier
            // call out of this result, and a caller still holding that earlier table sees it
            // change.
            this.dtCodigo.Rows.Clear();
            this.ser.Abrir(ref this.sqlc);
            this.sql = "";
            // For CodEmpresa = 7 the text is "SELECT CODCIRCUITO FROM CIRCUITO WHERE CODEMPRESA =
            // 7 ORDER BY NUMCIRCUITO ", so the codes come back ordered by circuit number, not by
            // code.
            this.sql = "SELECT CODCIRCUITO FROM CIRCUITO WHERE CODEMPRESA = " + (CodEmpresa + " ORDER BY NUMCIRCUITO ");
            try
            {
                this.cmd.CommandText = this.sql;
                this.cmd.Connection = this.sqlc;
                this.da = new System.Data.SqlClient.SqlDataAdapter(this.cmd);
                // Fill adds one row per matching circuit, each with a single CODCIRCUITO column.
                // If it throws, the empty catch leaves the table as filled so far, and the method
                // still returns it.
                this.da.Fill(this.dtCodigo);
            }
            catch (System.Exception)
            {
            }
            finally
            {
                // Runs on success and on failure, so the connection given to Abrir is always
                // passed back to Cerrar.
                this.ser.Cerrar(ref this.sqlc);
            }
            return this.dtCodigo;
        }
        
        public System.Data.DataTable DsRecorrerDescripcion(long codbusqueda, long empcodigo)
        {
            this.dtDescripcion.Rows.Clear();
            this.ser.Abrir(ref this.sqlc);
            this.sql = "";
            // RTRIM strips trailing blanks from the number and description. Because the query
            // filters on both the circuit code and the company, a code that belongs to another
            // company yields an empty table.
            this.sql = " SELECT  C.CODCIRCUITO  AS CODCIRCUITO, RTRIM(C.NUMCIRCUITO) AS NUMCIRCUITO, RTRIM(C.DESCIRCUITO)AS DESCIRCUITO " +
                        " FROM  CIRCUITO C  " +
                        " WHERE C.CODCIRCUITO = " + (codbusqueda + (" AND C.CODEMPRESA = " + (empcodigo + " ")));
            try
            {
                this.cmd.Connection = this.sqlc;
                this.cmd.CommandText = this.sql;
                this.da = new System.Data.SqlClient.SqlDataAdapter(this.cmd);
                this.da.Fill(this.dtDescripcion);
            }
            catch (System.Exception)
            {
            }
            finally
            {
                this.ser.Cerrar(ref this.sqlc);
            }
            return this.dtDescripcion;
        }
        
        public bool ExisteVisitas(long CodCircuito, long CodEmpresa)
        {
            this.ser.Abrir(ref this.sqlc);
            this.sql = "";
            // The CASE yields the text 'True' or 'False'; a count above zero gives 'True', and
            // zero gives 'False'.
            this.sql = "select case when (SELECT count(*) as cantidad FROM CIRCUITOVISITAS where codempresa = " + (CodEmpresa + (" and codcircuito = " + (CodCircuito + ") <= 0  then \'False\' when (SELECT count(*) as cantidad FROM CIRCUITOVISITAS where codempresa = " + (CodEmpresa + (" and codcircuito = " + (CodCircuito + ") > 0  then \'True\' end as Existe "))))));
            this.cmd.CommandText = this.sql;
            this.cmd.Connection = this.sqlc;
            // The CASE query yields one row, and the single Read positions the reader on it. The
            // result is true only when the text equals "True" exactly.
            this.dr = this.cmd.ExecuteReader();
            try
            {
                this.dr.Read();
                if ((System.Convert.ToString(this.dr["Existe"]) == "True"))
                {
                    return true;
                }
                return false;
            }
            catch (System.Exception)
            {
            }
            finally
            {
                // The return statements sit inside try, so this finally still closes the reader
                // before Cerrar runs. A caught exception falls through to the final return false.
                this.dr.Close();
                this.ser.Cerrar(ref this.sqlc);
            }
            return false;
        }
        
        /// <summary>
        /// Does the same check as ExisteVisitas, narrowed by CODDIAS, so it tells whether one day
        /// code is already linked to the circuit for the company.
        /// </summary>
        public bool ExisteDetalleVisitas(long CodCircuito, long CodDias, long CodEmpresa)
        {
            this.ser.Abrir(ref this.sqlc);
            this.sql = "";
            // With CodEmpresa = 1, CodDias = 3 and CodCircuito = 10, both subqueries filter on
            // CODEMPRESA = 1 AND CODDIAS = 3 AND CODCIRCUITO = 10. A count of 0 gives 'False', and
            // any higher count gives 'True'.
            this.sql = "SELECT CASE WHEN (SELECT COUNT(*) AS CANTIDAD FROM CIRCUITOVISITAS WHERE CODEMPRESA = " + (CodEmpresa + (" AND CODDIAS = " + (CodDias + (" AND CODCIRCUITO = " + (CodCircuito + ") <= 0  THEN \'False\' WHEN (SELECT COUNT(*) AS CANTIDAD FROM CIRCUITOVISITAS WHERE CODEMPRESA = " + (CodEmpresa + (" AND CODDIAS = " + (CodDias + (" AND CODCIRCUITO = " + (CodCircuito + ") > 0  THEN \'True\' END AS Existe "))))))))));
            this.cmd.CommandText = this.sql;
            this.cmd.Connection = this.sqlc;
            this.dr = this.cmd.ExecuteReader();
            try
            {
                this.dr.Read();
                if ((System.Convert.ToString(this.dr["Existe"]) == "True"))
                {
                    return true;
                }
                return false;
            }
            catch (System.Exception)
            {
            }
            finally
            {
                this.dr.Close();
                this.ser.Cerrar(ref this.sqlc);
            }
            return false;
        }
        
        /// <summary>
        /// Returns the days linked to a circuit, joined with CIRCUITODIAS to get each day's number
        /// and description. The inner join drops any visit row whose CODDIAS has no match in
        /// CIRCUITODIAS.
        /// </summary>
        public System.Data.DataTable CargarVisitas(long codCircuito, long empcodigo)
        {
            this.dt.Rows.Clear();
            this.ser.Abrir(ref this.sqlc);
            this.sql = "";
            this.sql = " SELECT V.CODCIRCUITO AS CODCIRCUITO, V.CODDIAS AS CODDIAS, RTRIM(D.NUMDIAS) AS NUMDIAS, " +
                        " RTRIM(D.DESDIAS) AS DESDIAS  " +
                        " FROM CIRCUITOVISITAS V INNER JOIN CIRCUITODIAS D ON V.CODDIAS = D.CODDIAS " +
                        " WHERE V.CODCIRCUITO = " + (codCircuito + (" AND V.CODEMPRESA = " + (empcodigo + " ")));
            try
            {
                this.cmd.Connection = this.sqlc;
                this.cmd.CommandText = this.sql;
                this.da = new System.Data.SqlClient.SqlDataAdapter(this.cmd);
                // Fills the RESULTADO table held in the dt field, which was cleared above, so the
                // same object is returned on every call.
                this.da.Fill(this.dt);
            }
            catch (System.Exception)
            {
            }
            finally
            {
                this.ser.Cerrar(ref this.sqlc);
            }
            return this.dt;
        }
    }
}

using System;
using Microsoft.VisualBasic;
using BD;
using Funcion;
using SentAuditoria;
using System.Data;
using System.Data.SqlClient;

namespace SentTipoNotificaciones
{
    /// <summary>
    /// Métodos que permiten realizar las operaciones de manipulacion
    /// de datos sobre la tabla TIPONOTIFICACIONES.
    /// </summary>
    public class TipoNotificaciones
    {
        // Variable que maneja todas las funciones
        Funcion.Funcion funcion;
        // Variable para la auditoria
        Auditoria auditoria;
        // Variable para llamar a los metodos 
        BD.ABD ser;
        // Objetos de la clase SqlClient
        SqlConnection sqlc;
        SqlCommand cmd;
        SqlTransaction myTrans;
        // Variable que almacena la instruccion SQL
        string sql;
        // Variable de la clase System.Data
        DataTable dtCodigo;
        DataTable dtDescripcion;
        SqlDataReader dr;
        SqlDataAdapter da;

        /// <summary>
        /// Inicializa las variables locales
        /// </summary>
        public TipoNotificaciones()
        {
            funcion = new Funcion.Funcion();
            auditoria = new Auditoria();
            ser = new BD.ABD();
            dtCodigo = new DataTable("CODIGO");
            dtDescripcion = new DataTable("DESCRIPCION");
            cmd = new SqlCommand();
            sqlc = new SqlConnection();
        }

        #region Metodos

        /// <summary>
        /// Ingresa un tipo de notificacion hacia la base datos.
        /// </summary>
        /// <param name="codigo">Almacena el codigo NUMERICO para identificar el tipo de notificacion,
        /// que serà reconocido en todo el programa.</param>
        /// <param name="descripcion">Almacena la descripcion del tipo de notificacion.</param>
        /// <param name="codUsuario">Almacena el codigo del usuario que realiza la notificacion</param>
        /// <param name="codEmpresa">Almacena el codigo de la empresa</param>
        public bool Insertar(string codigo, string descripcion, long codUsuario, long codEmpresa)
        {
            sqlc = new SqlConnection();
            sqlc = ser.Abrir();
            myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarTipoNotificacion");
            cmd.Connection = sqlc;
            cmd.Transaction = myTrans;
            try
            {
                sql = "";
                sql = "DECLARE @CODIGO AS NUMERIC(18) SET @CODIGO = (SELECT ISNULL(MAX(CODTIPONOTIFICACION), 0) + 1 FROM TIPONOTIFICACION) " +
                    "INSERT INTO TIPONOTIFICACION(CODTIPONOTIFICACION, NUMTIPONOTIFICACION, DESTIPONOTIFICACION, CODUSUARIO, CODEMPRESA, FECGRA) " +
                    "VALUES(@CODIGO, @NUMTIPONOTIFICACION, @DESTIPONOTIFICACION, @CODUSUARIO, @CODEMPRESA, GETDATE())";

                cmd.CommandText = sql;
                cmd.Parameters.Clear();
                cmd.Parameters.AddWithValue("@NUMTIPONOTIFICACION", codigo ?? "");
                cmd.Parameters.AddWithValue("@DESTIPONOTIFICACION", descripcion ?? "");
                cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario);
                cmd.Parameters.AddWithValue("@CODEMPRESA", codEmpresa);
                cmd.ExecuteNonQuery();
                myTrans.Commit();
                return true;
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message);
                try
                {
                    myTrans.Rollback("InsertarTipoNotificacion");
                }
                catch (Exception ex2)
                {
                    if (myTrans.Connection != null)
                        return false;
                }
                return false;
            }
            finally
            {
                ser.Cerrar(ref sqlc);
            }
        }

        /// <summary>
        /// Edita los datos de unTipoNotificacion existente en la base de datos.
        /// </summary>
        /// <param name="codigo">Almacena el codigo que identifica el tipo de notificacion
        /// a modificar.</param>
        /// <param name="numCodigo">Almacena el valor NUMERICO que identifica el tipo de notificacion.</param>
        /// <param name="descripcion">Almacena la descripcion para el tipo de notificacion.</param>
        /// <param name="codUsuario">Almacena el codigo del usuario que realiza la modificacion.</param>
        /// <param name="codEmpresa">Almacena el codigo de la empresa.</param>
        public bool Modificar(long codigo, string numCodigo, string descripcion, long codUsuario, long codEmpresa)
        {
            sqlc = new SqlConnection();
            sqlc = ser.Abrir();
            myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarTipoNotificacion");
            cmd.Connection = sqlc;
            cmd.Transaction = myTrans;
            try
            {
                sql = "";
                sql = "UPDATE TIPONOTIFICACION SET DESTIPONOTIFICACION = @DESTIPONOTIFICACION, CODUSUARIO = @CODUSUARIO, FECGRA = GETDATE() " +
                    "WHERE CODTIPONOTIFICACION = @CODTIPONOTIFICACION";

                cmd.CommandText = sql;
                cmd.Parameters.Clear();
                cmd.Parameters.AddWithValue("@DESTIPONOTIFICACION", descripcion ?? "");
                cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario);
                cmd.Parameters.AddWithValue("@CODTIPONOTIFICACION", codigo);
                cmd.ExecuteNonQuery();
                myTrans.Commit();
                return true;
            }
            catch (Exception ex)
            {
                try
                {
                    myTrans.Rollback("ModificarTipoNotificacion");
                }
                catch (Exception ex2)
                {
                    if (myTrans.Connection != null)
                        return false;
                }
                Interaction.MsgBox(ex.ToString());
                return false;
            }
            finally
            {
                ser.Cerrar(ref sqlc);
            }
        }

        /// <summary>
        /// Elimina un tipo específico de notificacion existente en la base de datos.
        /// </summary>
        /// <param name="codigo">Almacena el valor que identifica el tipo de notificacion.</param>
        /// <param name="numCodigo">Almacena el valor NUMERICO que identifica el tipo de notificacion.</param>
        /// <param name="descripcion">Almacena el valor descriptivo del tipo de notificacion.</param>
        /// <param name="codUsuario">Almacena el codigo del usuario que realiza la eliminación.</param>
        /// <param name="codEmpresa">Almacena el codigo de la empresa.</param>
        public bool Eliminar(long codigo, string numCodigo, string descripcion, long codUsuario, long codEmpresa)
        {
            sqlc = new SqlConnection();
            sqlc = ser.Abrir();
            myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarTipoNotificacion");
            cmd.Connection = sqlc;
            cmd.Transaction = myTrans;
            try
            {
                sql = "";
                sql = "DELETE FROM TIPONOTIFICACION WHERE CODTIPONOTIFICACION = @CODTIPONOTIFICACION ";

                cmd.CommandText = sql;
                cmd.Parameters.Clear();
                cmd.Parameters.AddWithValue("@CODTIPONOTIFICACION", codigo);
                cmd.ExecuteNonQuery();
                myTrans.Commit();
                return true;
            }
            catch (Exception ex)
            {
                try
                {
                    myTrans.Rollback("EliminarTipoNotificacion");
                }
                catch (Exception ex2)
                {
                    if (myTrans.Connection != null)
                        return false;
                }

                return false;
            }
            finally
            {
                ser.Cerrar(ref sqlc);
            }
        }

        /// <summary>
        /// Recorrer el campo del codigo del tipo de notificacion.
        /// </summary>
        /// <param name="codigo">Almacena el valor del código de la empresa.</param>
        public DataTable DsRecorrerCodigo(long codigo)
        {
            dtCodigo.Rows.Clear();
            sqlc = new SqlConnection();
            sqlc = ser.Abrir();
            sql = "";
            sql = "SELECT CODTIPONOTIFICACION FROM TIPONOTIFICACION WHERE CODEMPRESA = @CODEMPRESA";

            try
            {
                cmd.Connection = sqlc;
                cmd.CommandText = sql;
                cmd.Parameters.Clear();
                cmd.Parameters.AddWithValue("@CODEMPRESA", codigo);
                da = new SqlDataAdapter(cmd);
                da.Fill(dtCodigo);
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message);
            }
            finally
            {
                ser.Cerrar(ref sqlc);
            }
            return dtCodigo;
        }

        /// <summary>
        /// Recorrer los valores de los campos CODTIPONOTIFICACION y DESTIPONOTIFICACION.
        /// </summary>
        /// <param name="codigo">Almacena el valor del codigo o identificador del tipo de notificacion
        /// que se va a buscar para recuperar su descripcion.</param>
        public DataTable DsRecorrerDescripcion(long codigo)
        {
            dtDescripcion.Rows.Clear();
            sqlc = new SqlConnection();
            sqlc = ser.Abrir();
            sql = "";
            sql = "SELECT RTRIM(NUMTIPONOTIFICACION) AS NUMTIPONOTIFICACION, RTRIM(DESTIPONOTIFICACION) AS DESTIPONOTIFICACION FROM TIPONOTIFICACION " +
                  "WHERE CODTIPONOTIFICACION = @CODTIPONOTIFICACION";
            try
            {
                cmd.Connection = sqlc;
                cmd.CommandText = sql;
                cmd.Parameters.Clear();
                cmd.Parameters.AddWithValue("@CODTIPONOTIFICACION", codigo);
                da = new SqlDataAdapter(cmd);
                da.Fill(dtDescripcion);
            }
            catch (Exception ex)
            {
            }
            finally
            {
                ser.Cerrar(ref sqlc);
            }

            return dtDescripcion;
        }
        #endregion
    }
}

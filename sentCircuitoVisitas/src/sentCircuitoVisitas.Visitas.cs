namespace sentCircuitoVisitas
{
    // The visit days of a circuit (CIRCUITOVISITAS) that the CircuitoVisitas screen adds and
    // removes: each change runs in a transaction with its entry in the audit of tables.
    public partial class sentCircuitoVisitas
    {
        private bool CambiarVisitas(string sentencia, long codCircuito, long codDias, string descripcion, int insertar, int eliminar, long codUsuario, long codEmpresa)
        {
            this.ser.Abrir(ref this.sqlc);
            this.myTrans = this.sqlc.BeginTransaction();
            try
            {
                System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(sentencia, this.sqlc, this.myTrans);
                comando.Parameters.AddWithValue("@CODCIRCUITO", codCircuito);
                comando.Parameters.AddWithValue("@CODDIAS", codDias);
                comando.Parameters.AddWithValue("@CODEMPRESA", codEmpresa);
                comando.ExecuteNonQuery();
                comando.Parameters.Clear();
                this.auditoria.InsertarTabla("CIRCUITOVISITAS", codCircuito, descripcion, insertar, 0, eliminar, codUsuario, codEmpresa, comando);
                this.myTrans.Commit();
                return true;
            }
            catch (System.Exception)
            {
                this.myTrans.Rollback();
                return false;
            }
            finally
            {
                this.ser.Cerrar(ref this.sqlc);
            }
        }

        public bool Insertar(long codCircuito, string desCircuito, long codDias, string desDias, long codUsuario, long codEmpresa)
        {
            return CambiarVisitas("INSERT INTO CIRCUITOVISITAS (CODCIRCUITO, CODDIAS, CODEMPRESA) VALUES (@CODCIRCUITO, @CODDIAS, @CODEMPRESA)",
                                  codCircuito, codDias, desCircuito + " - " + desDias, 1, 0, codUsuario, codEmpresa);
        }

        public bool Eliminar(long codCircuito, string desCircuito, long codDias, string desDias, long codUsuario, long codEmpresa)
        {
            return CambiarVisitas("DELETE FROM CIRCUITOVISITAS WHERE CODCIRCUITO = @CODCIRCUITO AND CODDIAS = @CODDIAS AND CODEMPRESA = @CODEMPRESA",
                                  codCircuito, codDias, desCircuito + " - " + desDias, 0, 1, codUsuario, codEmpresa);
        }

        // Every visit day of the circuit.
        public bool EliminarTodo(long codCircuito, string desCircuito, long codUsuario, long codEmpresa)
        {
            return CambiarVisitas("DELETE FROM CIRCUITOVISITAS WHERE CODCIRCUITO = @CODCIRCUITO AND CODEMPRESA = @CODEMPRESA",
                                  codCircuito, 0, desCircuito, 0, 1, codUsuario, codEmpresa);
        }
    }
}

using System.Data.SqlClient;

namespace SentInformes
{
    // The fields the report methods of Informes share: the connection helper, the open
    // connection, the statement text, its command and the reader of its rows.
    public partial class Informes
    {
        private BD.ABD ser = new BD.ABD();
        private SqlConnection cnn;
        private string sql;
        private SqlCommand cmd;
        private SqlDataReader dar;
    }
}

using System.Data;
using System.Data.SqlClient;

namespace Prinevia.Common.Data
{
    public class DbFunctions
    {
        /// <summary>
        /// Returns an open connection; the caller owns it and must dispose it.
        /// </summary>
        public static IDbConnection OpenSqlConnection(string connectionString)
        {
            var connection = new SqlConnection(connectionString);
            connection.Open();
            return connection;
        }

        /// <summary>
        /// Maak en configureer een IDbCommand gebaseerd op de platform-, database- en vendor-neutrale IDbConnection 
        /// </summary>
        public static IDbCommand CreateCommand(IDbConnection connection, string commandText = "", CommandType commandType = CommandType.Text)
        {
            var command = connection.CreateCommand();
            command.CommandText = commandText;
            command.CommandType = commandType;
            return command;
        }

        /// <summary>
        /// Voeg een neutrale parameter toe
        /// </summary>
        /// <see cref="System.Data.OleDb.OleDbConnection"/>
        /// <see cref="System.Data.SqlClient.SqlConnection"/>
        public static void AddParameter(IDbCommand command, string name, object value)
        {
            // CreateParameter is used so the type of the parameter matches the provider of the
            // connection. A null value is passed unchanged and is not turned into DBNull.
            IDbDataParameter p = command.CreateParameter();
            p.ParameterName = name;
            p.Value = value;

            command.Parameters.Add(p);
        }

    }
}

/*
 * Creates a SqlCommand on a connection and adds one parameter per argument through
 * AddSqlParameter, named by position.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Data.SqlClient;

namespace Prinevia.Common.Extensions
{
    public static class SqlConnectionFunctions
    {
        [SuppressMessage("Style", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
        public static SqlCommand CreateCommand(this SqlConnection conn, string commandText, params object[] parameters)
        {
            if (conn == null) throw new ArgumentNullException("conn");

            SqlCommand cmd = conn.CreateCommand();
            cmd.CommandText = commandText;

            int n = 0;
            foreach (var p in parameters)
            {
                // The n-th argument becomes pn: two arguments give p0 and p1, and no arguments
                // give a command without parameters.
                string name = string.Format("p{0}", n);
                cmd.AddSqlParameter(name, p);
                n++;
            }

            return cmd;
        }
    }
}

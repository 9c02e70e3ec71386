/*
 * Checks the database schema for a table, and optionally one of its columns, by querying
 * INFORMATION_SCHEMA.COLUMNS with parameters built by CreateSqlParameter. The connection is opened
 * only when needed and closed again only if this method opened it, so a caller's open connection
 * stays open. The session overload passes the session's connection through.
 */
using Prinevia.Common.Data;
using System;
using System.Data;
using System.Data.SqlClient;

namespace Prinevia.Common
{
    public class DataFunctions
    {
        /// <summary>
        /// Bepaal of een tabel met om een kolomnaam vanuit de database schema informatie bestaat.
        /// </summary>
        public static bool TableWithColumnExists(IDbConnection dbConnection, string tableName, string columnName = null)
        {
            bool tableExists = false;
            // The state before any work decides, at the end, whether this method closes the
            // connection.
            var connState = dbConnection != null ? dbConnection.State : ConnectionState.Closed;

            // When @p1 is null or empty, the column test always passes and only the table name
            // counts. TOP (1) is enough because any row proves the table exists.
            const string query = @"
SELECT    TOP (1) TABLE_NAME
FROM      INFORMATION_SCHEMA.COLUMNS
WHERE     (TABLE_NAME = @p0) AND (COLUMN_NAME = @p1 OR @p1 IS NULL OR @p1 = '')
";

            // Any failure, including a failed open or query, is swallowed and reported as false.
            try
            {
                var dbCommand = dbConnection.CreateCommand();
                dbCommand.CommandText = query;
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add(CreateSqlParameter("@p0", tableName));
                // A null columnName becomes DBNull.Value, which the query's IS NULL branch
                // matches.
                dbCommand.Parameters.Add(CreateSqlParameter("@p1", columnName));

                if (dbConnection.State.Equals(ConnectionState.Closed))
                {
                    dbConnection.Open();
                }

                using (var result = dbCommand.ExecuteReader())
                {
                    tableExists = result.Read();
                }
            }
            catch (Exception)
            {
            }

            // Closes only a connection that was closed on entry and is open now.
            if ((connState == ConnectionState.Closed) && (dbConnection.State == ConnectionState.Open))
            {
                dbConnection.Close();
            }

            return tableExists;
        }

        /// <summary>
        /// Bepaal of een tabel met om een kolomnaam vanuit de database schema informatie bestaat.
        /// </summary>
        public static bool TableWithColumnExists(IDbSession dbSession, string tableName, string columnName = null)
        {
            return TableWithColumnExists(dbSession.Connection, tableName, columnName);
        }

        /// <summary>
        /// Maak een SqlParameter aan
        /// </summary>
        public static SqlParameter CreateSqlParameter(string name, object value)
        {
            // SqlDbType and Size come from the runtime type of value. For example, "abc" gives
            // NVarChar with size 3, and bool maps to TinyInt with size 1. For unlisted types and
            // null, the type is left for SqlParameter to infer, and null is sent as DBNull.Value.
            var sqlParam = new SqlParameter();
            sqlParam.ParameterName = name;

            if (value is short)
            {
                sqlParam.SqlDbType = SqlDbType.SmallInt;
                sqlParam.Size = 2;
            }
            else if (value is int)
            {
                sqlParam.SqlDbType = SqlDbType.Int;
                sqlParam.Size = 4;
            }
            else if (value is long)
            {
                sqlParam.SqlDbType = SqlDbType.BigInt;
                sqlParam.Size = 8;
            }
            else if (value is string)
            {
                sqlParam.SqlDbType = SqlDbType.NVarChar;
                sqlParam.Size = ((string)value).Length;
            }
            else if (value is bool)
            {
                sqlParam.SqlDbType = SqlDbType.TinyInt;
                sqlParam.Size = 1;
            }
            else if (value is byte[])
            {
                sqlParam.SqlDbType = SqlDbType.VarBinary;
                sqlParam.Size = ((byte[])value).Length;
            }
            else if (value is DateTime)
            {
                sqlParam.SqlDbType = SqlDbType.DateTime;
                sqlParam.Size = 8;
            }
            else if (value is decimal)
            {
                sqlParam.SqlDbType = SqlDbType.Decimal;
                sqlParam.Size = 8;
            }
            else if (value is double)
            {
                sqlParam.SqlDbType = SqlDbType.Float;
                sqlParam.Size = 8;
            }
            else if (value is Guid)
            {
                sqlParam.SqlDbType = SqlDbType.UniqueIdentifier;
                sqlParam.Size = 16;
            }

            if (value != null)
            {
                sqlParam.Value = value;
            }
            else
            {
                sqlParam.Value = DBNull.Value;
            }

            return sqlParam;
        }

    }
}

/*
 * Adds a parameter to a SqlCommand, choosing its SQL type and size from the CLR type of the value
 * with the same type table as DataCommand.AddParameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

namespace Prinevia.Common.Extensions
{
    public static class SqlCommandFunctions
    {
        /// <summary>
        /// Creates a new SqlParameter, fills it from the value, and adds it.
        /// </summary>
        /// <param name="name">Database parameter name</param>
        /// <param name="value">Database parameter value</param>
        /// <returns></returns>
        public static SqlParameter AddSqlParameter(this SqlCommand command, string name, object value)
        {
            // A null command throws ArgumentNullException before anything is created.
            if (command == null) throw new ArgumentNullException("command");

            SqlParameter parameter = new SqlParameter();
            parameter.ParameterName = name;
            // The first matching branch wins; a value of any other type, or null, leaves SqlDbType
            // and Size at their defaults.
            if (value is short)
            {
                parameter.SqlDbType = SqlDbType.SmallInt;
                parameter.Size = 2;
            }
            else if (value is int)
            {
                parameter.SqlDbType = SqlDbType.Int;
                parameter.Size = 4;
            }
            else if (value is long)
            {
                parameter.SqlDbType = SqlDbType.BigInt;
                parameter.Size = 8;
            }
            else if (value is string)
            {
                parameter.SqlDbType = SqlDbType.NVarChar;
                // Size follows the actual content: "abc" gives NVarChar of size 3, and a 10-byte
                // array gives VarBinary of size 10.
                parameter.Size = ((string)value).Length;
            }
            else if (value is bool)
            {
                parameter.SqlDbType = SqlDbType.TinyInt;
                parameter.Size = 1;
            }
            else if (value is byte[])
            {
                parameter.SqlDbType = SqlDbType.VarBinary;
                parameter.Size = ((byte[])value).Length;
            }
            else if (value is DateTime)
            {
                parameter.SqlDbType = SqlDbType.DateTime;
                parameter.Size = 8;
            }
            else if (value is decimal)
            {
                parameter.SqlDbType = SqlDbType.Decimal;
                parameter.Size = 8;
            }
            else if (value is double)
            {
                parameter.SqlDbType = SqlDbType.Float;
                parameter.Size = 8;
            }
            else if (value is Guid)
            {
                parameter.SqlDbType = SqlDbType.UniqueIdentifier;
                parameter.Size = 16;
            }
            // The value is assigned as given, so unlike DataCommand.AddParameter a null is not
            // replaced by DBNull.Value.
            parameter.Value = value;

            // The parameter is both added to the command and returned so the caller can adjust it,
            // for example its Direction.
            command.Parameters.Add(parameter);
            return parameter;
        }
    }
}

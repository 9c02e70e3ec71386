/*
 * Wraps one SqlCommand and builds it up. Static Create and CreateProcedure set the text,
 * optionally set the stored-procedure type, and turn positional arguments into parameters named
 * p0, p1 and so on. AddParameter(name, value) picks the SQL type and size from the CLR type of the
 * value; the four-argument overload takes them explicitly. No connection is set here:
 * ConnectedDataContext reads Command and assigns its own open connection before executing, so this
 * same SqlCommand instance is what runs.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace Prinevia.Common.Data
{
    public class DataCommand
    {
        /// <summary>
        /// Created in the constructor and never replaced, so every property below reads and writes
        /// this one command.
        /// </summary>
        private SqlCommand _Command;

        // Gets or sets the Transact-SQL statement or stored procedure.
        public string CommandText
        {
            get { return _Command.CommandText; }
            set { _Command.CommandText = value; }
        }

        // Creates a new DataCommand
        public DataCommand()
        {
            _Command = new SqlCommand();
        }

        // Gets the SqlCommand object.
        public SqlCommand Command
        {
            get { return _Command; }
        }

        // Gets or sets the wait time before terminating the attempt
        // to execute a command and generating an error.
        public int CommandTimeout
        {
            get { return _Command.CommandTimeout; }
            set { _Command.CommandTimeout = value; }
        }

        // Gets or sets the CommandType
        public CommandType CommandType
        {
            get { return _Command.CommandType; }
            set { _Command.CommandType = value; }
        }

        // Gets the instances of SqlParameter within the DataCommand.
        public IDataParameterCollection Parameters
        {
            get { return _Command.Parameters; }
        }

        // Adds a new instance of the SqlParameter class to the DataCommand.
        public SqlParameter AddParameter(string name, SqlDbType dbType, int size, object value)
        {
            // A null value is stored as DBNull.Value so the parameter carries SQL NULL; the size
            // is used exactly as given.
            SqlParameter param = new SqlParameter()
            {
                ParameterName = name,
                SqlDbType = dbType,
                Size = size,
                Value = value == null ? DBNull.Value : value
            };
            _Command.Parameters.Add(param);
            return param;
        }

        /// <summary>
        /// Parameter toevoegen, detecteert automatisch het type
        /// </summary>
        /// <param name="name"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public SqlParameter AddParameter(string name, object value)
        {
            // The first matching branch sets type and size; a value of any other type, or null,
            // leaves SqlDbType and Size at their defaults.
            SqlParameter parameter = new SqlParameter();
            parameter.ParameterName = name;
            if (value is short) {
                parameter.SqlDbType = SqlDbType.SmallInt;
                parameter.Size = 2;
            } else if (value is int) {
                parameter.SqlDbType = SqlDbType.Int;
                parameter.Size = 4;
            } else if (value is long) {
                parameter.SqlDbType = SqlDbType.BigInt;
                parameter.Size = 8;

            } else if (value is string) {
                parameter.SqlDbType = SqlDbType.NVarChar;
                // Size is the actual string length, e.g. "abc" gives NVarChar of size 3, and an
                // empty string gives size 0.
                parameter.Size = ((string)value).Length;
            } else if (value is bool) {
                parameter.SqlDbType = SqlDbType.TinyInt;
                parameter.Size = 1;
            } else if (value is byte[]) {
                parameter.SqlDbType = SqlDbType.VarBinary;
                parameter.Size = ((byte[])value).Length;
            } else if (value is DateTime) {
                parameter.SqlDbType = SqlDbType.DateTime;
                parameter.Size = 8;
            } else if (value is decimal) {
                parameter.SqlDbType = SqlDbType.Decimal;
                parameter.Size = 8;
            } else if (value is double) {
                parameter.SqlDbType = SqlDbType.Float;
                parameter.Size = 8;
            } else if (value is Guid) {
                parameter.SqlDbType = SqlDbType.UniqueIdentifier;
                parameter.Size = 16;
            }
            // Null is turned into DBNull.Value only after the type checks, so a null argument gets
            // no explicit type.
            if (value != null) {
                parameter.Value = value;
            } else {
                parameter.Value = DBNull.Value;
            }

            _Command.Parameters.Add(parameter);
            return parameter;
        }

        // Creates a new instance of the DataCommand class.
        public static DataCommand Create(string commandText)
        {
            DataCommand command = new DataCommand();
            command.CommandText = commandText;
            return command;
        }

        // Creates a new instance of the DataCommand class.
        public static DataCommand Create(string commandText, params object[] parameters)
        {
            DataCommand command = Create(commandText);

            // Arguments are named by position: Create(text, 5, "x") adds p0 as Int of size 4 and
            // p1 as NVarChar of size 1, so the order of the arguments fixes the names.
            int n = 0;
            foreach (var p in parameters) {
                string name = string.Format("p{0}", n);
                command.AddParameter(name, p);
                n++;
            }

            return command;
        }

        public static DataCommand CreateProcedure(string commandText)
        {
            DataCommand command = Create(commandText);
            // The type is set after Create, so text and parameters match a plain command and only
            // the execution mode changes.
            command.CommandType = CommandType.StoredProcedure;
            return command;
        }

        public static DataCommand CreateProcedure(string commandText, params object[] parameters)
        {
            DataCommand command = Create(commandText, parameters);
            command.CommandType = CommandType.StoredProcedure;
            return command;
        }
    }
}

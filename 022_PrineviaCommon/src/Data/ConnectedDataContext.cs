using System.Data;
using System.Data.SqlClient;
using System;

namespace Prinevia.Common.Data
{
    [Obsolete("Gebruik IDbSession")]
    public class ConnectedDataContext : IDataContext, IDisposable
    {
        // Gets the connection used.
        private SqlConnection _Connection;
        public SqlConnection Connection {
            get { return _Connection; }
        }

        // Creates a new ConnectedDataContext from the specified connection string.
        public ConnectedDataContext(string connectionString)
        {
            _Connection = new SqlConnection(connectionString);
            _Connection.Open();
        }

        // Executes an SQL statement (INSERT, UPDATE, DELETE).
        // Returns number of rows affected.
        public int ExecuteNonQuery(DataCommand command)
        {
            // Attaches the command to this open connection. Changing the connection of a shared
            // DataCommand changes it for every later user.
            SqlCommand cmd = command.Command;
            cmd.Connection = _Connection;
            return cmd.ExecuteNonQuery();
        }

        // Executes an SQL statement (INSERT, UPDATE, DELETE).
        // Returns number of rows affected.
        public int ExecuteNonQuery(string commandText, params object[] parameters)
        {
            return ExecuteNonQuery(DataCommand.Create(commandText, parameters));
        }

        // Executes an SQL query and returns the data in a DataSet.
        // Note: NOT an UpdatableDataSet.
        public DataSet GetDataSet(DataCommand command)
        {
            SqlCommand cmd = command.Command;
            DataSet dataSet = new DataSet();

            cmd.Connection = _Connection;
            // Fill leaves an already open connection open, so the context keeps it for the next
            // call.
            SqlDataAdapter adapter = new SqlDataAdapter(cmd);
            adapter.Fill(dataSet);

            return dataSet;
        }

        // Executes an SQL query and returns the data in a DataSet.
        // Note: NOT an UpdatableDataSet.
        public DataSet GetDataSet(string commandText, params object[] parameters)
        {
            return GetDataSet(DataCommand.Create(commandText, parameters));
        }

        // Executes an SQL query and returns the data in a DataTable.
        public DataTable GetDataTable(DataCommand command)
        {
            SqlCommand cmd = command.Command;
            DataTable dataTable = new DataTable();

            cmd.Connection = _Connection;
            SqlDataAdapter adapter = new SqlDataAdapter(cmd);
            adapter.Fill(dataTable);

            return dataTable;
        }

        // Executes an SQL query and returns the data in a DataTable.
        public DataTable GetDataTable(string commandText, params object[] parameters)
        {
            return GetDataTable(DataCommand.Create(commandText, parameters));
        }

        // Executes an SQL query and returns the data in an UpdatableDataSet.
        public UpdatableDataSet GetUpdatableDataSet(DataCommand command)
        {
            SqlCommand cmd = command.Command;
            cmd.Connection = _Connection;
            SqlDataAdapter adapter = new SqlDataAdapter(cmd);

            // AddWithKey loads primary key information, which SqlCommandBuilder needs to build the
            // update and delete commands.
            adapter.MissingSchemaAction = MissingSchemaAction.AddWithKey;
            SqlCommandBuilder builder = new SqlCommandBuilder(adapter);
            // OverwriteChanges builds WHERE clauses on the key only, so the last writer wins
            // instead of getting a concurrency error.
            builder.ConflictOption = ConflictOption.OverwriteChanges;

            // The commands are built now, so a query without a primary key, or one over several
            // tables, throws here rather than on update.
            adapter.UpdateCommand = builder.GetUpdateCommand();
            adapter.InsertCommand = builder.GetInsertCommand();
            adapter.DeleteCommand = builder.GetDeleteCommand();

            return new UpdatableDataSet(adapter);
        }

        // Executes an SQL query and returns the data in an UpdatableDataSet.
        public UpdatableDataSet GetUpdatableDataSet(string commandText, params object[] parameters)
        {
            return GetUpdatableDataSet(DataCommand.Create(commandText, parameters));
        }

        // Executes an SQL query and returns the first DataRow, or null if empty.
        public DataRow GetFirstDataRow(DataCommand command)
        {
            DataTable table = GetDataTable(command);
            // Loads the whole result and returns only the first row.
            if (table.Rows.Count > 0) return table.Rows[0];
            else return null;
        }

        // Executes an SQL query and returns the first DataRow, or null if empty.
        public DataRow GetFirstDataRow(string commandText, params object[] parameters)
        {
            return GetFirstDataRow(DataCommand.Create(commandText, parameters));
        }

        #region IDisposable Implementation

        // Disposes of the connection, releasing relevant resources.
        public void Dispose()
        {
            // Only the connection is released; commands handed in by callers are not disposed
            // here.
            if (_Connection != null)
                _Connection.Dispose();
        } 

        #endregion
    }

}

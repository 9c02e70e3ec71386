/*
 * Runs commands on one caller-supplied SqlConnection, attaching the session's current transaction
 * and optional timeout to each command. Every executing method routes its work through Reconnect
 * or ReconnectAsync. If the work fails while the connection is closed, these open the connection
 * and run the work exactly once more; otherwise they rethrow. The string overloads turn positional
 * parameters into a DataCommand and delegate to the DataCommand overloads. Dispose closes and
 * disposes the connection only under CloseConnection behavior, so the behavior chosen at
 * construction decides who owns the connection.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Threading.Tasks;

namespace Prinevia.Common.Data
{
  public class SqlSession : IDbSession, IDisposable
  {
    private SqlConnection _Connection;
    /// <summary>
    /// Checked only in Dispose.
    /// </summary>
    private SqlSessionBehavior _Behavior;
    /// <summary>
    /// Null until BeginTransaction is called; after that, CreateSqlCommand attaches it to every
    /// command.
    /// </summary>
    private SqlTransaction _Transaction;
    
    /// <summary>
    /// Zero leaves each command's own timeout in place (SqlCommand defaults to 30 seconds).
    /// </summary>
    public int CommandTimeout { get; set; }
    public IDbConnection Connection { get { return _Connection; } }
    public IDbTransaction Transaction { get { return _Transaction; } }
    
    public SqlSession(SqlConnection connection, SqlSessionBehavior behavior = SqlSessionBehavior.CloseConnection)
    {
      if (connection == null)
        throw new ArgumentNullException("connection");
      _Connection = connection;
      _Behavior = behavior;
    }
    /// <summary>
    /// Replaces any earlier transaction reference held by the session. Commit or rollback is done
    /// by the caller on the returned object.
    /// </summary>
    public IDbTransaction BeginTransaction()
    {
      _Transaction = _Connection.BeginTransaction();
      return _Transaction;
    }
    
    /// <summary>
    /// Changes the SqlCommand held by the DataCommand itself rather than a copy, overwriting its
    /// connection, its transaction and, when set, its timeout.
    /// </summary>
    private SqlCommand CreateSqlCommand(DataCommand command)
    {
      SqlCommand cmd = command.Command;
      cmd.Connection = _Connection;
      cmd.Transaction = _Transaction;
      if (CommandTimeout != 0)
        cmd.CommandTimeout = CommandTimeout;
      return cmd;
    }

    public int ExecuteNonQuery(DataCommand command)
    {
      return Reconnect(() =>
      {
        SqlCommand cmd = CreateSqlCommand(command);
        return cmd.ExecuteNonQuery();

      });
    }
    public async Task<int> ExecuteNonQueryAsync(DataCommand command)
    {
      return await ReconnectAsync(async () =>
      {
        SqlCommand cmd = CreateSqlCommand(command);
        return await cmd.ExecuteNonQueryAsync();
      });
    }
    public int ExecuteNonQuery(string commandText, params object[] parameters)
    {
      return ExecuteNonQuery(DataCommand.Create(commandText, parameters));
    }
    public async Task<int> ExecuteNonQueryAsync(string commandText, params object[] parameters)
    {
      return await ExecuteNonQueryAsync(DataCommand.Create(commandText, parameters));
    }

    /// <summary>
    /// The cast needs the exact boxed type of the first column of the first row. For example,
    /// reading an int column as long throws InvalidCastException.
    /// </summary>
    public T ExecuteScalar<T>(DataCommand command)
    {
      return Reconnect(() =>
      {
      SqlCommand cmd = CreateSqlCommand(command);
      object result = cmd.ExecuteScalar();
      return (T) result;

      });
    }
    public async Task<T> ExecuteScalarAsync<T>(DataCommand command)
    {
      return await ReconnectAsync(async () =>
      {
        SqlCommand cmd = CreateSqlCommand(command);
        object result = await cmd.ExecuteScalarAsync();
        return (T)result;
      });
    }
    public T ExecuteScalar<T>(string commandText, params object[] parameters)
    {
      return ExecuteScalar<T>(DataCommand.Create(commandText, parameters));
    }
    public async Task<T> ExecuteScalarAsync<T>(string commandText, params object[] parameters)
    {
      return await ExecuteScalarAsync<T>(DataCommand.Create(commandText, parameters));
    }

    /// <summary>
    /// The returned reader keeps the connection busy until the caller closes it.
    /// </summary>
    public IDataReader ExecuteReader(DataCommand command)
    {
      return Reconnect(() =>
      {
        SqlCommand cmd = CreateSqlCommand(command);
        return cmd.ExecuteReader();
      });
    }
    public async Task<IDataReader> ExecuteReaderAsync(DataCommand command)
    {
      return await ReconnectAsync(async () =>
      {
        SqlCommand cmd = CreateSqlCommand(command);
        return await cmd.ExecuteReaderAsync();
      });
    }
    public IDataReader ExecuteReader(string commandText, params object[] parameters)
    {
      return ExecuteReader(DataCommand.Create(commandText, parameters));
    }
    public async Task<IDataReader> ExecuteReaderAsync(string commandText, params object[] parameters)
    {
      return await ExecuteReaderAsync(DataCommand.Create(commandText, parameters));
    }
    
    /// <summary>
    /// Fill runs on the session's connection and transaction. If the connection is closed, Fill
    /// opens it itself and closes it again afterward.
    /// </summary>
    public DataTable GetDataTable(DataCommand command)
    {
      return Reconnect(() =>
      {
        SqlCommand cmd = CreateSqlCommand(command);
        SqlDataAdapter da = new SqlDataAdapter(cmd);
        DataTable dt = new DataTable();
        da.Fill(dt);
        return dt;
      });
    }

    public DataTable GetDataTable(string commandText, params object[] parameters)
    {
      return GetDataTable(DataCommand.Create(commandText, parameters));
    }
    
    public DataSet GetDataSet(DataCommand command)
    {
      return Reconnect(() =>
      {
      SqlCommand cmd = CreateSqlCommand(command);
      SqlDataAdapter da = new SqlDataAdapter(cmd);
      DataSet ds = new DataSet();
      da.Fill(ds);
      return ds;
      });
    }

    public DataSet GetDataSet(string commandText, params object[] parameters)
    {
      return GetDataSet(DataCommand.Create(commandText, parameters));
    }

    /// <summary>
    /// AddWithKey loads the key information that SqlCommandBuilder needs to generate update and
    /// delete statements. OverwriteChanges makes those statements match rows by key only, so the
    /// last write wins. The UpdatableDataSet constructor fills the data inside the retry lambda.
    /// </summary>
    public UpdatableDataSet GetUpdatableDataSet(DataCommand command)
    {
      return Reconnect(() =>
      {
      SqlCommand cmd = CreateSqlCommand(command);
      SqlDataAdapter da = new SqlDataAdapter(cmd);
      da.MissingSchemaAction = MissingSchemaAction.AddWithKey;

      SqlCommandBuilder builder = new SqlCommandBuilder(da);
      builder.ConflictOption = ConflictOption.OverwriteChanges;
      da.UpdateCommand = builder.GetUpdateCommand();
      da.InsertCommand = builder.GetInsertCommand();
      da.DeleteCommand = builder.GetDeleteCommand();
      return new UpdatableDataSet(da);
      });
    }
        
    public UpdatableDataSet GetUpdatableDataSet(string commandText, params object[] parameters)
    {
      return GetUpdatableDataSet(DataCommand.Create(commandText, parameters));
    }

    /// <summary>
    /// Fetches the whole result into a DataTable and returns its first row, or null when there are
    /// no rows.
    /// </summary>
    public DataRow GetFirstDataRow(DataCommand command)
    {
      DataTable dt = GetDataTable(command);
      if (dt.Rows.Count > 0)
        return dt.Rows[0];
      else
        return null;
    }

    public DataRow GetFirstDataRow(string commandText, params object[] parameters)
    {
      return GetFirstDataRow(DataCommand.Create(commandText, parameters));
    }

    /// <summary>
    /// Example: on a closed connection, the first attempt throws, the state check finds Closed, the
    /// connection is opened and the work runs once more; a second failure propagates. A failure on
    /// an open connection is rethrown without a retry.
    /// </summary>
    private T Reconnect<T>(Func<T> command)
    {
      try
      {
        return command();
      }
      catch (Exception e)
      {
        if (_Connection.State == ConnectionState.Closed)
        {
          _Connection.Open();
          return command();
        }
        throw e;
      }
    }
    /// <summary>
    /// Same single-retry rule as Reconnect, opening the connection asynchronously before the second
    /// attempt.
    /// </summary>
    private async Task<T> ReconnectAsync<T>(Func<Task<T>> command)
    {
      try
      {
        return await command();
      }
      catch (Exception e)
      {
        if (_Connection.State == ConnectionState.Closed)
        {
          await _Connection.OpenAsync();
          return await command();
        }
        throw e;
      }
    }

    /// <summary>
    /// With any other behavior the connection is left as is for its owner, and the transaction is
    /// never touched here.
    /// </summary>
    public void Dispose()
    {
      if (_Connection != null)
      {
        if (_Behavior == SqlSessionBehavior.CloseConnection)
        {
          _Connection.Close();
          _Connection.Dispose();        
        }
      }
    }
  }
}

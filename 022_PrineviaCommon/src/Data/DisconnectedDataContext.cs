using System;
using System.Data;
using System.Data.SqlClient;

namespace Prinevia.Common.Data
{
  /// <summary>
  /// Represents a database context that will open a database connection,
  /// apply a database command and close the connection. Calling methods on
  /// an instance of this object does not imply that the same database 
  /// connection will be used for more than one method call.
  /// </summary>
  [Obsolete("Gebruik IDbSession")]
  public class DisconnectedDataContext : IDataContext
  {
    /// <summary>
    /// This context stores only the connection string; each call opens its own connection.
    /// </summary>
    private string _ConnectionString;
    
    /// <summary>
    /// Retrieves the connection string assigned for this context.
    /// </summary>
    public string ConnectionString
    {
      get { return _ConnectionString; }
    }

    /// <summary>
    /// Constructs an instance of this object using the specified connection
    /// string.
    /// </summary>
    /// <param name="connectionString">Connection string identifying the 
    /// database server, database and additional database specific settings.
    /// </param>
    public DisconnectedDataContext(string connectionString)
    {
      _ConnectionString = connectionString;
    }
    
    /// <summary>
    /// Executes the specified database command.
    /// </summary>
    /// <param name="command">The command to execute.</param>
    /// <returns>The number of rows affected.</returns>
    public int ExecuteNonQuery(DataCommand command)
    {
      // The connection is disposed when the using block ends. The caller's SqlCommand keeps a
      // reference to that closed connection afterwards.
      using (SqlConnection connection = new SqlConnection()) 
      {   
        SqlCommand cmd = command.Command;
          
        // The connection string must be set before Open, or Open throws.
        connection.ConnectionString = ConnectionString;            
        connection.Open();      
        cmd.Connection = connection;

        return cmd.ExecuteNonQuery();
      }
    }

    /// <summary>
    /// Executes the specified database command.
    /// </summary>
    /// <returns>The number of rows affected.</returns>
    public int ExecuteNonQuery(string commandText, params object[] parameters)
    {
      // Values become parameters @p0, @p1 and so on, in the order they are passed.
      return ExecuteNonQuery(DataCommand.Create(commandText, parameters));
    }
    
    /// <summary>
    /// Fills a new DataTable with the results from the specified database 
    /// command.
    /// </summary>
    /// <param name="command">The command to execute.</param>
    /// <returns>A DataTable containing the results of the query.</returns>
    public DataTable GetDataTable(DataCommand command)
    {      
      // Fill runs while the connection is still open inside the using block. The returned table is
      // fully in memory and does not need the connection.
      using (SqlConnection connection = new SqlConnection()) 
      {
        SqlCommand cmd = command.Command;
        DataTable dt = new DataTable();
                                         
        connection.ConnectionString = ConnectionString;
        connection.Open();      
        cmd.Connection = connection;              
        
        // The adapter is not disposed here; only the connection is released.
        SqlDataAdapter da = new SqlDataAdapter(cmd);
        da.Fill(dt);          
      
        return dt;
      }
    }

    /// <summary>
    /// Fills a new DataTable with the results from the specified database 
    /// command.
    /// </summary>
    /// <returns>A DataTable containing the results of the query.</returns>
    public DataTable GetDataTable(string commandText, params object[] parameters)
    {
      return GetDataTable(DataCommand.Create(commandText, parameters));
    }
    
    /// <summary>
    /// Fills a new DataSet with the results from the command.
    /// </summary>
    /// <param name="command">The command to execute.</param>
    /// <returns>A DataSet containing the results of the query.</returns>
    public DataSet GetDataSet(DataCommand command)
    {      
      // Fill adds one table per result set the command returns, named Table, Table1 and so on.
      using (SqlConnection connection = new SqlConnection()) 
      {
        SqlCommand cmd = command.Command;
        DataSet ds = new DataSet();
                                         
        connection.ConnectionString = ConnectionString;
        connection.Open();
        cmd.Connection = connection;
        
        SqlDataAdapter da = new SqlDataAdapter(cmd);
        da.Fill(ds);          
      
        return ds;
      }
    }

    public DataSet GetDataSet(string commandText, params object[] parameters)
    {
      return GetDataSet(DataCommand.Create(commandText, parameters));
    }

    /// <summary>
    /// Not supported: an updatable data set requires a connected context.
    /// </summary>
    /// <param name="command">The command to execute.</param>
    public UpdatableDataSet GetUpdatableDataSet(DataCommand command)
    {
      // A disconnected context has no connection that an adapter could use for a later Update, so
      // both overloads refuse.
      throw new NotSupportedException("Een UpdatableDataSet moet altijd connected zijn om updates te ondersteunen."); 
    }

    public UpdatableDataSet GetUpdatableDataSet(string commandText, params object[] parameters)
    {
      throw new NotSupportedException("Een UpdatableDataSet moet altijd connected zijn om updates te ondersteunen."); 
    }

    /// <summary>
    /// The whole result is loaded into a table and only the first row is returned. The method
    /// returns null when there are no rows.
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
  }
}

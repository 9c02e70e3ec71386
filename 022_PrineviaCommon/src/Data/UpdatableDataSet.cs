/*
 * Holds a DataSet filled once at construction from an adapter that already has its insert, update
 * and delete commands set. Update pushes all pending row changes back through that adapter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace Prinevia.Common.Data
{
  /// <summary>
  /// Represents a dataset, in which all changes can be committed to the database.    
  /// </summary>
  public class UpdatableDataSet : IDisposable
  {    
    private SqlDataAdapter _DA;
    private DataSet _DS = new DataSet();

    public DataSet DataSet
    {
      get { return _DS; }
    }
    public DataTable FirstTable
    {
      get
      {
        // Returns null rather than throwing when the query produced no tables.
        if (_DS.Tables.Count == 0)
          return null;
        else
          return _DS.Tables[0];
      }
    }
    public DataTableCollection Tables
    {
      get { return _DS.Tables; }
    }

    public UpdatableDataSet(SqlDataAdapter dataAdapter)
    {
      _DA = dataAdapter;
      // Filling here means the data is already loaded when the constructor returns, with the
      // adapter's connection in whatever state the caller left it.
      _DA.Fill(_DS);
    }

    public DataSet ToDataSet()
    {
      // Returns the same instance the class holds, so changes made through it are included in
      // Update.
      return _DS;
    }

    public int Update()
    {
      // Returns the number of rows the adapter changed in the database.
      return _DA.Update(_DS);
    }

    /// <summary>
    /// Disposes only the DataSet; the adapter is not disposed here.
    /// </summary>
    public void Dispose()
    {
      if (_DS != null)
        _DS.Dispose();
    }
  }
}

/*
 * Declares the database session abstraction, a factory that opens sessions, and a choice of
 * whether a connection is closed or kept. A session exposes its connection and current
 * transaction. It runs commands in two forms, a DataCommand or text with parameters, both sync and
 * async. Results come back as counts, scalars, readers, tables, data sets or a first row.
 */
using System;
using System.Data;
using System.Threading.Tasks;

namespace Prinevia.Common.Data
{
    /// <summary>
    /// Disposable, so a session should be released after use, for example with a using block.
    /// </summary>
    public interface IDbSession : IDisposable
    {
        IDbConnection Connection { get; }
        IDbTransaction Transaction { get; }
        IDbTransaction BeginTransaction();
        int CommandTimeout { get; set; }

        int ExecuteNonQuery(DataCommand command);
        int ExecuteNonQuery(string commandText, params object[] parameters);
        Task<int> ExecuteNonQueryAsync(DataCommand command);
        Task<int> ExecuteNonQueryAsync(string commandText, params object[] parameters);

        T ExecuteScalar<T>(DataCommand command);
        T ExecuteScalar<T>(string commandText, params object[] parameters);
        Task<T> ExecuteScalarAsync<T>(DataCommand command);
        Task<T> ExecuteScalarAsync<T>(string commandText, params object[] parameters);


        /// <summary>
        /// IDataReader extends IDisposable; the caller must dispose the returned reader.
        /// </summary>
        IDataReader ExecuteReader(DataCommand command);
        IDataReader ExecuteReader(string commandText, params object[] parameters);
        Task<IDataReader> ExecuteReaderAsync(DataCommand command);
        Task<IDataReader> ExecuteReaderAsync(string commandText, params object[] parameters);

        DataTable GetDataTable(DataCommand command);
        DataTable GetDataTable(string commandText, params object[] parameters);
        DataSet GetDataSet(DataCommand command);
        DataSet GetDataSet(string commandText, params object[] parameters);
        UpdatableDataSet GetUpdatableDataSet(DataCommand command);
        UpdatableDataSet GetUpdatableDataSet(string commandText, params object[] parameters);

        DataRow GetFirstDataRow(DataCommand command);
        DataRow GetFirstDataRow(string commandText, params object[] parameters);
    }

    /// <summary>
    /// Values follow member order: CloseConnection is 0 and KeepConnection is 1.
    /// </summary>
    public enum SqlSessionBehavior
	{
		CloseConnection,
        KeepConnection,
    }

    public interface IDbSessionFactory
    {
        IDbSession OpenSession();
    }
}

/*
 * Contract for a POCO-style database: explicit transactions, raw SQL with positional arguments,
 * insert, update and delete of row objects, and typed queries returning many rows, a single row or
 * a single-or-default row.
 */
using System;
using System.Collections.Generic;

namespace Prinevia.Common.Data.Poco
{
    public interface IDatabase : IDisposable
    {
        void BeginTransaction();
        void CommitTransaction();
        void RollbackTransaction();
        int Execute(string sql, params object[] args);
        T ExecuteScalar<T>(string sql, params object[] args);
        object Delete(object poco);
        object Insert(object poco);
        int Update(object poco);
        IEnumerable<T> Query<T>(string sql, params object[] args);
        T QuerySingle<T>(string sql, params object[] args);
        T QuerySingleOrDefault<T>(string sql, params object[] args);
    }
}

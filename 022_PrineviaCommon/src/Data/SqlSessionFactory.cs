/*
 * Creates sessions that each open their own new connection and own it, so disposing the session
 * closes that connection; the factory itself holds nothing to release.
 */
using System;
using System.Data.SqlClient;

namespace Prinevia.Common.Data
{
  public class SqlSessionFactory : IDbSessionFactory, IDisposable
  {
    public string ConnectionString { get; protected set; }
    
    public SqlSessionFactory(string connectionString)
    {
      ConnectionString = connectionString;
    }
    public IDbSession OpenSession()
    {
      var connection = new SqlConnection(ConnectionString);
      connection.Open();
      return new SqlSession(connection, SqlSessionBehavior.CloseConnection);
    }

    public void Dispose() { }
  }
}

' Two static queries that pass the same customer number and year to a named command and return the
' whole result as a DataTable, each call building its own command.
Imports Prinevia.QuickORM
Public Class DboEsStatisiek

  Shared Function GetOmzetAfwijkingen(connectionString As String, klantnr As Integer, jaar As Integer) As DataTable
    Dim csr As New ExtSqlCommand("GetOmzetAfwijkingen", True)
    csr.ConnectionString = connectionString
    csr.AddSqlParameter("@klantnr", klantnr)
    csr.AddSqlParameter("@jaar", jaar)
    Return csr.GetDataTable()
  End Function

  Shared Function GetOmzetPerMaand(connectionString As String, klantnr As Integer, jaar As Integer) As DataTable
    Dim csr As New ExtSqlCommand("GetOmzetPerMaand", True)
    csr.ConnectionString = connectionString
    csr.AddSqlParameter("@klantnr", klantnr)
    csr.AddSqlParameter("@jaar", jaar)
    Return csr.GetDataTable()
  End Function

End Class

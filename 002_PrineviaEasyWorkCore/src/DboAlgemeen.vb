' Static helpers that each build a fresh ExtSqlCommand from the given connection string and return
' either a formatted server description or a DataTable; nothing is shared between calls.
Imports Prinevia.QuickORM

''' <summary>
''' Data access methods for General reporting stuff.
''' </summary>
Public Class DboAlgemeen

  Shared Function GetSQLServerVersion(connectionString As String) As String
    Dim csr = New ExtSqlCommand(My.Resources.SqlStatements.GetSQLServerVersion)
    csr.ConnectionString = connectionString
    Dim dr = csr.GetFirstDataRow
    ' Without a row the fixed text Unknown is returned, so the fields below are never read from
    ' Nothing.
    If dr Is Nothing Then Return "Unknown"
    Return $"{dr("Edition")} {dr("Version")} {dr("ProductLevel")}"
  End Function

  Shared Function GetGereserveerdeVoorraad(connectionString As String, filiaalnr As Integer, internArtikelnr As Integer) As DataTable
    Dim csr = New ExtSqlCommand("GetGereserveerdeVoorraad", True, connectionString)
    csr.AddSqlParameter("@filiaalnr", filiaalnr)
    csr.AddSqlParameter("@internArtikelnr", internArtikelnr)
    Return csr.GetDataTable
  End Function

End Class

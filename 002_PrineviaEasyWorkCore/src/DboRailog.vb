' Runs the GetNietVerwerkteRaiBestanden statement and returns its rows as a DataTable.
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.My.Resources
Public Class DboRailog

  Public Shared Function GetNietVerwerkteRaiBestanden(ByVal connectionString As String) As DataTable
    Dim cmd As New ExtSqlCommand(SqlStatements.GetNietVerwerkteRaiBestanden) With {.ConnectionString = connectionString}
    ' Date strips the time, so the parameter is today at midnight, local time.
    cmd.AddSqlParameter("@vandaag", Date.Now.Date)
    Return cmd.GetDataTable()
  End Function

End Class

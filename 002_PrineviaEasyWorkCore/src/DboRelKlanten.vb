' Runs two stored statements: one returns the first row for a klantnr, the other returns a table
' for a search text.
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.My.Resources
Public Class DboRelKlanten

  Public Shared Function GetByKlantnr(ByVal connectionString As String, klantnr As Integer) As DataRow
    Dim cmd As New ExtSqlCommand(SqlStatements.GetKlantByNr) With {.ConnectionString = connectionString}
    cmd.AddSqlParameter("@klantnr", klantnr)
    Return cmd.GetFirstDataRow()
  End Function

  Public Shared Function GetBySearchText(ByVal connectionString As String, searchText As String) As DataTable
    Dim cmd As New ExtSqlCommand(SqlStatements.GetKlantGegevensBySearchText) With {.ConnectionString = connectionString}
    ' The text is wrapped in percent signs, so "ab" becomes "%ab%" and, under LIKE, matches values
    ' containing ab anywhere.
    cmd.AddSqlParameter("@searchtext", String.Format("%{0}%", searchText))
    Return cmd.GetDataTable()
  End Function

End Class

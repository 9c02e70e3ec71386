' Runs the GetKlantGegevens statement for one number and returns the rows as a DataTable.
Imports Prinevia.EasyWork.Core.My.Resources
Imports Prinevia.QuickORM

Public Class DboSearchView
  Public Shared Function GetKlantGegevens(ByVal connectionString As String, userID As Integer) As DataTable
    Dim cmd As New ExtSqlCommand(SqlStatements.GetKlantGegevens) With {.ConnectionString = connectionString}
    ' The value passed as userID is what fills @debnr.
    cmd.AddSqlParameter("@debnr", userID)
    Return cmd.GetDataTable()
  End Function
End Class

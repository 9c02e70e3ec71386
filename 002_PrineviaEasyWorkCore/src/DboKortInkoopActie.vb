' Runs the GetVerlopenInkoopActies resource statement with today's date, time stripped, as @date,
' and returns all rows.
Imports Prinevia.QuickORM

Public Class DboKortInkoopActie 
	Public Shared Function GetVerlopenInkoopActies(connectionString As String) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetVerlopenInkoopActies) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@date", Date.Now.Date)
		Return cmd.GetDataTable
	End Function

End Class

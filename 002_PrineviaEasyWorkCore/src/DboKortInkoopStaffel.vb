Imports Prinevia.QuickORM

Public Class DboKortInkoopStaffel 
	Public Shared Function GetVerlopenInkoopStaffel(connectionString As String) As DataTable
		' Each call builds a new command from the resource SQL and the caller's connection string.
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetVerlopenInkoopStaffel) With {.ConnectionString = connectionString}
		' Date.Now.Date drops the time, so @date is today's local date at midnight.
		cmd.AddSqlParameter("@date", Date.Now.Date)
		Return cmd.GetDataTable
	End Function

End Class

' Fetches the first row of the GetKIL resource statement, with username and password bound as its
' two parameters.
Imports Prinevia.QuickORM

Public Class DboKIL 
	Public Shared Function GetKIL(connectionString As String, username As String, password As String) As DataRow
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetKIL) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@username", username)
		cmd.AddSqlParameter("@password", password)
		return cmd.GetFirstDataRow()
	End Function

End Class

' Returns every row of the GetMailAlertProgrammas resource statement as a table, without binding
' any parameters.
Imports Prinevia.QuickORM

Public Class DboMailAlertProgramma 
	Public Shared Function GetProgrammas(connectionString As String) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetMailAlertProgrammas) With {.ConnectionString = connectionString}
		Return cmd.GetDataTable()
	End Function
End Class

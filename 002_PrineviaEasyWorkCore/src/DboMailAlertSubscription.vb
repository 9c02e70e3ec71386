' Read-only lookups for mail alert subscriptions: all of them, the users of one programma, or one
' user's subscriptions within a programma. Each method binds its integer keys to its own resource
' statement and returns the full result table.
Imports Prinevia.QuickORM

Public Class DboMailAlertSubscription 
	Public Shared Function GetAllSubscriptions(connectionString As String) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetMailAlertSubscriptions) With {.ConnectionString = connectionString}
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetUsers(connectionString As String, programmaId As Integer) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetMailAlertUsers) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@programmaId", programmaId)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetSubscriptionsByUser(connectionString As String, programmaId As Integer, gebruikerNr As Integer) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetMailAlertSubscriptionsByUser) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@programmaId", programmaId)
		cmd.AddSqlParameter("@gebruikerNr", gebruikerNr)
		Return cmd.GetDataTable()
	End Function
End Class

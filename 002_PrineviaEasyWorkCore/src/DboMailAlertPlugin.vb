' Mail alert plugin data. It lists active plugins, reads one plugin's schedule for today and its
' subscriptions, and writes a plugin's last run and a schedule update. The schedule read and
' UpdateSchedule both bind today's date without time as @currentDate, while UpdateLastRun stores
' the full current timestamp.
Imports Prinevia.QuickORM

Public Class DboMailAlertPlugin 
	Public Shared Function GetActivePlugins(connectionString As String) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetMailAlertActivePlugins) With {.ConnectionString = connectionString}
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetPluginSchedule(connectionString As String, pluginId As Integer) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetMailAlertPluginSchedule) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@pluginid", pluginId)
		' @currentDate is the local date at midnight, the same value UpdateSchedule sends on that
		' day.
		cmd.AddSqlParameter("@currentDate", Date.Now().Date)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetPluginSubscriptions(connectionString As String, pluginId As Integer) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetMailAlertPluginSubscriptions) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@pluginid", pluginId)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function UpdateLastRun(connectionString As String, pluginID As Integer) As Integer
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.UpdateMailAlertPlugin) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@pluginid", pluginID)
		' Unlike the schedule methods, @lastrun keeps the time of day.
		cmd.AddSqlParameter("@lastrun", Date.Now)
		' The ExecuteNonQuery result is passed back to the caller unchanged.
		Return cmd.ExecuteNonQuery()
	End Function

	Public Shared Function UpdateSchedule(connectionString As String, scheduleID As Integer) As Integer
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.UpdateMailAlertSchedule) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@scheduleID", scheduleID)
		cmd.AddSqlParameter("@currentDate", Date.Now().Date)
		Return cmd.ExecuteNonQuery()
	End Function
End Class

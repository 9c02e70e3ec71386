' Process-wide static fields. ExtSqlCommand writes each command's text into PendingSql before
' executing it.
Imports System.Data.SqlClient

Public Class ExtSqlShared

	Public Shared LockTimeout As Integer = 0
	Public Shared PendingSql As String = ""
	Public Shared PendingTransaction As SqlTransaction = Nothing

End Class

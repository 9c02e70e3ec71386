''' <summary>
''' Reads a table's largest key through a temporary connection. ISNULL turns an empty table's NULL
''' into -1, and a missing row also returns -1.
''' </summary>
Public Class ExtTableFunctions

	Public Shared Function GetMaximumKeyValue(connectionString As String, tableName As String, keyColumnName As String) As Integer
		Dim sql = String.Format("SELECT ISNULL(MAX({0}), -1) FROM {1}", keyColumnName, tableName)
		Dim sqlComm = New ExtSqlCommand(sql, False, connectionString)
		Dim r = sqlComm.GetFirstDataRow
		If r Is Nothing Then
			Return -1
		Else
			Return CInt(r(0))
		End If
	End Function

End Class

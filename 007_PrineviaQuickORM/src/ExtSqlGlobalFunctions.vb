' Helpers for building SQL text and for copying SQL Server column defaults into a DataTable.
' FillDefaultSQLValues queries sys.columns for each column's default expression.
' CleanDefaultSQLValue strips the surrounding parentheses and quotes from that expression and
' converts it to the column's .NET type. The connection-string overload opens an ExtDbContext for
' the duration of the call.
Imports System.Data

Public Module ExtSqlGlobalFunctions

	Public Sub AddStr(ByRef pString As String, pStringToAdd As String)
		' ByRef, so the caller's variable grows, and each piece is followed by CRLF.
		pString &= pStringToAdd & vbCrLf
	End Sub

	Public Function FillDefaultSQLValues(ByRef table As System.Data.DataTable, sqlTableName As String, db As IDbContext) As Boolean
		Dim ret As Boolean = False

		' Set default values in the new datatable to prevent sql errors.
		Dim dtDefaults As System.Data.DataTable = db.GetDataTable("SELECT name, object_definition(default_object_id) AS defaultValue FROM sys.columns WHERE object_id = object_id('" & If(sqlTableName, "").Replace("'", "''") & "')")
		' The query returns one row per column of the table, with defaultValue NULL when the
		' column has no default. Single quotes in the name are doubled before they go into the
		' literal.
		If dtDefaults IsNot Nothing Then
			For Each defaultRow As DataRow In dtDefaults.Rows
				' A SQL column that is absent from the DataTable gives Nothing and is skipped.
				Dim dc As DataColumn = table.Columns(defaultRow("name").ToString)
				If dc IsNot Nothing Then
					If DBNull.Value.Equals(defaultRow("defaultValue")) Then
						' With no SQL default, only non-nullable, non-auto-increment columns get a
						' value: the type's empty value, such as False, 0 or "".
						If Not dc.AllowDBNull AndAlso Not dc.AutoIncrement Then dc.DefaultValue = CleanDefaultSQLValue("", dc.DataType)
						' No Default value, then default to System values and column types.
						' When the column datatype is nullable then do not fill a default value
					Else
						dc.DefaultValue = CleanDefaultSQLValue(defaultRow("defaultValue").ToString, dc.DataType)
					End If
				End If
			Next
			' Returns True whenever the query returned a table, even if no column matched.
			ret = True
		End If
		Return ret
	End Function

	Public Function FillDefaultSQLValues(ByRef table As System.Data.DataTable, sqlTableName As String, connectionString As String) As Boolean
		' Using disposes the context after the lookup.
		Using db As New ExtDbContext(connectionString)
			Return FillDefaultSQLValues(table, sqlTableName, db)
		End Using
	End Function

	Private Function CleanDefaultSQLValue(inputValue As String, ByRef valueType As Type) As Object
		Dim ret As Object
		' For example, "((0))" becomes "0" and "('abc')" becomes "abc". All leading parentheses
		' are removed first, then the quotes.
		Dim s As String = inputValue.TrimStart("("c).TrimEnd(")"c).TrimStart("'"c).TrimEnd("'"c)

		Try
			Select Case valueType.ToString
				Case "System.Boolean"
					If s = "" Then
						ret = False
					Else
						ret = CBool(s)
					End If
				Case "System.DateTime"
					If s = "" Then
						ret = CType(System.Data.SqlTypes.SqlDateTime.MinValue, Date)
					Else
						' This checks the raw expression. getdate() is evaluated once here, so it
						' becomes the load time rather than the insert time.
						If inputValue.ToLower.Contains("getdate") Then
							ret = Date.Now
						Else
							ret = CDate(s)
						End If
					End If
				Case "System.Decimal"
					If s = "" Then
						ret = 0
					Else
						ret = CDec(s)
					End If
				Case "System.Int16"
					If s = "" Then
						ret = 0
					Else
						ret = CShort(s)
					End If
				Case "System.Int32"
					If s = "" Then
						ret = 0
					Else
						ret = CInt(s)
					End If
				Case "System.Integer"
					If s = "" Then
						ret = 0
					Else
						ret = CInt(s)
					End If
				Case "System.Short"
					If s = "" Then
						ret = 0
					Else
						ret = CShort(s)
					End If
				Case "System.Byte"
					If s = "" Then
						ret = 0
					Else
						ret = CByte(s)
					End If
				Case "System.String"
					If s = "" Then
						ret = ""
					Else
						ret = s
					End If
				' Column types not listed get no default.
				Case Else
					ret = Nothing
			End Select
		Catch ex As Exception
			' A value that fails conversion gives Nothing instead of an exception.
			ret = Nothing
		End Try

		Return ret
	End Function

End Module

' Reads BPMtabel records as DboBPMtabelRow objects: either the whole table ordered by
' bpmn_ouderdom_vanaf_maanden, or the single record whose bracket first covers a given month
' count. The list path runs the SQL in GetBPMtabelDS and then wraps each row of the first result
' table, while GetBPMRow asks the database for one row directly.
Option Explicit On

Imports Prinevia.Common
Imports Prinevia.QuickORM
Imports System
Imports System.Collections.Generic
Imports System.Data

Partial Public Class DboBPMtabelRow : Inherits ExtDataRowMapper(Of DboBPMtabelRow)

	Public Overloads Shared Function EmptyType() As Type
		Return GetType(DboBPMtabelRow)
	End Function

	#region "ReadMultiple"

	Public Overloads Shared Function GetBPMtabel(ByVal connectionString As String) As IList(Of DboBPMtabelRow)

		Dim objects = GetBPMtabelDS(connectionString)

		Return GetBPMtabel(objects)

	End Function

	''' <summary>
	''' A Nothing data set yields an empty list rather than Nothing, so callers can iterate the
	''' result without a null check.
	''' </summary>
	Public Overloads Shared Function GetBPMtabel(ByRef ds As ExtDataSet) As IList(Of DboBPMtabelRow)

		Dim oList As IList(Of DboBPMtabelRow) = New List(Of DboBPMtabelRow)

		If ds IsNot Nothing Then
			If ds.Tables(0) IsNot Nothing Then
				Dim table As DataTable = ds.Tables(0)

				For Each dr As DataRow In table.Rows
					oList.Add(New DboBPMtabelRow(dr))
				Next
			End If

		End If

		Return oList

	End Function

	Public Shared Function GetBPMtabelDS(ByVal connectionString As String) As ExtDataSet

		Return New ExtSqlCommand("SELECT * FROM BPMtabel ORDER BY bpmn_ouderdom_vanaf_maanden",
																			False,
																			connectionString).GetExtDataSet()
	End Function

	#end Region

	#Region "ReadSingle"

	Public Shared Function GetBPMRow(ByVal connectionString As String, aantalmaanden As Integer) As DboBPMtabelRow

		' Takes the lowest bracket by bpmn_ouderdom_vanaf_maanden whose bpmn_ouderdom_tot_maanden
		' is at least the given months. With brackets 0–12 and 13–24, a value of 18 skips the
		' first and returns the second; if every upper bound is below the value, no row comes back
		' and Nothing is returned.
		Dim lcmd As New ExtSqlCommand("Select TOP(1) * FROM BPMtabel WHERE bpmn_ouderdom_tot_maanden >= @aantalmaanden ORDER BY bpmn_ouderdom_vanaf_maanden",
																				 False,
																				 connectionString)

		lcmd.AddSqlParameter("@aantalmaanden", aantalmaanden)

		Dim dr As DataRow = lcmd.GetFirstDataRow()
		If dr IsNot Nothing Then
			Return New DboBPMtabelRow(dr)
		Else
			Return Nothing
		End If

	End Function

	#End Region

End Class

' Runs the SQL for GoedOntDetail lines that share a goed_GoedOntnr and goed_Filiaalnr pair:
' loading them as a data set, deleting them, and finding the next goed_InternRegelnr. All three
' statements filter on that same pair and pass both values as SQL parameters rather than building
' them into the text.
Option Explicit On
Imports Prinevia.Common
Imports Prinevia.QuickORM
Imports System
Imports System.Data

Partial Public Class DboGoedOntDetailRow : Inherits ExtDataRowMapper(Of DboGoedOntDetailRow)

	Public Shared Function GetGoederenontvangstRegelsDS(ByVal connectionstring As String,
																												ontvangstnr As Integer,
																												filiaalnr As Integer) As ExtDataSet

		Dim lcmd As New ExtSqlCommand("SELECT * FROM GoedOntDetail WHERE goed_GoedOntnr = @ontvangstnr AND goed_Filiaalnr = @filiaalnr", False, connectionstring)
		lcmd.AddSqlParameter("@ontvangstnr", ontvangstnr)
		lcmd.AddSqlParameter("@filiaalnr", filiaalnr)

		Return lcmd.GetExtDataSet()

	End Function

	Public Shared Sub DeleteGoederenontvangstRegels(ByVal connectionstring As String,
																								ontvangstnr As Integer,
																								filiaalnr As Integer)

		' Removes every line of the pair in one statement, whatever its goed_Regelnr; no row
		' objects are loaded first.
		Dim lcmd As New ExtSqlCommand("DELETE FROM GoedOntDetail WHERE (goed_GoedOntnr = @ontvangstnr) AND (goed_Filiaalnr = @filiaalnr)", False, connectionstring)
		lcmd.AddSqlParameter("@ontvangstnr", ontvangstnr)
		lcmd.AddSqlParameter("@filiaalnr", filiaalnr)

		lcmd.ExecuteNonQuery()

	End Sub

	Public Shared Function GetInternRegelnr(ByVal connectionstring As String,
																					ontvangstnr As Integer,
																					filiaalnr As Integer) As Integer

		Dim lcmd As New ExtSqlCommand("SELECT MAX(goed_InternRegelnr) AS internregelnr " &
																	"FROM GoedOntDetail " &
																	"WHERE (goed_Filiaalnr = @filiaalnr) AND (goed_GoedOntnr = @ontvangstnr)",
																	False, connectionstring)
		lcmd.AddSqlParameter("@ontvangstnr", ontvangstnr)
		lcmd.AddSqlParameter("@filiaalnr", filiaalnr)

		Dim dr As DataRow = lcmd.GetFirstDataRow()
		' MAX over no matching rows still returns one row holding NULL, which this branch turns
		' into 1. Otherwise the result is the maximum plus one, so existing values 3 and 7 give 8.
		If dr Is Nothing OrElse DBNull.Value.Equals(dr("internregelnr")) Then
			Return 1
		Else
			Return ConvertFunctions.FixDBNullInt(dr("internregelnr"), 1) + 1
		End If

	End Function

End Class

' Two debtor queries: a debit-weighted average of days from invoice date to last payment over
' settled items, and the open items of one debtor from a resource statement.
Imports Prinevia.QuickORM

Public Class DboLijstLayout 
	Public Shared Function GetGemiddeldeBetaaltermijn(connectionString As String, debiteurNr As Integer, ByRef jarenHistorie As Integer) As Double
		Dim gemiddeldeTermijn As Double = 0
		' jarenHistorie is ByRef and is capped at 9 before any other check, so the caller sees the
		' capped value. Below 1, no query runs and 0 is returned, and the same happens for
		' debiteurNr below 1.
		If jarenHistorie >= 1 Then
			If jarenHistorie > 9 Then jarenHistorie = 9
			If debiteurNr < 1 Then Exit Function

			Dim sql As String = ""
			' Each item's days are weighted by opd_Debet: 100 paid after 10 days and 300 after 30
			' days give (1000+9000)/400 = 25. A zero debit sum divides by 1 instead.
			AddStr(sql, "Select   SUM(opd_Debet * (CONVERT(int, laatstebetalingsdatum) - CONVERT(int, opd_faktdatum))) / CASE WHEN ISNULL(SUM(opd_Debet), 1) = 0 THEN 1 ELSE ISNULL(SUM(opd_Debet), 1) END AS gemiddeld")
			AddStr(sql, vbTab & "FROM LijstLayOPDeb")
			AddStr(sql, " WHERE     (opd_debnummer = " & debiteurNr & ")")
			AddStr(sql, " AND (opd_openstaand = 0)")
			' The window counts back from the server's GETDATE, so 3 years gives 1095 days.
			AddStr(sql, " AND (CONVERT(int, GETDATE()) - CONVERT(int, opd_faktdatum) < " & jarenHistorie * 365 & ")")

			Dim cmd As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
			Dim dr As DataRow = cmd.GetFirstDataRow()
			If dr IsNot Nothing Then
				gemiddeldeTermijn = EigenRound(EigenVal(dr("gemiddeld")), 2)
				If gemiddeldeTermijn < -999999.99 Then gemiddeldeTermijn = -999999.99
				If gemiddeldeTermijn > 999999.99 Then gemiddeldeTermijn = 999999.99
			End If
			dr = Nothing
		End If
		Return gemiddeldeTermijn
	End Function

	Public Shared Function GetOpenstaandePostenDebiteur(connectionString As String, debiteurNr As Integer) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetOpenstaandePostenDebiteur) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@debiteurNr", debiteurNr)
		Return cmd.GetDataTable()
	End Function
End Class

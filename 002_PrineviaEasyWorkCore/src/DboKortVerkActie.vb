' Two table queries built from the project's SQL resource statements on a caller-supplied
' connection string: one filters by a date window plus article number, article group and customer
' type, and the other binds only today's date.
Imports Prinevia.QuickORM

Public Class DboKortVerkActie 
	Public Shared Function GetByArtikelnrAndKlant(connectionString As String, datumVan As DateTime, datumTot As DateTime, internArtikelnr As Integer, artikelgroep As Integer, klantsoort As Integer) As DataTable
		Dim sql As String = My.Resources.SqlStatements.GetKortVerkActieByArtikelnrAndKlant

		Dim cmd As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
		' Both period bounds are passed as given, so any time of day on datumVan or datumTot
		' reaches the statement.
		cmd.AddSqlParameter("@datumVan", datumVan)
		cmd.AddSqlParameter("@datumTot", datumTot)
		cmd.AddSqlParameter("@internArtikelnr", internArtikelnr)
		cmd.AddSqlParameter("@klantsoort", klantsoort)
		cmd.AddSqlParameter("@artikelgroep", artikelgroep)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetVerlopenVerkoopActies(connectionString As String) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetVerlopenVerkoopActies) With {.ConnectionString = connectionString}
		' Date.Now.Date drops the time of day, so every call on the same day sends the same @date.
		cmd.AddSqlParameter("@date", Date.Now.Date)
		Return cmd.GetDataTable
	End Function

End Class

' Reads rows from KortVerkKond that are keyed by customer number or customer type, combined with
' an article number or an article group. The queries tell these levels apart by whether
' vkk_Klantnr and vkk_InternArtikelnr hold the given value or zero. A separate method fetches a
' whole customer's set through GetVerkoopcondities. Each method builds its own command on the
' caller's connection string and returns every matching row, with no state kept between calls.
Imports Prinevia.QuickORM

Public Class DboKortVerkKond 
	Public Shared Function GetByKlantnr(connectionString As String, klantnummer As Integer) As DataTable
		' Unlike the other lookups, this passes the name GetVerkoopcondities with True instead of
		' SQL text, and binds only @klantnr.
		Dim cmd As New ExtSqlCommand("GetVerkoopcondities", True) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@klantnr", klantnummer)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetByKlantnrAndArtikelgroep(connectionString As String, klantnummer As Integer, artikelgroep As Integer) As DataTable
		' Only rows with vkk_InternArtikelnr 0 for this customer and group match, and customer
		' type is not filtered. With the other two sort keys fixed, the ORDER BY in effect sorts
		' by vkk_Popcode descending.
		Dim sql As String = "SELECT * FROM KortVerkKond" &
			" WHERE (vkk_InternArtikelnr = 0)" &
			" AND (vkk_Artikelgroep = @artikelgroep)" &
			" AND (vkk_Klantnr = @klantnummer)" &
			" ORDER BY vkk_Klantnr DESC, vkk_InternArtikelnr DESC, vkk_Popcode desc"

		Dim cmd As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@klantnummer", klantnummer)
		cmd.AddSqlParameter("@artikelgroep", artikelgroep)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetByKlantnrAndArtikelnr(connectionString As String, klantnummer As Integer, internArtikelnr As Integer) As DataTable
		' No article group or customer type filter applies, so the exact customer and article pair
		' decides. Because both sort keys are fixed, rows come back by vkk_Popcode descending.
		Dim sql As String = "SELECT * FROM KortVerkKond" &
			" WHERE (vkk_InternArtikelnr = @internArtikelnr)" &
			" AND (vkk_Klantnr = @klantnummer)" &
			" ORDER BY vkk_Klantnr DESC, vkk_InternArtikelnr DESC, vkk_Popcode desc"

		Dim cmd As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@klantnummer", klantnummer)
		cmd.AddSqlParameter("@internArtikelnr", internArtikelnr)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetByKlantsoortAndArtikelgroep(connectionString As String, klantsoort As Integer, artikelgroep As Integer) As DataTable
		' Both vkk_Klantnr and vkk_InternArtikelnr must be 0. For example, klantsoort 2 with
		' artikelgroep 15 matches only rows holding customer 0, type 2, article 0 and group 15.
		Dim sql As String = "SELECT * FROM KortVerkKond" &
			" WHERE (vkk_Klantnr = 0) and (vkk_Klantsoort = @klantsoort)" &
			" AND (vkk_InternArtikelnr = 0)" &
			" AND (vkk_Artikelgroep = @artikelgroep)" &
			" ORDER BY vkk_Klantnr DESC, vkk_InternArtikelnr DESC, vkk_Popcode desc"

		Dim cmd As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@klantsoort", klantsoort)
		cmd.AddSqlParameter("@artikelgroep", artikelgroep)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetByKlantsoortAndArtikelnr(connectionString As String, klantsoort As Integer, internArtikelnr As Integer) As DataTable
		' Like the group variant but for one article. Because vkk_Klantnr must be 0, rows tied to
		' a specific customer are excluded.
		Dim sql As String = "SELECT * FROM KortVerkKond" &
					" WHERE (vkk_Klantnr = 0) and (vkk_Klantsoort = @klantsoort)" &
					" AND (vkk_InternArtikelnr = @internArtikelnr)" &
					" ORDER BY vkk_Klantnr DESC, vkk_InternArtikelnr DESC, vkk_Popcode desc"

		Dim cmd As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@klantsoort", klantsoort)
		cmd.AddSqlParameter("@internArtikelnr", internArtikelnr)
		Return cmd.GetDataTable()
	End Function

End Class

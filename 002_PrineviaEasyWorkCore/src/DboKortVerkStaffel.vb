' Reads KortVerkStaffel-related rows in three ways. The first is per article and customer for a
' quantity within a date window, the second is for a whole customer through GetStaffelprijzen, and
' the third takes today's date from a resource statement. Each call builds its own command, and
' nothing is shared between calls.
Imports Prinevia.QuickORM

Public Class DboKortVerkStaffel 
	Public Shared Function GetByArtikelnrAndKlant(connectionString As String, datumVan As DateTime, datumTot As DateTime, internArtikelnr As Integer, klantnummer As Integer, klantsoort As Integer, aantal As Integer) As DataTable
		' Zero and negative keys are all turned into -1 before binding, so the statement gets a
		' single value for each absent key. For example, klantnummer 0 is sent as -1.
		If klantsoort <= 0 Then klantsoort = -1
		If klantnummer <= 0 Then klantnummer = -1
		If internArtikelnr <= 0 Then internArtikelnr = -1
		Dim sql As String = My.Resources.SqlStatements.GetKortVerkStaffelByArtikelnrAndKlant

		Dim cmd As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@datumVan", datumVan)
		cmd.AddSqlParameter("@datumTot", datumTot)
		cmd.AddSqlParameter("@klantnr", klantnummer)
		cmd.AddSqlParameter("@klantsoort", klantsoort)
		cmd.AddSqlParameter("@internArtikelnr", internArtikelnr)
		cmd.AddSqlParameter("@aantal", aantal)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetByKlantnr(connectionString As String, klantnummer As Integer) As DataTable
		' Same normalisation as above: a customer number of 0 or below is sent as -1.
		If klantnummer <= 0 Then klantnummer = -1
		Dim cmd As New ExtSqlCommand("GetStaffelprijzen", True) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@klantnr", klantnummer)
		Return cmd.GetDataTable()
	End Function

	Public Shared Function GetVerlopenVerkoopStaffel(connectionString As String) As DataTable
		Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetVerlopenVerkoopStaffel) With {.ConnectionString = connectionString}
		cmd.AddSqlParameter("@date", Date.Now.Date)
		Return cmd.GetDataTable
	End Function
End Class

' Static lookups that each build one parameterized ExtSqlCommand on the given connection string
' and return only the first DataRow of the result, ignoring any further rows.
Imports Prinevia.QuickORM

''' <summary>
''' Super class for all 'Standard' stuff regarding ArtikelInkoop
''' </summary>
Public Class DboArtikelInkoop
  Shared Function GetByArtikelNr(connectionString As String, internArtikelnr As Integer) As DataRow
    ' The same @internArtikelnr value feeds both the outer filter and the subquery, limiting the
    ' match to the row whose arti_levnr equals that article's art_Hoofdlevnr.
    Dim sql = "select * from ArtikelInkoop where arti_InternArtikelnr = @internArtikelnr and arti_levnr = (Select art_Hoofdlevnr from Artikelstam where art_InternArtikelnr = @internArtikelnr)"
    Dim csr = New ExtSqlCommand(sql)
    csr.ConnectionString = connectionString
    csr.AddSqlParameter("@internArtikelnr", internArtikelnr)
    Return csr.GetFirstDataRow
  End Function
  Shared Function GetNettoprijsMetKorting(connectionString As String, internArtikelnr As Integer) As DataRow
    Dim csr = New ExtSqlCommand(My.Resources.SqlStatements.GetNettoprijsMetKorting)
    csr.ConnectionString = connectionString
    csr.AddSqlParameter("@internArtikelnr", internArtikelnr)
    Return csr.GetFirstDataRow
  End Function
End Class

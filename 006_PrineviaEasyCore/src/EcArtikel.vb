''' <summary>
''' Plain data: internal number, group and article number.
''' </summary>
Public Class EcArtikel
  Public Property InternArtikelnummer As Integer
  Public Property Artikelgroep As Integer
  Public Property Artikelnummer As String
End Class

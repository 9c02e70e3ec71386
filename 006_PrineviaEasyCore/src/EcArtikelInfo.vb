''' <summary>
''' A supplier article as the webshop service describes it: prices, stock per branch and alternatives.
''' </summary>
Public Class EcArtikelInfo
  Inherits EcObject

  ''' <summary>
  ''' The context is only passed on to EcObject.
  ''' </summary>
  Public Sub New(context As EcContext)
    MyBase.New(context)
  End Sub

  Public Property Artikelnummer As String
  Public Property VerkortArtikelnummer As String
  Public Property Artikelgroep As Integer
  Public Property InternArtikelnummerLeverancier As Integer
  Public Property Omschrijving As String
  Public Property AanvullendeOmschrijving As String
  Public Property Kourantheidscode As String
  Public Property Breedte As Double
  Public Property Gewicht As Double
  Public Property Hoogte As Integer
  Public Property Lengte As Double
  Public Property Verkoopprijs As Double
  Public Property BrutoPrijs As Double
  Public Property KortingsPercentage As Double
  Public Property KortingsCode As String
  Public Property NettoPrijs As Double
  Public Property VoorraadTotaal As Decimal
  ''' <summary>
  ''' Both collections are created with the object and can be filled but not replaced; the
  ''' dictionary keys are Integer branch numbers.
  ''' </summary>
  Public ReadOnly Property VoorraadPerFiliaal As New Dictionary(Of Integer, Double)
  ''' <summary>
  ''' Alternatives are full EcArtikelInfo objects, so an alternative can list alternatives of its
  ''' own.
  ''' </summary>
  Public ReadOnly Property AlternatieveArtikelen As New List(Of EcArtikelInfo)
End Class

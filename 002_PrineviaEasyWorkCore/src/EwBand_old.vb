''' <summary>
''' Holds one tyre article: width, aspect ratio, rim diameter, speed rating, manufacturer, category,
''' prices and a last-updated date. It can be filled in two ways. One constructor loads a full
''' database row by column name. The other takes only the size data, category, manufacturer and a
''' mask, and leaves the article number, description and prices at their defaults. Every property is
''' read-only except Mask and Log, and IsOk reports whether the size and manufacturer are complete.
''' </summary>
Public Class EwBand_old
  Private m_internArtikelnummer As Integer
  Private m_artikelnummer As String
  Private m_artikelgroep As Integer
  Private m_omschrijving As String
  Private m_brutoPrijs As Decimal
  Private m_nettoPrijs As Decimal
  Private m_categorie As Integer
  Private m_fabrikant As String
  Private m_breedte As Integer
  Private m_verhouding As Integer
  Private m_diameter As Integer
  Private m_snelheidsaanduiding As String
  Private m_mask As String
  Private m_log As String
  Private m_lastUpdated As Date
  Public ReadOnly Property InternArtikelnummer As Integer
    Get
      Return m_internArtikelnummer
    End Get
  End Property
  Public ReadOnly Property Artikelnummer As String
    Get
      Return m_artikelnummer
    End Get
  End Property
  Public ReadOnly Property Artikelgroep As Integer
    Get
      Return m_artikelgroep
    End Get
  End Property
  Public ReadOnly Property Omschrijving As String
    Get
      Return m_omschrijving
    End Get
  End Property
  Public ReadOnly Property BrutoPrijs As Decimal
    Get
      Return m_brutoPrijs
    End Get
  End Property
  Public ReadOnly Property NettoPrijs As Decimal
    Get
      Return m_nettoPrijs
    End Get
  End Property
  Public ReadOnly Property Categorie As Integer
    Get
      Return m_categorie
    End Get
  End Property
  Public ReadOnly Property Fabrikant As String
    Get
      Return m_fabrikant
    End Get
  End Property
  Public ReadOnly Property Breedte As Integer
    Get
      Return m_breedte
    End Get
  End Property
  Public ReadOnly Property Verhouding As Integer
    Get
      Return m_verhouding
    End Get
  End Property
  Public ReadOnly Property Diameter As Integer
    Get
      Return m_diameter
    End Get
  End Property
  Public ReadOnly Property Snelheidsaanduiding As String
    Get
      Return m_snelheidsaanduiding
    End Get
  End Property


  Public Property Mask As String
    Get
      Return m_mask
    End Get
    Set(value As String)
      m_mask = value
    End Set
  End Property
  Public Property Log As String
    Get
      Return m_log
    End Get
    Set(value As String)
      m_log = value
    End Set
  End Property

  Public ReadOnly Property LastUpdated As Date
    Get
      Return m_lastUpdated
    End Get
  End Property
  ''' <summary>
  ''' Each column must be present and non-null, since a DBNull cannot be converted to these fields.
  ''' The Prijs column fills BrutoPrijs, while NettoPrijs, Mask and Log are left unset.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    m_internArtikelnummer = dr.Item("InternArtikelnummer")
    m_artikelnummer = dr.Item("Artikelnummer")
    m_artikelgroep = dr.Item("Artikelgroep")
    m_omschrijving = dr.Item("Omschrijving")
    m_brutoPrijs = dr.Item("Prijs")
    m_categorie = dr.Item("Categorie")
    m_fabrikant = dr.Item("Fabrikant")
    m_breedte = dr("Bandbreedte")
    m_verhouding = dr("VerhoudingPerc")
    m_diameter = dr("VelgDiameter")
    m_snelheidsaanduiding = dr("SnelheidsAanduiding")
    m_lastUpdated = dr.Item("LastUpdated")
  End Sub

  ''' <summary>
  ''' Used when only the tyre size is known. The article number, group, description, prices and
  ''' LastUpdated keep their default values.
  ''' </summary>
  Public Sub New(ByVal breedte As Integer, ByVal verhouding As Integer, ByVal diameter As Integer, ByVal snelheid As String, ByVal categorie As Integer, ByVal fabrikant As String, mask As String)
    m_breedte = breedte
    ' A ratio of 0 is taken as 80, so a size given as 155/0 R13 is stored as 155/80 R13.
    If verhouding = 0 Then m_verhouding = 80 Else m_verhouding = verhouding
    m_diameter = diameter
    m_snelheidsaanduiding = snelheid
    m_categorie = categorie
    m_fabrikant = fabrikant
    m_mask = mask
  End Sub

  Public Function IsOk() As Boolean
    ' The speed rating and category are not checked. A ratio can only fail here if it was negative
    ' or loaded as 0 from a row.
    Return m_breedte > 0 And m_verhouding > 0 And m_diameter > 0 And Not String.IsNullOrEmpty(m_fabrikant)

  End Function

End Class

' Holds one article's identifiers, description, prices, stock, image URL, attached data, bitmap
' and order quantity as a mutable object for data binding. Most properties store their value
' without notification. Only the image and order quantity setters raise PropertyChanged, and only
' when the value actually changes. Clone gives a shallow copy, so reference-typed members stay
' shared with the original.
Imports System.ComponentModel
Imports Prinevia.Catalog


Public Class Artikel
  Implements INotifyPropertyChanged

  ''' <summary>
  ''' Strings start empty instead of Nothing, so callers can use them without null checks. The order
  ''' quantity starts at 1, and the other members start at zero or Nothing.
  ''' </summary>
  Public Sub New()
    _ArtikelID = ""
    _InternArtikelnr = ""
    _Artikelnr = ""
    _Artikelgroep = ""
    _Omschrijving = ""
    _Fabrikant = ""
    _Aanvullendeinformatie = ""

    _NettoPrijs = 0D
    _BrutoPrijs = 0D
    _Voorraad = 0D
    _AfbeeldingURL = ""
    _Data = Nothing
    fAfbeelding = Nothing
    fBestelAantal = 1

  End Sub

  Public Property ArtikelID As String
    Set(value As String)
      Me._ArtikelID = value
    End Set
    Get
      Return _ArtikelID
    End Get
  End Property
  Private _ArtikelID As String


  Public Property InternArtikelnr As String
    Set(value As String)
      Me._InternArtikelnr = value
    End Set
    Get
      Return _InternArtikelnr
    End Get
  End Property
  Private _InternArtikelnr As String


  Public Property Artikelnr As String
    Set(value As String)
      Me._Artikelnr = value
    End Set
    Get
      Return _Artikelnr
    End Get
  End Property
  Private _Artikelnr As String


  Public Property Artikelgroep As String
    Set(value As String)
      Me._Artikelgroep = value
    End Set
    Get
      Return _Artikelgroep
    End Get
  End Property
  Private _Artikelgroep As String


  Public Property Omschrijving As String
    Set(value As String)
      Me._Omschrijving = value
    End Set
    Get
      Return _Omschrijving
    End Get
  End Property
  Private _Omschrijving As String


  Public Property Fabrikant As String
    Set(value As String)
      _Fabrikant = value
    End Set
    Get
      Return _Fabrikant
    End Get
  End Property
  Private _Fabrikant As String


  Public Property Aanvullendeinformatie As String
    Set(value As String)
      Me._Aanvullendeinformatie = value
    End Set
    Get
      Return _Aanvullendeinformatie
    End Get
  End Property
  Private _Aanvullendeinformatie As String


  Public Property NettoPrijs As Decimal
    Set(value As Decimal)
      Me._NettoPrijs = value
    End Set
    Get
      Return _NettoPrijs
    End Get
  End Property
  Private _NettoPrijs As Decimal


  Public Property BrutoPrijs As Decimal
    Set(value As Decimal)
      Me._BrutoPrijs = value
    End Set
    Get
      Return _BrutoPrijs
    End Get
  End Property
  Private _BrutoPrijs As Decimal

  Public Property Voorraad As Decimal
    Set(value As Decimal)
      Me._Voorraad = value
    End Set
    Get
      Return _Voorraad
    End Get
  End Property
  Private _Voorraad As Decimal

  Public Property AfbeeldingURL As String
    Set(value As String)
      Me._AfbeeldingURL = value
    End Set
    Get
      Return _AfbeeldingURL
    End Get
  End Property
  Private _AfbeeldingURL As String


  Public Property Data As Object
    Set(value As Object)
      Me._Data = value
    End Set
    Get
      Return _Data
    End Get
  End Property
  Private _Data As Object


  ''' <summary>
  ''' Raises PropertyChanged only when a non-null bitmap that differs by Equals from the current one
  ''' is assigned. Assigning the same object again is ignored.
  ''' </summary>
  Public Property Afbeelding As Bitmap
    Get
      Return fAfbeelding
    End Get
    Set(value As Bitmap)
      If Not value Is Nothing Then
        If Not value.Equals(fAfbeelding) Then
          fAfbeelding = value
          NotifyPropertyChanged("Afbeelding")
        End If
      Else
        ' Clearing with Nothing drops the image without raising PropertyChanged, so bound views
        ' are not told the image is gone.
        fAfbeelding = Nothing
      End If
    End Set
  End Property
  Private fAfbeelding As Bitmap

  ''' <summary>
  ''' Starts at 1 from the constructor. Changing it from 1 to 3 raises PropertyChanged once, while
  ''' setting 3 again raises nothing.
  ''' </summary>
  Public Property BestelAantal As Decimal
    Get
      Return fBestelAantal
    End Get
    Set(value As Decimal)
      If Not value = fBestelAantal Then
        fBestelAantal = value
        NotifyPropertyChanged("BestelAantal")
      End If
    End Set
  End Property
  Private fBestelAantal As Decimal

  ''' <summary>
  ''' MemberwiseClone makes a shallow copy. Data and Afbeelding point at the same objects as the
  ''' original, and the copied event field keeps the original's subscribers.
  ''' </summary>
  Public Function Clone() As Artikel
    Return CType(MemberwiseClone(), Artikel)
  End Function


  ''' <summary>
  ''' Protected so subclasses can notify for their own properties. RaiseEvent does nothing when no
  ''' handler is attached.
  ''' </summary>
  Protected Sub NotifyPropertyChanged(ByVal info As String)
    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
  End Sub

  Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

End Class

' Holds one line item behind COM-visible properties, so callers outside .NET can fill and read it.
' Setters normalise input: the quantity goes through BaseClass.FixDecimal with two decimals, and
' each string goes through BaseClass.FixLength with its own limit. Price, the labour flag and the
' internal number are stored unchanged. Getters return only what was stored, so normalisation
' happens once, at assignment.
Option Strict On
Option Explicit On
Imports Prinevia.QuickORM.Extensions
Imports System.Runtime.InteropServices

''' <summary>
''' ComClass builds the COM interfaces from the public members, and COM creation relies on the
''' implicit parameterless constructor.
''' </summary>
<ComVisible(True)> _
<ComClass()> _
Public Class AlvitecItem
  ''' <summary>
  ''' Fields start at zero, False or empty string, so getters return these until a setter runs.
  ''' </summary>
  Private m_aantal As Double = 0.0
  Private m_isArbeid As Boolean = False
  Private m_prijs As Double = 0.0
  Private m_opmerking As String = ""
  Private m_referentie As String = ""
  Private m_internArtikelnummer As Integer = 0
  Private m_merk As String = ""
  Private m_artikelnummer As String = ""
  Private m_artikelgroep As String = ""
  Private m_omschrijving As String = ""

  Public Property Aantal() As Double
    Get
      Return m_aantal
    End Get
    Set(ByVal value As Double)
      ' CDec throws OverflowException for NaN, infinity or values outside Decimal range before
      ' FixDecimal runs, and the result is turned back into Double.
      m_aantal = Convert.ToDouble(BaseClass.FixDecimal(CDec(value), 2))
    End Set
  End Property

  Public Property IsArbeid() As Boolean
    Get
      Return m_isArbeid
    End Get
    Set(ByVal value As Boolean)
      m_isArbeid = value
    End Set
  End Property

  Public Property Prijs() As Double
    Get
      Return m_prijs
    End Get
    Set(ByVal value As Double)
      ' Unlike Aantal, the price does not pass through FixDecimal.
      m_prijs = value
    End Set
  End Property

  Public Property Opmerking() As String
    Get
      Return m_opmerking
    End Get
    Set(ByVal value As String)
      m_opmerking = BaseClass.FixLength(value, 255)
    End Set
  End Property

  Public Property Referentie() As String
    Get
      Return m_referentie
    End Get
    Set(ByVal value As String)
      m_referentie = BaseClass.FixLength(value, 50)
    End Set
  End Property

  Public Property InternArtikelnummer() As Integer
    Get
      Return m_internArtikelnummer
    End Get
    Set(ByVal value As Integer)
      m_internArtikelnummer = value
    End Set
  End Property

  Public Property Merk() As String
    Get
      Return m_merk
    End Get
    Set(ByVal value As String)
      m_merk = BaseClass.FixLength(value, 50)
    End Set
  End Property

  Public Property Artikelnummer() As String
    Get
      Return m_artikelnummer
    End Get
    Set(ByVal value As String)
      m_artikelnummer = BaseClass.FixLength(value, 30)
    End Set
  End Property

  Public Property Artikelgroep() As String
    Get
      Return m_artikelgroep
    End Get
    Set(ByVal value As String)
      m_artikelgroep = BaseClass.FixLength(value, 10)
    End Set
  End Property

  Public Property Omschrijving() As String
    Get
      Return m_omschrijving
    End Get
    Set(ByVal value As String)
      m_omschrijving = BaseClass.FixLength(value, 255)
    End Set
  End Property
End Class

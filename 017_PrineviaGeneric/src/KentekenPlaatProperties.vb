''' <summary>
''' Bundles the settings of one number plate (kind, size, colours, border style, EU symbol flag and
''' format), each kept in a private field behind a property. No property validates, converts or
''' links values. Nothing stops a zero or negative width, or a border colour set while the border is
''' Geen, so callers must check these themselves.
''' </summary>
Public Class KentekenPlaatProperties

    Private _Soort As Kenteken.Soort
    ''' <summary>
    ''' Breedte and Hoogte carry no unit in the code; nothing converts or checks them against the
    ''' chosen format.
    ''' </summary>
    Private _Breedte As Integer
    Private _Hoogte As Integer
    ''' <summary>
    ''' Colour fields hold the default Color structure, Color.Empty, until they are set.
    ''' </summary>
    Private _Kleur As System.Drawing.Color
    Private _TekstKleur As System.Drawing.Color
    Private _Rand As RandSoort
    Private _RandKleur As System.Drawing.Color
    Private _MetEuSymbool As Boolean
    Private _Formaat As PlaatFormaat


    ''' <summary>
    ''' The members have no explicit values, so Geen is zero and is what a new instance reports for
    ''' Rand.
    ''' </summary>
    Public Enum RandSoort
        Geen
        Buitenkant
        NaarBinnen
    End Enum

    ''' <summary>
    ''' Lang is zero, so a new instance reports Lang until Formaat is set; reordering the members
    ''' changes that default and any stored numeric values.
    ''' </summary>
    Public Enum PlaatFormaat
        ''' Een Europese voorkant of achterkant.
        Lang ' dus NIET "Europees"!
        ''' Kleiner dan Lang, een standaard Nederlandse (N,O-)auto, caravan, bestelwagen enz.
        Rechthoekig
        ''' Een smalle plaat
        Motor
        ''' Een grote plaat, 305mm breed.
        Amerikaans
        ''' Voor bromfietsen B-kenteken 130 x 107mm
        BromfietsLiggend
        ''' Voor bromfietsen A-kenteken 85 x 149mm
        BromfietsStaand
    End Enum


    Public Property Soort As Kenteken.Soort
        Get
            Return _Soort
        End Get
        Set(value As Kenteken.Soort)
            _Soort = value
        End Set
    End Property


    Public Property Breedte As Integer
        Get
            Return _Breedte
        End Get
        Set(value As Integer)
            _Breedte = value
        End Set
    End Property


    Public Property Hoogte As Integer
        Get
            Return _Hoogte
        End Get
        Set(value As Integer)
            _Hoogte = value
        End Set
    End Property


    Public Property Kleur As System.Drawing.Color
        Get
            Return _Kleur
        End Get
        Set(value As System.Drawing.Color)
            _Kleur = value
        End Set
    End Property


    Public Property TekstKleur As System.Drawing.Color
        Get
            Return _TekstKleur
        End Get
        Set(value As System.Drawing.Color)
            _TekstKleur = value
        End Set
    End Property


    Public Property Rand As RandSoort
        Get
            Return _Rand
        End Get
        Set(value As RandSoort)
            _Rand = value
        End Set
    End Property


    Public Property RandKleur As System.Drawing.Color
        Get
            Return _RandKleur
        End Get
        Set(value As System.Drawing.Color)
            _RandKleur = value
        End Set
    End Property


    Public Property MetEuSymbool As Boolean
        Get
            Return _MetEuSymbool
        End Get
        Set(value As Boolean)
            _MetEuSymbool = value
        End Set
    End Property


    ''' <summary>
    ''' Setting Formaat does not fill in Breedte or Hoogte; the size must be set separately.
    ''' </summary>
    Public Property Formaat As PlaatFormaat
        Get
            Return _Formaat
        End Get
        Set(value As PlaatFormaat)
            _Formaat = value
        End Set
    End Property

End Class

''' <summary>
''' Maps meter-unit codes between an enum and single letters in both directions, and defines plain
''' data holders for liability, examiner address, fuel, exporter, odometer-reading and added-object
''' records. The conversion pair is deliberately lenient: unknown or empty input falls back to
''' kilometres, so parsing and then formatting always yields one of the four letters X, K, M or U.
''' The holders mostly store values as given. A few setters normalise on the way in: date setters
''' drop the time part, and the exporter's document-country setter replaces an empty value with
''' "NLD". Several fields start with defaults such as an empty address or an NVT, Geen or Onbekend
''' enum member, so readers see a defined value before anything is assigned.
''' </summary>
Public Class ConversieFuncties
    Public Shared Function TellerstandEenheidToString(tellerstandEenheid As RDW_TellerstandEenheid) As String
        ' Each known unit gets its own letter; no unit maps to "G", even though the parser accepts
        ' it.
        Select Case tellerstandEenheid
            Case RDW_TellerstandEenheid.Geen_Teller
                Return "X"
            Case RDW_TellerstandEenheid.Kilometer
                Return "K"
            Case RDW_TellerstandEenheid.Miles
                Return "M"
            Case RDW_TellerstandEenheid.Uren
                Return "U"
            ' Any enum value outside the four listed members, such as an integer cast into the
            ' enum, is written as kilometres rather than raising an error.
            Case Else
                Return "K" ' default
        End Select
    End Function

    ''' <summary>
    ''' Matching ignores case, and both "X" and "G" mean no meter. So "g" parses to Geen_Teller,
    ''' which formats back as "X" rather than "G".
    ''' </summary>
    Public Shared Function StringToTellerstandEenheid(tellerstandEenheid As String) As RDW_TellerstandEenheid
        ' Null or empty input is checked before ToUpper, which would fail on Nothing. Such input
        ' is treated as kilometres, the same result as an unrecognised letter.
        If String.IsNullOrEmpty(tellerstandEenheid) Then Return RDW_TellerstandEenheid.Kilometer
        Select Case tellerstandEenheid.ToUpper
            Case "X", "G"
                Return RDW_TellerstandEenheid.Geen_Teller
            Case "K"
                Return RDW_TellerstandEenheid.Kilometer
            Case "M"
                Return RDW_TellerstandEenheid.Miles
            Case "U"
                Return RDW_TellerstandEenheid.Uren
            ' Multi-character or unknown input, such as "KM", also falls back to Kilometer, so
            ' callers cannot tell bad input from a real "K".
            Case Else
                Return RDW_TellerstandEenheid.Kilometer
        End Select
    End Function
End Class

''' <summary>
''' Registration date and time are kept as two separate Date values; only the date property is
''' normalised.
''' </summary>
Public Class RDW_Aansprakelijkheid
    Private m_registratiedatumAansprakelijkheid As Date
    Private m_registratietijdAansprakelijkheid As Date
    Private m_transactieBedrijfsvoorraad As String
    Public Property RegistratiedatumAansprakelijkheid As Date
        Get
            Return m_registratiedatumAansprakelijkheid
        End Get
        Set(value As Date)
            ' Drops the time of day, so a value carrying 14:30 is stored as midnight of the same
            ' day. Date.MinValue is kept as the "not set" marker.
            If value <> Date.MinValue Then m_registratiedatumAansprakelijkheid = value.Date Else m_registratiedatumAansprakelijkheid = Date.MinValue
        End Set
    End Property
    Public Property RegistratietijdAansprakelijkheid As Date
        Get
            Return m_registratietijdAansprakelijkheid
        End Get
        Set(value As Date)
            ' Stored as given with no truncation, so any date part in this value is kept as well.
            m_registratietijdAansprakelijkheid = value
        End Set
    End Property
    Public Property TransactieBedrijfsvoorraad As String
        Get
            Return m_transactieBedrijfsvoorraad
        End Get
        Set(value As String)
            m_transactieBedrijfsvoorraad = value
        End Set
    End Property

End Class


''' <summary>
''' Adds one free-text location string to the inherited address fields.
''' </summary>
Public Class RDW_AdresKeurmeester
    Inherits RDW_Adres

    Private m_locatieAdresKeurmeester As String
    Public Property LocatieAdresKeurmeester As String
        Get
            Return m_locatieAdresKeurmeester
        End Get
        Set(value As String)
            Me.m_locatieAdresKeurmeester = value
        End Set
    End Property
End Class

''' <summary>
''' Serializable, and every property has an initialiser, so a fresh instance carries empty strings
''' and Geen rather than Nothing.
''' </summary>
<Serializable>
Public Class RDW_Brandstof
    Public Property Brandstofcode As RDW_Brandstofcode = RDW_Brandstofcode.Geen
    Public Property Geluidsniveau As String = ""
    Public Property ToerentalGeluidsniveau As String = ""
    Public Property OpgegevenMaximumsnelheid As String = ""
End Class

Public Class RDW_Exporteur
    ''' <summary>
    ''' Created up front so AdresExporteur can be read without a null check until a caller assigns
    ''' Nothing explicitly.
    ''' </summary>
    Private adresExporteurField As RDW_Adres = New RDW_Adres
    Private soortLegitimatieField As RDW_SoortLegitimatie = RDW_SoortLegitimatie.Onbekend
    Private nummerLegitimatieField As String
    Private landVanHerkomstLegitimatieField As String
    Private m_voornaamExporteur As String

    Private m_tussenvoegselsExporteur As String

    Private m_achternaamExporteur As String

    Private m_plaatsVanHerkomstLegitimatie As String

    Private m_datumLegitimatie As Date

    Private m_geboorteDatum As Date

    Public Property GeboorteDatum() As Date
        Get
            Return m_geboorteDatum
        End Get
        Set(ByVal value As Date)
            m_geboorteDatum = value
        End Set
    End Property
    Public Property DatumLegitimatie() As Date
        Get
            Return m_datumLegitimatie
        End Get
        Set(ByVal value As Date)
            m_datumLegitimatie = value
        End Set
    End Property

    Public Property PlaatsVanHerkomstLegitimatie() As String
        Get
            Return m_plaatsVanHerkomstLegitimatie
        End Get
        Set(ByVal value As String)
            m_plaatsVanHerkomstLegitimatie = value
        End Set
    End Property
    Public Property AchternaamExporteur() As String
        Get
            Return m_achternaamExporteur
        End Get
        Set(ByVal value As String)
            m_achternaamExporteur = value
        End Set
    End Property


    Public Property TussenvoegselsExporteur() As String
        Get
            Return m_tussenvoegselsExporteur
        End Get
        Set(ByVal value As String)
            m_tussenvoegselsExporteur = value
        End Set
    End Property


    Public Property VoornaamExporteur() As String
        Get
            Return m_voornaamExporteur
        End Get
        Set(ByVal value As String)
            m_voornaamExporteur = value
        End Set
    End Property

    ''' <summary>
    ''' Joins the name parts with single spaces. For example, first name "A", infix "van" and
    ''' surname "B" give "A van B", and with no infix they give "A B".
    ''' </summary>
    Public ReadOnly Property NaamExporteur As String
        Get
            ' In Visual Basic, comparing Nothing with "" through <> treats Nothing as empty. An
            ' infix that was never set therefore takes the two-part branch instead of adding a
            ' double space.
            If TussenvoegselsExporteur <> "" Then
                Return Me.VoornaamExporteur & " " & TussenvoegselsExporteur & " " & AchternaamExporteur
            Else
                Return Me.VoornaamExporteur & " " & AchternaamExporteur
            End If
        End Get
    End Property
    Public Property AdresExporteur() As RDW_Adres
        Get
            Return Me.adresExporteurField
        End Get
        Set(ByVal value As RDW_Adres)
            Me.adresExporteurField = value
        End Set
    End Property
    Public Property SoortLegitimatie() As RDW_SoortLegitimatie
        Get
            Return Me.soortLegitimatieField
        End Get
        Set(ByVal value As RDW_SoortLegitimatie)
            Me.soortLegitimatieField = value
        End Set
    End Property
    Public Property NummerLegitimatie() As String
        Get
            Return Me.nummerLegitimatieField
        End Get
        Set(ByVal value As String)
            Me.nummerLegitimatieField = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored field as is, so it yields Nothing until the setter has been
    ''' called at least once.
    ''' </summary>
    Public Property LandVanHerkomstLegitimatie() As String
        Get
            Return Me.landVanHerkomstLegitimatieField
        End Get
        Set(ByVal value As String)
            ' Null or empty input is replaced with "NLD", so after any assignment the property is
            ' never empty.
            If String.IsNullOrEmpty(value) Then Me.landVanHerkomstLegitimatieField = "NLD" Else Me.landVanHerkomstLegitimatieField = value
        End Set
    End Property

End Class

''' <summary>
''' The reading is kept as a string, so leading zeros and any non-numeric content pass through
''' unchanged. The two flags are independent Booleans with no rule linking them.
''' </summary>
Public Class RDW_KilometerRegistratie

    Private m_kilometerStand As String

    Private m_datumMutatie As Date

    Private m_tellervervanging As Boolean

    Private m_eigenStand As Boolean
    Public Property KilometerStand() As String
        Get
            Return m_kilometerStand
        End Get
        Set(ByVal value As String)
            m_kilometerStand = value
        End Set
    End Property
    Public Property DatumMutatie() As Date
        Get
            Return m_datumMutatie
        End Get
        Set(ByVal value As Date)
            ' Same normalisation as the liability date: the time of day is removed and MinValue
            ' stays the "not set" marker.
            If value <> Date.MinValue Then
                m_datumMutatie = value.Date
            Else
                m_datumMutatie = Date.MinValue
            End If

        End Set
    End Property
    Public Property Tellervervanging() As Boolean
        Get
            Return m_tellervervanging
        End Get
        Set(ByVal value As Boolean)
            m_tellervervanging = value
        End Set
    End Property
    Public Property EigenStand() As Boolean
        Get
            Return m_eigenStand
        End Get
        Set(ByVal value As Boolean)
            m_eigenStand = value
        End Set
    End Property

End Class

''' <summary>
''' Type, brand and tank-content fields are free strings that stay Nothing until assigned. Only the
''' permitted-object kind starts with a default, NVT.
''' </summary>
Public Class RDW_ToegevoegdObjectAPK
    Private m_TypeObjectToegevoegd As String
    Private m_MerkObjectToegevoegd As String
    Private m_SoortToegestaanObjectToegevoegd As RDW_SoortToegestaanObject = RDW_SoortToegestaanObject.NVT
    Private m_GasTankinhoud As String

    Public Property TypeObjectToegevoegd() As String
        Get
            Return m_TypeObjectToegevoegd
        End Get
        Set(ByVal value As String)
            m_TypeObjectToegevoegd = value
        End Set
    End Property
    Public Property MerkObjectToegevoegd() As String
        Get
            Return m_MerkObjectToegevoegd
        End Get
        Set(ByVal value As String)
            m_MerkObjectToegevoegd = value
        End Set
    End Property
    Public Property SoortToegestaanObjectToegevoegd() As RDW_SoortToegestaanObject
        Get
            Return m_SoortToegestaanObjectToegevoegd
        End Get
        Set(ByVal value As RDW_SoortToegestaanObject)
            m_SoortToegestaanObjectToegevoegd = value
        End Set
    End Property
    Public Property GasTankinhoud() As String
        Get
            Return m_GasTankinhoud
        End Get
        Set(ByVal value As String)
            m_GasTankinhoud = value
        End Set
    End Property
End Class

''' <summary>
''' Both enum fields start at NVT, so an instance that is never filled in reports "not applicable"
''' rather than the enum's zero member.
''' </summary>
Public Class RDW_ToegevoegdObjectTTK
    Private m_soortToegestaanObjectToegevoegd As RDW_SoortToegestaanObject = RDW_SoortToegestaanObject.NVT
    Private m_classificatieToegevoegdObject As RDW_ClassificatieObject = RDW_ClassificatieObject.NVT
    Public Property SoortToegestaanObjectToegevoegd() As RDW_SoortToegestaanObject
        Get
            Return m_soortToegestaanObjectToegevoegd
        End Get
        Set(ByVal value As RDW_SoortToegestaanObject)
            m_soortToegestaanObjectToegevoegd = value
        End Set
    End Property
    Public Property ClassificatieToegevoegdObject() As RDW_ClassificatieObject
        Get
            Return m_classificatieToegevoegdObject
        End Get
        Set(ByVal value As RDW_ClassificatieObject)
            Me.m_classificatieToegevoegdObject = value
        End Set
    End Property
End Class

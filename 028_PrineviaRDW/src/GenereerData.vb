' Holds the data for five exchanges as plain property bags, one outer class per exchange. Each
' outer class owns one Aanvraag object and one Antwoord object, both created together with the
' outer instance, so a caller can fill Aanvraag and fill or read Antwoord without allocating
' anything first. The classes do no I/O; their only logic sits in setters that normalize a value
' as it is stored. Those setters strip spaces and dashes from Kenteken, force Meldcode to four
' characters, zero-pad KentekenDuplicaatcode, upper-case RDCNummer and cut some dates to their
' date part. Every Antwoord class also carries an AlleVelden list of PropertyList items that
' starts empty, and no order of calls is enforced: defaults hold until a setter runs.
Imports Prinevia.Generic

#Region "dataOKR_opvoerenTellerstandOnderhoud"
''' <summary>
''' Pairs one aanvraagClass and one antwoordClass instance. Both are created when the outer object
''' is, so Aanvraag and Antwoord return a usable object unless a caller assigns Nothing to them.
''' </summary>
Public Class dataOKR_opvoerenTellerstandOnderhoud

#Region " declaraties "
    ''' <summary>
    ''' The setters below replace the whole nested instance rather than copying values into it, so
    ''' code still holding the old reference keeps seeing the old data.
    ''' </summary>
    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass
#End Region

#Region " Properties "
    Public Property Aanvraag As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property
#End Region

#Region " Classes "
    ''' <summary>
    ''' Holds the Aanvraag values: counter reading, its unit, Broncode, registration moment, three
    ''' identifying number strings and a Kenteken that is normalized on assignment.
    ''' </summary>
    Public Class aanvraagClass
#Region " Declarations "
        ''' <summary>
        ''' Defaults are Broncode ROB, DatumTijdRegistratie DateTime.MinValue and TellerEenheid
        ''' Kilometer. The string fields below start as Nothing, not as empty strings, until their
        ''' setters run.
        ''' </summary>
        Private m_broncode As RDW_OKRBroncode = RDW_OKRBroncode.ROB
        Private m_datumTijdRegistratie As Date = DateTime.MinValue
        ''' <summary>
        ''' Integer field, so Tellerstand reads 0 when never set, which looks the same as a real
        ''' reading of 0; there is no range check on negative values.
        ''' </summary>
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_kVKNummer As String
        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String
        Private m_kenteken As String
#End Region

#Region " Properties "
        ''' <summary>
        ''' Auto-implemented and stored exactly as given, with none of the normalization that
        ''' Kenteken gets further down.
        ''' </summary>
        Public Property KentekenFormaat As String
        Property Broncode() As RDW_OKRBroncode
            Get
                Return m_broncode
            End Get
            Set(ByVal value As RDW_OKRBroncode)
                m_broncode = value
            End Set
        End Property
        ''' <summary>
        ''' MinValue is also the field's initial value, so reading MinValue does not show whether
        ''' the setter was ever called.
        ''' </summary>
        Property DatumTijdRegistratie() As DateTime
            Get
                Return m_datumTijdRegistratie
            End Get
            Set(ByVal value As DateTime)
                m_datumTijdRegistratie = value
            End Set
        End Property
        Property Tellerstand As Integer
            Get
                Return m_tellerstand
            End Get
            Set(ByVal value As Integer)
                m_tellerstand = value
            End Set
        End Property
        Property TellerEenheid() As RDW_TellerstandEenheid
            Get
                Return m_tellerEenheid
            End Get
            Set(ByVal value As RDW_TellerstandEenheid)
                m_tellerEenheid = value
            End Set
        End Property
        ''' <summary>
        ''' KVKNummer, RDCNummer and RDWBedrijfsnummer are plain pass-through strings here; unlike
        ''' the NAP classes, this RDCNummer is not upper-cased.
        ''' </summary>
        Property KVKNummer As String
            Get
                Return m_kVKNummer
            End Get
            Set(ByVal value As String)
                m_kVKNummer = value
            End Set
        End Property
        Property RDCNummer As String
            Get
                Return m_rDCNummer
            End Get
            Set(ByVal value As String)
                m_rDCNummer = value
            End Set
        End Property

        Property RDWBedrijfsnummer As String
            Get
                Return m_rDWBedrijfsnummer
            End Get
            Set(ByVal value As String)
                m_rDWBedrijfsnummer = value
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Returns Nothing until the setter has run once. After any assignment, including
                ' Nothing, the stored value is a string and never Nothing.
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                ' In VB a string compared with Nothing is compared as an empty string, so both
                ' Nothing and "" take the Else branch and end up as "".
                If value <> Nothing Then
                    ' Upper-cases first, then removes every space and every dash: " ab-12 cd"
                    ' becomes " AB-12 CD", then "AB-12CD", then "AB12CD". Other whitespace such as
                    ' tabs is kept, and ToUpper without arguments follows the current culture.
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Holds the Antwoord values. It repeats most Aanvraag fields with the same defaults and adds
    ''' EntiteitProvider, EntiteitSysteemLeverancier, RDWMelding, a separate registration date and
    ''' time, and the AlleVelden list.
    ''' </summary>
    Public Class antwoordClass

#Region " Declarations "
        ''' <summary>
        ''' Same defaults as the Aanvraag side: ROB, DateTime.MinValue and Kilometer. The remaining
        ''' string fields start as Nothing.
        ''' </summary>
        Private m_broncode As RDW_OKRBroncode = RDW_OKRBroncode.ROB
        Private m_datumTijdRegistratie As Date = DateTime.MinValue
        Private m_entiteitProvider As String
        Private m_entiteitSysteemLeverancier As String
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_kVKNummer As String
        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String
        Private m_rDWMelding As String
        ''' <summary>
        ''' The registration moment is split over two Date fields. The date field is cut to midnight
        ''' by its setter, while the time field keeps the full value it receives.
        ''' </summary>
        Private m_registratiedatumTellerstand As Date
        Private m_registratietijdTellerstand As Date
        Private m_kenteken As String
        ''' <summary>
        ''' Starts as an empty list, so callers can add to AlleVelden straight away; it only becomes
        ''' Nothing if a caller assigns Nothing.
        ''' </summary>
        Private m_alleVelden As New List(Of PropertyList)
#End Region

#Region " Properties "
        Property Broncode() As RDW_OKRBroncode
            Get
                Return m_broncode
            End Get
            Set(ByVal value As RDW_OKRBroncode)
                m_broncode = value
            End Set
        End Property
        Property DatumTijdRegistratie() As DateTime
            Get
                Return m_datumTijdRegistratie
            End Get
            Set(ByVal value As DateTime)
                ' Either branch leaves the field equal to the value passed, so MinValue passes
                ' through and still reads as the unset default.
                If value <> DateTime.MinValue Then
                    m_datumTijdRegistratie = value
                Else
                    m_datumTijdRegistratie = DateTime.MinValue
                End If
            End Set
        End Property
        Property EntiteitProvider As String
            Get
                Return m_entiteitProvider
            End Get
            Set(ByVal value As String)
                m_entiteitProvider = value
            End Set
        End Property
        Property EntiteitSysteemLeverancier As String
            Get
                Return m_entiteitSysteemLeverancier
            End Get
            Set(ByVal value As String)
                m_entiteitSysteemLeverancier = value
            End Set
        End Property
        Property Tellerstand As Integer
            Get
                Return m_tellerstand
            End Get
            Set(ByVal value As Integer)
                m_tellerstand = value
            End Set
        End Property
        Property TellerEenheid() As RDW_TellerstandEenheid
            Get
                Return m_tellerEenheid
            End Get
            Set(ByVal value As RDW_TellerstandEenheid)
                m_tellerEenheid = value
            End Set
        End Property
        Property KVKNummer As String
            Get
                Return m_kVKNummer
            End Get
            Set(ByVal value As String)
                m_kVKNummer = value
            End Set
        End Property
        Property RDCNummer As String
            Get
                Return m_rDCNummer
            End Get
            Set(ByVal value As String)
                m_rDCNummer = value
            End Set
        End Property

        Property RDWBedrijfsnummer As String
            Get
                Return m_rDWBedrijfsnummer
            End Get
            Set(ByVal value As String)
                m_rDWBedrijfsnummer = value
            End Set
        End Property
        Property RDWMelding As String
            Get
                Return m_rDWMelding
            End Get
            Set(ByVal value As String)
                m_rDWMelding = value
            End Set
        End Property
        Property RegistratiedatumTellerstand As Date
            Get
                Return m_registratiedatumTellerstand
            End Get
            Set(ByVal value As Date)
                ' A real date is reduced with .Date, which drops the time part: a value at 14:30
                ' is stored as 00:00 of the same day. MinValue is kept as is, and since Date is a
                ' structure the field also starts at MinValue.
                If value <> Date.MinValue Then
                    m_registratiedatumTellerstand = value.Date
                Else
                    m_registratiedatumTellerstand = DateTime.MinValue
                End If
            End Set
        End Property
        Property RegistratietijdTellerstand As Date
            Get
                Return m_registratietijdTellerstand
            End Get
            Set(ByVal value As Date)
                ' Stored whole, date part included. Besides DatumTijdRegistratie, this is the only
                ' place in the class where the time of day survives, because
                ' RegistratiedatumTellerstand drops it.
                m_registratietijdTellerstand = value
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Nothing until first assigned; afterwards always a string, possibly "".
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    ' Same normalization as the Aanvraag side, so a plate stored here from the
                    ' same input text equals the normalized Aanvraag.Kenteken.
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        ''' <summary>
        ''' The setter stores the caller's list object itself; later changes made through that
        ''' reference show up here because no copy is made.
        ''' </summary>
        Property AlleVelden As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property

#End Region

    End Class
#End Region

End Class
#End Region

#Region "dataNAP_opvragenNAPBepaling"
''' <summary>
''' Pairs an aanvraagClass with only a Kenteken and a Kilometerstand and an antwoordClass with
''' descriptive string fields, two enums and AlleVelden. As in the other classes, both nested
''' objects exist from construction.
''' </summary>
Public Class dataNAP_opvragenNAPBepaling

#Region " declaraties "
    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass
#End Region

#Region " Properties "
    Public Property Aanvraag As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property
#End Region

#Region " Classes "
    ''' <summary>
    ''' Holds a Kenteken and a Kilometerstand. The reading is a String here, not an Integer as
    ''' Tellerstand is elsewhere in this file, so nothing numeric is checked on assignment.
    ''' </summary>
    Public Class aanvraagClass
#Region " Declarations "
        Private m_kenteken As String
        Private m_kilometerstand As String
#End Region

#Region " Properties "

        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Nothing until the setter runs, then a non-Nothing upper-case string without
                ' spaces or dashes.
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    ' Same rule as every other Kenteken setter in this file: "xx-99 yy" is stored
                    ' as "XX99YY".
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        ''' <summary>
        ''' Stored exactly as given, including Nothing, leading zeros or text that is not a number.
        ''' </summary>
        Property Kilometerstand() As String
            Get
                Return m_kilometerstand
            End Get
            Set(ByVal value As String)
                m_kilometerstand = value
            End Set
        End Property
#End Region

    End Class

    ''' <summary>
    ''' Holds the Antwoord values as plain strings plus the NAPStatus and Tellersoort enums and the
    ''' AlleVelden list. None of these setters, except Kenteken, alter the value they receive.
    ''' </summary>
    Public Class antwoordClass

#Region " Declarations "
        ''' <summary>
        ''' Bouwjaar, Merk, Model and Uitvoering are strings passed through unchanged, so no parsing
        ''' or trimming happens here.
        ''' </summary>
        Private m_bouwjaar As String
        Private m_kenteken As String
        Private m_kilometerstand As String
        Private m_merk As String
        Private m_model As String
        ''' <summary>
        ''' No initializer, so NAPStatus starts at the enum's default value, while Tellersoort on
        ''' the next line is set explicitly to Onbekend.
        ''' </summary>
        Private m_nAPStatus As RDW_NAPStatus
        Private m_tellersoort As RDW_Tellersoort = RDW_Tellersoort.Onbekend
        Private m_uitvoering As String
        Private m_alleVelden As New List(Of PropertyList)
#End Region

#Region " Properties "
        Property Bouwjaar As String
            Get
                Return m_bouwjaar
            End Get
            Set(ByVal value As String)
                m_bouwjaar = value
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Nothing until first assigned; afterwards a normalized string that may be "".
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    ' Upper-cases, then strips spaces and dashes, matching the Aanvraag side of
                    ' this exchange.
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        ''' <summary>
        ''' String like the Aanvraag reading, so a value written here is stored byte for byte as
        ''' received.
        ''' </summary>
        Property Kilometerstand As String
            Get
                Return m_kilometerstand
            End Get
            Set(ByVal value As String)
                m_kilometerstand = value
            End Set
        End Property
        Property Merk As String
            Get
                Return m_merk
            End Get
            Set(ByVal value As String)
                m_merk = value
            End Set
        End Property
        Property Model As String
            Get
                Return m_model
            End Get
            Set(ByVal value As String)
                m_model = value
            End Set
        End Property
        Property NAPStatus() As RDW_NAPStatus
            Get
                Return m_nAPStatus
            End Get
            Set(ByVal value As RDW_NAPStatus)
                m_nAPStatus = value
            End Set
        End Property
        Property Tellersoort() As RDW_Tellersoort
            Get
                Return m_tellersoort
            End Get
            Set(ByVal value As RDW_Tellersoort)
                m_tellersoort = value
            End Set
        End Property
        Property Uitvoering As String
            Get
                Return m_uitvoering
            End Get
            Set(ByVal value As String)
                m_uitvoering = value
            End Set
        End Property

        ''' <summary>
        ''' Starts empty; the setter swaps in the caller's list reference without copying.
        ''' </summary>
        Property AlleVelden As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property

#End Region

    End Class
#End Region

End Class
#End Region

#Region "dataORX_aanvragenAutodemontage"
''' <summary>
''' Pairs Aanvraag and Antwoord for this exchange. Its Antwoord side is the only one in this file
''' with a byte array, VrijwaringsbewijsPdf, and an RDW_Aansprakelijkheid object.
''' </summary>
Public Class dataORX_aanvragenAutodemontage

#Region " declaraties "
    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass
#End Region

#Region " Properties "
    Public Property Aanvraag As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property
#End Region

#Region " Classes "
    ''' <summary>
    ''' Besides the counter reading and number fields also found in the first Aanvraag class,
    ''' carries KentekenType, the plate count, Meldcode, KentekenDuplicaatcode,
    ''' KentekenControleLetter and three Card fields.
    ''' </summary>
    Public Class aanvraagClass
#Region " Declarations "
        ''' <summary>
        ''' KentekenType starts as Kentekenbewijs and KentekenDuplicaatcode as "00", so both have a
        ''' value without a setter call. Meldcode starts as Nothing and only becomes four characters
        ''' once its setter runs.
        ''' </summary>
        Private m_kentekenType As RDW_KentekenType = RDW_KentekenType.Kentekenbewijs
        ''' <summary>
        ''' Integer count with no range check; 0 is the default and negative values are stored as
        ''' given.
        ''' </summary>
        Private m_aantalIngeleverdeKentekenplaten As Integer
        Private m_meldcode As String
        Private m_kentekenDuplicaatcode As String = "00"
        Private m_kentekenControleLetter As String
        Private m_cardDocumentnummer As String
        Private m_cardTenaamstellingscode1 As String
        Private m_cardTenaamstellingscode2 As String
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String
        Private m_kenteken As String
#End Region

#Region " Properties "
        Property KentekenType() As RDW_KentekenType
            Get
                Return m_kentekenType
            End Get
            Set(ByVal value As RDW_KentekenType)
                m_kentekenType = value
            End Set
        End Property
        Property AantalIngeleverdeKentekenplaten As Integer
            Get
                Return m_aantalIngeleverdeKentekenplaten
            End Get
            Set(ByVal value As Integer)
                m_aantalIngeleverdeKentekenplaten = value
            End Set
        End Property
        Property Meldcode As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                ' Only a non-Nothing string of exactly four characters is kept. Anything else,
                ' such as Nothing, "12" or "12345", is replaced by "0000", and the content is not
                ' inspected, so "AB C" is kept.
                If value IsNot Nothing AndAlso value.Length = 4 Then
                    m_meldcode = value
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Property KentekenDuplicaatcode As String
            Get
                Return m_kentekenDuplicaatcode
            End Get
            Set(ByVal value As String)
                ' Nothing and "" compare equal in VB, so both give "00". Or evaluates both sides,
                ' which does no harm here because comparing Nothing with "" does not throw.
                If value = Nothing Or value = "" Then
                    m_kentekenDuplicaatcode = "00"
                Else
                    ' Left-pads with zeros to two characters: "1" becomes "01", "12" stays "12",
                    ' and "123" is kept whole because PadLeft never truncates. A single space is
                    ' not treated as empty and becomes "0 ".
                    m_kentekenDuplicaatcode = value.PadLeft(2, "0"c)
                End If
            End Set
        End Property
        ''' <summary>
        ''' KentekenControleLetter and the Card fields below are stored as given, with no length,
        ''' case or Nothing handling.
        ''' </summary>
        Property KentekenControleLetter As String
            Get
                Return m_kentekenControleLetter
            End Get
            Set(ByVal value As String)
                m_kentekenControleLetter = value
            End Set
        End Property
        Property CardDocumentnummer As String
            Get
                Return m_cardDocumentnummer
            End Get
            Set(ByVal value As String)
                m_cardDocumentnummer = value
            End Set
        End Property
        Property CardTenaamstellingscode1 As String
            Get
                Return m_cardTenaamstellingscode1
            End Get
            Set(ByVal value As String)
                m_cardTenaamstellingscode1 = value
            End Set
        End Property
        Property CardTenaamstellingscode2 As String
            Get
                Return m_cardTenaamstellingscode2
            End Get
            Set(ByVal value As String)
                m_cardTenaamstellingscode2 = value
            End Set
        End Property
        ''' <summary>
        ''' Integer reading with default 0; its unit is carried separately in TellerEenheid, default
        ''' Kilometer.
        ''' </summary>
        Property Tellerstand As Integer
            Get
                Return m_tellerstand
            End Get
            Set(ByVal value As Integer)
                m_tellerstand = value
            End Set
        End Property
        Property TellerEenheid() As RDW_TellerstandEenheid
            Get
                Return m_tellerEenheid
            End Get
            Set(ByVal value As RDW_TellerstandEenheid)
                m_tellerEenheid = value
            End Set
        End Property
        ''' <summary>
        ''' Plain pass-through here, unlike the NAP classes further down, which upper-case
        ''' RDCNummer.
        ''' </summary>
        Property RDCNummer As String
            Get
                Return m_rDCNummer
            End Get
            Set(ByVal value As String)
                m_rDCNummer = value
            End Set
        End Property

        Property RDWBedrijfsnummer As String
            Get
                Return m_rDWBedrijfsnummer
            End Get
            Set(ByVal value As String)
                m_rDWBedrijfsnummer = value
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Nothing until first assigned; then always a string.
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    ' Upper-case with spaces and dashes removed, e.g. "ab 12-cd" becomes "AB12CD".
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Holds the Antwoord values of this exchange: liability object, Meldcode, duplicate code,
    ''' counter data, explanation text, PDF bytes, message, Kenteken, Referentieidhen and
    ''' AlleVelden.
    ''' </summary>
    Public Class antwoordClass

#Region " Declarations "
        ''' <summary>
        ''' Created with the object, so Aansprakelijkheid is never Nothing unless a caller replaces
        ''' it.
        ''' </summary>
        Private m_aansprakelijkheid As New RDW_Aansprakelijkheid
        Private m_meldcode As String
        ''' <summary>
        ''' No initializer, unlike the Aanvraag side, so KentekenDuplicaatcode reads Nothing here
        ''' until its setter runs; after that it is at least "00".
        ''' </summary>
        Private m_kentekenDuplicaatcode As String
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_rDCNummer As String
        Private m_toelichtingVrijwaringsbewijs As String
        ''' <summary>
        ''' Nothing until set, so reading its Length or writing it out without a check throws when
        ''' no document was stored.
        ''' </summary>
        Private _VrijwaringsbewijsPdf As Byte() = Nothing
        Private m_rDWMelding As String
        Private m_kenteken As String
        Private _Referentieidhen As String
        Private m_alleVelden As New List(Of PropertyList)
#End Region

#Region " Properties "
        Property Aansprakelijkheid() As RDW_Aansprakelijkheid
            Get
                Return m_aansprakelijkheid
            End Get
            Set(ByVal value As RDW_Aansprakelijkheid)
                m_aansprakelijkheid = value
            End Set
        End Property
        Property Meldcode As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                ' Same four-character rule as on the Aanvraag side: any other length or Nothing
                ' becomes "0000".
                If value IsNot Nothing AndAlso value.Length = 4 Then
                    m_meldcode = value
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Property KentekenDuplicaatcode As String
            Get
                Return m_kentekenDuplicaatcode
            End Get
            Set(ByVal value As String)
                ' Same handling as the Aanvraag side: Nothing or "" becomes "00", shorter values
                ' are zero-padded to two characters, longer ones are kept.
                If value = Nothing Or value = "" Then
                    m_kentekenDuplicaatcode = "00"
                Else
                    m_kentekenDuplicaatcode = value.PadLeft(2, "0"c)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Integer reading, 0 by default; TellerEenheid defaults to Kilometer as on the Aanvraag
        ''' side.
        ''' </summary>
        Property Tellerstand As Integer
            Get
                Return m_tellerstand
            End Get
            Set(ByVal value As Integer)
                m_tellerstand = value
            End Set
        End Property
        Property TellerEenheid() As RDW_TellerstandEenheid
            Get
                Return m_tellerEenheid
            End Get
            Set(ByVal value As RDW_TellerstandEenheid)
                m_tellerEenheid = value
            End Set
        End Property
        Property RDCNummer As String
            Get
                Return m_rDCNummer
            End Get
            Set(ByVal value As String)
                m_rDCNummer = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; no trimming or Nothing handling.
        ''' </summary>
        Property ToelichtingVrijwaringsbewijs As String
            Get
                Return m_toelichtingVrijwaringsbewijs
            End Get
            Set(ByVal value As String)
                m_toelichtingVrijwaringsbewijs = value
            End Set
        End Property
        ''' <summary>
        ''' Contains the content of the VrijwaringsbewijsPdf in the antwoord.
        ''' </summary>
        ''' <value>A byte array containing the VrijwaringsbewijsPdf</value>
        Property VrijwaringsbewijsPdf As Byte()
            Get
                ' Returns the stored array itself, not a copy, so changing elements through the
                ' returned reference changes this object's data.
                Return _VrijwaringsbewijsPdf
            End Get
            Set(ByVal value As Byte())
                _VrijwaringsbewijsPdf = value
            End Set
        End Property
        Property RDWMelding As String
            Get
                Return m_rDWMelding
            End Get
            Set(ByVal value As String)
                m_rDWMelding = value
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Nothing until first assigned; the setter never stores Nothing.
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    ' Normalized the same way as the Aanvraag Kenteken, so both sides hold
                    ' comparable values.
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        Property Referentieidhen As String
            Get
                Return _Referentieidhen
            End Get
            Set(ByVal value As String)
                _Referentieidhen = value
            End Set
        End Property
        ''' <summary>
        ''' Empty list by default; replacing it stores the caller's list reference.
        ''' </summary>
        Property AlleVelden As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property

#End Region

    End Class
#End Region

End Class
#End Region

#Region "dataNap_corrigerenKilometerstand"
''' <summary>
''' Pairs Aanvraag and Antwoord for this exchange. Both sides hold the same correction fields with
''' the same setter rules, and the Antwoord side adds only ReturnCode and AlleVelden.
''' </summary>
Public Class dataNAP_corrigerenKilometerstand

#Region " declaraties "
    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass
#End Region

#Region " Properties "
    Public Property Aanvraag As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property
#End Region

#Region " classes "
    ''' <summary>
    ''' Holds RDCNummer, Kenteken, Meldcode, the correction reason code, the reading to remove, the
    ''' reading to add and the date of the reading to remove.
    ''' </summary>
    Public Class aanvraagClass
#Region " Declarations "
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        Private m_nAPCorrectieredencode As String
        ''' <summary>
        ''' Both readings are strings stored as given; only the date of the reading to remove gets
        ''' any processing.
        ''' </summary>
        Private m_teVerwijderenKilometerstand As String
        Private m_toeTeVoegenKilometerstand As String
        ''' <summary>
        ''' The default of a DateTime is DateTime.MinValue, which is also what VB's Nothing means
        ''' for this type.
        ''' </summary>
        Private m_datumTeVerwijderenKilometerstand As DateTime
#End Region
#Region " Properties "

        ''' <summary>
        ''' The setter calls ToUpper on the result of FixNothing rather than on the raw value, so
        ''' the stored RDCNummer is always the upper-cased FixNothing result.
        ''' </summary>
        Public Property RDCNummer As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal Value As String)
                'Capitalize on assignment, so we always have Capitals
                m_RDCNummer = FixNothing(Value).ToUpper
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Nothing until first assigned; afterwards a string.
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    ' Strips spaces and dashes after upper-casing, so "ab-12 cd" becomes "AB12CD".
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        Property Meldcode As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                ' Kept only when it is exactly four characters; Nothing or any other length is
                ' stored as "0000".
                If value IsNot Nothing AndAlso value.Length = 4 Then
                    m_meldcode = value
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property
        ''' <summary>
        ''' Stored as given; no check against any list of codes happens here.
        ''' </summary>
        Property NAPCorrectieredencode As String
            Get
                Return m_nAPCorrectieredencode
            End Get
            Set(ByVal value As String)
                m_nAPCorrectieredencode = value
            End Set
        End Property
        Property TeVerwijderenKilometerstand As String
            Get
                Return m_teVerwijderenKilometerstand
            End Get
            Set(ByVal value As String)
                m_teVerwijderenKilometerstand = value
            End Set
        End Property
        Property ToeTeVoegenKilometerstand As String
            Get
                Return m_toeTeVoegenKilometerstand
            End Get
            Set(ByVal value As String)
                m_toeTeVoegenKilometerstand = value
            End Set
        End Property
        Property DatumTeVerwijderenKilometerstand As DateTime
            Get
                Return m_datumTeVerwijderenKilometerstand
            End Get
            Set(ByVal value As DateTime)
                ' For a DateTime, Nothing means DateTime.MinValue, so MinValue takes the Else
                ' branch and is stored unchanged, while every other value goes through
                ' FixZuluBugRDW.
                If value <> Nothing Then
                    ' The result of FixZuluBugRDW is cut to its date part with .Date, so any time
                    ' of day is dropped: a returned value at 23:15 is stored as 00:00 of that same
                    ' date.
                    m_datumTeVerwijderenKilometerstand = FixZuluBugRDW(value).Date
                Else
                    m_datumTeVerwijderenKilometerstand = Nothing
                End If
            End Set
        End Property
#End Region

    End Class

    ''' <summary>
    ''' Mirrors aanvraagClass field by field with identical setter rules, plus ReturnCode and the
    ''' AlleVelden list.
    ''' </summary>
    Public Class antwoordClass
#Region " Declarations "
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        Private m_nAPCorrectieredencode As String
        Private m_teVerwijderenKilometerstand As String
        Private m_toeTeVoegenKilometerstand As String
        Private m_datumTeVerwijderenKilometerstand As DateTime
        Private m_returnCode As String
        Private m_alleVelden As New List(Of PropertyList)
#End Region

#Region " Properties "

        ''' <summary>
        ''' As on the Aanvraag side, ToUpper is applied to the result of FixNothing.
        ''' </summary>
        Public Property RDCNummer As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal Value As String)
                'Capitalize on assignment, so we always have Capitals
                m_RDCNummer = FixNothing(Value).ToUpper
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                ' Nothing until first assigned; the setter never stores Nothing.
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    ' Spaces and dashes are replaced twice; the result is the same as the single
                    ' pass used by the other Kenteken setters, e.g. "ab-12 cd" becomes "AB12CD".
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "").Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        Property Meldcode As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                ' Same four-character rule: anything other than a four-character string becomes
                ' "0000".
                If value IsNot Nothing AndAlso value.Length = 4 Then
                    m_meldcode = value
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property
        Property NAPCorrectieredencode As String
            Get
                Return m_nAPCorrectieredencode
            End Get
            Set(ByVal value As String)
                m_nAPCorrectieredencode = value
            End Set
        End Property
        ''' <summary>
        ''' Readings stay strings here as well, so the values round-trip unchanged.
        ''' </summary>
        Property TeVerwijderenKilometerstand As String
            Get
                Return m_teVerwijderenKilometerstand
            End Get
            Set(ByVal value As String)
                m_teVerwijderenKilometerstand = value
            End Set
        End Property
        Property ToeTeVoegenKilometerstand As String
            Get
                Return m_toeTeVoegenKilometerstand
            End Get
            Set(ByVal value As String)
                m_toeTeVoegenKilometerstand = value
            End Set
        End Property
        Property DatumTeVerwijderenKilometerstand As DateTime
            Get
                Return m_datumTeVerwijderenKilometerstand
            End Get
            Set(ByVal value As DateTime)
                ' MinValue is kept; any other value goes through FixZuluBugRDW.
                If value <> Nothing Then
                    ' Only the date part of the FixZuluBugRDW result is kept.
                    m_datumTeVerwijderenKilometerstand = FixZuluBugRDW(value).Date
                Else
                    m_datumTeVerwijderenKilometerstand = Nothing
                End If
            End Set
        End Property
        ''' <summary>
        ''' Plain string stored as given, Nothing until set.
        ''' </summary>
        Property ReturnCode As String
            Get
                Return m_returnCode
            End Get
            Set(ByVal Value As String)
                m_returnCode = Value
            End Set
        End Property
        ''' <summary>
        ''' Starts empty; the setter stores the caller's list reference without copying.
        ''' </summary>
        Property AlleVelden As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property
#End Region

    End Class

#End Region
End Class
#End Region

#Region "dataNAP_opvoerenKilometerstand"
''' <summary>
''' Pairs Aanvraag and Antwoord for recording a kilometer reading. The Antwoord side holds nested
''' objects, InvoerKilometerRegistratie, the KilometerRegistraties list and Voertuig, all created up
''' front.
''' </summary>
Public Class dataNAP_opvoerenKilometerstand

#Region " declaraties "
    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass
#End Region

#Region " Properties "
    Public Property Aanvraag As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property
#End Region

#Region " Classes "
    ''' <summary>
    ''' Holds RDCNummer, the EPas request flag with its e-mail field, the Kenteken and the reading
    ''' as a string.
    ''' </summary>
    Public Class aanvraagClass

#Region " Declarations "
        Private m_RDCNummer As String
        ''' <summary>
        ''' Boolean, so AanvragenEPas is False until set. EPasEmailAdres is stored independently and
        ''' is neither checked nor cleared when the flag is False.
        ''' </summary>
        Private m_aanvragenEPas As Boolean
        Private m_ePasEmailAdres As String
        Private m_kenteken As String
        Private m_kilometerstand As String
#End Region

#Region " Properties "
        ''' <summary>
        ''' Upper-cases the result of FixNothing, the same rule as in the correction classes.
        ''' </summary>
        Property RDCNummer As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                'Capitalize on assignment, so we always have Capitals
                m_RDCNummer = FixNothing(value).ToUpper
            End Set
        End Property
        Property AanvragenEPas As Boolean
            Get
                Return m_aanvragenEPas
            End Get
            Set(ByVal Value As Boolean)
                m_aanvragenEPas = Value
            End Set
        End Property
        Property EPasEmailAdres As String
            Get
                Return m_ePasEmailAdres
            End Get
            Set(ByVal Value As String)
                m_ePasEmailAdres = Value
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                ' Nothing and "" both store "", because VB compares a Nothing string as empty.
                If value <> Nothing Then
                    ' Upper-case with spaces and dashes removed, e.g. "ab-12 cd" becomes "AB12CD".
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        ''' <summary>
        ''' Kept as a string exactly as given, with no numeric check.
        ''' </summary>
        Property Kilometerstand() As String
            Get
                Return m_kilometerstand
            End Get
            Set(ByVal value As String)
                m_kilometerstand = value
            End Set
        End Property
#End Region
    End Class
    ''' <summary>
    ''' Holds the Antwoord values: RDCNummer, EPas data, the recorded registration, the registration
    ''' list, return code and message, the Trendbreuk flag, vehicle data and AlleVelden.
    ''' </summary>
    Public Class antwoordClass

#Region " Declarations "
        Private m_RDCNummer As String
        Private m_ePasEmailAdres As String
        Private m_ePasNummer As String
        ''' <summary>
        ''' InvoerKilometerRegistratie, KilometerRegistraties and Voertuig are created with the
        ''' object, so their members can be read without a null check until a caller assigns Nothing
        ''' through a setter.
        ''' </summary>
        Private m_invoerKilometerRegistratie As New RDW_KilometerRegistratie
        Private m_kenteken As String
        ''' <summary>
        ''' Starts empty, so an Antwoord that was never filled and one with no registrations look
        ''' the same.
        ''' </summary>
        Private m_kilometerRegistraties As New List(Of RDW_KilometerRegistratie)
        Private m_returnCode As String
        Private m_returnMessage As String
        ''' <summary>
        ''' False by default, so an unfilled Antwoord reads as having no Trendbreuk.
        ''' </summary>
        Private m_trendbreuk As Boolean
        Private m_voertuig As New RDW_VoertuigNAP
        Private m_alleVelden As New List(Of PropertyList)
#End Region

#Region " Properties "
        ''' <summary>
        ''' Same upper-casing of the FixNothing result as on the Aanvraag side.
        ''' </summary>
        Property RDCNummer As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                'Capitalize on assignment, so we always have Capitals
                m_RDCNummer = FixNothing(value).ToUpper
            End Set
        End Property
        Property EPasEmailAdres As String
            Get
                Return m_ePasEmailAdres
            End Get
            Set(ByVal Value As String)
                m_ePasEmailAdres = Value
            End Set
        End Property
        Property EPasNummer As String
            Get
                Return m_ePasNummer
            End Get
            Set(ByVal Value As String)
                m_ePasNummer = Value
            End Set
        End Property
        Property InvoerKilometerRegistratie As RDW_KilometerRegistratie
            Get
                Return m_invoerKilometerRegistratie
            End Get
            Set(ByVal Value As RDW_KilometerRegistratie)
                m_invoerKilometerRegistratie = Value
            End Set
        End Property
        ''' <summary>
        ''' Het kenteken is uitgebreid met een controle op aanwezigheid van dashes '-' en spaties op 27-11-2020
        ''' </summary>
        Property Kenteken As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                ' Nothing and "" both end up as "".
                If value <> Nothing Then
                    ' Same normalization as the Aanvraag Kenteken, so both sides can be compared
                    ' directly.
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property
        ''' <summary>
        ''' The setter replaces the list reference; the previous list is neither merged nor copied.
        ''' </summary>
        Property KilometerRegistraties As List(Of RDW_KilometerRegistratie)
            Get
                Return m_kilometerRegistraties
            End Get
            Set(ByVal Value As List(Of RDW_KilometerRegistratie))
                m_kilometerRegistraties = Value
            End Set
        End Property
        ''' <summary>
        ''' ReturnCode and ReturnMessage are plain strings, Nothing until set.
        ''' </summary>
        Property ReturnCode As String
            Get
                Return m_returnCode
            End Get
            Set(ByVal Value As String)
                m_returnCode = Value
            End Set
        End Property
        Property ReturnMessage As String
            Get
                Return m_returnMessage
            End Get
            Set(ByVal Value As String)
                m_returnMessage = Value
            End Set
        End Property
        Property Trendbreuk As Boolean
            Get
                Return m_trendbreuk
            End Get
            Set(ByVal Value As Boolean)
                m_trendbreuk = Value
            End Set
        End Property
        ''' <summary>
        ''' Replacing Voertuig swaps the whole object; no fields are merged.
        ''' </summary>
        Property Voertuig As RDW_VoertuigNAP
            Get
                Return m_voertuig
            End Get
            Set(ByVal Value As RDW_VoertuigNAP)
                m_voertuig = Value
            End Set
        End Property

        ''' <summary>
        ''' Empty by default; assigning a list stores that same list object.
        ''' </summary>
        Property AlleVelden As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property

#End Region

    End Class

#End Region
End Class

#End Region

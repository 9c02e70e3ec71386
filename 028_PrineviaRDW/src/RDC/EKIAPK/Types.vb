Imports System.Xml.Serialization

Namespace RDC.EKIAPK

    ''' <summary>
    ''' Every enum here serializes each member by its identifier in the RDC namespace, so Zwaar is
    ''' written and read as Zwaar. XmlSerializer rejects an incoming value that is not listed, so
    ''' one unrecognised code makes the whole response fail to deserialize.
    ''' </summary>
    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum IndicatieLichtZwaar
        Licht
        Zwaar
        Landbouw
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum RedenNietUitlezenVerbruik
        A
        T
        E
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum SoortBevoegdheidKeurmeester
        AL
        AZ
        TA
        SB
        LP
        AT
    End Enum

    ''' <summary>
    ''' These are the same codes as SoortBevoegdheidKeurmeester, with RL inserted before AT, so the
    ''' underlying numbers differ. AT is 5 there and 6 here, and 5 here is RL. Convert between the
    ''' two enums by name, because an integer cast would turn AT into RL.
    ''' </summary>
    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum SoortErkenningKeuringsinstantie
        AL
        AZ
        TA
        SB
        LP
        RL
        AT
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum SoortMeldingKeuringsinstantie
        IB
        UB
        PC
        CI
        CU
        CP
        KL
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum SoortToegestaanObject
        LP
        TA
        SB
    End Enum

    ''' <summary>
    ''' The enum has a single member, so a response carrying any other status fails to deserialize.
    ''' </summary>
    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum StatusCusumKeurmeester
        Onbekend
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum StatusErkenningKeuringsinstantie
        A
        T
        F
        I
        E
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum SteekproefKIIndicator
        J
        N
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum TellerstandEenheid
        K
        M
        U
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum VoertuigsoortRDW
        A
        B
        C
        D
        G
        L
        M
        P
        Z
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum WoonwagenAanBoordVerwijzing
        WW
        AB
        ''' <summary>
        ''' The brackets are needed because To is a VB keyword. The member still serializes as TO.
        ''' </summary>
        [TO]
        BY
    End Enum

    ''' <summary>
    ''' This is a separate type from the Brandstofcode enums in the BPM and NAP namespaces. The
    ''' members match, but values must be converted when moving between namespaces.
    ''' </summary>
    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum Brandstofcode
        A
        B
        C
        D
        E
        G
        H
        L
        S
        W
        X
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum ClassificatieObject
        G2
        G3
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum EegVoertuigCategorieToevoeging
        ''' <summary>
        ''' VB identifiers ignore case, but XML matching does not. This member is written and
        ''' matched exactly as lowercase e, so an incoming uppercase E fails.
        ''' </summary>
        G
        e
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum IndicatieJN
        J
        N
    End Enum

    ''' <summary>
    ''' Request for the technical checkpoints. The date is optional and is sent only when its
    ''' Specified flag is True.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTechnischeControlepunten
        ''' <summary>
        ''' The RDC number is held as a string and is serialized under the schema type
        ''' nonNegativeInteger.
        ''' </summary>
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
        Public Property KINummer As String
        ''' <summary>
        ''' DataType date writes only the date part in yyyy-MM-dd form, so any time of day is
        ''' dropped.
        ''' </summary>
        <XmlElement(DataType:="date")>
        Public Property LaatsteWijzigingTechnischeControlepunten As Date
        ''' <summary>
        ''' This follows XmlSerializer's Specified convention. The date element is written only when
        ''' this flag is True, and on reading the flag becomes True when the element was present.
        ''' Leaving it False omits the filter date.
        ''' </summary>
        <XmlIgnore>
        Public Property LaatsteWijzigingTechnischeControlepuntenSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTechnischeControlepuntenAntw
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
        Public Property KINummer As String
        ''' <summary>
        ''' XmlElement on an array writes each item as a repeated TechnischeControlepunten element
        ''' directly under the answer, with no wrapper element around the list.
        ''' </summary>
        <XmlElement("TechnischeControlepunten")>
        Public Property TechnischeControlepunten As TechnischeControlepunten()
        Public Property RDWMelding As String
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTechnischeGegevensTbvKeuringsinstantieAntw
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
        Public Property KINummerMelding As String
        Public Property Kenteken As String
        Public Property Meldcode As String
        Public Property Chassisnummer As String
        Public Property PlaatsChassisnummerOmschrijving As String
        Public Property MerkRDW As String
        Public Property TypeBeschrijving As String
        ''' <summary>
        ''' This property has no Specified flag. If the element is missing from a response, the
        ''' property keeps its default, the first member A, which looks the same as a real A.
        ''' </summary>
        Public Property VoertuigsoortRDW As VoertuigsoortRDW
        <XmlElement(DataType:="date")>
        Public Property VervaldatumKeuring As Date
        <XmlIgnore>
        Public Property VervaldatumKeuringSpecified As Boolean
        Public Property EegVoertuigCategorieToevoeging As EegVoertuigCategorieToevoeging
        <XmlIgnore>
        Public Property EegVoertuigCategorieToevoegingSpecified As Boolean
        ''' <summary>
        ''' XmlArrayItem keeps a wrapper element named AsGegevensRDW with one AstypeRDW child per
        ''' item. Because IsNullable is False, Nothing entries are left out instead of being written
        ''' as nil.
        ''' </summary>
        <XmlArrayItem("AstypeRDW", IsNullable:=False)>
        Public Property AsGegevensRDW As AstypeRDW()
        <XmlArrayItem("BijzonderheidRDW", IsNullable:=False)>
        Public Property BijzonderhedenRDW As BijzonderheidRDW()
        <XmlArrayItem("CarrosserieRDW", IsNullable:=False)>
        Public Property CarrosserieGegevensRDW As CarrosserieRDW()
        <XmlArrayItem("Brandstof", IsNullable:=False)>
        Public Property BrandstofGegevens As opvragenTechnischeGegevensTbvKeuringsinstantieAntwBrandstof()
        Public Property ToegevoegdObject As opvragenTechnischeGegevensTbvKeuringsinstantieAntwToegevoegdObject
        Public Property UitgebreideVoertuigGegevens As opvragenTechnischeGegevensTbvKeuringsinstantieAntwUitgebreideVoertuigGegevens
        Public Property RDWMelding As String
    End Class

    ''' <summary>
    ''' One Brandstof entry inside BrandstofGegevens. The code and the maximum speed are optional
    ''' value types gated by their Specified flags. The two noise-level fields are strings, which
    ''' are simply absent when Nothing.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTechnischeGegevensTbvKeuringsinstantieAntwBrandstof
        Public Property Brandstofcode As Brandstofcode
        <XmlIgnore>
        Public Property BrandstofcodeSpecified As Boolean
        Public Property Geluidsniveau As String
        Public Property ToerentalGeluidsniveau As String
        ''' <summary>
        ''' Stored as Single, so the value keeps only about seven significant digits.
        ''' </summary>
        Public Property MaximumConstructieSnelheid As Single
        <XmlIgnore>
        Public Property MaximumConstructieSnelheidSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTechnischeGegevensTbvKeuringsinstantieAntwToegevoegdObject
        ''' <summary>
        ''' This property has no Specified flag. It is always written, and it reads as G2, the
        ''' default, when the element is absent.
        ''' </summary>
        Public Property ClassificatieToegevoegdObject As ClassificatieObject
        Public Property SoortToegestaanObjectToegevoegd As SoortToegestaanObject
        <XmlIgnore>
        Public Property SoortToegestaanObjectToegevoegdSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTechnischeGegevensTbvKeuringsinstantieAntwUitgebreideVoertuigGegevens
        Public Property AfstandHartKoppelingEnVoorzijdeVoertuig As String
        Public Property Cilinders As String
        <XmlElement(DataType:="date")>
        Public Property DatumEersteToelating As Date
        <XmlIgnore>
        Public Property DatumEersteToelatingSpecified As Boolean
        Public Property EegVoertuigCategorie As String
        Public Property InrichtingsOmschrijving As String
        Public Property MassaBedrijfsklaar As String
        Public Property MassaLeegVoertuig As String
        Public Property MaximumMassaVoertuig As String
        Public Property MaximumMassaVoertuigTechnisch As String
        Public Property Wielbasis As String
        ''' <summary>
        ''' When the response lacks this element, the property still holds J, its default. Only
        ''' RoetfilterVerplichtSpecified shows whether J was actually sent, so check it before
        ''' reading.
        ''' </summary>
        Public Property RoetfilterVerplicht As IndicatieJN
        <XmlIgnore>
        Public Property RoetfilterVerplichtSpecified As Boolean
        Public Property RoetfilterToelichting As String
        Public Property VerlengdeCabineIndicator As IndicatieJN
        <XmlIgnore>
        Public Property VerlengdeCabineIndicatorSpecified As Boolean
    End Class

    ''' <summary>
    ''' Request to change an inspector's contact details. The reply type mirrors every field here
    ''' and adds RDWMelding.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class wijzigenAdresKeurmeester
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
        Public Property PasnummerKeurmeester As String
        Public Property PincodeKeurmeester As String
        ''' <summary>
        ''' The home address and the correspondence address share the AdresKeurmeester type.
        ''' </summary>
        Public Property AdresKeurmeester As AdresKeurmeester
        Public Property CorrespondentieAdresKeurmeester As AdresKeurmeester
        Public Property EmailAdres As String
        Public Property MobieleTelefoonnummer As String
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class wijzigenAdresKeurmeesterAntw
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
        Public Property PasnummerKeurmeester As String
        Public Property PincodeKeurmeester As String
        Public Property AdresKeurmeester As AdresKeurmeester
        Public Property CorrespondentieAdresKeurmeester As AdresKeurmeester
        Public Property EmailAdres As String
        Public Property MobieleTelefoonnummer As String
        Public Property RDWMelding As String
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class wijzigenPincode
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
        Public Property KlantnummerRDW As String
        Public Property WachtwoordActueel As String
        Public Property WachtwoordNieuw As String
    End Class

    ''' <summary>
    ''' The reply echoes the new password but not the current one.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class wijzigenPincodeAntw
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
        Public Property KlantnummerRDW As String
        Public Property WachtwoordNieuw As String
        Public Property RDWMelding As String
    End Class

    ''' <summary>
    ''' The query takes only the RDC number.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenOpenstaandeSteekproeven
        <XmlElement(DataType:="nonNegativeInteger")>
        Public Property RDCNummer As String
    End Class

    ''' <summary>
    ''' The reply maps only the message text. No list of samples is read from it.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenOpenstaandeSteekproevenAntw
        Public Property RDWMelding As String
    End Class

End Namespace

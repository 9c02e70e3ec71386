''' <summary>
''' Declares the shared value structures and enumerations used across the service clients.
''' Structures are value types, so assigning one copies all its fields. Enum members count up from 0
''' unless a value is given. Several enums give a second name to an existing value, and RDW_Dienst
''' and RDW_Provider use powers of two so their members can be combined into one mask. RDW_AsType,
''' the first structure, keeps both of its fields as strings, so no numeric parsing happens here.
''' </summary>
Public Structure RDW_AsType
    Public AsVolgnummer As String
    Public MaximumLastAs As String
End Structure

''' <summary>
''' A copy taken from an array or list is independent of the stored one. Unset DateTime fields are
''' DateTime.MinValue, and unset enum fields take their 0 member (AL, C). The cusum appears twice:
''' as a Decimal in CusumstandKeuringsinstantieField and as text in Cusumstand. Nothing here keeps
''' the two in step.
''' </summary>
Public Structure RDW_BevoegdheidKeurmeester
    Public SoortBevoegdheidKeurmeester As RDW_SoortBevoegdheidKeurmeester
    Public BegindatumBevoegdheidKeurmeester As DateTime
    Public EinddatumBevoegdheidKeurmeester As DateTime
    Public HerorientdatumBevoegdheidKeurmeester As DateTime
    Public EinddatumBlokkadeBevoegdheidKeurmeester As DateTime
    Public KwaliteitsklasseKeuringsinstantie As RDW_Kwaliteitsklasse
    Public CusumstandKeuringsinstantieField As Decimal
    Public Cusumstand As String
End Structure

Public Structure RDW_Bijzonderheid
    Public Bijzonderheidvolgnummer As String
    Public Bijzonderheid As String
End Structure

''' <summary>
''' Geen is 11, not 0, so a default Brandstofcode reads as A rather than Geen. The same holds for
''' RDW_Voertuigsoort, whose Geen is 9.
''' </summary>
Public Enum RDW_Brandstofcode
    A = 0
    B = 1
    C = 2
    D = 3
    E = 4
    G = 5
    H = 6
    L = 7
    S = 8
    W = 9
    X = 10
    Geen = 11
End Enum

Public Structure RDW_Carrosserie
    Public Carrosserievolgnummer As String
    Public EEGCarrosserieType As String
End Structure

Public Enum RDW_ClassificatieObject
    G2 = 0
    G3 = 1
    NVT = 2
End Enum

''' <summary>
''' Backed by ULong because the values grow as powers of two up to 34359738368 (2^35). From
''' ORV_OpvragenVerkopen (4294967296, 2^32) on, they no longer fit in a UInteger. Callers can OR
''' services into one mask, e.g. BPM (1) Or DVS (2) = 3, and test for one with And.
''' </summary>
Public Enum RDW_Dienst As ULong
    BPM_opvragenBpmGegevens = 1UL
    DVS_documentVerificatieSysteem = 2UL
    EKIAPK_bevestigenSteekproef = 4UL
    EKIAPK_opvoerenMeldingAfkeuringAPK = 8UL
    EKIAPK_opvoerenMeldingGoedkeuringAPK = 16UL
    EKIAPK_opvragenAPKrapport = 32UL
    EKIAPK_opvragenKeuringsinstantie = 64UL
    EKIAPK_opvragenKeurmeester = 128UL
    EKIAPK_opvragenMeldingAfkeuring = 256UL
    EKIAPK_opvragenMeldingGoedkeuring = 512UL
    EKIAPK_opvragenTechnischeControlepunten = 1024UL
    EKIAPK_opvragenTechnischeGegevensTbvKeuringsinstantie = 2048UL
    EKIAPK_wijzigenAdresKeurmeester = 4096UL
    EKIAPK_wijzigenPincode = 8192UL
    NAP_corrigerenKilometerstand = 16384UL
    NAP_opvoerenKilometerstand = 32768UL
    NAPCheck_opvragenNAPBepaling = 65536UL
    OKR_opvoerenTellerstandOnderhoud = 131072UL
    ORX_opvragenBedrijfsvoorraadbewijs = 262144UL
    ORX_opvragenVrijwaringsbewijs = 524288UL
    ORX_aanvragenAutodemontage = 1048576UL
    ORX_aanvragenExportKenteken = 2097152UL
    ORX_aanvragenExportVerklaring = 4194304UL
    ORX_opvragenWokstatus = 8388608UL
    ORX_opnemenInBedrijfsvoorraad = 16777216UL
    VTS_Voertuiginformatie = 33554432UL
    VTSXML_opvragenVoertuigscanFSI = 67108864UL
    ROB_BOL = 134217728UL
    ''' <summary>
    ''' Same value as ROB_BOL (134217728), so the two cannot be told apart in a mask or a
    ''' comparison.
    ''' </summary>
    ROB_EF = 134217728UL
    ROB_IMS = 268435456UL
    ORV_VastleggenVerkoop = 536870912UL
    ORV_IntrekkenVerkoop = 1073741824UL
    ORV_RaadplegenVerkoop = 2147483648UL
    ORV_OpvragenVerkopen = 4294967296UL
    ORV_OpvragenAankopen = 8589934592UL
    ORV_OpvragenOpenstaandeDocumentnummers = 17179869184UL
    ORV_OpvragenDocumentTenaamstellingscodes = 34359738368UL
    ''' <summary>
    ''' Every member from here on is a second name for a value above. For example,
    ''' APK_AfmeldenMelding is 16, the same as EKIAPK_opvoerenMeldingGoedkeuringAPK. ToString on
    ''' such a value may return either name.
    ''' </summary>
    BPM = BPM_opvragenBpmGegevens
    DVS = DVS_documentVerificatieSysteem
    OKR = OKR_opvoerenTellerstandOnderhoud
    APK_AanvragenFormulier = EKIAPK_opvragenAPKrapport
    APK_AfmeldenMelding = EKIAPK_opvoerenMeldingGoedkeuringAPK
    APK_RaadplegenResultaat = EKIAPK_opvragenMeldingGoedkeuring
    APK_Tcp = EKIAPK_opvragenTechnischeControlepunten
    APK_OpvragenVoertuigIdentificatie = EKIAPK_opvragenTechnischeGegevensTbvKeuringsinstantie
    APK_WijzigenKeurmeester = EKIAPK_wijzigenAdresKeurmeester
    APK_OpvragenKeuringsinstantie = EKIAPK_opvragenKeuringsinstantie
    APK_OpvragenKeurmeester = EKIAPK_opvragenKeurmeester
    APK_WijzigenPincode = EKIAPK_wijzigenPincode
    ORX_Demontage = ORX_aanvragenAutodemontage
    ORX_VoorraadBewijs = ORX_opvragenBedrijfsvoorraadbewijs
    ORX_ExportKenteken = ORX_aanvragenExportKenteken
    ORX_ExportVerklaring = ORX_aanvragenExportVerklaring
    ORX_InBedrijfsvoorraad = ORX_opnemenInBedrijfsvoorraad
    ORX_VrijwaringsBewijs = ORX_opvragenVrijwaringsbewijs
    ORX_WokVoorraadstatus = ORX_opvragenWokstatus
    ORX_InvoerenVerkoop = ORV_VastleggenVerkoop
    ORX_IntrekkenOpenstaandeVerkoop = ORV_IntrekkenVerkoop
    ORX_Kenteken_OpvragenVoorraadstatus = ORV_RaadplegenVerkoop
    ORX_Kenteken_OpvragenOpenstaandeAankopen = ORV_OpvragenAankopen
    ORX_Tenaamstellingscodes = ORV_OpvragenDocumentTenaamstellingscodes
End Enum

Public Enum RDW_EEGVoertuigCategorieToevoeging
    G = 0
    e = 1
    Geen = 2
End Enum

Public Structure RDW_Erkenning
    Public SoortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie
    Public StatusErkenningKeuringsinstantie As RDW_StatusErkenningKeuringsinstantie
    Public CusumstandKeuringsinstantie As Decimal
    Public StatusCusumstandOK As Boolean
    Public MerktekenWerkplaats As String
End Structure

Public Enum RDW_KentekenType
    Kentekenbewijs = 0
    Kentekencard = 1
    Vrijeingave = 2
    Overdracht = 3
    Eigen_Voertuig = 4
    ''' <summary>
    ''' Aliases: Kenteken equals Kentekenbewijs (0), and NummerKentekenCard equals Kentekencard (1).
    ''' </summary>
    Kenteken = Kentekenbewijs
    NummerKentekenCard = Kentekencard
End Enum

Public Enum RDW_Kwaliteitsklasse
    C = 0
    N = 1
    P = 2
End Enum

Public Enum RDW_Landcodes
    NL = 0
End Enum

Public Enum RDW_NAPStatus
    NAPlogisch = 0
    NAPonlogisch = 1
    Onvoldoendegegevens = 2
End Enum

Public Enum RDW_OKRBroncode
    SCH = 0
    ROB = 1
End Enum

''' <summary>
''' Powers of two in a UInteger, so providers can be combined as a mask. RDC_Gateway and CarsDas are
''' second names for RDC (1) and A2SP (8). Testprovider takes the next bit, 16.
''' </summary>
Public Enum RDW_Provider As UInteger
    RDC = 1UI
    VWE = 2UI
    ROB = 4UI
    A2SP = 8UI
    RDC_Gateway = RDC
    CarsDas = A2SP
    Testprovider = 16UI
End Enum

Public Enum RDW_RedenNietUitlezenVerbruik
    A = 0
    T = 1
    E = 2
    NVT = 3
End Enum

Public Enum RDW_SoortBevoegdheidKeurmeester
    AL = 0
    AZ = 1
    TA = 2
    SB = 3
    LP = 4
    AT = 5
End Enum

Public Enum RDW_SoortErkenningKeuringsinstantie
    AL = 0
    AZ = 1
    TA = 2
    SB = 3
    LP = 4
    RL = 5
    AT = 6
End Enum

Public Enum RDW_SoortLegitimatie
    R = 0
    P = 1
    N = 2
    V = 3
    I = 4
    Onbekend = 5
    BSN = 6
End Enum

Public Enum RDW_SoortMeldendeInstantie
    BED = 0
    PL = 1
    RDW = 2
    PTT = 3
    VAR = 4
    NVT = 5
End Enum

Public Enum RDW_SoortMeldingKeuringsinstantie
    IB = 0
    UB = 1
    PC = 2
    CI = 3
    CU = 4
    CP = 5
    KL = 6
End Enum

Public Enum RDW_SoortToegestaanObject
    LP = 0
    TA = 1
    SB = 2
    NVT = 3
End Enum

Public Enum RDW_StatusErkenningKeuringsinstantie
    A = 0
    T = 1
    F = 2
    I = 3
    E = 4
End Enum

Public Enum RDW_TechnischeEisAfhandelCode
    A = 0
    B = 1
    Geen = 2
End Enum

Public Enum RDW_Tellersoort
    Item5 = 0
    Item6 = 1
    Item7 = 2
    Onbekend = 3
End Enum

Public Enum RDW_TellerstandEenheid
    Kilometer = 0
    Miles = 1
    Uren = 2
    ''' <summary>
    ''' -1 marks the absence of a counter, which the signed default Integer base allows. Kilometers
    ''' and GeenEenheid alias 0 and -1, and OnbekendEenheid takes 3, after Uren's 2. An unset value
    ''' reads as Kilometer.
    ''' </summary>
    Geen_Teller = -1
    Kilometers = Kilometer
    GeenEenheid = Geen_Teller
    OnbekendEenheid = 3
End Enum

Public Enum RDW_Voertuigsoort
    A = 0
    B = 1
    C = 2
    D = 3
    G = 4
    L = 5
    M = 6
    P = 7
    Z = 8
    Geen = 9
End Enum

Public Enum RDW_Wokstatus
    J = 0
    N = 1
End Enum

Public Enum RDW_WoonwagenAanBoordVerwijzing
    WW = 0
    AB = 1
    ''' <summary>
    ''' Bracketed because To is a Visual Basic keyword. Its value is 2.
    ''' </summary>
    [TO] = 2
    BY = 3
    NVT = 4
End Enum

Public Enum ROB_FactuurStatusFactuur
    BC = 0
    BD = 1
    G = 2
    I = 3
    W = 4
End Enum

Public Enum ROB_FactuurStatusWerkOpdracht
    EF = 0
    G = 1
    ID = 2
    N = 3
    T = 4
    ''' <summary>
    ''' An unset status reads as EF, because EF is 0. Onbekend has to be set explicitly.
    ''' </summary>
    Onbekend = 5
End Enum

''' <summary>
''' An unset value reads as ACC, since ACC is 0.
''' </summary>
Public Enum ROB_StatusOpdrachtLeverancier
    ACC = 0
    LEV = 1
    LM = 2
    NAC = 3
End Enum

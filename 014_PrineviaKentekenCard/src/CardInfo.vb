' Holds the values from three registration records as strings and exposes them through read-only
' properties for display. SetData copies each record's values into private fields, but only for
' records that are not Nothing, so the object can be filled from a partial read; SetTestData fills
' the same fields with fixed sample values instead. The four Get...As... methods hand this object
' to CardImage or to the CardFront and CardBack controls, which read it back through the
' properties. ErrorMsg and HasErrors carry an error text alongside the data.
Imports EVR.Reader

Public Class CardInfo
    Public Sub New()
    End Sub

    Private m_RegistrationA As RegistrationA = Nothing
    Private m_RegistrationB As RegistrationB = Nothing
    Private m_RegistrationC As RegistrationC = Nothing

    ''' <summary>
    ''' Each record fills its own fixed set of fields, and no field is cleared here. A record passed
    ''' as Nothing leaves its fields at their current values. Those are empty strings on a new
    ''' object, but otherwise whatever an earlier SetData or SetTestData call left there.
    ''' </summary>
    Public Sub SetData(ByVal registrationA As RegistrationA, ByVal registrationB As RegistrationB, ByVal registrationC As RegistrationC)
        If registrationA IsNot Nothing Then
            ' Record A supplies A, the document number, C11 to C13, C4, E, D1 to D3, K, F1, G, S1,
            ' S2, P1 to P3 and Q.
            m_kenteken_A = registrationA.A
            m_documentnummer = registrationA.DocumentNumber
            m_naamHouder_C11 = registrationA.C11
            m_voorletters_C12 = registrationA.C12
            m_adresHouder_C13 = registrationA.C13
            m_eigendom_C4 = registrationA.C4
            m_voertuigidentificatienr_E = registrationA.E
            m_merk_D1 = registrationA.D1
            m_type_D2 = registrationA.D2
            m_handelsbenaming_D3 = registrationA.D3
            m_typegoedkeuringsnr_K = registrationA.K
            m_techMaxMassa_F1 = registrationA.F1
            m_massaRijklaar_G = registrationA.G
            m_zitplaatsen_S1 = registrationA.S1
            m_staanplaatsen_S2 = registrationA.S2

            m_cilinderinhoud_P1 = registrationA.P1
            m_vermogen_p2 = registrationA.P2
            m_brandstofEU_P3 = registrationA.P3
            m_vermogenGedeeldRijklaar_Q = registrationA.Q
        End If

        If registrationB IsNot Nothing Then
            ' Record B supplies J, R, V9, F2, F3, T, O1 and O2.
            m_voertuigCategorie_J = registrationB.J
            m_kleur_R = registrationB.R
            m_milKlasse_V9 = registrationB.V9
            m_toegMaxMassa_F2 = registrationB.F2
            m_toegMaxMassaComb_F3 = registrationB.F3
            m_maxSnelheid_T = registrationB.T
            m_trailerBreaked_O1 = registrationB.O1
            m_trailerUnBreaked_O2 = registrationB.O2
        End If

        If registrationC IsNot Nothing Then
            m_CVOVersie = registrationC.CVOVersion
            m_firstReg_B1 = registrationC.B1
            m_firstRegNL_B2 = registrationC.B2
            m_tenaamstelling_I = registrationC.I
        End If
    End Sub

    ''' <summary>
    ''' Each call creates a new CardFront and passes this object to its SetData, so the control sees
    ''' the values set at that moment.
    ''' </summary>
    Public Function GetCardFrontAsControl() As CardFront
        Dim res As New CardFront
        res.SetData(Me)
        Return res
    End Function

    Public Function GetCardBackAsControl() As CardBack
        Dim res As New CardBack
        res.SetData(Me)
        Return res
    End Function

    ''' <summary>
    ''' Renders a fresh bitmap on every call through CardImage.GetCardFront. The caller owns the
    ''' returned bitmap and is responsible for disposing it.
    ''' </summary>
    Public Function GetCardFrontAsBitmap() As Bitmap
        Return CardImage.GetCardFront(Me)
    End Function

    Public Function GetCardBackAsBitmap() As Bitmap
        Return CardImage.GetCardBack(Me)
    End Function

    ''' <summary>
    ''' Free-form error text. Setting it to Nothing or an empty string makes HasErrors false again.
    ''' </summary>
    Public Property ErrorMsg() As String
        Get
            Return m_ErrorMessage
        End Get
        Set(ByVal value As String)
            m_ErrorMessage = value
        End Set
    End Property

    Public ReadOnly Property HasErrors() As Boolean
        Get
            Return Not String.IsNullOrEmpty(m_ErrorMessage)
        End Get
    End Property

    ''' <summary>
    ''' Every field starts as an empty string, so the properties return empty text, not Nothing,
    ''' until SetData or SetTestData assigns them.
    ''' </summary>
    Private m_ErrorMessage As String = ""
    Private m_kenteken_A As String = ""
    Private m_documentnummer As String = ""
    Private m_naamHouder_C11 As String = ""
    Private m_voorletters_C12 As String = ""
    Private m_adresHouder_C13 As String = ""
    Private m_eigendom_C4 As String = ""
    Private m_voertuigidentificatienr_E As String = ""
    Private m_merk_D1 As String = ""
    Private m_type_D2 As String = ""
    Private m_handelsbenaming_D3 As String = ""
    Private m_typegoedkeuringsnr_K As String = ""
    Private m_techMaxMassa_F1 As String = ""
    Private m_massaRijklaar_G As String = ""
    Private m_zitplaatsen_S1 As String = ""
    Private m_staanplaatsen_S2 As String = ""

    Private m_cilinderinhoud_P1 As String = ""
    Private m_vermogen_p2 As String = ""
    Private m_brandstofEU_P3 As String = ""
    Private m_vermogenGedeeldRijklaar_Q As String = ""

    Private m_voertuigCategorie_J As String = ""
    Private m_kleur_R As String = ""
    Private m_milKlasse_V9 As String = ""
    Private m_toegMaxMassa_F2 As String = ""
    Private m_toegMaxMassaComb_F3 As String = ""
    Private m_maxSnelheid_T As String = ""
    Private m_trailerBreaked_O1 As String = ""
    Private m_trailerUnBreaked_O2 As String = ""

    Private m_CVOVersie As String = ""
    Private m_firstReg_B1 As String = ""
    Private m_firstRegNL_B2 As String = ""
    Private m_tenaamstelling_I As String = ""

    Public ReadOnly Property Kenteken_A() As String
        Get
            Return m_kenteken_A
        End Get
    End Property

    Public ReadOnly Property Documentnummer() As String
        Get
            Return m_documentnummer
        End Get
    End Property

    Public ReadOnly Property NaamHouder_C11() As String
        Get
            Return m_naamHouder_C11
        End Get
    End Property

    Public ReadOnly Property Voorletters_C12() As String
        Get
            Return m_voorletters_C12
        End Get
    End Property

    Public ReadOnly Property AdresHouder_C13() As String
        Get
            Return m_adresHouder_C13
        End Get
    End Property

    Public ReadOnly Property Eigendom_C4() As String
        Get
            Return m_eigendom_C4
        End Get
    End Property

    Public ReadOnly Property Voertuigidentificatienr_E() As String
        Get
            Return m_voertuigidentificatienr_E
        End Get
    End Property

    ''' <summary>
    ''' Not stored. It is recomputed on each read by EVR.Utils.Helper.ExtractMeldcode from the
    ''' current E value, so it follows any later SetData call.
    ''' </summary>
    Public ReadOnly Property Meldcode() As String
        Get
            Return EVR.Utils.Helper.ExtractMeldcode(m_voertuigidentificatienr_E)
        End Get
    End Property


    Public ReadOnly Property Merk_D1() As String
        Get
            Return m_merk_D1
        End Get
    End Property

    Public ReadOnly Property Type_D2() As String
        Get
            Return m_type_D2
        End Get
    End Property

    Public ReadOnly Property Handelsbenaming_D3() As String
        Get
            Return m_handelsbenaming_D3
        End Get
    End Property

    Public ReadOnly Property Typegoedkeuringsnr_K() As String
        Get
            Return m_typegoedkeuringsnr_K
        End Get
    End Property

    Public ReadOnly Property TechMaxMassa_F1() As String
        Get
            Return m_techMaxMassa_F1
        End Get
    End Property

    Public ReadOnly Property MassaRijklaar_G() As String
        Get
            Return m_massaRijklaar_G
        End Get
    End Property

    Public ReadOnly Property Zitplaatsen_S1() As String
        Get
            Return m_zitplaatsen_S1
        End Get
    End Property

    Public ReadOnly Property Staanplaatsen_S2() As String
        Get
            Return m_staanplaatsen_S2
        End Get
    End Property

    Public ReadOnly Property Cilinderinhoud_P1() As String
        Get
            Return m_cilinderinhoud_P1
        End Get
    End Property

    Public ReadOnly Property Vermogen_p2() As String
        Get
            Return m_vermogen_p2
        End Get
    End Property

    Public ReadOnly Property BrandstofEU_P3() As String
        Get
            Return m_brandstofEU_P3
        End Get
    End Property

    Public ReadOnly Property VermogenGedeeldRijklaar_Q() As String
        Get
            Return m_vermogenGedeeldRijklaar_Q
        End Get
    End Property

    Public ReadOnly Property VoertuigCategorie_J() As String
        Get
            Return m_voertuigCategorie_J
        End Get
    End Property

    Public ReadOnly Property Kleur_R() As String
        Get
            Return m_kleur_R
        End Get
    End Property

    Public ReadOnly Property MilKlasse_V9() As String
        Get
            Return m_milKlasse_V9
        End Get
    End Property

    Public ReadOnly Property ToegMaxMassa_F2() As String
        Get
            Return m_toegMaxMassa_F2
        End Get
    End Property

    Public ReadOnly Property ToegMaxMassaComb_F3() As String
        Get
            Return m_toegMaxMassaComb_F3
        End Get
    End Property

    Public ReadOnly Property MaxSnelheid_T() As String
        Get
            Return m_maxSnelheid_T
        End Get
    End Property

    ''' <summary>
    ''' Backed by m_trailerBreaked_O1, which SetData fills from record B's O1.
    ''' </summary>
    Public ReadOnly Property AanhangwagenGeremd_O1() As String
        Get
            Return m_trailerBreaked_O1
        End Get
    End Property

    Public ReadOnly Property AanhangwagenOngeremd_O2() As String
        Get
            Return m_trailerUnBreaked_O2
        End Get
    End Property

    Public ReadOnly Property CVOVersie() As String
        Get
            Return m_CVOVersie
        End Get
    End Property

    ''' <summary>
    ''' Backed by m_firstReg_B1 from record C. The raw string is returned here, and only CardImage
    ''' converts it for display.
    ''' </summary>
    Public ReadOnly Property EersteToelating_B1() As String
        Get
            Return m_firstReg_B1
        End Get
    End Property

    Public ReadOnly Property EersteToelatingNL_B2() As String
        Get
            Return m_firstRegNL_B2
        End Get
    End Property

    Public ReadOnly Property Tenaamstelling_I() As String
        Get
            Return m_tenaamstelling_I
        End Get
    End Property

    ''' <summary>
    ''' Fills the fields with fixed sample values so both sides can be rendered without a reader. A
    ''' null or empty kenteken falls back to the built-in sample string, and any other value is used
    ''' as given.
    ''' </summary>
    Public Sub SetTestData(Optional ByVal kenteken As String = Nothing)
        If String.IsNullOrEmpty(kenteken) Then
            m_kenteken_A = "89-GD-NS"
        Else
            m_kenteken_A = kenteken
        End If
        m_documentnummer = "0042398278"
        m_naamHouder_C11 = "de Tester"
        m_voorletters_C12 = "TT"
        m_adresHouder_C13 = "Straat 15"
        m_voertuigidentificatienr_E = "MA3EFA11S00481302"
        m_merk_D1 = "SUZUKI"
        m_type_D2 = "-"
        m_handelsbenaming_D3 = "ALTO"
        m_typegoedkeuringsnr_K = "e6*93/81*0025*02"
        m_techMaxMassa_F1 = "1170 kg"
        m_massaRijklaar_G = "805 kg"
        m_zitplaatsen_S1 = "5"
        m_staanplaatsen_S2 = "n.v.t."

        m_cilinderinhoud_P1 = "993 cm3"
        m_vermogen_p2 = "40,00 kW"
        m_brandstofEU_P3 = "B"
        m_vermogenGedeeldRijklaar_Q = "n.v.t."

        m_voertuigCategorie_J = "M1 AB"
        m_kleur_R = "Geel"
        m_milKlasse_V9 = "-"
        m_toegMaxMassa_F2 = "1170 kg"
        m_toegMaxMassaComb_F3 = "n.v.t."
        m_maxSnelheid_T = "n.v.t."
        m_trailerBreaked_O1 = "-"
        m_trailerUnBreaked_O2 = "-"


        ' The three date values are set as 8-digit strings, the form CardImage passes to
        ' EEYYMMDDToNLDate. m_eigendom_C4, m_CVOVersie and m_ErrorMessage are not touched and keep
        ' their current values.
        m_firstReg_B1 = "20001009"
        m_firstRegNL_B2 = "20001009"
        m_tenaamstelling_I = "20140823"

    End Sub

End Class

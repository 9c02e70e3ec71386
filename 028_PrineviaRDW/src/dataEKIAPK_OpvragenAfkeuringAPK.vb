' Holds one request object and one response object as a pair; both are created up front, so
' neither is Nothing until a caller assigns a replacement. The setters clean up input as it
' arrives. Identifier strings are upper-cased after GenericFunctions.FixNothing, and meldcode
' values are kept only when they have exactly four characters. Date-time values pass through
' GenericFunctions.FixZuluBugRDW, and the date fields also lose their time part. The response
' derives Steekproef from the quarantine end time, and the shared TellerstandFromString turns
' counter text into an Integer suitable for Tellerstand.
Imports Prinevia.Generic


Public Class dataEKIAPK_OpvragenAfkeuringAPK
    'EKIAFKEURING
    Private m_aanvraag As New aanvraagClass
    ''' <summary>
    ''' Same eager creation as the request, so a response can be filled field by field without first
    ''' constructing an antwoordClass.
    ''' </summary>
    Private m_antwoord As New antwoordClass

    Public Property Aanvraag() As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)

            m_aanvraag = value
        End Set
    End Property

    Public Property Antwoord() As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property

    ''' <summary>
    ''' Request data: members without a custom setter keep exactly what was assigned, and the
    ''' erkenning kind starts as AL unless it is changed.
    ''' </summary>
    Public Class aanvraagClass
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        Private m_kINummerMelding As String
        Private m_soortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
        Private m_pasnummerKeurmeester As String
        Private m_pincodeKeurmeester As String
        Private m_chassisnummer As String


        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                ' FixNothing runs before ToUpper, so the stored RDC number is always the
                ' upper-cased result; Kenteken below applies the same rule.
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper()
            End Set
        End Property

        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                m_kenteken = GenericFunctions.FixNothing(value).ToUpper()
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                ' Only a non-Nothing value of exactly four characters is kept; anything else
                ' becomes "0000". For example, Nothing, "12" and "12345" all store "0000", while
                ' "0412" is stored as given. The characters themselves are not checked, so any
                ' four characters pass.
                If value IsNot Nothing AndAlso value.Length = 4 Then
                    m_meldcode = value
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property KINummerMelding() As String
            Get
                Return m_kINummerMelding
            End Get
            Set(ByVal value As String)
                m_kINummerMelding = value
            End Set
        End Property

        Public Property SoortErkenningKeuringsinstantie() As RDW_SoortErkenningKeuringsinstantie
            Get
                Return m_soortErkenningKeuringsinstantie
            End Get
            Set(ByVal value As RDW_SoortErkenningKeuringsinstantie)
                m_soortErkenningKeuringsinstantie = value
            End Set
        End Property

        ''' <summary>
        ''' Pass number and pin code are stored unchanged, with no trimming, case change or length
        ''' check, unlike Meldcode.
        ''' </summary>
        Public Property PasnummerKeurmeester() As String
            Get
                Return m_pasnummerKeurmeester
            End Get
            Set(ByVal value As String)
                m_pasnummerKeurmeester = value
            End Set
        End Property

        Public Property PincodeKeurmeester() As String
            Get
                Return m_pincodeKeurmeester
            End Get
            Set(ByVal value As String)
                m_pincodeKeurmeester = value
            End Set
        End Property

        Public Property Chassisnummer() As String
            Get
                Return m_chassisnummer
            End Get
            Set(ByVal value As String)
                m_chassisnummer = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Response data: the address, the added object and both lists start as new objects, the
    ''' counter unit starts as Kilometer and the erkenning kind as AL, so a response that never sets
    ''' them still returns these defaults.
    ''' </summary>
    Public Class antwoordClass
        Private m_adresSteekproef As New RDW_Adres
        Private m_toegevoegdObject As New RDW_ToegevoegdObjectAPK
        Private m_chassisnummer As String
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        Private m_kINummerMelding As String
        Private m_kINummerInrichting As String
        Private m_soortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_pasnummerKeurmeester As String
        Private m_pincodeKeurmeester As String
        ''' <summary>
        ''' Never Nothing on a fresh response; the setter replaces the list reference and accepts
        ''' any list, including Nothing.
        ''' </summary>
        Private m_voertuigGebreken As New List(Of RDW_VoertuigGebrek)
        ''' <summary>
        ''' MinValue marks that no quarantine end is stored; Steekproef compares against this same
        ''' value.
        ''' </summary>
        Private m_eindeQuarantaineTijd As DateTime = DateTime.MinValue
        Private m_transactiecodeErkenning As String
        Private m_meldingsdatumKeuringsinstantie As DateTime
        Private m_meldingstijdKeuringsinstantie As DateTime
        Private m_rdwMelding As String
        Private m_vervaldatumKeuring As DateTime
        Private m_alleVelden As New List(Of PropertyList)

        Public Property AdresSteekproef() As RDW_Adres
            Get
                Return m_adresSteekproef
            End Get
            Set(ByVal value As RDW_Adres)
                m_adresSteekproef = value
            End Set
        End Property

        Public Property ToegevoegdObject() As RDW_ToegevoegdObjectAPK
            Get
                Return m_toegevoegdObject
            End Get
            Set(ByVal value As RDW_ToegevoegdObjectAPK)
                m_toegevoegdObject = value
            End Set
        End Property

        Public Property Chassisnummer() As String
            Get
                Return m_chassisnummer
            End Get
            Set(ByVal value As String)
                m_chassisnummer = value
            End Set
        End Property

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper()
            End Set
        End Property

        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                m_kenteken = GenericFunctions.FixNothing(value).ToUpper()
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing AndAlso value.Length = 4 Then
                    m_meldcode = value
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property KINummerMelding() As String
            Get
                Return m_kINummerMelding
            End Get
            Set(ByVal value As String)
                m_kINummerMelding = value
            End Set
        End Property

        Public Property KINummerInrichting() As String
            Get
                Return m_kINummerInrichting
            End Get
            Set(ByVal value As String)
                m_kINummerInrichting = value
            End Set
        End Property

        Public Property SoortErkenningKeuringsinstantie() As RDW_SoortErkenningKeuringsinstantie
            Get
                Return m_soortErkenningKeuringsinstantie
            End Get
            Set(ByVal value As RDW_SoortErkenningKeuringsinstantie)
                m_soortErkenningKeuringsinstantie = value
            End Set
        End Property

        Public Property Tellerstand() As Integer
            Get
                Return m_tellerstand
            End Get
            Set(ByVal value As Integer)
                m_tellerstand = value
            End Set
        End Property

        Public Property TellerEenheid() As RDW_TellerstandEenheid
            Get
                Return m_tellerEenheid
            End Get
            Set(ByVal value As RDW_TellerstandEenheid)
                m_tellerEenheid = value
            End Set
        End Property

        Public Property PasnummerKeurmeester() As String
            Get
                Return m_pasnummerKeurmeester
            End Get
            Set(ByVal value As String)
                m_pasnummerKeurmeester = value
            End Set
        End Property

        Public Property PincodeKeurmeester() As String
            Get
                Return m_pincodeKeurmeester
            End Get
            Set(ByVal value As String)
                m_pincodeKeurmeester = value
            End Set
        End Property

        Public Property VoertuigGebreken() As List(Of RDW_VoertuigGebrek)
            Get
                Return m_voertuigGebreken
            End Get
            Set(ByVal value As List(Of RDW_VoertuigGebrek))
                m_voertuigGebreken = value
            End Set
        End Property

        Public Property EindeQuarantaineTijd() As DateTime
            Get
                Return m_eindeQuarantaineTijd
            End Get
            Set(ByVal value As DateTime)
                ' The value is stored after GenericFunctions.FixZuluBugRDW has processed it, so
                ' the getter can return something other than what was assigned.
                m_eindeQuarantaineTijd = GenericFunctions.FixZuluBugRDW(value)
            End Set
        End Property

        Public ReadOnly Property Steekproef() As Boolean
            Get
                ' True only when the stored quarantine end differs from MinValue, so a fresh
                ' response reports False. There is no setter; Steekproef changes only through
                ' EindeQuarantaineTijd.
                Return m_eindeQuarantaineTijd <> DateTime.MinValue
            End Get
        End Property

        Public Property TransactiecodeErkenning() As String
            Get
                Return m_transactiecodeErkenning
            End Get
            Set(ByVal value As String)
                m_transactiecodeErkenning = value
            End Set
        End Property

        Public Property MeldingsdatumKeuringsinstantie() As DateTime
            Get
                Return m_meldingsdatumKeuringsinstantie
            End Get
            Set(ByVal value As DateTime)
                ' MinValue is stored as is and skips FixZuluBugRDW, so an unset date stays
                ' recognisable. Any other value is processed first and then cut to its date, so a
                ' time such as 14:30 becomes midnight of the processed day.
                If value <> DateTime.MinValue Then
                    m_meldingsdatumKeuringsinstantie = GenericFunctions.FixZuluBugRDW(value).Date
                Else
                    m_meldingsdatumKeuringsinstantie = value
                End If
            End Set
        End Property

        Public Property MeldingstijdKeuringsinstantie() As DateTime
            Get
                Return m_meldingstijdKeuringsinstantie
            End Get
            Set(ByVal value As DateTime)
                ' Unlike the date field, the time keeps its full date-time value after processing,
                ' and MinValue gets no special handling here.
                m_meldingstijdKeuringsinstantie = GenericFunctions.FixZuluBugRDW(value)
            End Set
        End Property

        Public Property RDWMelding() As String
            Get
                Return m_rdwMelding
            End Get
            Set(ByVal value As String)
                m_rdwMelding = value
            End Set
        End Property

        Public Property VervaldatumKeuring() As DateTime
            Get
                Return m_vervaldatumKeuring
            End Get
            Set(ByVal value As DateTime)
                ' Same MinValue rule as MeldingsdatumKeuringsinstantie: an unset expiry stays
                ' MinValue, and any other value is processed and then stripped of its time.
                If value <> DateTime.MinValue Then
                    m_vervaldatumKeuring = GenericFunctions.FixZuluBugRDW(value).Date
                Else
                    m_vervaldatumKeuring = value
                End If
            End Set
        End Property

        Public Property AlleVelden() As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property

        ''' <summary>
        ''' Shared, so callers can convert text before any response exists and assign the result to
        ''' Tellerstand.
        ''' </summary>
        Public Shared Function TellerstandFromString(ByVal value As String) As Integer
            value = GenericFunctions.FixNothing(value)

            ' Each of these returns 0: "GT" in any letter case, an empty or whitespace-only
            ' string, and any text that IsNumeric rejects. For example, "gt", "   " and "abc" each
            ' give 0. OrElse stops at the first true test.
            If value.ToUpper = "GT" OrElse value.Trim = "" OrElse Not IsNumeric(value) Then
                Return 0
            Else
                ' CInt converts the numeric text, so "123456" returns 123456. A fractional value
                ' is rounded to the nearest integer, with ties going to even, and a numeric string
                ' outside the Integer range makes CInt throw an OverflowException.
                Return CInt(value)
            End If

        End Function
    End Class
End Class

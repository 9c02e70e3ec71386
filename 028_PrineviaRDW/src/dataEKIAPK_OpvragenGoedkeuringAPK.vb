' Pairs one request object and one response object, both created up front. The setters apply the
' same normalising rules as dataEKIAPK_OpvragenAfkeuringAPK: identifiers are upper-cased after
' FixNothing, meldcodes are forced to four characters, and date-times pass through FixZuluBugRDW.
' The request holds only identifying fields, with no pass number or pin code. The response matches
' the rejection response member for member except that it has no pin code field.
Imports Prinevia.Generic


Public Class dataEKIAPK_OpvragenGoedkeuringAPK
    ''' <summary>
    ''' Exists from construction, so Aanvraag never returns Nothing unless a caller assigns Nothing
    ''' through the setter.
    ''' </summary>
    Private m_aanvraag As New aanvraagClass
    ''' <summary>
    ''' Same eager creation for the response; the setter swaps in a whole new antwoordClass.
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
    ''' Request data: the erkenning kind defaults to AL, and only RDCNummer, Kenteken and Meldcode
    ''' transform what is assigned.
    ''' </summary>
    Public Class aanvraagClass
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        Private m_kINummerMelding As String
        Private m_soortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
        Private m_chassisnummer As String


        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                ' The result of FixNothing is upper-cased before storing, and Kenteken below does
                ' the same, so lower-case input ends up in capitals.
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
                ' Length is the only test: "A1B2" is kept, while "A1B", an empty string or Nothing
                ' each store "0000".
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

        Public Property Chassisnummer() As String
            Get
                Return m_chassisnummer
            End Get
            Set(ByVal value As String)
                ' Stored exactly as given, without the upper-casing that Kenteken receives.
                m_chassisnummer = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Response data with defaults: a new address, added object and lists, Kilometer as the counter
    ''' unit and AL as the erkenning kind.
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
        ''' <summary>
        ''' Starts as an empty list; the setter can replace it, even with Nothing.
        ''' </summary>
        Private m_voertuigGebreken As New List(Of RDW_VoertuigGebrek)
        ''' <summary>
        ''' MinValue means no quarantine end is known, and Steekproef reads exactly this value.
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
                ' Stored after FixZuluBugRDW, so a read can return a different value than was
                ' written.
                m_eindeQuarantaineTijd = GenericFunctions.FixZuluBugRDW(value)
            End Set
        End Property

        Public ReadOnly Property Steekproef() As Boolean
            Get
                ' False for a fresh response and True once a quarantine end other than MinValue is
                ' stored; there is no setter.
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
                ' MinValue bypasses FixZuluBugRDW and is kept as the unset marker. Other values
                ' are processed and then truncated to midnight.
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
                ' The full date-time is kept after processing; no MinValue exception and no
                ' truncation.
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
                If value <> DateTime.MinValue Then
                    ' The expiry date follows the same rule: MinValue passes unchanged, and
                    ' anything else is processed and cut to its date.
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
        ''' Converts counter text to an Integer that can be assigned to Tellerstand.
        ''' </summary>
        Public Shared Function TellerstandFromString(ByVal value As String) As Integer
            value = GenericFunctions.FixNothing(value)

            ' "GT" in any case, blank text or non-numeric text returns 0. For example, "Gt" and
            ' "x1" both give 0.
            If value.ToUpper = "GT" OrElse value.Trim = "" OrElse Not IsNumeric(value) Then
                Return 0
            Else
                ' CInt rounds fractional numeric text, with ties going to even, and throws an
                ' OverflowException for numbers outside the Integer range. For example, "98765"
                ' gives 98765.
                Return CInt(value)
            End If

        End Function
    End Class
End Class

' Holds two nested data objects, Aanvraag and Antwoord, which are created along with the outer
' object and can be replaced through its properties. Both mirror the pair in
' dataEKIAPK_MeldingAfkeuringAPK, and aanvraagClass adds AdresSteekproef, Klantreferentie, a plain
' Cusumstand string, a non-nullable SteekproefKIIndicator and a SteekproefGegevensClass instance,
' all stored without conversion. In antwoordClass three getters derive their result: Steekproef
' from the indicator or the quarantine end, TransactieID with a fallback to
' TransactiecodeErkenning, and Cusumstand as a display text. Its date setters pass values through
' GenericFunctions.FixZuluBugRDW, and TellerstandFromString parses counter text into the Integer
' held by Tellerstand.
Imports Prinevia.Generic

Public Class dataEKIAPK_MeldingGoedkeuringAPK
    ''' <summary>
    ''' Both nested objects exist from construction, so the Aanvraag and Antwoord getters return a
    ''' usable instance unless a caller replaces it with Nothing.
    ''' </summary>
    Private m_aanvraag As New aanvraagClass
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

    Public Class aanvraagClass

        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        Private m_kINummerMelding As String
        ''' <summary>
        ''' A new request starts at Licht, AL, PC, Kilometer and NVT, with Tellerstand at 0 and the
        ''' backed string fields at Nothing until they are set.
        ''' </summary>
        Private m_indicatieLichtZwaar As RDW_IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
        Private m_soortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
        Private m_soortMeldingKeuringsinstantie As RDW_SoortMeldingKeuringsinstantie = RDW_SoortMeldingKeuringsinstantie.PC
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_pasnummerKeurmeester As String
        Private m_pincodeKeurmeester As String
        ''' <summary>
        ''' Starts as an empty list, ready for appending.
        ''' </summary>
        Private m_voertuigGebreken As New List(Of RDW_VoertuigGebrek)
        ''' <summary>
        ''' Created with the request, so callers can set its members through AdresSteekproef without
        ''' building an RDW_Adres first.
        ''' </summary>
        Private m_adresSteekproef As RDW_Adres = New RDW_Adres
        Public Property RedenNietUitlezenVerbruik As RDW_RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.NVT

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                ' Upper-cased on assignment, so 'ab12cd' is read back as 'AB12CD'. The getter
                ' returns Nothing only before the first assignment.
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                ' Kenteken is upper-cased in the same way as RDCNummer.
                m_kenteken = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                ' Keeps the value only when it has exactly four characters. Nothing, '' or '12345'
                ' all become '0000', while 'AB12' is kept because the content is not checked.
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

        Public Property IndicatieLichtZwaar() As RDW_IndicatieLichtZwaar
            Get
                Return m_indicatieLichtZwaar
            End Get
            Set(ByVal value As RDW_IndicatieLichtZwaar)
                m_indicatieLichtZwaar = value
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

        Public Property SoortMeldingKeuringsinstantie() As RDW_SoortMeldingKeuringsinstantie
            Get
                Return m_soortMeldingKeuringsinstantie
            End Get
            Set(ByVal value As RDW_SoortMeldingKeuringsinstantie)
                m_soortMeldingKeuringsinstantie = value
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
                ' Returns the held list, not a copy, so additions made through this property
                ' change the request. The setter only swaps the reference.
                Return m_voertuigGebreken
            End Get
            Set(ByVal value As List(Of RDW_VoertuigGebrek))
                m_voertuigGebreken = value
            End Set
        End Property

        Public Function TellerstandAsString() As String
            ' Formats the Integer with ToString, so 2500 gives '2500' and 0 gives '0'.
            Return Tellerstand.ToString
        End Function

        Public Property AdresSteekproef() As RDW_Adres
            Get
                Return m_adresSteekproef
            End Get
            Set(ByVal value As RDW_Adres)
                m_adresSteekproef = value
            End Set
        End Property
        ''' <summary>
        ''' These auto-properties store whatever is assigned. Cusumstand here is a plain string
        ''' without the 'G' check that antwoordClass applies, and SteekproefKIIndicator is a plain
        ''' Boolean that starts False.
        ''' </summary>
        Public Property Klantreferentie As String
        Public Property Cusumstand As String
        Public Property SteekproefKIIndicator As Boolean
        ''' <summary>
        ''' Created with each request, so SteekproefGegevens is never Nothing unless a caller
        ''' assigns Nothing.
        ''' </summary>
        Public Property SteekproefGegevens As New SteekproefGegevensClass
    End Class

    ''' <summary>
    ''' Plain holder for the steekproef details. SteekproefKeuzeOmschrijving starts as '', the two
    ''' counts start at 0, and Letter and Protocol start as Nothing.
    ''' </summary>
    Public Class SteekproefGegevensClass
        Public Property SteekproefKeuzeOmschrijving As String = ""
        Public Property GeringdAantal As Integer
        Public Property OnderzochtAantal As Integer
        Public Property Letter As String
        Public Property Protocol As String
    End Class

    Public Class antwoordClass

        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        ''' <summary>
        ''' These two start as empty strings rather than Nothing, so reading them on a fresh reply
        ''' gives ''.
        ''' </summary>
        Private m_kINummerMelding As String = ""
        Private m_kINummerInrichting As String = ""
        ''' <summary>
        ''' The enum fields start at Licht, AL, PC, Kilometer, N and NVT until they are set.
        ''' </summary>
        Private m_indicatieLichtZwaar As RDW_IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
        Private m_soortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
        Private m_soortMeldingKeuringsinstantie As RDW_SoortMeldingKeuringsinstantie = RDW_SoortMeldingKeuringsinstantie.PC
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_pasnummerKeurmeester As String
        Private m_pincodeKeurmeester As String
        Private m_voertuigGebreken As New List(Of RDW_VoertuigGebrek)
        ''' <summary>
        ''' Nothing for a DateTime is DateTime.MinValue, the value that Steekproef treats as no
        ''' quarantine end.
        ''' </summary>
        Private m_eindeQuarantaineTijd As DateTime = Nothing
        ''' <summary>
        ''' Nullable so that 'not given' differs from False. While it is Nothing, Steekproef looks
        ''' at EindeQuarantaineTijd.
        ''' </summary>
        Public Property SteekproefKIIndicator As Boolean? = Nothing
        Private m_transactiecodeErkenning As String
        ''' <summary>
        ''' Starts as Nothing, so TransactieID returns TransactiecodeErkenning until an ID is set.
        ''' </summary>
        Private m_transactieID As String = Nothing
        Private m_kwaliteitsklasseKeuringsinstantie As RDW_Kwaliteitsklasse = RDW_Kwaliteitsklasse.N
        Private m_meldingsdatumKeuringsinstantie As DateTime
        Private m_meldingstijdKeuringsinstantie As DateTime
        ''' <summary>
        ''' An empty code makes Cusumstand read 'OK' on a fresh reply.
        ''' </summary>
        Private m_Cusumstand As String = ""
        Private m_rdwMelding As String
        Private m_vervaldatumKeuring As DateTime
        Public Property RedenNietUitlezenVerbruik As RDW_RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.NVT
        ''' <summary>
        ''' Starts as an empty list and is only stored and returned by AlleVelden.
        ''' </summary>
        Private m_alleVelden As List(Of PropertyList) = New List(Of PropertyList)


        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                m_kenteken = GenericFunctions.FixNothing(value).ToUpper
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

        Public Property IndicatieLichtZwaar() As RDW_IndicatieLichtZwaar
            Get
                Return m_indicatieLichtZwaar
            End Get
            Set(ByVal value As RDW_IndicatieLichtZwaar)
                m_indicatieLichtZwaar = value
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

        Public Property SoortMeldingKeuringsinstantie() As RDW_SoortMeldingKeuringsinstantie
            Get
                Return m_soortMeldingKeuringsinstantie
            End Get
            Set(ByVal value As RDW_SoortMeldingKeuringsinstantie)
                m_soortMeldingKeuringsinstantie = value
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
                ' Every value goes through FixZuluBugRDW, MinValue included, and the time of day
                ' is kept.
                m_eindeQuarantaineTijd = GenericFunctions.FixZuluBugRDW(value)
            End Set
        End Property
        Public ReadOnly Property Steekproef As Boolean
            Get
                ' A set indicator decides alone: if it is False, the result is False even when a
                ' quarantine end is present.
                If SteekproefKIIndicator.HasValue Then Return SteekproefKIIndicator.Value
                ' With no indicator, the result is True exactly when the quarantine end differs
                ' from DateTime.MinValue, so a fresh reply gives False.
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

        'reference number voor opgave sanctie-informatie
        Public Property TransactieID() As String
            Get
                ' A Nothing or '' ID makes the getter return TransactiecodeErkenning instead. With
                ' ID Nothing and code 'E7' the result is 'E7'; once the ID is 'R2', it is 'R2'.
                If String.IsNullOrEmpty(m_transactieID) Then
                    Return m_transactiecodeErkenning
                End If
                Return m_transactieID
            End Get
            Set(ByVal value As String)
                m_transactieID = value
            End Set
        End Property

        Public Property KwaliteitsklasseKeuringsinstantie() As RDW_Kwaliteitsklasse
            Get
                Return m_kwaliteitsklasseKeuringsinstantie
            End Get
            Set(ByVal value As RDW_Kwaliteitsklasse)
                m_kwaliteitsklasseKeuringsinstantie = value
            End Set
        End Property

        Public Property MeldingsdatumKeuringsinstantie() As DateTime
            Get
                Return m_meldingsdatumKeuringsinstantie
            End Get
            Set(ByVal value As DateTime)
                ' In Visual Basic this compares with DateTime.MinValue. MinValue is stored as it
                ' came, and any other date is passed through FixZuluBugRDW and then cut to
                ' midnight, so 09:15 on a day becomes 00:00 that day.
                If value <> Nothing Then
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
                ' Unlike MeldingsdatumKeuringsinstantie, there is no MinValue check and no
                ' truncation, so the time part is kept.
                m_meldingstijdKeuringsinstantie = GenericFunctions.FixZuluBugRDW(value)
            End Set
        End Property

        Public Property Cusumstand() As String
            Get
                ' The getter returns a display text. Only the stored code 'G' gives the warning
                ' text, and every other code, including '', gives 'OK'. Passing the read text back
                ' into the setter therefore does not keep a 'G' state.
                If m_Cusumstand = "G" Then
                    Return "Een of meer van uw erkenningen bevinden zich in de gevarenzone! (G)"
                Else
                    Return "OK"
                End If
            End Get
            Set(ByVal value As String)

                ' Nothing and '' are stored as ''. Other text is upper-cased, so 'g' is stored as
                ' 'G' and triggers the warning.
                If String.IsNullOrEmpty(value) Then
                    m_Cusumstand = ""
                Else
                    m_Cusumstand = value.ToUpper
                End If

            End Set
        End Property

        Public Property RDWMelding() As String
            Get
                Return m_rdwMelding
            End Get
            Set(value As String)
                m_rdwMelding = value
            End Set
        End Property

        Public Property AlleVelden As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property

        Public Property VervaldatumKeuring() As DateTime
            Get
                Return m_vervaldatumKeuring
            End Get
            Set(ByVal value As DateTime)
                ' MinValue is kept as given. Any other date goes through FixZuluBugRDW and is cut
                ' to midnight, matching MeldingsdatumKeuringsinstantie.
                If value <> Nothing Then
                    m_vervaldatumKeuring = GenericFunctions.FixZuluBugRDW(value).Date
                Else
                    m_vervaldatumKeuring = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Shared, so text can be converted without an instance before it is assigned to
        ''' Tellerstand.
        ''' </summary>
        Public Shared Function TellerstandFromString(ByVal value As String) As Integer
            value = GenericFunctions.FixNothing(value)
            ' Gives 0 for 'GT' in any letter case, for empty or whitespace-only text and for text
            ' IsNumeric rejects under the current culture.
            If value.ToUpper = "GT" OrElse value.Trim = "" OrElse Not IsNumeric(value) Then
                Return 0
            Else
                ' CInt rounds fractional text, with halves going to even. Numeric text outside the
                ' Integer range, such as '3000000000', passes IsNumeric, and then CInt throws an
                ' OverflowException.
                Return CInt(value)
            End If
        End Function

    End Class


End Class

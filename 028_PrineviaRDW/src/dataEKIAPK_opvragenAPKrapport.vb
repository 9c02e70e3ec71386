' Pairs a request object with a response object, both created up front. The request identifies its
' subject by RDC number, kenteken, KI number, erkenning kind, transaction code and a date and
' time. The response echoes those identifiers and adds the report as a raw byte array, a message
' string and a list of all fields. The request setters only upper-case the two identifiers and
' drop the time from the date. The response date-time setters also pass values through
' FixZuluBugRDW, and they leave a MinValue date untouched.
Imports Prinevia.Generic


Public Class dataEKIAPK_opvragenAPKrapport
    ''' <summary>
    ''' Created eagerly so callers can fill Aanvraag without constructing it; the setter replaces it
    ''' wholesale.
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

    ''' <summary>
    ''' Request data: the erkenning kind starts as AL, and the two DateTime fields start at the
    ''' DateTime default until set.
    ''' </summary>
    Public Class aanvraagClass
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_kINummerMelding As String
        Private m_soortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
        Private m_transactiecodeErkenning As String
        Private m_meldingsdatumKeuringsinstantie As DateTime
        Private m_meldingstijdKeuringsinstantie As DateTime

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                ' The FixNothing result is upper-cased, and Kenteken below follows the same rule.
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
                ' Only the time part is dropped, with no FixZuluBugRDW and no MinValue test;
                ' MinValue.Date is MinValue itself, so an unset date is preserved anyway.
                m_meldingsdatumKeuringsinstantie = value.Date
            End Set
        End Property

        Public Property MeldingstijdKeuringsinstantie() As DateTime
            Get
                Return m_meldingstijdKeuringsinstantie
            End Get
            Set(ByVal value As DateTime)
                ' Stored exactly as assigned, unlike the response side, which runs the time
                ' through FixZuluBugRDW.
                m_meldingstijdKeuringsinstantie = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Response data: it has no address or defect members; beyond the echoed identifiers it holds
    ''' only the report bytes, the message and the field list.
    ''' </summary>
    Public Class antwoordClass
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_kINummerMelding As String
        Private m_soortErkenningKeuringsinstantie As RDW_SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
        Private m_meldingsdatumKeuringsinstantie As DateTime
        Private m_meldingstijdKeuringsinstantie As DateTime
        Private m_apkrapport As Byte()
        Private m_rdwMelding As String
        Private m_alleVelden As New List(Of PropertyList)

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

        Public Property MeldingsdatumKeuringsinstantie() As DateTime
            Get
                Return m_meldingsdatumKeuringsinstantie
            End Get
            Set(ByVal value As DateTime)
                ' MinValue is kept as the unset marker without processing; any other value goes
                ' through FixZuluBugRDW and is then cut to midnight.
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
                ' The full date-time is kept after FixZuluBugRDW, with no truncation and no
                ' MinValue check.
                m_meldingstijdKeuringsinstantie = GenericFunctions.FixZuluBugRDW(value)
            End Set
        End Property

        Public Property APKrapport() As Byte()
            Get
                Return m_apkrapport
            End Get
            Set(ByVal value As Byte())
                ' Only the array reference is stored, so the caller and this response share the
                ' same bytes. It stays Nothing until set, because the field has no initializer.
                m_apkrapport = value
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


        Public Property AlleVelden() As List(Of PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of PropertyList))
                m_alleVelden = value
            End Set
        End Property
    End Class
End Class

' Holds one export-declaration request and its result: the outer class pairs an aanvraagClass
' input object with an antwoordClass output object, both created when it is constructed. The
' request identifies the vehicle by plate, type, check letter, document number and card codes. The
' result returns the vehicle, exporter, counter data, expiry date, a PDF and explanation text.
' Setters for Kenteken, Meldcode and KentekenDuplicaatcode normalise their input the same way in
' both parts, so values that match in one part keep the same form in the other. All other
' properties store what they are given.
Imports Prinevia.Generic

Public Class dataORX_aanvragenExportVerklaring

    ''' <summary>
    ''' Alle gegevens die de aanvraag bevat
    ''' </summary>
    Private m_aanvraag As New aanvraagClass

    ''' <summary>
    ''' Alle gegevens die de aanvraag bevat
    ''' </summary>
    Public Property Aanvraag() As aanvraagClass
        Get
            ' Hands back the live request object, so field assignments through it change this
            ' instance.
            Return (Me.m_aanvraag)
        End Get
        Set(ByVal Value As aanvraagClass)
            ' Replaces the whole request. Nothing is accepted, and later reads through Aanvraag
            ' then have no object to work on.
            Me.m_aanvraag = Value
        End Set
    End Property

    ''' <summary>
    ''' Alle gegevens die het antwoord bevat
    ''' </summary>
    Private m_antwoord As New antwoordClass

    ''' <summary>
    ''' Alle gegevens die het antwoord bevat
    ''' </summary>
    Public Property Antwoord() As antwoordClass
        Get
            Return (Me.m_antwoord)
        End Get
        Set(ByVal Value As antwoordClass)
            ' Swapping the result object drops any data written into the previous one through
            ' Antwoord.
            Me.m_antwoord = Value
        End Set
    End Property

    ''' <summary>
    ''' Besides the plate itself, identifies the document through the duplicate code, check letter,
    ''' card document number and the two card codes. None of these are checked against each other.
    ''' </summary>
    Public Class aanvraagClass

        ''' <summary>
        ''' Built eagerly so Exporteur.xxx can be set right after constructing the request.
        ''' </summary>
        Private m_exporteur As New RDW_Exporteur
        Private m_meldcode As String
        Private m_kentekenDuplicaatcode As String
        ''' <summary>
        ''' Starts as Kentekenbewijs. Callers with another document type must set KentekenType
        ''' explicitly.
        ''' </summary>
        Private m_kentekenType As RDW_KentekenType = RDW_KentekenType.Kentekenbewijs
        Private m_kentekenControleLetter As String
        Private m_cardDocumentnummer As String
        Private m_cardTenaamstellingscode1 As String
        Private m_cardTenaamstellingscode2 As String

        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String

        Private m_kenteken As String
        Public Property Kenteken() As String
            Get
                Return (Me.m_kenteken)
            End Get
            Set(ByVal Value As String)
                ' Nothing and "" both end up as "" because VB treats Nothing as an empty string in
                ' this comparison. Otherwise the text is upper-cased and spaces and hyphens are
                ' removed, so "xy 99-zz" becomes "XY99ZZ".
                If Value <> Nothing Then
                    Me.m_kenteken = Value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    Me.m_kenteken = ""
                End If
            End Set
        End Property

        ''' <summary>
        ''' Empty on purpose: the field initialisers above still run, so Exporteur, KentekenType and
        ''' TellerEenheid have their defaults after New().
        ''' </summary>
        Public Sub New()

        End Sub

        Public Property Exporteur() As RDW_Exporteur
            Get
                Return (Me.m_exporteur)
            End Get
            Set(ByVal Value As RDW_Exporteur)
                Me.m_exporteur = Value
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return (Me.m_meldcode)
            End Get
            Set(ByVal Value As String)
                ' Only a four-character value is accepted, as is. Null, shorter or longer input is
                ' replaced by "0000", so a wrong-length code is stored as that fallback without
                ' any error.
                If Not Value Is Nothing AndAlso Value.Length = 4 Then
                    Me.m_meldcode = Value
                Else
                    Me.m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property KentekenDuplicaatcode() As String
            Get
                Return (Me.m_kentekenDuplicaatcode)
            End Get
            Set(ByVal Value As String)
                ' Empty and Nothing give "00". Anything else is padded on the left with '0' up to
                ' two characters, so "3" becomes "03". Longer strings such as "100" are kept
                ' whole.
                If Value = Nothing OrElse Value = "" Then
                    Me.m_kentekenDuplicaatcode = "00"
                Else
                    Me.m_kentekenDuplicaatcode = Value.PadLeft(2, "0"c)
                End If
            End Set
        End Property

        Public Property KentekenType() As RDW_KentekenType
            Get
                Return (Me.m_kentekenType)
            End Get
            Set(ByVal Value As RDW_KentekenType)
                Me.m_kentekenType = Value
            End Set
        End Property

        Public Property KentekenControleLetter() As String
            Get
                Return (Me.m_kentekenControleLetter)
            End Get
            Set(ByVal Value As String)
                Me.m_kentekenControleLetter = Value
            End Set
        End Property

        Public Property CardDocumentnummer() As String
            Get
                Return (Me.m_cardDocumentnummer)
            End Get
            Set(ByVal Value As String)
                Me.m_cardDocumentnummer = Value
            End Set
        End Property

        Public Property CardTenaamstellingscode1() As String
            Get
                Return (Me.m_cardTenaamstellingscode1)
            End Get
            Set(ByVal Value As String)
                Me.m_cardTenaamstellingscode1 = Value
            End Set
        End Property

        Public Property CardTenaamstellingscode2() As String
            Get
                Return (Me.m_cardTenaamstellingscode2)
            End Get
            Set(ByVal Value As String)
                Me.m_cardTenaamstellingscode2 = Value
            End Set
        End Property

        Public Property Tellerstand() As Integer
            Get
                Return (Me.m_tellerstand)
            End Get
            Set(ByVal Value As Integer)
                Me.m_tellerstand = Value
            End Set
        End Property

        Public Property TellerEenheid() As RDW_TellerstandEenheid
            Get
                Return (Me.m_tellerEenheid)
            End Get
            Set(ByVal Value As RDW_TellerstandEenheid)
                Me.m_tellerEenheid = Value
            End Set
        End Property

        Public Property RDCNummer() As String
            Get
                Return (Me.m_rDCNummer)
            End Get
            Set(ByVal Value As String)
                Me.m_rDCNummer = Value
            End Set
        End Property

        Public Property RDWBedrijfsnummer() As String
            Get
                Return (Me.m_rDWBedrijfsnummer)
            End Get
            Set(ByVal Value As String)
                Me.m_rDWBedrijfsnummer = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Mirrors the request's vehicle, exporter, code and counter fields, and adds RDWMelding, the
    ''' expiry date, a PDF and ToelichtingVrijwaringsbewijs.
    ''' </summary>
    Public Class antwoordClass
        ''' <summary>
        ''' Pre-created, so reading Voertuig members does not need a Nothing check unless the setter
        ''' assigned Nothing.
        ''' </summary>
        Private m_voertuig As New RDW_VoertuigORX
        Private m_exporteur As New RDW_Exporteur
        Private m_meldcode As String
        Private m_kentekenDuplicaatcode As String
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String

        Private m_rDWMelding As String

        Private m_kenteken As String
        Public Property Kenteken() As String
            Get
                Return (Me.m_kenteken)
            End Get
            Set(ByVal Value As String)
                ' Same normalisation as the request's setter, so a plate written here in any case
                ' or with separators ends up compact and upper-case.
                If Value <> Nothing Then
                    Me.m_kenteken = Value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    Me.m_kenteken = ""
                End If
            End Set
        End Property

        ''' <summary>
        ''' Holds Date's default until assigned, because a value type cannot be Nothing.
        ''' </summary>
        Private m_vervaldatumExportKenteken As Date
        ''' <summary>
        ''' Stays Nothing unless a PDF is assigned, so readers should check for Nothing before using
        ''' the bytes.
        ''' </summary>
        Private m_ExportKentekenBewijsPdf As Byte()

        Private m_toelichtingVrijwaringsbewijs As String

        ''' <summary>
        ''' Alle velden zoals die uit de RDW API komen. Gebruikt indien nodig in de facade als inkomende parameter.
        ''' </summary>
        Private m_alleVelden As New List(Of PropertyList)

        ''' <summary>
        ''' Empty constructor: the field initialisers alone set up Voertuig, Exporteur,
        ''' TellerEenheid and AlleVelden.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Property Voertuig() As RDW_VoertuigORX
            Get
                Return (Me.m_voertuig)
            End Get
            Set(ByVal Value As RDW_VoertuigORX)
                Me.m_voertuig = Value
            End Set
        End Property

        Public Property Exporteur() As RDW_Exporteur
            Get
                Return (Me.m_exporteur)
            End Get
            Set(ByVal Value As RDW_Exporteur)
                Me.m_exporteur = Value
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return (Me.m_meldcode)
            End Get
            Set(ByVal Value As String)
                ' Same four-character rule as the request: exactly four characters are kept, and
                ' anything else becomes "0000".
                If Not Value Is Nothing AndAlso Value.Length = 4 Then
                    Me.m_meldcode = Value
                Else
                    Me.m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property KentekenDuplicaatcode() As String
            Get
                Return (Me.m_kentekenDuplicaatcode)
            End Get
            Set(ByVal Value As String)
                ' Nothing or "" yields "00". Other values are zero-padded to at least two
                ' characters, for example "9" becomes "09".
                If Value = Nothing OrElse Value = "" Then
                    Me.m_kentekenDuplicaatcode = "00"
                Else
                    Me.m_kentekenDuplicaatcode = Value.PadLeft(2, "0"c)
                End If
            End Set
        End Property


        Public Property Tellerstand() As Integer
            Get
                Return (Me.m_tellerstand)
            End Get
            Set(ByVal Value As Integer)
                Me.m_tellerstand = Value
            End Set
        End Property

        Public Property TellerEenheid() As RDW_TellerstandEenheid
            Get
                Return (Me.m_tellerEenheid)
            End Get
            Set(ByVal Value As RDW_TellerstandEenheid)
                Me.m_tellerEenheid = Value
            End Set
        End Property

        Public Property RDCNummer() As String
            Get
                Return (Me.m_rDCNummer)
            End Get
            Set(ByVal Value As String)
                Me.m_rDCNummer = Value
            End Set
        End Property

        Public Property RDWBedrijfsnummer() As String
            Get
                Return (Me.m_rDWBedrijfsnummer)
            End Get
            Set(ByVal Value As String)
                Me.m_rDWBedrijfsnummer = Value
            End Set
        End Property

        Public Property RDWMelding() As String
            Get
                Return (Me.m_rDWMelding)
            End Get
            Set(ByVal Value As String)
                Me.m_rDWMelding = Value
            End Set
        End Property

        Public Property VervaldatumExportKenteken() As Date
            Get
                Return (Me.m_vervaldatumExportKenteken)
            End Get
            Set(ByVal Value As Date)
                Me.m_vervaldatumExportKenteken = Value
            End Set
        End Property

        Public Property ExportKentekenBewijsPdf() As Byte()
            Get
                Return (Me.m_ExportKentekenBewijsPdf)
            End Get
            Set(ByVal Value As Byte())
                ' The byte array is kept by reference: no copy is made on set or get.
                Me.m_ExportKentekenBewijsPdf = Value
            End Set
        End Property

        Public Property ToelichtingVrijwaringsbewijs() As String
            Get
                Return (Me.m_toelichtingVrijwaringsbewijs)
            End Get
            Set(ByVal Value As String)
                Me.m_toelichtingVrijwaringsbewijs = Value
            End Set
        End Property


        ''' <summary>
        ''' Gives the list created with the object, or the one last assigned. A fresh object yields
        ''' an empty list, not Nothing.
        ''' </summary>
        Public Property AlleVelden() As List(Of PropertyList)
            Get
                Return (Me.m_alleVelden)
            End Get
            Set(ByVal Value As List(Of PropertyList))
                Me.m_alleVelden = Value
            End Set
        End Property

    End Class


End Class

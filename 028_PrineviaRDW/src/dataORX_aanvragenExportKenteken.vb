' Holds the data for one export-plate request and its result as two nested classes: aanvraagClass
' carries the input and antwoordClass carries the outcome. The outer class creates one instance of
' each when it is constructed, so callers can fill fields in place without creating them first.
' Several fields appear in both parts, such as Kenteken, Meldcode, Tellerstand and
' RDWBedrijfsnummer. Where both parts have a setter for such a field, it applies the same
' normalisation, so a value copied from request to response keeps the same form. Everything else
' is plain storage, and no checks run across fields.
Imports Prinevia.Generic

Public Class dataORX_aanvragenExportKenteken

    ''' <summary>
    ''' Alle gegevens die de aanvraag bevat
    ''' </summary>
    Private m_aanvraag As New aanvraagClass

    ''' <summary>
    ''' Alle gegevens die de aanvraag bevat
    ''' </summary>
    Public Property Aanvraag() As aanvraagClass
        Get
            ' The getter returns the stored instance itself, not a copy, so code like
            ' Aanvraag.Kenteken = ... changes this object directly.
            Return (Me.m_aanvraag)
        End Get
        Set(ByVal Value As aanvraagClass)
            ' The whole request object is swapped out here. Nothing is not rejected, and any later
            ' member access through Aanvraag would then find no object.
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
            ' Like Aanvraag, this returns the live instance, so setting a field on the result
            ' writes into this object.
            Return (Me.m_antwoord)
        End Get
        Set(ByVal Value As antwoordClass)
            Me.m_antwoord = Value
        End Set
    End Property

    ''' <summary>
    ''' Apart from Exporteur, the two enums and Lamineercodes, every field starts at its type
    ''' default. String getters such as Meldcode return Nothing until their setter has run.
    ''' </summary>
    Public Class aanvraagClass

        ''' <summary>
        ''' Created eagerly so callers can set its members at once. The setter below can still
        ''' replace it, or set it to Nothing.
        ''' </summary>
        Private m_exporteur As New RDW_Exporteur
        Private m_meldcode As String
        Private m_cardTenaamstellingscode1 As String
        Private m_cardTenaamstellingscode2 As String
        Private m_tellerstand As Integer
        ''' <summary>
        ''' Readings count as kilometres unless a caller picks another unit. The Tellerstand value
        ''' itself is never converted.
        ''' </summary>
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String

        Private m_nieuweKentekencardAanvragen As Boolean
        ''' <summary>
        ''' Defaults to Kentekenbewijs, so callers that never touch KentekenType send that kind.
        ''' </summary>
        Private m_kentekenType As RDW_KentekenType = RDW_KentekenType.Kentekenbewijs
        Private m_kenteken As String
        Public Property Kenteken() As String
            Get
                Return (Me.m_kenteken)
            End Get
            Set(ByVal Value As String)
                ' VB compares a String with Nothing as if Nothing were "", so both Nothing and ""
                ' take the else branch. Other input is upper-cased and stripped of spaces and
                ' hyphens. For example, "ab-12 cd" becomes "AB12CD", and "  " passes the test but
                ' ends as "".
                If Value <> Nothing Then
                    Me.m_kenteken = Value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    Me.m_kenteken = ""
                End If
            End Set
        End Property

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
                ' Only a non-null value of exactly four characters is kept, and it is not trimmed
                ' or checked for digits. Anything else becomes "0000": "123" and "12345" both
                ' store "0000", while "  12" is kept as is.
                If Not Value Is Nothing AndAlso Value.Length = 4 Then
                    Me.m_meldcode = Value
                Else
                    Me.m_meldcode = "0000"
                End If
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

        Public Property NieuweKentekencardAanvragen() As Boolean
            Get
                Return (Me.m_nieuweKentekencardAanvragen)
            End Get
            Set(ByVal Value As Boolean)
                Me.m_nieuweKentekencardAanvragen = Value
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

        ''' <summary>
        ''' An auto-property initialiser, so each request gets its own empty list. Lists are not
        ''' shared between instances.
        ''' </summary>
        Public Property Lamineercodes As New List(Of String)

    End Class

    ''' <summary>
    ''' Holds the result side. It repeats the request's Kenteken, Meldcode, counter and company
    ''' fields, and adds the vehicle, export plate, expiry date, a PDF and a message text.
    ''' </summary>
    Public Class antwoordClass
        ''' <summary>
        ''' Created up front like Exporteur, so Voertuig is not Nothing unless someone assigns
        ''' Nothing to it.
        ''' </summary>
        Private m_voertuig As New RDW_VoertuigORX
        Private m_exportKenteken As String
        Private m_exporteur As New RDW_Exporteur
        Private m_meldcode As String
        Private m_kentekenDuplicaatcode As String
        ''' <summary>
        ''' A Date cannot be Nothing. Until set it holds Date's default (DateTime.MinValue), which
        ''' callers must treat as "no date".
        ''' </summary>
        Private m_vervaldatumExportKenteken As Date
        ''' <summary>
        ''' Nothing until set. The property stores and returns the array reference itself, so later
        ''' changes to the caller's array show up here too.
        ''' </summary>
        Private m_ExportKentekenBewijsPdf As Byte()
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
                ' Same rule as the request's Kenteken: Nothing or "" becomes "", and other input
                ' is upper-cased with spaces and hyphens removed.
                If Value <> Nothing Then
                    Me.m_kenteken = Value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    Me.m_kenteken = ""
                End If
            End Set
        End Property
        Public Property Lamineercodes As New List(Of String)

        Public Property Voertuig() As RDW_VoertuigORX
            Get
                Return (Me.m_voertuig)
            End Get
            Set(ByVal Value As RDW_VoertuigORX)
                Me.m_voertuig = Value
            End Set
        End Property

        Public Property ExportKenteken() As String
            Get
                Return (Me.m_exportKenteken)
            End Get
            Set(ByVal Value As String)
                Me.m_exportKenteken = Value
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
                ' Nothing and "" both store "00". Other values are left-padded with zeros to two
                ' characters and never cut: "7" becomes "07", "12" stays "12", and "123" stays
                ' "123".
                If Value = Nothing OrElse Value = "" Then
                    Me.m_kentekenDuplicaatcode = "00"
                Else
                    Me.m_kentekenDuplicaatcode = Value.PadLeft(2, "0"c)
                End If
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
                Me.m_ExportKentekenBewijsPdf = Value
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

        ''' <summary>
        ''' Alle velden zoals die uit de RDW API komen. Gebruikt indien nodig in de facade als inkomende parameter.
        ''' </summary>
        Private m_alleVelden As New List(Of PropertyList)
        ''' <summary>
        ''' Alle velden zoals die uit de RDW API komen. Gebruikt indien nodig in de facade als inkomende parameter.
        ''' </summary>
        Public Property AlleVelden() As List(Of PropertyList)
            Get
                ' Returns the list made when the object was built, unless the setter replaced it.
                ' It starts empty, not Nothing.
                Return (Me.m_alleVelden)
            End Get
            Set(ByVal Value As List(Of PropertyList))
                Me.m_alleVelden = Value
            End Set
        End Property

    End Class


End Class

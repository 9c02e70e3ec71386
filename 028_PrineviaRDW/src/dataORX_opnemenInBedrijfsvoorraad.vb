' Holds one request to take a vehicle into company stock, plus its result: the outer class pairs
' an aanvraagClass with an antwoordClass, both created at construction. The request carries the
' plate and its document data, the counter reading and flags that ask for a vehicle report, a new
' plate card, or permission to wait for an inspection. The result carries several optional PDFs as
' byte arrays, status and explanation texts, liability data, recall fields and raw fields.
' Kenteken, Meldcode and KentekenDuplicaatcode normalise input in their setters. Every other
' property stores its value unchanged, and no field is checked against another.
Imports Prinevia.Generic

Public Class dataORX_opnemenInBedrijfsvoorraad

    ''' <summary>
    ''' Alle gegevens die de aanvraag bevat
    ''' </summary>
    Private m_aanvraag As New aanvraagClass

    ''' <summary>
    ''' Alle gegevens die de aanvraag bevat
    ''' </summary>
    Public Property Aanvraag() As aanvraagClass
        Get
            ' Returns the same request instance each time, so callers can fill it field by field.
            Return (Me.m_aanvraag)
        End Get
        Set(ByVal Value As aanvraagClass)
            ' Replaces the request wholesale. A Nothing value is stored as given.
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
            ' Gives the live result object, so data written through it stays on this instance.
            Return (Me.m_antwoord)
        End Get
        Set(ByVal Value As antwoordClass)
            Me.m_antwoord = Value
        End Set
    End Property

    ''' <summary>
    ''' All three Boolean options start False and the string fields start as Nothing. KentekenType
    ''' and TellerEenheid have the explicit defaults set below.
    ''' </summary>
    Public Class aanvraagClass
        ''' <summary>
        ''' Defaults to Kentekenbewijs unless the caller chooses another type.
        ''' </summary>
        Private m_kentekenType As RDW_KentekenType = RDW_KentekenType.Kentekenbewijs
        Private m_meldcode As String
        Private m_kentekenDuplicaatcode As String
        Private m_kentekenControleLetter As String
        Private m_cardDocumentnummer As String
        Private m_cardTenaamstellingscode1 As String
        Private m_cardTenaamstellingscode2 As String

        ''' <summary>
        ''' False unless set, so no vehicle report is asked for by default.
        ''' </summary>
        Private m_voertuigRapportOpvragen As Boolean
        Private m_nieuweKentekenCardAanvragen As Boolean
        ''' <summary>
        ''' Auto-property that defaults to False, so waiting for inspection must be switched on
        ''' explicitly.
        ''' </summary>
        Public Property WachtOpKeurenToestaan As Boolean = False

        Private m_tellerstand As Integer
        ''' <summary>
        ''' Kilometre is the unit unless changed. The reading in Tellerstand is stored as given,
        ''' without conversion.
        ''' </summary>
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String

        Private m_kenteken As String
        Public Property Kenteken() As String
            Get
                Return (Me.m_kenteken)
            End Get
            Set(ByVal Value As String)
                ' Because VB compares String with Nothing as "", both Nothing and "" store "".
                ' Other input is upper-cased with spaces and hyphens removed, for example
                ' "12-abc-3" becomes "12ABC3".
                If Value <> Nothing Then
                    Me.m_kenteken = Value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    Me.m_kenteken = ""
                End If
            End Set
        End Property

        Public Sub New()

        End Sub

        Public Property KentekenType() As RDW_KentekenType
            Get
                Return (Me.m_kentekenType)
            End Get
            Set(ByVal Value As RDW_KentekenType)
                Me.m_kentekenType = Value
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return (Me.m_meldcode)
            End Get
            Set(ByVal Value As String)
                ' Exactly four characters are stored untouched. Nothing or any other length
                ' silently becomes "0000", for example "12" gives "0000".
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
                ' Nothing or "" becomes "00". Non-empty values are padded on the left with '0' to
                ' two characters but never cut, so "5" becomes "05" and "123" stays "123".
                If Value = Nothing OrElse Value = "" Then
                    Me.m_kentekenDuplicaatcode = "00"
                Else
                    Me.m_kentekenDuplicaatcode = Value.PadLeft(2, "0"c)
                End If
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

        Public Property VoertuigRapportOpvragen() As Boolean
            Get
                Return (Me.m_voertuigRapportOpvragen)
            End Get
            Set(ByVal Value As Boolean)
                Me.m_voertuigRapportOpvragen = Value
            End Set
        End Property

        Public Property NieuweKentekenCardAanvragen() As Boolean
            Get
                Return (Me.m_nieuweKentekenCardAanvragen)
            End Get
            Set(ByVal Value As Boolean)
                Me.m_nieuweKentekenCardAanvragen = Value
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
    ''' The result side. Several values arrive as PDF byte arrays that stay Nothing when absent, and
    ''' document data repeats the request's check letter, card number and card codes.
    ''' </summary>
    Public Class antwoordClass
        ''' <summary>
        ''' Explicitly Nothing: no PDF means no array, not an empty one.
        ''' </summary>
        Private m_vrijwaringsbewijsPDF As Byte() = Nothing
        ''' <summary>
        ''' Auto-property that also starts as Nothing, so check for Nothing before reading its
        ''' length.
        ''' </summary>
        Public Property BedrijfsvoorraadbewijsPDF() As Byte() = Nothing
        Private m_meldcode As String
        Private m_kentekenDuplicaatcode As String
        ''' <summary>
        ''' Created with the result, so Aansprakelijkheid is available without a Nothing check
        ''' unless someone assigns Nothing.
        ''' </summary>
        Private m_aansprakelijkheid As New RDW_Aansprakelijkheid
        Private m_tellerstand As Integer
        Private m_tellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer
        Private m_toelichtingBedrijfsvoorraadbewijs As String
        Private m_toelichtingVrijwaringsbewijs As String
        Private m_kentekencardOverdrachtsVerklaringPdf As Byte()

        ''' <summary>
        ''' Nothing until a counter report is assigned, like the other PDF fields.
        ''' </summary>
        Private m_TellerrapportPdf As Byte()
        ''' <summary>
        ''' These two auto-properties start as Nothing, unlike referentieidhen, Merk and Model
        ''' below, which start as "".
        ''' </summary>
        Public Property TerugroepinformatieStatus As String
        Public Property TerugroepinformatieDefectonderdeel As String

        Private m_rDCNummer As String
        Private m_rDWBedrijfsnummer As String

        ''' <summary>
        ''' Plain status text with no parsing or validation here.
        ''' </summary>
        Private m_rDWVoertuigStatusTekst As String

        Private m_rDWMelding As String

        Private m_kentekenControleLetter As String
        Private m_cardDocumentnummer As String
        Private m_cardTenaamstellingscode1 As String
        Private m_cardTenaamstellingscode2 As String

        ''' <summary>
        ''' Stored as a String, not a Boolean, and passed on unchanged.
        ''' </summary>
        Private m_kentekenVerkocht As String

        Private m_kenteken As String
        Public Property Kenteken() As String
            Get
                Return (Me.m_kenteken)
            End Get
            Set(ByVal Value As String)
                If Value <> Nothing Then
                    ' Same plate rule as the request: Nothing or "" gives "", and other input is
                    ' upper-cased with spaces and hyphens dropped.
                    Me.m_kenteken = Value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    Me.m_kenteken = ""
                End If
            End Set
        End Property



        ''' <summary>
        ''' Alle velden zoals die uit de RDW API komen. Gebruikt indien nodig in de facade als inkomende parameter.
        ''' </summary>
        Private m_alleVelden As New List(Of PropertyList)

        ''' <summary>
        ''' No work here: the initialisers give Aansprakelijkheid, TellerEenheid and AlleVelden
        ''' their starting values, and the PDF fields stay Nothing.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Property VrijwaringsbewijsPDF() As Byte()
            Get
                Return (Me.m_vrijwaringsbewijsPDF)
            End Get
            Set(ByVal Value As Byte())
                Me.m_vrijwaringsbewijsPDF = Value
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return (Me.m_meldcode)
            End Get
            Set(ByVal Value As String)
                ' Accepts only four-character values as given. Anything else, including Nothing,
                ' is stored as "0000".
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
                ' Empty or Nothing gives "00". Other values get leading zeros up to two
                ' characters, so "8" becomes "08".
                If Value = Nothing OrElse Value = "" Then
                    Me.m_kentekenDuplicaatcode = "00"
                Else
                    Me.m_kentekenDuplicaatcode = Value.PadLeft(2, "0"c)
                End If
            End Set
        End Property

        Public Property Aansprakelijkheid() As RDW_Aansprakelijkheid
            Get
                Return (Me.m_aansprakelijkheid)
            End Get
            Set(ByVal Value As RDW_Aansprakelijkheid)
                Me.m_aansprakelijkheid = Value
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

        Public Property ToelichtingBedrijfsvoorraadbewijs() As String
            Get
                Return (Me.m_toelichtingBedrijfsvoorraadbewijs)
            End Get
            Set(ByVal Value As String)
                Me.m_toelichtingBedrijfsvoorraadbewijs = Value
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

        Public Property KentekencardOverdrachtsVerklaringPdf() As Byte()
            Get
                Return (Me.m_kentekencardOverdrachtsVerklaringPdf)
            End Get
            Set(ByVal Value As Byte())
                Me.m_kentekencardOverdrachtsVerklaringPdf = Value
            End Set
        End Property

        ''' <summary>
        ''' Stores the caller's array reference directly, so changes made to that array later are
        ''' visible through this property.
        ''' </summary>
        Public Property TellerrapportPdf() As Byte()
            Get
                Return (Me.m_TellerrapportPdf)
            End Get
            Set(ByVal Value As Byte())
                Me.m_TellerrapportPdf = Value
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

        Public Property RDWVoertuigStatusTekst() As String
            Get
                Return (Me.m_rDWVoertuigStatusTekst)
            End Get
            Set(ByVal Value As String)
                Me.m_rDWVoertuigStatusTekst = Value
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

        Public Property KentekenVerkocht() As String
            Get
                Return (Me.m_kentekenVerkocht)
            End Get
            Set(ByVal Value As String)
                Me.m_kentekenVerkocht = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the list created with the object unless it was replaced. A new result gives an
        ''' empty list.
        ''' </summary>
        Public Property AlleVelden() As List(Of PropertyList)
            Get
                Return (Me.m_alleVelden)
            End Get
            Set(ByVal Value As List(Of PropertyList))
                Me.m_alleVelden = Value
            End Set
        End Property


        ''' <summary>
        ''' Starts as "" rather than Nothing, so string operations on it do not fail before it is
        ''' set.
        ''' </summary>
        Public Property referentieidhen As String = ""

        ''' <summary>
        ''' Merk and Model both default to "" and are stored without normalisation.
        ''' </summary>
        Public Property Merk As String = ""
        Public Property Model As String = ""

    End Class

End Class

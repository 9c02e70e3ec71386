' Request and response data holders for several operations, grouped as one outer class per
' operation, each pairing an Aanvraag object (input) with an Antwoord object (result). Callers
' fill the Aanvraag, and the Antwoord receives Transactiedatum, MeldingsNummer, MeldingSoort and a
' melding text, plus an AlleVelden list of PropertyList entries. Both halves are built when the
' outer object is created, so no null checks are needed before use. Several setters normalise
' input on assignment: Kenteken is upper-cased with spaces and hyphens removed, and Meldcode is
' kept only when exactly four characters long, else replaced by "0000".
Imports Prinevia.Generic

#Region "dataORX verkoper"


''' <summary>
''' Pairs a request holding Bedrijfsnummer and Referentie with a response that carries a
''' Koopintentielijst alongside the usual control fields.
''' </summary>
Public Class dataORX_opvragenOpenstaandeVerkopen

    ''' <summary>
    ''' Both halves exist from construction, so callers can set Aanvraag fields and read Antwoord at
    ''' once; the property setters replace either object wholesale and accept Nothing.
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

        Public Property Bedrijfsnummer As Integer

        Public Property Referentie As String

    End Class


    Public Class antwoordClass

        ''' <summary>
        ''' Starts as an empty list, so items can be added without first assigning a list.
        ''' </summary>
        Public Property Koopintentielijst As New List(Of dataORX_koopIntentieLijstItem)

        ' control properties
        Public Property Transactiedatum As Date
        Public Property MeldingsNummer As Integer
        Public Property MeldingSoort As String
        ''' <summary>
        ''' The name Medling is used as it stands; the other response classes name this field
        ''' Melding, so code copying between them must map it explicitly.
        ''' </summary>
        Public Property Medling As String

        Private m_kenteken As String
        ''' <summary>
        ''' The getter returns Nothing until the setter has run once, because the backing field has
        ''' no initialiser.
        ''' </summary>
        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                ' In VB a String compared with Nothing treats Nothing as "", so both Nothing and
                ' "" take the else branch and store "". Example: " ab-12 cd" becomes "AB12CD";
                ' other characters such as dots are kept.
                If value <> Nothing Then
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

        Private m_meldcode As String
        ''' <summary>
        ''' Also Nothing until first assigned.
        ''' </summary>
        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then
                    ' Only the length is checked, not the content: "12AB" is kept, while "123" or
                    ' "12345" becomes "0000".
                    If value.Length = 4 Then
                        m_meldcode = value
                    Else
                        m_meldcode = "0000"
                    End If
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property BedrijfsnummerVerkoper As Integer

        Public Property Referentie As String

        ''' <summary>
        ''' Starts empty; the setter stores whatever it is given, Nothing included, so readers
        ''' cannot assume a list after a caller assigns one.
        ''' </summary>
        Private m_alleVelden As List(Of PropertyList) = New List(Of PropertyList)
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

''' <summary>
''' Request and response share the same Kenteken and Meldcode normalisation, but each keeps its own
''' copy; setting one does not update the other.
''' </summary>
Public Class dataORX_intrekkenVerkoop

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

        Private m_kenteken As String
        ''' <summary>
        ''' Normalised on set in the same way as in the other classes, with Nothing or "" stored as
        ''' "".
        ''' </summary>
        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

        Private m_meldcode As String
        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then
                    If value.Length = 4 Then
                        m_meldcode = value
                    Else
                        m_meldcode = "0000"
                    End If
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property BedrijfsnummerVerkoper As Integer
        Public Property Referentie As String
        ''' <summary>
        ''' RDCNummer is a String stored exactly as given, with no trimming or formatting.
        ''' </summary>
        Public Property RDCNummer As String

    End Class

    Public Class antwoordClass

        Public Property Transactiedatum As Date
        Public Property MeldingsNummer As Integer
        Public Property MeldingSoort As String
        Public Property Melding As String

        Private m_kenteken As String
        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

        Private m_meldcode As String
        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then
                    If value.Length = 4 Then
                        m_meldcode = value
                    Else
                        m_meldcode = "0000"
                    End If
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property BedrijfsnummerVerkoper As Integer
        Public Property Referentie As String

        Private m_alleVelden As List(Of PropertyList) = New List(Of PropertyList)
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

''' <summary>
''' The request carries both seller and buyer company numbers and a meter reading; the response adds
''' an OverdrachtId and a PDF byte array.
''' </summary>
Public Class dataORX_invoerenVerkoop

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

        Private m_kenteken As String
        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

        Private m_meldcode As String
        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then
                    If value.Length = 4 Then
                        m_meldcode = value
                    Else
                        m_meldcode = "0000"
                    End If
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        ''' <summary>
        ''' Tellerstand defaults to 0 when the caller never sets it.
        ''' </summary>
        Public Property Tellerstand As Integer
        ''' <summary>
        ''' The unit defaults to Kilometer, so it only needs setting for another unit.
        ''' </summary>
        Public Property TellerEenheid As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer

        Public Property BedrijfsnummerVerkoper As Integer
        Public Property BedrijfsnummerAankoper As Integer

        ''' <summary>
        ''' Defaults to False unless the caller opts in.
        ''' </summary>
        Public Property WachtOpKeurenToestaan As Boolean
        Public Property RDCNummer As String

    End Class


    Public Class antwoordClass

        ''' <summary>
        ''' Unlike the request, these response fields are plain auto-properties: kenteken and
        ''' Meldcode are stored unnormalised, and Meldcode can stay Nothing rather than "0000".
        ''' </summary>
        Public Property kenteken As String
        Public Property Meldcode As String
        Public Property OverdrachtId As Integer
        ''' <summary>
        ''' Nothing until a response fills it; check before writing it to a file.
        ''' </summary>
        Public Property TellerrapportPdf As Byte()

        ' control properties
        Public Property Transactiedatum As Date
        Public Property MeldingsNummer As Integer
        Public Property MeldingSoort As String
        Public Property Melding As String

        Public Property BedrijfsnummerVerkoper As Integer
        Public Property BedrijfsnummerAankoper As Integer

        Public Property Referentie As String

        Private m_alleVelden As List(Of PropertyList) = New List(Of PropertyList)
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

#End Region


#Region "dataORX Non dealer "

''' <summary>
''' Uses auto-property initialisers instead of explicit backing fields, with the same effect: both
''' objects exist as soon as the outer object is created.
''' </summary>
Public Class dataORX_opvragenVoorraadstatus

    Public Property Aanvraag() As aanvraagClass = New aanvraagClass()
    Public Property Antwoord() As antwoordClass = New antwoordClass()

    Public Class aanvraagClass


        ''' <summary>
        ''' Here the company number is a String passed through unchanged, while the other classes
        ''' use Integer, so a conversion is needed when copying between them.
        ''' </summary>
        Private m_rDWBedrijfsnummer As String

        Public Property RDWBedrijfsnummer() As String
            Get
                Return m_rDWBedrijfsnummer
            End Get
            Set(value As String)
                m_rDWBedrijfsnummer = value
            End Set
        End Property

        Private m_kenteken As String

        ''' <summary>
        ''' The same normalisation as above, so " ab-12 cd" is stored as "AB12CD".
        ''' </summary>
        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                If value <> Nothing Then
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

    End Class

    Public Class antwoordClass

        ''' <summary>
        ''' Stored as received, without the normalisation the request applies.
        ''' </summary>
        Public Property Kenteken As String
        Public Property Bedrijfsnummer As String

        Public Property DoelSoortVoorraad As String
        Public Property VoorraadOptiecode As String
        Public Property VoorraadOptietekst As String
        Public Property Melding As String

        ''' <summary>
        ''' Initialised to an empty list through the auto-property initialiser.
        ''' </summary>
        Public Property AlleVelden() As List(Of PropertyList) = New List(Of PropertyList)

    End Class

End Class


#End Region

' Holds a request object and a response object for looking up an inspection body. The request
' carries an RDC number and a KI number. The response carries an address, a list of erkenningen, a
' name, a numeric type, a phone number, a message and a list of all fields. Only the RDC number
' setters transform their input, by upper-casing the FixNothing result; every other member stores
' what it is given.
Imports Prinevia.Generic


Public Class dataEKIAPK_opvragenKeuringsinstantie
    ''' <summary>
    ''' Both halves exist from construction, so callers can set fields immediately; the setters swap
    ''' in whole new objects.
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
        ''' <summary>
        ''' The KI number keeps its exact input, with no upper-casing, unlike RDCNummer.
        ''' </summary>
        Private m_kiNummer As String

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper()
            End Set
        End Property

        Public Property KINummer() As String
            Get
                Return m_kiNummer
            End Get
            Set(ByVal value As String)
                m_kiNummer = value
            End Set
        End Property

    End Class

    Public Class antwoordClass
        ''' <summary>
        ''' The address and the erkenning list start as new objects, so a response that received no
        ''' data still exposes members that are not Nothing.
        ''' </summary>
        Private m_adresKeuringsinstantie As New RDW_Adres
        Private m_erkenningen As New List(Of RDW_Erkenning)
        Private m_kiNummer As String
        Private m_naamKeuringsinstantie As String
        Private m_RDCNummer As String
        ''' <summary>
        ''' A plain Integer with no enum or range check; it reads 0 until set.
        ''' </summary>
        Private m_soortKeuringsinstantie As Integer
        Private m_telefoonnummerKeuringsinstantie As String
        Private m_rdwMelding As String
        Private m_alleVelden As New List(Of PropertyList)

        Public Property AdresKeuringsinstantie() As RDW_Adres
            Get
                Return m_adresKeuringsinstantie
            End Get
            Set(ByVal value As RDW_Adres)
                m_adresKeuringsinstantie = value
            End Set
        End Property

        Public Property Erkenningen() As List(Of RDW_Erkenning)
            Get
                Return m_erkenningen
            End Get
            Set(ByVal value As List(Of RDW_Erkenning))
                m_erkenningen = value
            End Set
        End Property

        Public Property KINummer() As String
            Get
                Return m_kiNummer
            End Get
            Set(ByVal value As String)
                m_kiNummer = value
            End Set
        End Property

        Public Property NaamKeuringsinstantie() As String
            Get
                Return m_naamKeuringsinstantie
            End Get
            Set(ByVal value As String)
                m_naamKeuringsinstantie = value
            End Set
        End Property

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                ' Upper-cased after FixNothing, matching the request's RDCNummer rule.
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper()
            End Set
        End Property

        Public Property SoortKeuringsinstantie() As Integer
            Get
                Return m_soortKeuringsinstantie
            End Get
            Set(ByVal value As Integer)
                m_soortKeuringsinstantie = value
            End Set
        End Property

        Public Property TelefoonnummerKeuringsinstantie() As String
            Get
                Return m_telefoonnummerKeuringsinstantie
            End Get
            Set(ByVal value As String)
                m_telefoonnummerKeuringsinstantie = value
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

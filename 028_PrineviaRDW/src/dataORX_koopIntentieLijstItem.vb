' Holds the data of one list item: a Kenteken value normalised when set, a counter reading with
' its unit (kilometres by default), company numbers, a name and two timestamps.
Imports System.Xml.Serialization

Public Class dataORX_koopIntentieLijstItem

    Private m_kenteken As String

    Public Property Kenteken() As String
        Get
            Return m_kenteken
        End Get
        Set(ByVal value As String)

            ' VB treats an empty string as equal to Nothing here, so both store "". Other values
            ' are uppercased with spaces and hyphens removed, so "ab-12 cd" becomes "AB12CD".
            If value <> Nothing Then
                m_kenteken = value.ToUpper().Replace(" ", "").Replace("-", "")
            Else
                m_kenteken = ""
            End If
        End Set
    End Property


    ''' <summary>
    ''' Kilometerstand of Urenstand
    ''' </summary>
    Public Property Tellerstand() As Int32

    ''' <summary>
    ''' Kilometerstand of Urenstand
    ''' </summary>
    Public Property TellerEenheid() As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer

    Public Property TellerTrentInfoOmschrijving As String

    Public Property BedrijfsnummerVerkoper() As Int32

    Public Property BedrijfsnummerAankoper() As Int32

    Public Property RegistratieDatumTijd() As DateTime

    Public Property NaamRechtspersoon() As String

    Public Property EindDatum() As DateTime

End Class

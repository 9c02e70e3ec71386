Imports System.Xml.Serialization

Namespace VWE.OREH

    ''' <summary>
    ''' Every class in this namespace carries the same XmlType namespace, so XmlSerializer qualifies
    ''' its elements with it. Classes with the same name in the sibling VWE namespaces are separate
    ''' CLR types bound to other XML namespaces, so an instance of one cannot be assigned where
    ''' another is expected, even when the fields match.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cSessie
        Public Property sessionkey As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cClientReferentie
        Public Property info As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cEindgebruiker
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
        Public Property easykeycode As String
    End Class

    ''' <summary>
    ''' The two DateTime properties and huisnummer are value types with no matching *Specified flag,
    ''' so XmlSerializer always writes them. An unset date goes out as DateTime.MinValue and an
    ''' unset huisnummer as 0.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cKoper
        Public Property landcode As String
        Public Property legitimatiesoortcode As String
        Public Property legitimatielandcode As String
        Public Property legitimatienummer As String
        Public Property legitimatiedatum As DateTime
        Public Property legitimatieplaats As String
        Public Property voorletters As String
        Public Property voornaam As String
        Public Property tussenvoegsels As String
        Public Property achternaam As String
        Public Property geboortedatum As DateTime
        Public Property straat As String
        Public Property huisnummer As Integer
        Public Property huisnummertoevoeging As String
        Public Property postcode As String
        Public Property woonplaats As String
        Public Property bedrijfsnaam As String
        Public Property telefoonnummer As String
        Public Property emailadres As String
    End Class

    ''' <summary>
    ''' XmlInclude lets a property declared as VoertuigInputV3, such as VersturenInputV3.voertuig,
    ''' hold a VoertuigOutputV3. The serializer then tags the element with xsi:type. Without the
    ''' attribute, serializing that derived instance throws InvalidOperationException.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/"), XmlInclude(GetType(VoertuigOutputV3))>
    Public Class VoertuigInputV3
        Public Property kenteken As String
        Public Property meldcode As String
        Public Property duplicaatcode As String
        Public Property controleletter As String
        Public Property statuscodetellerstand As String
        ''' <summary>
        ''' tellerstand, aantalkentekenplateningeleverd and the two Booleans are always emitted, so
        ''' a caller that never sets them still sends 0 or False.
        ''' </summary>
        Public Property tellerstand As Integer
        Public Property afstandseenheidtellerstand As String
        Public Property tenaamstellingscodedeel1 As String
        Public Property tenaamstellingscodedeel2 As String
        Public Property kentekendocumentnummer As String
        Public Property gaiknr1 As String
        Public Property gaiknr2 As String
        Public Property kentekenkaartaanvragen As Boolean
        Public Property tellerrapportopvragen As Boolean
        Public Property technischeeisafhandelcode As String
        Public Property aantalkentekenplateningeleverd As Integer
    End Class

    ''' <summary>
    ''' Inheriting the input type means an output vehicle carries every input field plus four more.
    ''' XmlSerializer writes the inherited members first. Unlike the ORV class of the same name,
    ''' this one has no model property.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class VoertuigOutputV3
        Inherits VoertuigInputV3
        Public Property chassisnummer As String
        Public Property merk As String
        Public Property modeltype As String
        Public Property uitvoerkenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class CNieuwsBericht
        Public Property kop As String
        Public Property bericht As String
    End Class

    ''' <summary>
    ''' The request body for sending is these three parts side by side. Any of them left Nothing is
    ''' simply omitted from the XML.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class VersturenInputV3
        Public Property client As cClient
        Public Property voertuig As VoertuigInputV3
        Public Property koper As cKoper
    End Class

    ''' <summary>
    ''' OpvragenOutputV3 and VersturenOutputV3 add no members. They exist so that each operation
    ''' gets its own XML type name while sharing the fields of MessageOutputBase.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class OpvragenOutputV3
        Inherits MessageOutputBase
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class VersturenOutputV3
        Inherits MessageOutputBase
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cTransOpvraging
        Public Property referentieidhen As String
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cVoertuigInputV2
        Public Property kenteken As String
        Public Property meldcode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cOREH_XMLInOpvragen
        Public Property client As cClient
        Public Property transactieopvraging As cTransOpvraging
    End Class

    ''' <summary>
    ''' cOREH_XMLOutVersturenV2 and cOREH_XMLOutOpvragenV2 have identical members but are distinct
    ''' types, so one cannot be cast to the other.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cOREH_XMLOutVersturenV2
        Public Property client As cClient
        Public Property loginresult As cLoginResult
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/oreh/")>
    Public Class cOREH_XMLOutOpvragenV2
        Public Property client As cClient
        Public Property loginresult As cLoginResult
    End Class

End Namespace

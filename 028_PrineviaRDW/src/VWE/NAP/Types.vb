Imports System.Xml.Serialization

Namespace VWE.NAP

    ''' <summary>
    ''' Every class in this file carries the same XmlType namespace, so the serializer writes and
    ''' expects each nested element in that namespace. Same-named classes under other VB namespaces
    ''' are distinct types and cannot be assigned here.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cSessie
        ''' <summary>
        ''' A reference property left Nothing is not written to the message at all, and the same
        ''' holds for every String and object property in this file.
        ''' </summary>
        Public Property sessionkey As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cClientReferentie
        Public Property info As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cEindgebruiker
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
        Public Property easykeycode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cClient
        ''' <summary>
        ''' Request header built from login data, a session and a free reference, each serialized as
        ''' a nested element. Any part left Nothing is dropped, so the service sees no element for
        ''' it.
        ''' </summary>
        Public Property authenticatie As cAuthenticatie
        Public Property sessie As cSessie
        Public Property referentie As cClientReferentie
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cAuthenticatie
        Public Property reseller As cReseller
        Public Property eindgebruiker As cEindgebruiker
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cReseller
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cLoginResult
        ''' <summary>
        ''' Declared Short, so a response code outside -32768..32767 makes deserialization throw
        ''' instead of truncating.
        ''' </summary>
        Public Property code As Short
        Public Property melding As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class cTransactieOutput
        Public Property statuscode As String
        Public Property kortemelding As String
        Public Property extramelding As String
        Public Property referentieidhen As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class NAPOpvoerenKMstandIn
        Public Property wachtwoord As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class VoertuigIn
        Public Property kenteken As String
        ''' <summary>
        ''' Integer has no companion Specified flag, so this element is always sent, and an unset
        ''' value goes out as 0.
        ''' </summary>
        Public Property kilometerstand As Integer
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class OpvoerenKMStandIn
        Public Property client As cClient
        Public Property nap As NAPOpvoerenKMstandIn
        Public Property voertuig As VoertuigIn
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class KilometerStandOut
        ''' <summary>
        ''' If the response lacks this element, the property keeps DateTime.MinValue, because value
        ''' types have no Nothing state here.
        ''' </summary>
        Public Property datum As DateTime
        Public Property kmstand As Integer
        Public Property vervangenteller As Boolean
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class NAPOpvoerenKMstandOut
        Public Property aantalkilometerstanden As Integer
        Public Property trendbreukaanwezig As Boolean
        ''' <summary>
        ''' Serialized as a kilometerhistorie wrapper holding one kilometerstand child per array
        ''' entry. Because IsNullable is False, Nothing entries are left out rather than written as
        ''' nil elements.
        ''' </summary>
        <XmlArrayItem("kilometerstand", IsNullable:=False)>
        Public Property kilometerhistorie As KilometerStandOut()
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class VoertuigOut
        Public Property kenteken As String
        Public Property merk As String
        Public Property modeltype As String
        Public Property bouwjaar As Integer
        Public Property datumdeel1 As DateTime
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/nap/")>
    Public Class OpvoerenKMStandOut
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property transactie As cTransactieOutput
        Public Property voertuig As VoertuigOut
        Public Property nap As NAPOpvoerenKMstandOut
    End Class

End Namespace

Imports System.Xml.Serialization

Namespace VWE.OKR

    ''' <summary>
    ''' Every type in this file uses the okr XML namespace. Classes with the same names under NAP or
    ''' ORAD are separate .NET types and not interchangeable.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class cSessie
        Public Property sessionkey As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class cClientReferentie
        Public Property info As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class cEindgebruiker
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
        Public Property easykeycode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class cClient
        Public Property authenticatie As cAuthenticatie
        Public Property sessie As cSessie
        Public Property referentie As cClientReferentie
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class cAuthenticatie
        Public Property reseller As cReseller
        Public Property eindgebruiker As cEindgebruiker
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class cReseller
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class cLoginResult
        ''' <summary>
        ''' Short, so an out-of-range code in a response makes deserialization throw.
        ''' </summary>
        Public Property code As Short
        Public Property melding As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class TransactieData
        Public Property statuscode As String
        Public Property melding As String
        ''' <summary>
        ''' A value type with no Specified flag, so it always appears when sent. When it is missing
        ''' from a reply, it stays DateTime.MinValue.
        ''' </summary>
        Public Property datumtijdregistratierdw As DateTime
    End Class

    ''' <summary>
    ''' The XmlInclude list lets a reference declared as RequestBase carry any of the six listed
    ''' subclasses, and the serializer marks the actual type with xsi:type. A new request subclass
    ''' serialized through a RequestBase reference must be added here, or serialization throws
    ''' InvalidOperationException.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/okr/"), XmlInclude(GetType(VersturenTellerstandRequestV2)), XmlInclude(GetType(VersturenTellerstandRequest)), XmlInclude(GetType(OpvragenVweRequest)), XmlInclude(GetType(OpvragenTellerstandOverzichtRequest)), XmlInclude(GetType(OpvragenBetrouwbaarheidTellerstandRequest)), XmlInclude(GetType(OpvragenTellerrapportRequest))>
    Public Class RequestBase
        ''' <summary>
        ''' Every request inherits this client header, so subclasses declare only their own payload
        ''' fields.
        ''' </summary>
        Public Property client As cClient
    End Class

    ''' <summary>
    ''' Same include mechanism for the five listed response types. Each response inherits the echoed
    ''' client header, the login result and the transaction status.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/okr/"), XmlInclude(GetType(VersturenTellerstandResponseV2)), XmlInclude(GetType(VersturenTellerstandResponse)), XmlInclude(GetType(OpvragenTellerstandOverzichtResponse)), XmlInclude(GetType(OpvragenBetrouwbaarheidTellerstandResponse)), XmlInclude(GetType(OpvragenTellerrapportResponse))>
    Public Class ResponseBase
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property transactie As TransactieData
    End Class

    ''' <summary>
    ''' One type serves both the v2 request and the v2 response, so the sent counter data can come
    ''' back in the same shape.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class VersturenTellerstandDataV2
        Public Property kenteken As String
        ''' <summary>
        ''' Integer, so it is always serialized and goes out as 0 when unset.
        ''' </summary>
        Public Property tellerstand As Integer
        Public Property afstandseenheidtellerstand As String
        Public Property broncodetellerstand As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class VersturenTellerstandRequestV2
        Inherits RequestBase
        Public Property tellerstanddata As VersturenTellerstandDataV2
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class VersturenTellerstandResponseV2
        Inherits ResponseBase
        Public Property tellerstanddata As VersturenTellerstandDataV2
    End Class

    ''' <summary>
    ''' The older request puts kenteken, tellerstand and the unit straight on the message instead of
    ''' in a nested block, and it has no broncodetellerstand field.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class VersturenTellerstandRequest
        Inherits RequestBase
        Public Property kenteken As String
        Public Property tellerstand As Integer
        Public Property afstandseenheidtellerstand As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class VersturenTellerstandResponse
        Inherits ResponseBase
        ''' <summary>
        ''' Non-v2 responses add only kenteken to what ResponseBase already carries.
        ''' </summary>
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class OpvragenVweRequest
        Inherits RequestBase
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class OpvragenTellerstandOverzichtRequest
        Inherits RequestBase
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class OpvragenTellerstandOverzichtResponse
        Inherits ResponseBase
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class OpvragenBetrouwbaarheidTellerstandRequest
        Inherits RequestBase
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class OpvragenBetrouwbaarheidTellerstandResponse
        Inherits ResponseBase
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class OpvragenTellerrapportRequest
        Inherits RequestBase
        Public Property kenteken As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/okr/")>
    Public Class OpvragenTellerrapportResponse
        Inherits ResponseBase
        Public Property kenteken As String
    End Class

End Namespace

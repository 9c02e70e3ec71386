Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RDC.OKR

    <System.Web.Services.WebServiceBinding(Name:="OkrServiceSoapBinding", [Namespace]:=OkrService.XmlNs)>
    Partial Public Class OkrService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol

        ''' <summary>
        ''' Shared XML namespace for the binding, the enums and types below, and the operation's
        ''' parameter and return elements.
        ''' </summary>
        Friend Const XmlNs As String = "http://rdwservices.inmotiv.nl/okr"

        Public Sub New()
            ' The endpoint is read from application settings on construction. Changing the setting
            ' or Url redirects all calls.
            Me.Url = My.MySettings.Default.Prinevia_RDW_RDC_OKR_OkrService
        End Sub

        ''' <summary>
        ''' Bare literal style makes the request object itself the SOAP body element. The reply
        ''' element must be named registrerenTellerstandAntwoord in XmlNs to be read.
        ''' </summary>
        <SoapDocumentMethod("registrerenTellerstand", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function registrerenTellerstand(<XmlElement([Namespace]:=XmlNs)> ByVal registrerenTellerstandVraag As registrerenTellerstandVraag) As <XmlElement([Namespace]:=XmlNs, ElementName:="registrerenTellerstandAntwoord")> registrerenTellerstandAntwoord
            ' Invoke returns an object array whose element 0 is the deserialized reply. A SOAP
            ' fault surfaces as a SoapException.
            Return CType(Me.Invoke("registrerenTellerstand", New Object() {registrerenTellerstandVraag})(0), registrerenTellerstandAntwoord)
        End Function
    End Class

    <XmlType([Namespace]:=OkrService.XmlNs)>
    Public Enum Bron
        SCH
        ROB
    End Enum

    <XmlType([Namespace]:=OkrService.XmlNs)>
    Public Enum TellerstandEenheid
        K
        M
        U
    End Enum

    ''' <summary>
    ''' Serialized as element text plus an optional attribute, for example text 12345 with attribute
    ''' eenheid set to K. The attribute is dropped unless eenheidSpecified is True.
    ''' </summary>
    <XmlType([Namespace]:=OkrService.XmlNs)>
    Public Class Tellerstand
        <XmlAttribute>
        Public Property eenheid As TellerstandEenheid
        <XmlIgnore>
        Public Property eenheidSpecified As Boolean
        <XmlText>
        Public Property Value As String
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:=OkrService.XmlNs)>
    Public Class registrerenTellerstandVraag
        Public Property rdwBedrijfsnummer As String
        Public Property kenteken As String
        Public Property tellerstand As Tellerstand
        ''' <summary>
        ''' This property has no Specified flag, so bron is always sent and is SCH if it was never
        ''' set.
        ''' </summary>
        Public Property bron As Bron
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:=OkrService.XmlNs)>
    Public Class registrerenTellerstandAntwoord
        Public Property rdwMelding As String
        ''' <summary>
        ''' A plain DateTime maps to xsd dateTime, so the time of day is kept.
        ''' </summary>
        Public Property registratiedatumtijd As DateTime
    End Class

End Namespace

Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.EKIAPK

    <System.Web.Services.WebServiceBinding(Name:="wsAPKSoap", [Namespace]:=wsAPK.XmlNs)>
    Partial Public Class wsAPK
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' SOAP client for the wsAPK service. Each public function carrying a SoapDocumentMethod
        ''' attribute sends one cAPK_XMLIn object as the xml_in element and returns the deserialized
        ''' xml_out object, blocking until the reply arrives. Two further functions only forward to
        ''' process and apkafstandsopvragen under other names. XmlNs is shared by the binding, every
        ''' SOAP action and the request and response namespaces, so changing it moves all of them at
        ''' once.
        ''' </summary>
        Friend Const XmlNs As String = "http://www.xmlMode.net/apk/"

        ''' <summary>
        ''' The endpoint comes from application settings, so the service address is changed in
        ''' configuration rather than in code; Url can also be overwritten after construction.
        ''' </summary>
        Public Sub New()
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_EKIAPK_wsAPK
        End Sub

        ''' <summary>
        ''' SOAPAction is XmlNs plus the operation name. Literal and Wrapped mean the body is one
        ''' element named after the method, holding xml_in. IsNullable lets Nothing be sent as an
        ''' xsi:nil element instead of being dropped.
        ''' </summary>
        <SoapDocumentMethod(XmlNs & "process", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function process(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInVersturenV5) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutVersturenV6
            ' Invoke looks the method up by the name given, so this string must match the function
            ' name. Element 0 of the returned array is the xml_out value, and a SOAP fault
            ' surfaces as an exception from Invoke.
            Return CType(Me.Invoke("process", New Object() {xml_in})(0), cAPK_XMLOutVersturenV6)
        End Function

        ''' <summary>
        ''' Alias with no SOAP attribute of its own; it calls process, so it uses that operation's
        ''' action and message shape.
        ''' </summary>
        Public Function opvoerenMeldingAfkeuringAPK(ByVal xml_in As cAPK_XMLInVersturenV5) As cAPK_XMLOutVersturenV6
            Return process(xml_in)
        End Function

        <SoapDocumentMethod(XmlNs & "apkafstandsopvragen", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function apkafstandsopvragen(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInOpvragenRDW) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutOpvragenRDWV5
            Return CType(Me.Invoke("apkafstandsopvragen", New Object() {xml_in})(0), cAPK_XMLOutOpvragenRDWV5)
        End Function

        ''' <summary>
        ''' Alias that forwards to apkafstandsopvragen unchanged.
        ''' </summary>
        Public Function EKIAPK_opvragen_APK_RDW_V5(ByVal xml_in As cAPK_XMLInOpvragenRDW) As cAPK_XMLOutOpvragenRDWV5
            Return apkafstandsopvragen(xml_in)
        End Function

        ''' <summary>
        ''' The response type has no vehicle or APK block, so only login and transaction data come
        ''' back.
        ''' </summary>
        <SoapDocumentMethod(XmlNs & "Transactie_Opvraging_SteekproefV5", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function Transactie_Opvraging_SteekproefV5(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInSteekproef) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutSteekproefV5
            Return CType(Me.Invoke("Transactie_Opvraging_SteekproefV5", New Object() {xml_in})(0), cAPK_XMLOutSteekproefV5)
        End Function

        <SoapDocumentMethod(XmlNs & "opvragenGebreken", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function opvragenGebreken(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInOpvragenGebreken) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutOpvragenGebrekenV2
            Return CType(Me.Invoke("opvragenGebreken", New Object() {xml_in})(0), cAPK_XMLOutOpvragenGebrekenV2)
        End Function

        <SoapDocumentMethod(XmlNs & "OpvragenKmGegevensV2", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function OpvragenKmGegevensV2(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInOpvragenKmGegevens) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutOpvragenKmGegevensV2
            Return CType(Me.Invoke("OpvragenKmGegevensV2", New Object() {xml_in})(0), cAPK_XMLOutOpvragenKmGegevensV2)
        End Function

        ''' <summary>
        ''' The operation and SOAP action names carry a wsAPK_ prefix here and in
        ''' wsAPK_wijzigKmPincode, unlike the other operations; the Invoke strings must keep that
        ''' prefix.
        ''' </summary>
        <SoapDocumentMethod(XmlNs & "wsAPK_wijzigenKmGegevens", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function wsAPK_wijzigenKmGegevens(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInWijzigenKmGegevens) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutWijzigenKmGegevensV2
            Return CType(Me.Invoke("wsAPK_wijzigenKmGegevens", New Object() {xml_in})(0), cAPK_XMLOutWijzigenKmGegevensV2)
        End Function

        <SoapDocumentMethod(XmlNs & "wsAPK_wijzigKmPincode", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function wsAPK_wijzigKmPincode(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInWijzigKmPincode) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutWijzigKmPincode
            Return CType(Me.Invoke("wsAPK_wijzigKmPincode", New Object() {xml_in})(0), cAPK_XMLOutWijzigKmPincode)
        End Function

        <SoapDocumentMethod(XmlNs & "opvragenKeuringsrapport", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function opvragenKeuringsrapport(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInOpvragenKeuringsrapport) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutOpvragenKeuringsrapport
            ' The report comes back as the pdfkeuringsrapport string inside the response.
            Return CType(Me.Invoke("opvragenKeuringsrapport", New Object() {xml_in})(0), cAPK_XMLOutOpvragenKeuringsrapport)
        End Function

        <SoapDocumentMethod(XmlNs & "opvragenKiGegevens", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function opvragenKiGegevens(<XmlElement(IsNullable:=True)> ByVal xml_in As cAPK_XMLInOpvragenKiGegevens) As <XmlElement("xml_out", IsNullable:=True)> cAPK_XMLOutOpvragenKiGegevensV2
            ' Like every call here, this blocks the calling thread until the reply arrives or the
            ' protocol's Timeout elapses.
            Return CType(Me.Invoke("opvragenKiGegevens", New Object() {xml_in})(0), cAPK_XMLOutOpvragenKiGegevensV2)
        End Function

    End Class

End Namespace

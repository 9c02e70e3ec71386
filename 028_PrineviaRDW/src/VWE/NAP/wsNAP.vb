Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.NAP

    <System.Web.Services.WebServiceBinding(Name:="wsNAPSoap", [Namespace]:=wsNAP.XmlNs)>
    Partial Public Class wsNAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Used by the binding attribute and by SoapDocumentMethod, so the SOAP action, request
        ''' wrapper and response wrapper all share this one namespace.
        ''' </summary>
        Friend Const XmlNs As String = "http://www.xmlMode.net/nap/"

        Public Sub New()
            ' The endpoint is read from application settings once, at construction. Set Url
            ' afterwards to target another host.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_NAP_wsNAP
        End Sub

        <SoapDocumentMethod(XmlNs & "OpvoerenKMStand", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function OpvoerenKMStand(<XmlElement(IsNullable:=True)> ByVal xml_in As OpvoerenKMStandIn) As <XmlElement("xml_out", IsNullable:=True)> OpvoerenKMStandOut
            ' Invoke blocks until the reply arrives and returns the decoded out values, with
            ' xml_out at index 0. A SOAP fault surfaces as SoapException, not as a Nothing result.
            Return CType(Me.Invoke("OpvoerenKMStand", New Object() {xml_in})(0), OpvoerenKMStandOut)
        End Function

    End Class

End Namespace

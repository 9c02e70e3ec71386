Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.RV

    <System.Web.Services.WebServiceBinding(Name:="wsRVSoap", [Namespace]:=wsRV.XmlNs)>
    Partial Public Class wsRV
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Namespace shared by the binding, the SOAP action and the request and response elements
        ''' of Versturen, so all three stay in step.
        ''' </summary>
        Friend Const XmlNs As String = "http://www.xmlMode.net/rv/"

        Public Sub New()
            ' The endpoint comes from application settings, so a deployment can point the proxy
            ' elsewhere without rebuilding.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_RV_wsRV
        End Sub

        <SoapDocumentMethod(XmlNs & "Versturen", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function Versturen(<XmlElement(IsNullable:=True)> ByVal xml_in As cRV_XMLInVersturen) As <XmlElement("xml_out", IsNullable:=True)> cRV_XMLOutVersturenV5
            ' Invoke sends xml_in as the one wrapped parameter and returns the response parts as
            ' an array; element 0 is xml_out, cast to the V5 type.
            Return CType(Me.Invoke("Versturen", New Object() {xml_in})(0), cRV_XMLOutVersturenV5)
        End Function

    End Class

End Namespace

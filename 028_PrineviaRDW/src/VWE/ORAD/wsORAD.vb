Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.ORAD

    <System.Web.Services.WebServiceBinding(Name:="wsORADSoap", [Namespace]:=wsORAD.XmlNs)>
    Partial Public Class wsORAD
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One namespace serves the binding, the SOAP actions and both request and response
        ''' wrappers.
        ''' </summary>
        Friend Const XmlNs As String = "http://www.xmlMode.net/orad/"

        Public Sub New()
            ' The endpoint comes from application settings at construction, and Url can be
            ' overwritten afterwards.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_ORAD_wsORAD
        End Sub

        ''' <summary>
        ''' Wrapped literal style: the body element is named versturenV3 and contains xml_in. With
        ''' IsNullable True, a Nothing argument is still sent, as an element marked nil.
        ''' </summary>
        <SoapDocumentMethod(XmlNs & "versturenV3", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function versturenV3(<XmlElement(IsNullable:=True)> ByVal xml_in As VersturenInputV3) As <XmlElement("xml_out", IsNullable:=True)> VersturenOutputV3
            ' Synchronous call. Index 0 of the Invoke result is the xml_out element, cast to
            ' VersturenOutputV3, and SOAP faults are raised as SoapException.
            Return CType(Me.Invoke("versturenV3", New Object() {xml_in})(0), VersturenOutputV3)
        End Function

        <SoapDocumentMethod(XmlNs & "OpvragenVrijwaringsbewijspdf", RequestNamespace:=XmlNs, ResponseNamespace:=XmlNs, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function OpvragenVrijwaringsbewijspdf(<XmlElement(IsNullable:=True)> ByVal xml_in As cORAD_XMLInOpvragen) As <XmlElement("xml_out", IsNullable:=True)> OpvragenDocumentDataOutput
            ' The reply is decoded straight into OpvragenDocumentDataOutput, so it carries all
            ' message output fields plus opvragendocumentdataresultaat.
            Return CType(Me.Invoke("OpvragenVrijwaringsbewijspdf", New Object() {xml_in})(0), OpvragenDocumentDataOutput)
        End Function

    End Class

End Namespace

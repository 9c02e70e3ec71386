' Calls the documentVerificatieSysteem SOAP operation and defines the XML-serializable request
' classes. The client's constructor and its shadowed Url and UseDefaultCredentials properties
' share one flag to manage default credentials for a localhost endpoint. Calls run either
' synchronously through Invoke or asynchronously through InvokeAsync, with a cached callback that
' raises documentVerificatieSysteemCompleted. A request is a DVS_Aanvraag wrapping one
' DOCUMENTVERIFICATIESYSTEEM element, which carries ALGEMENEGEGEVENS plus RIJBEWIJSNUMMER and
' GEBOORTEDATUM as strings.
Option Strict On
Option Explicit On


Namespace RDC.DVS
    
    ''' <summary>
    ''' SOAP client for the document verification service. It uses the same URL and credential rules
    ''' as the BPM client, reading its endpoint from the settings key
    ''' Prinevia_RDW_RDC_DVS_dvsdiensten.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="dvsdienstenBinding", [Namespace]:="urn:dvsserver")>  _
    Public Class dvsdiensten
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Completion delegate created on the first asynchronous call and reused after that.
        ''' </summary>
        Private documentVerificatieSysteemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Prinevia_RDW_RDC_DVS_dvsdiensten
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the line above, whose shadowed setter sets the flag True; resetting
                ' it lets a later move to a non-local URL withdraw the credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when the old URL is local, no caller set them,
                ' and the new URL is not local; the base property is written directly so the flag
                ' stays False.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event documentVerificatieSysteemCompleted As documentVerificatieSysteemCompletedEventHandler
        
        ''' <summary>
        ''' Unlike the BPM client, this uses the wrapped style: Vraag is written as a child of a
        ''' documentVerificatieSysteem element in urn:dvsserver, and the reply is unwrapped from the
        ''' response wrapper to its DOCUMENTVERIFICATIESYSTEEMANTWOORD child.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:dvsserver#documentVerificatieSysteem", RequestNamespace:="urn:dvsserver", ResponseNamespace:="urn:dvsserver", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function documentVerificatieSysteem(ByVal Vraag As DVS_Aanvraag) As <System.Xml.Serialization.XmlElementAttribute("DOCUMENTVERIFICATIESYSTEEMANTWOORD")> DOCUMENTVERIFICATIESYSTEEMANTWOORD
            ' Blocks until the reply arrives; faults surface as exceptions, and the first entry
            ' holds the reply.
            Dim results() As Object = Me.Invoke("documentVerificatieSysteem", New Object() {Vraag})
            Return CType(results(0),DOCUMENTVERIFICATIESYSTEEMANTWOORD)
        End Function
        
        Public Overloads Sub documentVerificatieSysteemAsync(ByVal Vraag As DVS_Aanvraag)
            Me.documentVerificatieSysteemAsync(Vraag, Nothing)
        End Sub
        
        Public Overloads Sub documentVerificatieSysteemAsync(ByVal Vraag As DVS_Aanvraag, ByVal userState As Object)
            If (Me.documentVerificatieSysteemOperationCompleted Is Nothing) Then
                Me.documentVerificatieSysteemOperationCompleted = AddressOf Me.OndocumentVerificatieSysteemOperationCompleted
            End If
            ' Returns at once; userState travels with the call for CancelAsync and the completed
            ' event.
            Me.InvokeAsync("documentVerificatieSysteem", New Object() {Vraag}, Me.documentVerificatieSysteemOperationCompleted, userState)
        End Sub
        
        Private Sub OndocumentVerificatieSysteemOperationCompleted(ByVal arg As Object)
            ' The event's backing delegate is Nothing when no handler is attached, and then the
            ' result is dropped.
            If (Not (Me.documentVerificatieSysteemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent documentVerificatieSysteemCompleted(Me, New documentVerificatieSysteemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for a parseable URL with host localhost in any letter case and a port of 1024
        ''' or above; null or empty gives False, and malformed text makes New Uri throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request parameter type; its one property is serialized as the DOCUMENTVERIFICATIESYSTEEM
    ''' child element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:dvsserver")>  _
    Public Class DVS_Aanvraag
        
        Private dOCUMENTVERIFICATIESYSTEEMField As DOCUMENTVERIFICATIESYSTEEM
        
        Public Property DOCUMENTVERIFICATIESYSTEEM() As DOCUMENTVERIFICATIESYSTEEM
            Get
                Return Me.dOCUMENTVERIFICATIESYSTEEMField
            End Get
            Set
                Me.dOCUMENTVERIFICATIESYSTEEMField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:dvsserver")>  _
    Public Class DOCUMENTVERIFICATIESYSTEEM
        
        Private aLGEMENEGEGEVENSField As AlgemeneGegevens
        
        Private rIJBEWIJSNUMMERField As String
        
        ''' <summary>
        ''' Kept as a String, so the serializer sends it exactly as given, with no date formatting
        ''' applied.
        ''' </summary>
        Private gEBOORTEDATUMField As String
        
        Public Property ALGEMENEGEGEVENS() As AlgemeneGegevens
            Get
                Return Me.aLGEMENEGEGEVENSField
            End Get
            Set
                Me.aLGEMENEGEGEVENSField = value
            End Set
        End Property
        
        Public Property RIJBEWIJSNUMMER() As String
            Get
                Return Me.rIJBEWIJSNUMMERField
            End Get
            Set
                Me.rIJBEWIJSNUMMERField = value
            End Set
        End Property
        
        Public Property GEBOORTEDATUM() As String
            Get
                Return Me.gEBOORTEDATUMField
            End Get
            Set
                Me.gEBOORTEDATUMField = value
            End Set
        End Property
    End Class
    
End Namespace

' A SOAP client for one web service and the XML-serializable types that make up its request
' messages. Each of the six operations has three parts. A blocking call goes through Invoke and
' casts the first result to the reply type. An Async pair goes through InvokeAsync with a
' completion delegate that is created once and cached in a field of the class. A private handler
' turns the framework's completion arguments into that operation's Completed event. The
' constructor reads the endpoint from application settings, and the shadowed Url and
' UseDefaultCredentials properties share one flag that decides whether default credentials are
' dropped when the endpoint moves off localhost.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.ORV
    
    ''' <summary>
    ''' The binding attribute ties every operation below to the wsORVSoap binding, and the
    ''' XmlInclude attributes register the three base message types with the XML serializer so it
    ''' can handle values declared as those bases.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsORVSoap", [Namespace]:="http://www.xmlMode.net/orv/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageInputBase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieOutputBase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageOutputBase))>  _
    Public Class wsORV
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each OperationCompleted field holds the delegate that InvokeAsync calls back on, one per
        ''' operation, created on the first async call and reused after that.
        ''' </summary>
        Private VersturenV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenVrijwaringsbewijsV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenVerslagOpnameVoorraadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RaadplegenInVoorraadOpTeNemenVoertuigOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has chosen UseDefaultCredentials itself. It is false only while the
        ''' constructor's own localhost default is in force, and only then may the Url setter switch
        ''' default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below, so the localhost check
            ' runs against whatever URL the base class held before.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_ORV_wsORV
            ' On a local endpoint (localhost, port 1024 or higher) default credentials are
            ' switched on. The flag must be reset to false on the next line, because the shadowed
            ' UseDefaultCredentials setter has just set it to true.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, marking the setting as explicit stops the Url setter
                ' from ever changing credentials on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that leaving a local endpoint can undo the constructor's
        ''' automatic credential choice.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. For example, built on localhost port 8080 with
                ' the flag false, and then pointed at a remote host, default credentials are
                ' turned off. The same move after a caller has set UseDefaultCredentials leaves
                ' them alone.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays false.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by a caller records the choice as explicit, which blocks
        ''' the automatic reset in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events fire only for the Async methods, after InvokeAsync finishes, fails or is
        ''' cancelled. The blocking methods never raise them.
        ''' </summary>
        Public Event VersturenV3Completed As VersturenV3CompletedEventHandler
        
        Public Event OpvragenV3Completed As OpvragenV3CompletedEventHandler
        
        Public Event OpvragenVrijwaringsbewijsV2Completed As OpvragenVrijwaringsbewijsV2CompletedEventHandler
        
        Public Event OpvragenVerslagOpnameVoorraadCompleted As OpvragenVerslagOpnameVoorraadCompletedEventHandler
        
        Public Event AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompleted As AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompletedEventHandler
        
        Public Event RaadplegenInVoorraadOpTeNemenVoertuigCompleted As RaadplegenInVoorraadOpTeNemenVoertuigCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal, wrapped: the argument goes inside the versturenv3 request element, and
        ''' the reply is read from the xml_out_versturen element inside versturenv3Response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orv/versturenv3", RequestElementName:="versturenv3", RequestNamespace:="http://www.xmlMode.net/orv/", ResponseElementName:="versturenv3Response", ResponseNamespace:="http://www.xmlMode.net/orv/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersturenV3(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_versturen As VersturenInputV3) As <System.Xml.Serialization.XmlElementAttribute("xml_out_versturen", IsNullable:=true)> VersturenOutputV3
            ' Invoke serializes the argument, posts it and blocks until the reply arrives.
            ' results(0) is the single return element, which may be Nothing because it is declared
            ' nullable, and a SOAP fault surfaces as an exception instead.
            Dim results() As Object = Me.Invoke("VersturenV3", New Object() {xml_in_versturen})
            Return CType(results(0),VersturenOutputV3)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the call cannot be told apart from other pending calls,
        ''' or cancelled by a specific token.
        ''' </summary>
        Public Overloads Sub VersturenV3Async(ByVal xml_in_versturen As VersturenInputV3)
            Me.VersturenV3Async(xml_in_versturen, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState goes back unchanged in the completion event and is the key that CancelAsync
        ''' uses to cancel this call.
        ''' </summary>
        Public Overloads Sub VersturenV3Async(ByVal xml_in_versturen As VersturenInputV3, ByVal userState As Object)
            If (Me.VersturenV3OperationCompleted Is Nothing) Then
                Me.VersturenV3OperationCompleted = AddressOf Me.OnVersturenV3OperationCompleted
            End If
            Me.InvokeAsync("VersturenV3", New Object() {xml_in_versturen}, Me.VersturenV3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync calls this through the cached delegate with an InvokeCompletedEventArgs. If
        ''' nothing is subscribed to VersturenV3Completed, the result, error or cancellation is
        ''' silently dropped.
        ''' </summary>
        Private Sub OnVersturenV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.VersturenV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersturenV3Completed(Me, New VersturenV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' OpvragenV3 takes the same OpvragenInput type as the two document operations below but
        ''' returns OpvragenOutputV3 under the xml_out_opvragen element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orv/opvragenv3", RequestElementName:="opvragenv3", RequestNamespace:="http://www.xmlMode.net/orv/", ResponseElementName:="opvragenv3Response", ResponseNamespace:="http://www.xmlMode.net/orv/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenV3(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_opvragen As OpvragenInput) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragen", IsNullable:=true)> OpvragenOutputV3
            ' Same blocking pattern as VersturenV3. Only the method name passed to Invoke selects
            ' which attributed operation is sent.
            Dim results() As Object = Me.Invoke("OpvragenV3", New Object() {xml_in_opvragen})
            Return CType(results(0),OpvragenOutputV3)
        End Function
        
        Public Overloads Sub OpvragenV3Async(ByVal xml_in_opvragen As OpvragenInput)
            Me.OpvragenV3Async(xml_in_opvragen, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate set-up as the other Async methods. Each operation keeps its own
        ''' delegate field, so completions never go to another operation's handler.
        ''' </summary>
        Public Overloads Sub OpvragenV3Async(ByVal xml_in_opvragen As OpvragenInput, ByVal userState As Object)
            If (Me.OpvragenV3OperationCompleted Is Nothing) Then
                Me.OpvragenV3OperationCompleted = AddressOf Me.OnOpvragenV3OperationCompleted
            End If
            Me.InvokeAsync("OpvragenV3", New Object() {xml_in_opvragen}, Me.OpvragenV3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' No subscribers means the outcome is discarded, which includes any error from the call.
        ''' </summary>
        Private Sub OnOpvragenV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenV3Completed(Me, New OpvragenV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares the input type, the output type and the xml_out_opvragendocumentdata reply
        ''' element with OpvragenVerslagOpnameVoorraad. The two differ only in SOAP action and
        ''' wrapper element names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orv/opvragenvrijwaringsbewijsv2", RequestElementName:="opvragenvrijwaringsbewijsv2", RequestNamespace:="http://www.xmlMode.net/orv/", ResponseElementName:="opvragenvrijwaringsbewijsv2Response", ResponseNamespace:="http://www.xmlMode.net/orv/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenVrijwaringsbewijsV2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_opvragen As OpvragenInput) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragendocumentdata", IsNullable:=true)> OpvragenDocumentDataOutput
            ' The cast to OpvragenDocumentDataOutput matches the return type declared in the
            ' attribute above.
            Dim results() As Object = Me.Invoke("OpvragenVrijwaringsbewijsV2", New Object() {xml_in_opvragen})
            Return CType(results(0),OpvragenDocumentDataOutput)
        End Function
        
        Public Overloads Sub OpvragenVrijwaringsbewijsV2Async(ByVal xml_in_opvragen As OpvragenInput)
            Me.OpvragenVrijwaringsbewijsV2Async(xml_in_opvragen, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed straight to InvokeAsync and comes back in
        ''' OpvragenVrijwaringsbewijsV2CompletedEventArgs.
        ''' </summary>
        Public Overloads Sub OpvragenVrijwaringsbewijsV2Async(ByVal xml_in_opvragen As OpvragenInput, ByVal userState As Object)
            If (Me.OpvragenVrijwaringsbewijsV2OperationCompleted Is Nothing) Then
                Me.OpvragenVrijwaringsbewijsV2OperationCompleted = AddressOf Me.OnOpvragenVrijwaringsbewijsV2OperationCompleted
            End If
            Me.InvokeAsync("OpvragenVrijwaringsbewijsV2", New Object() {xml_in_opvragen}, Me.OpvragenVrijwaringsbewijsV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Copies results, error, cancelled flag and user state into the operation-specific event
        ''' arguments.
        ''' </summary>
        Private Sub OnOpvragenVrijwaringsbewijsV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenVrijwaringsbewijsV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenVrijwaringsbewijsV2Completed(Me, New OpvragenVrijwaringsbewijsV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request and reply types as OpvragenVrijwaringsbewijsV2. Swapping the method name
        ''' string in Invoke would silently call the other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orv/opvragenverslagopnamevoorraad", RequestElementName:="opvragenverslagopnamevoorraad", RequestNamespace:="http://www.xmlMode.net/orv/", ResponseElementName:="opvragenverslagopnamevoorraadResponse", ResponseNamespace:="http://www.xmlMode.net/orv/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenVerslagOpnameVoorraad(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_opvragen As OpvragenInput) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragendocumentdata", IsNullable:=true)> OpvragenDocumentDataOutput
            Dim results() As Object = Me.Invoke("OpvragenVerslagOpnameVoorraad", New Object() {xml_in_opvragen})
            Return CType(results(0),OpvragenDocumentDataOutput)
        End Function
        
        Public Overloads Sub OpvragenVerslagOpnameVoorraadAsync(ByVal xml_in_opvragen As OpvragenInput)
            Me.OpvragenVerslagOpnameVoorraadAsync(xml_in_opvragen, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate is created only once for this operation.
        ''' </summary>
        Public Overloads Sub OpvragenVerslagOpnameVoorraadAsync(ByVal xml_in_opvragen As OpvragenInput, ByVal userState As Object)
            If (Me.OpvragenVerslagOpnameVoorraadOperationCompleted Is Nothing) Then
                Me.OpvragenVerslagOpnameVoorraadOperationCompleted = AddressOf Me.OnOpvragenVerslagOpnameVoorraadOperationCompleted
            End If
            Me.InvokeAsync("OpvragenVerslagOpnameVoorraad", New Object() {xml_in_opvragen}, Me.OpvragenVerslagOpnameVoorraadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' As with the other handlers, the event is raised only when at least one handler is
        ''' attached.
        ''' </summary>
        Private Sub OnOpvragenVerslagOpnameVoorraadOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenVerslagOpnameVoorraadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenVerslagOpnameVoorraadCompleted(Me, New OpvragenVerslagOpnameVoorraadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here the parameter and reply element names are eigenvoorraadinput and
        ''' eigenvoorraadoutput rather than the xml_in/xml_out names used above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orv/aanmeldenbedrijfsvoorraadopbasisvaneigenvoorraad", RequestElementName:="aanmeldenbedrijfsvoorraadopbasisvaneigenvoorraad", RequestNamespace:="http://www.xmlMode.net/orv/", ResponseElementName:="aanmeldenbedrijfsvoorraadopbasisvaneigenvoorraadResponse", ResponseNamespace:="http://www.xmlMode.net/orv/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraad(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal eigenvoorraadinput As EigenVoorraadInput) As <System.Xml.Serialization.XmlElementAttribute("eigenvoorraadoutput", IsNullable:=true)> EigenVoorraadOutput
            ' The string passed to Invoke must match this method's name, or the wrong operation's
            ' attributes apply.
            Dim results() As Object = Me.Invoke("AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraad", New Object() {eigenvoorraadinput})
            Return CType(results(0),EigenVoorraadOutput)
        End Function
        
        Public Overloads Sub AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadAsync(ByVal eigenvoorraadinput As EigenVoorraadInput)
            Me.AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadAsync(eigenvoorraadinput, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate on first use, then starts the asynchronous call.
        ''' </summary>
        Public Overloads Sub AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadAsync(ByVal eigenvoorraadinput As EigenVoorraadInput, ByVal userState As Object)
            If (Me.AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadOperationCompleted Is Nothing) Then
                Me.AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadOperationCompleted = AddressOf Me.OnAanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadOperationCompleted
            End If
            Me.InvokeAsync("AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraad", New Object() {eigenvoorraadinput}, Me.AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Results go out only through AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompleted.
        ''' </summary>
        Private Sub OnAanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadOperationCompleted(ByVal arg As Object)
            If (Not (Me.AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompleted(Me, New AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the raadplegingvoorraadinput and raadplegingvoorraadoutput element names in the
        ''' wrapped request and reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orv/raadplegeninvoorraadoptenemenvoertuig", RequestElementName:="raadplegeninvoorraadoptenemenvoertuig", RequestNamespace:="http://www.xmlMode.net/orv/", ResponseElementName:="raadplegeninvoorraadoptenemenvoertuigResponse", ResponseNamespace:="http://www.xmlMode.net/orv/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RaadplegenInVoorraadOpTeNemenVoertuig(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal raadplegingvoorraadinput As RaadplegingVoorraadInput) As <System.Xml.Serialization.XmlElementAttribute("raadplegingvoorraadoutput", IsNullable:=true)> RaadplegingVoorraadOutput
            ' Blocks until the reply and returns the deserialized RaadplegingVoorraadOutput, or
            ' Nothing for a nil element.
            Dim results() As Object = Me.Invoke("RaadplegenInVoorraadOpTeNemenVoertuig", New Object() {raadplegingvoorraadinput})
            Return CType(results(0),RaadplegingVoorraadOutput)
        End Function
        
        Public Overloads Sub RaadplegenInVoorraadOpTeNemenVoertuigAsync(ByVal raadplegingvoorraadinput As RaadplegingVoorraadInput)
            Me.RaadplegenInVoorraadOpTeNemenVoertuigAsync(raadplegingvoorraadinput, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous start-up as the other five operations.
        ''' </summary>
        Public Overloads Sub RaadplegenInVoorraadOpTeNemenVoertuigAsync(ByVal raadplegingvoorraadinput As RaadplegingVoorraadInput, ByVal userState As Object)
            If (Me.RaadplegenInVoorraadOpTeNemenVoertuigOperationCompleted Is Nothing) Then
                Me.RaadplegenInVoorraadOpTeNemenVoertuigOperationCompleted = AddressOf Me.OnRaadplegenInVoorraadOpTeNemenVoertuigOperationCompleted
            End If
            Me.InvokeAsync("RaadplegenInVoorraadOpTeNemenVoertuig", New Object() {raadplegingvoorraadinput}, Me.RaadplegenInVoorraadOpTeNemenVoertuigOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Dropped silently when no handler is subscribed.
        ''' </summary>
        Private Sub OnRaadplegenInVoorraadOpTeNemenVoertuigOperationCompleted(ByVal arg As Object)
            If (Not (Me.RaadplegenInVoorraadOpTeNemenVoertuigCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RaadplegenInVoorraadOpTeNemenVoertuigCompleted(Me, New RaadplegenInVoorraadOpTeNemenVoertuigCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call started with this userState. Its Completed event
        ''' then reports Cancelled as true, provided a handler is attached.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only when the host is localhost, in any letter case, and the port is 1024 or
        ''' higher. Localhost on the default port 80 gives false, and so does a loopback IP address.
        ''' Nothing gives false, while a string that is not an absolute URI makes New Uri throw.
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
    ''' The request body for VersturenV3: client details plus vehicle data, serialized as elements
    ''' in the service's XML namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orv/"),  _
     System.Serializable()>  _
    Public Class VersturenInputV3
        
        ''' <summary>
        ''' Backing fields for the two properties. A field left Nothing is omitted from the
        ''' serialized request by the XML serializer.
        ''' </summary>
        Private clientField As cClient
        
        Private voertuigField As VoertuigInputV3
        
        ''' <summary>
        ''' Carries authentication, session and reference data for the call.
        ''' </summary>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The vehicle data sent with the request.
        ''' </summary>
        Public Property voertuig() As VoertuigInputV3
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups the caller's authentication, session and reference data that is embedded in a
    ''' request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orv/"),  _
     System.Serializable()>  _
    Public Class cClient
        
        ''' <summary>
        ''' Each field is a separate child element. None is filled in by the class itself, so
        ''' callers set each one they need.
        ''' </summary>
        Private authenticatieField As cAuthenticatie
        
        Private sessieField As cSessie
        
        Private referentieField As cClientReferentie
        
        ''' <summary>
        ''' Holds the reseller and end-user details.
        ''' </summary>
        Public Property authenticatie() As cAuthenticatie
            Get
                Return Me.authenticatieField
            End Get
            Set
                Me.authenticatieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Session data sent with the request.
        ''' </summary>
        Public Property sessie() As cSessie
            Get
                Return Me.sessieField
            End Get
            Set
                Me.sessieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Caller reference data sent with the request.
        ''' </summary>
        Public Property referentie() As cClientReferentie
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The authentication block, with separate reseller and end-user parts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orv/"),  _
     System.Serializable()>  _
    Public Class cAuthenticatie
        
        ''' <summary>
        ''' Both fields start as Nothing, and any left unset is omitted from the serialized
        ''' authentication element.
        ''' </summary>
        Private resellerField As cReseller
        
        Private eindgebruikerField As cEindgebruiker
        
        ''' <summary>
        ''' Reseller part of the authentication.
        ''' </summary>
        Public Property reseller() As cReseller
            Get
                Return Me.resellerField
            End Get
            Set
                Me.resellerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' End-user part of the authentication, set independently of reseller.
        ''' </summary>
        Public Property eindgebruiker() As cEindgebruiker
            Get
                Return Me.eindgebruikerField
            End Get
            Set
                Me.eindgebruikerField = value
            End Set
        End Property
    End Class
    
End Namespace

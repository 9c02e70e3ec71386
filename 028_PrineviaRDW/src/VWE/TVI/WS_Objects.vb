Imports System
Imports System.Web
Imports Prinevia.RDW.VWE.TVI

Namespace VWE.TVI
    
    ''' <summary>
    ''' SOAP client for the TVI operations. Each operation has a blocking call and an event-based
    ''' async pair. The XmlInclude list lets the serializer recognise the listed derived types in
    ''' messages, so adding a derived type needs another entry here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsTVISoap", [Namespace]:="http://www.xmlMode.net/tvi/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(milieuInfoBasicTypeV1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(rdwInfoBaseType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CVoertuigBase))>  _
    Public Class wsTVI
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the callback that InvokeAsync receives for KentekenStatus calls. InvokeAsync posts
        ''' it through the asynchronous operation captured at call time. The completed event is
        ''' therefore raised in the synchronization context that started the call, such as a UI
        ''' thread, rather than on a worker thread.
        ''' </summary>
        Private GetTVIKentekenStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same role for GetTVISimple. It stays Nothing until the first GetTVISimpleAsync call, so
        ''' a client used only synchronously never creates it.
        ''' </summary>
        Private GetTVISimpleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetTVIExtended. GetTVIExtendedAsync sets it on first use, and every later
        ''' asynchronous Extended call on this instance shares it.
        ''' </summary>
        Private GetTVIExtendedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetTVIExtendedV2. Like the other three it is bound to this instance, so a
        ''' completion is always raised from the client that started the call.
        ''' </summary>
        Private GetTVIExtendedV2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was assigned through the property. While it is
        ''' False, moving Url from a local endpoint to a remote one switches default credentials off
        ''' again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The Url assignment below runs through the shadowed Url setter, whose credential test
        ''' reads the base Url as it stands before the assignment. The If that follows then makes
        ''' the local or remote decision for the new endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The endpoint is read from the application setting each time a client is built. To
            ' target another endpoint with one instance, assign Url after construction instead of
            ' changing the setting.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_TVI_wsTVI
            ' For a local endpoint (localhost, port 1024 or above), default credentials are
            ' switched on but flagged as not explicit. Any other Url counts as explicit, so later
            ' Url changes never touch the credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials setter, which sets the
                ' explicit flag to True. The next line must stay after it to clear the flag again;
                ' otherwise a later move to a remote Url would keep default credentials on.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Examples: a host other than localhost lands here, and so does localhost on a
                ' port below 1024, such as the default 80. Credentials then keep whatever value
                ' the base class gave them, and later Url changes leave them as they are.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, not Overrides, so the credential logic runs only when Url is set
        ''' through a wsTVI-typed reference. Code holding the client as SoapHttpClientProtocol or
        ''' WebClientProtocol sets the base Url directly and skips this setter.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold to switch credentials off. Trace: the base Url is
                ' localhost on port 8080, the flag is False and value names a remote host, so
                ' credentials go off. If value were localhost on port 5000 instead, the third test
                ' fails and they stay on. Nothing here switches them back on after a later return
                ' to localhost.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base Url is assigned only after the check, because the first test has to see
                ' the old endpoint. Moving this line up would make that test look at the new Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also Shadows, so the flag is set only when the assignment goes through a wsTVI-typed
        ''' reference. Setting the property on a base-typed reference changes the credentials but
        ''' leaves the flag False.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment, even of the current value, marks the credentials as explicit,
                ' and the Url setter then leaves them alone.
                MyBase.UseDefaultCredentials = value
                ' Example: on a localhost client, assigning True (the value it already holds)
                ' still sets this flag. A later switch to a remote Url then keeps default
                ' credentials on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once per completed GetTVIKentekenStatusAsync call, carrying the results, error,
        ''' cancellation flag and userState. Attach handlers before starting the call, because the
        ''' completion callback checks for handlers only when it runs.
        ''' </summary>
        Public Event GetTVIKentekenStatusCompleted As GetTVIKentekenStatusCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnGetTVISimpleOperationCompleted. Every attached handler receives the same
        ''' event args object for a given call.
        ''' </summary>
        Public Event GetTVISimpleCompleted As GetTVISimpleCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for GetTVIExtendedAsync. Like the others, it is skipped entirely,
        ''' errors included, when no handler is attached at completion time.
        ''' </summary>
        Public Event GetTVIExtendedCompleted As GetTVIExtendedCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for GetTVIExtendedV2Async. Its args are built from the same
        ''' InvokeCompletedEventArgs fields as those of the other three events.
        ''' </summary>
        Public Event GetTVIExtendedV2Completed As GetTVIExtendedV2CompletedEventHandler
        
        ''' <summary>
        ''' On the wire the request element is GetTVIKentekenstatus, with a lower-case s, which
        ''' differs from this method name. The wire name comes from the attribute. The name passed
        ''' to Invoke must match this method's name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/tvi/GetTVIKentekenstatus", RequestElementName:="GetTVIKentekenstatus", RequestNamespace:="http://www.xmlMode.net/tvi/", ResponseElementName:="GetTVIKentekenstatusResponse", ResponseNamespace:="http://www.xmlMode.net/tvi/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTVIKentekenStatus(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in As cTVI_XMLIn) As <System.Xml.Serialization.XmlElementAttribute("xml_out_kentekenstatus", IsNullable:=true)> cTVI_Kentekenstatus_XMLOut
            ' A service fault is thrown from Invoke as an exception. results(0) is the unwrapped
            ' xml_out_kentekenstatus element, and a nil element gives Nothing.
            Dim results() As Object = Me.Invoke("GetTVIKentekenStatus", New Object() {xml_in})
            ' The wrapped response has one return part and no out parameters, so only results(0)
            ' is read. CType of Nothing yields Nothing, so callers must check the returned object
            ' before using its members.
            Return CType(results(0),cTVI_Kentekenstatus_XMLOut)
        End Function
        
        Public Overloads Sub GetTVIKentekenStatusAsync(ByVal xml_in As cTVI_XMLIn)
            ' Forwards with Nothing as userState, so handlers see Nothing in UserState and must
            ' tell concurrent calls apart some other way.
            Me.GetTVIKentekenStatusAsync(xml_in, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion delegate is created on first use and reused for every later call.
        ''' userState is what CancelAsync matches, so a call meant to be cancellable needs its own
        ''' state object.
        ''' </summary>
        Public Overloads Sub GetTVIKentekenStatusAsync(ByVal xml_in As cTVI_XMLIn, ByVal userState As Object)
            If (Me.GetTVIKentekenStatusOperationCompleted Is Nothing) Then
                Me.GetTVIKentekenStatusOperationCompleted = AddressOf Me.OnGetTVIKentekenStatusOperationCompleted
            End If
            ' Uses the same method name as the synchronous call, so the asynchronous request takes
            ' that method's SOAP action and element names. The object array must match its single
            ' parameter in count and order.
            Me.InvokeAsync("GetTVIKentekenStatus", New Object() {xml_in}, Me.GetTVIKentekenStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the call finishes. With no handler attached, the result is dropped silently,
        ''' and so is any error.
        ''' </summary>
        Private Sub OnGetTVIKentekenStatusOperationCompleted(ByVal arg As Object)
            ' GetTVIKentekenStatusCompletedEvent is the backing field Visual Basic creates for the
            ' event. It is Nothing while no handler is attached, and then no event args are built.
            If (Not (Me.GetTVIKentekenStatusCompletedEvent) Is Nothing) Then
                ' arg is the object InvokeAsync hands back to this completion callback, so the
                ' cast matches what this callback is given.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A handler
                ' should check Error and Cancelled before it touches the result.
                RaiseEvent GetTVIKentekenStatusCompleted(Me, New GetTVIKentekenStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No RequestElementName is given here, so the wire elements take the method name:
        ''' GetTVISimple and GetTVISimpleResponse. Renaming this method would therefore change the
        ''' request sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/tvi/GetTVISimple", RequestNamespace:="http://www.xmlMode.net/tvi/", ResponseNamespace:="http://www.xmlMode.net/tvi/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTVISimple(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in As cTVI_XMLIn) As <System.Xml.Serialization.XmlElementAttribute("xml_out_simple", IsNullable:=true)> cTVI_Simple_XMLOut
            Dim results() As Object = Me.Invoke("GetTVISimple", New Object() {xml_in})
            Return CType(results(0),cTVI_Simple_XMLOut)
        End Function
        
        Public Overloads Sub GetTVISimpleAsync(ByVal xml_in As cTVI_XMLIn)
            Me.GetTVISimpleAsync(xml_in, Nothing)
        End Sub
        
        Public Overloads Sub GetTVISimpleAsync(ByVal xml_in As cTVI_XMLIn, ByVal userState As Object)
            If (Me.GetTVISimpleOperationCompleted Is Nothing) Then
                Me.GetTVISimpleOperationCompleted = AddressOf Me.OnGetTVISimpleOperationCompleted
            End If
            ' Every pending Simple call shares this one completion callback, so userState is the
            ' only value that tells their events apart.
            Me.InvokeAsync("GetTVISimple", New Object() {xml_in}, Me.GetTVISimpleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTVISimpleOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTVISimpleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTVISimpleCompleted(Me, New GetTVISimpleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same request type as KentekenStatus and Simple; only the action, element names
        ''' and result type differ. One cTVI_XMLIn instance can therefore be sent to all three
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/tvi/GetTVIExtended", RequestNamespace:="http://www.xmlMode.net/tvi/", ResponseNamespace:="http://www.xmlMode.net/tvi/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTVIExtended(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in As cTVI_XMLIn) As <System.Xml.Serialization.XmlElementAttribute("xml_out_extended", IsNullable:=true)> cTVI_Extended_XMLOut
            Dim results() As Object = Me.Invoke("GetTVIExtended", New Object() {xml_in})
            Return CType(results(0),cTVI_Extended_XMLOut)
        End Function
        
        Public Overloads Sub GetTVIExtendedAsync(ByVal xml_in As cTVI_XMLIn)
            Me.GetTVIExtendedAsync(xml_in, Nothing)
        End Sub
        
        Public Overloads Sub GetTVIExtendedAsync(ByVal xml_in As cTVI_XMLIn, ByVal userState As Object)
            If (Me.GetTVIExtendedOperationCompleted Is Nothing) Then
                Me.GetTVIExtendedOperationCompleted = AddressOf Me.OnGetTVIExtendedOperationCompleted
            End If
            Me.InvokeAsync("GetTVIExtended", New Object() {xml_in}, Me.GetTVIExtendedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTVIExtendedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTVIExtendedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTVIExtendedCompleted(Me, New GetTVIExtendedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other three operations, which take cTVI_XMLIn, ExtendedV2 takes
        ''' cTVISimple_XMLIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/tvi/GetTVIExtendedV2", RequestNamespace:="http://www.xmlMode.net/tvi/", ResponseNamespace:="http://www.xmlMode.net/tvi/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTVIExtendedV2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in As cTVISimple_XMLIn) As <System.Xml.Serialization.XmlElementAttribute("xml_out_extendedV2", IsNullable:=true)> cTVI_ExtendedV2_XMLOut
            ' results holds one object, the xml_out_extendedV2 element, deserialized as
            ' cTVI_ExtendedV2_XMLOut.
            Dim results() As Object = Me.Invoke("GetTVIExtendedV2", New Object() {xml_in})
            Return CType(results(0),cTVI_ExtendedV2_XMLOut)
        End Function
        
        ''' <summary>
        ''' The parameter type is cTVISimple_XMLIn, so a cTVI_XMLIn built for the other operations
        ''' does not compile here.
        ''' </summary>
        Public Overloads Sub GetTVIExtendedV2Async(ByVal xml_in As cTVISimple_XMLIn)
            Me.GetTVIExtendedV2Async(xml_in, Nothing)
        End Sub
        
        Public Overloads Sub GetTVIExtendedV2Async(ByVal xml_in As cTVISimple_XMLIn, ByVal userState As Object)
            If (Me.GetTVIExtendedV2OperationCompleted Is Nothing) Then
                Me.GetTVIExtendedV2OperationCompleted = AddressOf Me.OnGetTVIExtendedV2OperationCompleted
            End If
            Me.InvokeAsync("GetTVIExtendedV2", New Object() {xml_in}, Me.GetTVIExtendedV2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTVIExtendedV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTVIExtendedV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTVIExtendedV2Completed(Me, New GetTVIExtendedV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call started with this userState. Its handler then sees Cancelled
        ''' set, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Affects only calls started through the Async methods with this same userState
            ' object. Synchronous calls cannot be cancelled this way.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing Url returns False here instead of reaching New Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other string that is not an absolute URI makes New Uri throw. A malformed Url
            ' therefore fails inside the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port gives the scheme's default port when none is written, 80 for http and 443
            ' for https. Localhost without a port therefore fails the first test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for KentekenStatus, Simple and Extended: the client block plus the vehicle to
    ''' look up.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cTVI_XMLIn
        
        ''' <summary>
        ''' Serialized as the client element. When left Nothing, the element is omitted from the
        ''' request.
        ''' </summary>
        Private clientField As cClient
        
        ''' <summary>
        ''' Typed cVoertuigInput here, not the cVoertuigSimpleInput that the ExtendedV2 response
        ''' uses for voertuig.
        ''' </summary>
        Private voertuigField As cVoertuigInput
        
        ''' <summary>
        ''' The property names become the element names, because no XmlElement attribute overrides
        ''' them. Renaming client or voertuig changes the XML sent.
        ''' </summary>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        Public Property voertuig() As cVoertuigInput
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups authentication, session and client reference. Nothing here decides which of them a
    ''' call needs; properties left Nothing are sent as absent.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cClient
        
        Private authenticatieField As cAuthenticatie
        
        Private sessieField As cSessie
        
        Private referentieField As cClientReferentie
        
        ''' <summary>
        ''' Each of the three properties maps to its own child element of client, in declaration
        ''' order.
        ''' </summary>
        Public Property authenticatie() As cAuthenticatie
            Get
                Return Me.authenticatieField
            End Get
            Set
                Me.authenticatieField = value
            End Set
        End Property
        
        Public Property sessie() As cSessie
            Get
                Return Me.sessieField
            End Get
            Set
                Me.sessieField = value
            End Set
        End Property
        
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
    ''' Wraps the reseller and eindgebruiker blocks for the authenticatie element of cClient. Either
    ''' may be Nothing, and it is then omitted.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cAuthenticatie
        
        Private resellerField As cReseller
        
        Private eindgebruikerField As cEindgebruiker
        
        Public Property reseller() As cReseller
            Get
                Return Me.resellerField
            End Get
            Set
                Me.resellerField = value
            End Set
        End Property
        
        Public Property eindgebruiker() As cEindgebruiker
            Get
                Return Me.eindgebruikerField
            End Get
            Set
                Me.eindgebruikerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' wachtwoord is serialized as plain element text inside the request body.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cReseller
        
        ''' <summary>
        ''' The three strings are sent as element text. Nothing omits an element, so an unset
        ''' klantnummer reaches the service as an absent element.
        ''' </summary>
        Private klantnummerField As String
        
        Private inlognaamField As String
        
        Private wachtwoordField As String
        
        Public Property klantnummer() As String
            Get
                Return Me.klantnummerField
            End Get
            Set
                Me.klantnummerField = value
            End Set
        End Property
        
        Public Property inlognaam() As String
            Get
                Return Me.inlognaamField
            End Get
            Set
                Me.inlognaamField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The class is Serializable, so other serializers writing this object include wachtwoord
        ''' like any other field.
        ''' </summary>
        Public Property wachtwoord() As String
            Get
                Return Me.wachtwoordField
            End Get
            Set
                Me.wachtwoordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response of ExtendedV2. Here voertuig is a cVoertuigSimpleInput, which holds only kenteken.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cTVI_ExtendedV2_XMLOut
        
        ''' <summary>
        ''' Uses the same cClient type as the request body.
        ''' </summary>
        Private clientField As cClient
        
        ''' <summary>
        ''' Holds the code and melding described by cLoginResult. It is Nothing when the response
        ''' has no loginresult element.
        ''' </summary>
        Private loginresultField As cLoginResult
        
        ''' <summary>
        ''' An array, not a list. The serializer builds a new array when reading a response.
        ''' </summary>
        Private nieuwsberichtenField() As CNieuwsBericht
        
        ''' <summary>
        ''' Holds only kenteken. It stays Nothing when the response has no voertuig element.
        ''' </summary>
        Private voertuigField As cVoertuigSimpleInput
        
        Private transactieField As cTransactieOutput
        
        ''' <summary>
        ''' Left Nothing when the response has no voertuigextendedv2 element, so check it before
        ''' reading its members.
        ''' </summary>
        Private voertuigextendedv2Field As cVoertuigTVIExtendedV2Output
        
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set
                Me.loginresultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a nieuwsberichten wrapper with one nieuwsbericht element per item, and
        ''' Nothing items are left out. A missing wrapper leaves the property Nothing rather than an
        ''' empty array, so check it before iterating.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=false)>  _
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                Return Me.nieuwsberichtenField
            End Get
            Set
                Me.nieuwsberichtenField = value
            End Set
        End Property
        
        Public Property voertuig() As cVoertuigSimpleInput
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing when no transactie element arrives. Check it before reading statuscode.
        ''' </summary>
        Public Property transactie() As cTransactieOutput
            Get
                Return Me.transactieField
            End Get
            Set
                Me.transactieField = value
            End Set
        End Property
        
        Public Property voertuigextendedv2() As cVoertuigTVIExtendedV2Output
            Get
                Return Me.voertuigextendedv2Field
            End Get
            Set
                Me.voertuigextendedv2Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds code and melding. code is a value type, so it always has a value even when the element
    ''' was absent.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cLoginResult
        
        ''' <summary>
        ''' A value outside -32768..32767 makes deserialization fail. A missing element leaves 0,
        ''' which cannot be told apart from a sent 0.
        ''' </summary>
        Private codeField As Short
        
        ''' <summary>
        ''' Stays Nothing when no melding element is present.
        ''' </summary>
        Private meldingField As String
        
        ''' <summary>
        ''' Serialized as xs:short text, so callers compare it numerically, unlike the string
        ''' statuscode of cTransactieOutput.
        ''' </summary>
        Public Property code() As Short
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of the nieuwsberichten array. kop and bericht are plain strings and are Nothing
    ''' when their element is missing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class CNieuwsBericht
        
        Private kopField As String
        
        Private berichtField As String
        
        Public Property kop() As String
            Get
                Return Me.kopField
            End Get
            Set
                Me.kopField = value
            End Set
        End Property
        
        Public Property bericht() As String
            Get
                Return Me.berichtField
            End Get
            Set
                Me.berichtField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' In this file it serves as the voertuig of the ExtendedV2 response, and kenteken is its only
    ''' field.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cVoertuigSimpleInput
        
        Private kentekenField As String
        
        ''' <summary>
        ''' kenteken is kept exactly as received. Nothing here normalises its case or spacing, so
        ''' comparisons must allow for that.
        ''' </summary>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' All four fields are kept as strings exactly as received. Nothing here parses or checks
    ''' statuscode.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")>  _
    Public Class cTransactieOutput
        
        ''' <summary>
        ''' statuscode is a string, so it is compared as text: "0" and "00" are different values
        ''' here.
        ''' </summary>
        Private statuscodeField As String
        
        Private kortemeldingField As String
        
        Private extrameldingField As String
        
        ''' <summary>
        ''' referentieidhen is kept as received. Nothing here checks its format.
        ''' </summary>
        Private referentieidhenField As String
        
        Public Property statuscode() As String
            Get
                Return Me.statuscodeField
            End Get
            Set
                Me.statuscodeField = value
            End Set
        End Property
        
        Public Property kortemelding() As String
            Get
                Return Me.kortemeldingField
            End Get
            Set
                Me.kortemeldingField = value
            End Set
        End Property
        
        Public Property extramelding() As String
            Get
                Return Me.extrameldingField
            End Get
            Set
                Me.extrameldingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returned unchanged from deserialization. Nothing ties it to the referentie property of
        ''' cClient.
        ''' </summary>
        Public Property referentieidhen() As String
            Get
                Return Me.referentieidhenField
            End Get
            Set
                Me.referentieidhenField = value
            End Set
        End Property
    End Class
    
End Namespace

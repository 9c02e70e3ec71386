' Client proxy for a SOAP service with nine operations, each exposed three ways: a blocking
' function that calls Invoke and casts the first result, a one-argument Async overload that
' forwards with no user state, and a two-argument Async overload that hands InvokeAsync a lazily
' created callback. When an asynchronous request finishes, that callback unpacks the
' InvokeCompletedEventArgs and raises the matching Completed event with a typed event-args object.
' The endpoint comes from application settings at construction. The shadowed Url and
' UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag, so default
' credentials switched on automatically for a localhost endpoint are switched off again when Url
' moves to another host, unless a caller has set them. Each operation name passed to Invoke or
' InvokeAsync as a string must stay identical to the method name that carries the SOAP attribute.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.OKR
    
    ''' <summary>
    ''' XmlInclude of RequestBase and ResponseBase registers those types with the XmlSerializer used
    ''' for this proxy's messages, and DebuggerStepThrough makes the debugger step over these
    ''' members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsOKRSoap", [Namespace]:="http://www.xmlMode.net/okr/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseBase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestBase))>  _
    Public Class wsOKR
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' One completion callback per operation, built on the first asynchronous call and reused
        ''' for every later one; all nine fields follow this pattern.
        ''' </summary>
        Private VersturenTellerstandRDWv2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersturenTellerstandRDWOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Shared by the completions of OpvragenRegistratieTellerstandVWE only, even though its
        ''' response type matches VersturenTellerstandRDW.
        ''' </summary>
        Private OpvragenRegistratieTellerstandVWEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenTellerstandOverzichtRDWOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenTellerstandOverzichtVWEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenBetrouwbaarheidTellerstandRDWOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenBetrouwbaarheidTellerstandVWEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenTellerrapportRDWOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenTellerrapportTransactieVWEOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor enabled default credentials for a localhost endpoint and
        ''' no caller has assigned UseDefaultCredentials since; that is the one state in which the
        ''' Url setter may turn credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Base construction comes first, so MyBase.Url is readable when the shadowed Url
            ' setter runs on the next line.
            MyBase.New
            ' Assigning through Me.Url rather than MyBase.Url runs the shadowed setter and its
            ' credential check.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_OKR_wsOKR
            ' A port of 1024 or above on host localhost counts as local, and for such an endpoint
            ' the current user's default credentials are sent.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the assignment above, because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True; resetting it marks these credentials as
                ' automatic so a later Url change can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves credentials at the base default and marks them as
                ' settled, so no later Url change touches UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than Overrides: code holding this object through a base-class reference
        ''' reaches the base Url directly and skips the credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Trace: built with host localhost on port 8080, credentials are on and the flag
                ' is False; assigning a remote host makes all three tests true and credentials go
                ' off before the new address is stored. Assigning another localhost address, or
                ' any address after a caller set UseDefaultCredentials, leaves them unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase rather than Me so the flag stays False; going through the
                    ' shadowed property would record this automatic reset as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the test, because the test needs the previous value still held
                ' in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, True or False, counts as the caller's decision.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag is never cleared again, so from here on the Url setter leaves
                ' credentials alone for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event VersturenTellerstandRDWv2Completed As VersturenTellerstandRDWv2CompletedEventHandler
        
        '''<remarks/>
        Public Event VersturenTellerstandRDWCompleted As VersturenTellerstandRDWCompletedEventHandler
        
        '''<remarks/>
        Public Event OpvragenRegistratieTellerstandVWECompleted As OpvragenRegistratieTellerstandVWECompletedEventHandler
        
        '''<remarks/>
        Public Event OpvragenTellerstandOverzichtRDWCompleted As OpvragenTellerstandOverzichtRDWCompletedEventHandler
        
        '''<remarks/>
        Public Event OpvragenTellerstandOverzichtVWECompleted As OpvragenTellerstandOverzichtVWECompletedEventHandler
        
        '''<remarks/>
        Public Event OpvragenBetrouwbaarheidTellerstandRDWCompleted As OpvragenBetrouwbaarheidTellerstandRDWCompletedEventHandler
        
        '''<remarks/>
        Public Event OpvragenBetrouwbaarheidTellerstandVWECompleted As OpvragenBetrouwbaarheidTellerstandVWECompletedEventHandler
        
        '''<remarks/>
        Public Event OpvragenTellerrapportRDWCompleted As OpvragenTellerrapportRDWCompletedEventHandler
        
        '''<remarks/>
        Public Event OpvragenTellerrapportTransactieVWECompleted As OpvragenTellerrapportTransactieVWECompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/versturentellerstandrdwv2", RequestElementName:="versturentellerstandrdwv2", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="versturentellerstandrdwv2Response", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersturenTellerstandRDWv2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As VersturenTellerstandRequestV2) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> VersturenTellerstandResponseV2
            ' Invoke serializes the request as the single wrapped parameter under the SOAP action
            ' named in the attribute above, sends it synchronously and returns the deserialized
            ' return values; a SOAP fault is thrown here as a SoapException.
            Dim results() As Object = Me.Invoke("VersturenTellerstandRDWv2", New Object() {request})
            ' Element 0 is the response element; since it is declared nullable, a nil response
            ' deserializes to Nothing, which the cast passes through unchanged.
            Return CType(results(0),VersturenTellerstandResponseV2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersturenTellerstandRDWv2Async(ByVal request As VersturenTellerstandRequestV2)
            ' With no user state, the Completed event later reports Nothing as UserState.
            Me.VersturenTellerstandRDWv2Async(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersturenTellerstandRDWv2Async(ByVal request As VersturenTellerstandRequestV2, ByVal userState As Object)
            ' Built on first use, so an instance that only calls synchronously never creates this
            ' delegate.
            If (Me.VersturenTellerstandRDWv2OperationCompleted Is Nothing) Then
                Me.VersturenTellerstandRDWv2OperationCompleted = AddressOf Me.OnVersturenTellerstandRDWv2OperationCompleted
            End If
            ' InvokeAsync returns at once; the base class later runs the callback through the
            ' synchronization context that was current when the call started, so in a UI
            ' application the event arrives on the UI thread.
            Me.InvokeAsync("VersturenTellerstandRDWv2", New Object() {request}, Me.VersturenTellerstandRDWv2OperationCompleted, userState)
        End Sub
        
        Private Sub OnVersturenTellerstandRDWv2OperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing when nobody has subscribed, and then the
            ' outcome, any Error included, is dropped without a trace.
            If (Not (Me.VersturenTellerstandRDWv2CompletedEvent) Is Nothing) Then
                ' The callback receives its state as Object; the base class supplies
                ' InvokeCompletedEventArgs carrying the results array, the exception, the cancel
                ' flag and the user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array, not just element 0, goes to the typed event-args
                ' constructor together with error, cancellation and user state.
                RaiseEvent VersturenTellerstandRDWv2Completed(Me, New VersturenTellerstandRDWv2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/versturentellerstandrdw", RequestElementName:="versturentellerstandrdw", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="versturentellerstandrdwResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersturenTellerstandRDW(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As VersturenTellerstandRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> VersturenTellerstandResponse
            ' Same sequence as VersturenTellerstandRDWv2 but with the non-v2 request and response
            ' types and its own SOAP action.
            Dim results() As Object = Me.Invoke("VersturenTellerstandRDW", New Object() {request})
            ' Nothing when the service sends a nil response element.
            Return CType(results(0),VersturenTellerstandResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersturenTellerstandRDWAsync(ByVal request As VersturenTellerstandRequest)
            Me.VersturenTellerstandRDWAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersturenTellerstandRDWAsync(ByVal request As VersturenTellerstandRequest, ByVal userState As Object)
            ' Each operation keeps its own callback field, so a completion of one operation never
            ' raises another operation's event.
            If (Me.VersturenTellerstandRDWOperationCompleted Is Nothing) Then
                Me.VersturenTellerstandRDWOperationCompleted = AddressOf Me.OnVersturenTellerstandRDWOperationCompleted
            End If
            ' The operation name here must match the synchronous method name so InvokeAsync finds
            ' the same SOAP action and types.
            Me.InvokeAsync("VersturenTellerstandRDW", New Object() {request}, Me.VersturenTellerstandRDWOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersturenTellerstandRDWOperationCompleted(ByVal arg As Object)
            ' Without subscribers, an asynchronous send that failed goes unnoticed; attach the
            ' handler before calling VersturenTellerstandRDWAsync.
            If (Not (Me.VersturenTellerstandRDWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersturenTellerstandRDWCompleted(Me, New VersturenTellerstandRDWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/opvragenregistratietellerstandvwe", RequestElementName:="opvragenregistratietellerstandvwe", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="opvragenregistratietellerstandvweResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenRegistratieTellerstandVWE(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As OpvragenVweRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> VersturenTellerstandResponse
            ' Takes an OpvragenVweRequest but answers with the same VersturenTellerstandResponse
            ' type that VersturenTellerstandRDW returns.
            Dim results() As Object = Me.Invoke("OpvragenRegistratieTellerstandVWE", New Object() {request})
            Return CType(results(0),VersturenTellerstandResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpvragenRegistratieTellerstandVWEAsync(ByVal request As OpvragenVweRequest)
            Me.OpvragenRegistratieTellerstandVWEAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpvragenRegistratieTellerstandVWEAsync(ByVal request As OpvragenVweRequest, ByVal userState As Object)
            If (Me.OpvragenRegistratieTellerstandVWEOperationCompleted Is Nothing) Then
                ' Points at this operation's own handler, which wraps results in
                ' OpvragenRegistratieTellerstandVWECompletedEventArgs.
                Me.OpvragenRegistratieTellerstandVWEOperationCompleted = AddressOf Me.OnOpvragenRegistratieTellerstandVWEOperationCompleted
            End If
            ' The request array always holds exactly one element, matching the wrapped
            ' single-parameter signature.
            Me.InvokeAsync("OpvragenRegistratieTellerstandVWE", New Object() {request}, Me.OpvragenRegistratieTellerstandVWEOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpvragenRegistratieTellerstandVWEOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenRegistratieTellerstandVWECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Sender is this proxy instance, so one handler can serve several proxies and tell
                ' them apart.
                RaiseEvent OpvragenRegistratieTellerstandVWECompleted(Me, New OpvragenRegistratieTellerstandVWECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/opvragentellerstandoverzichtrdw", RequestElementName:="opvragentellerstandoverzichtrdw", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="opvragentellerstandoverzichtrdwResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenTellerstandOverzichtRDW(ByVal request As OpvragenTellerstandOverzichtRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> OpvragenTellerstandOverzichtResponse
            ' Unlike the other operations, this request parameter has no nullable element
            ' attribute, so a Nothing request is left out of the message instead of being sent as
            ' a nil element.
            Dim results() As Object = Me.Invoke("OpvragenTellerstandOverzichtRDW", New Object() {request})
            ' The overview response type is shared with OpvragenTellerstandOverzichtVWE.
            Return CType(results(0),OpvragenTellerstandOverzichtResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerstandOverzichtRDWAsync(ByVal request As OpvragenTellerstandOverzichtRequest)
            Me.OpvragenTellerstandOverzichtRDWAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerstandOverzichtRDWAsync(ByVal request As OpvragenTellerstandOverzichtRequest, ByVal userState As Object)
            If (Me.OpvragenTellerstandOverzichtRDWOperationCompleted Is Nothing) Then
                Me.OpvragenTellerstandOverzichtRDWOperationCompleted = AddressOf Me.OnOpvragenTellerstandOverzichtRDWOperationCompleted
            End If
            ' A second call started before the first completes runs alongside it; userState is
            ' what tells their Completed events apart.
            Me.InvokeAsync("OpvragenTellerstandOverzichtRDW", New Object() {request}, Me.OpvragenTellerstandOverzichtRDWOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpvragenTellerstandOverzichtRDWOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenTellerstandOverzichtRDWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set and the results are not meant to be read when the call failed or
                ' was cancelled.
                RaiseEvent OpvragenTellerstandOverzichtRDWCompleted(Me, New OpvragenTellerstandOverzichtRDWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/opvragentellerstandoverzichtvwe", RequestElementName:="opvragentellerstandoverzichtvwe", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="opvragentellerstandoverzichtvweResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenTellerstandOverzichtVWE(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As OpvragenVweRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> OpvragenTellerstandOverzichtResponse
            ' OpvragenVweRequest is the request type of all four VWE operations in this class;
            ' only the action and response type differ between them.
            Dim results() As Object = Me.Invoke("OpvragenTellerstandOverzichtVWE", New Object() {request})
            Return CType(results(0),OpvragenTellerstandOverzichtResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerstandOverzichtVWEAsync(ByVal request As OpvragenVweRequest)
            Me.OpvragenTellerstandOverzichtVWEAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerstandOverzichtVWEAsync(ByVal request As OpvragenVweRequest, ByVal userState As Object)
            If (Me.OpvragenTellerstandOverzichtVWEOperationCompleted Is Nothing) Then
                Me.OpvragenTellerstandOverzichtVWEOperationCompleted = AddressOf Me.OnOpvragenTellerstandOverzichtVWEOperationCompleted
            End If
            ' Uses the callback field for the VWE overview, separate from the RDW overview's,
            ' though both events carry the same response type.
            Me.InvokeAsync("OpvragenTellerstandOverzichtVWE", New Object() {request}, Me.OpvragenTellerstandOverzichtVWEOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpvragenTellerstandOverzichtVWEOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenTellerstandOverzichtVWECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenTellerstandOverzichtVWECompleted(Me, New OpvragenTellerstandOverzichtVWECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/opvragenbetrouwbaarheidtellerstandrdw", RequestElementName:="opvragenbetrouwbaarheidtellerstandrdw", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="opvragenbetrouwbaarheidtellerstandrdwResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenBetrouwbaarheidTellerstandRDW(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As OpvragenBetrouwbaarheidTellerstandRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> OpvragenBetrouwbaarheidTellerstandResponse
            ' Sends OpvragenBetrouwbaarheidTellerstandRequest, a request type used by this
            ' operation alone.
            Dim results() As Object = Me.Invoke("OpvragenBetrouwbaarheidTellerstandRDW", New Object() {request})
            ' The response type is shared with OpvragenBetrouwbaarheidTellerstandVWE.
            Return CType(results(0),OpvragenBetrouwbaarheidTellerstandResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpvragenBetrouwbaarheidTellerstandRDWAsync(ByVal request As OpvragenBetrouwbaarheidTellerstandRequest)
            Me.OpvragenBetrouwbaarheidTellerstandRDWAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpvragenBetrouwbaarheidTellerstandRDWAsync(ByVal request As OpvragenBetrouwbaarheidTellerstandRequest, ByVal userState As Object)
            If (Me.OpvragenBetrouwbaarheidTellerstandRDWOperationCompleted Is Nothing) Then
                Me.OpvragenBetrouwbaarheidTellerstandRDWOperationCompleted = AddressOf Me.OnOpvragenBetrouwbaarheidTellerstandRDWOperationCompleted
            End If
            ' A network error or SOAP fault is not thrown here; it is reported through Error in
            ' the Completed event.
            Me.InvokeAsync("OpvragenBetrouwbaarheidTellerstandRDW", New Object() {request}, Me.OpvragenBetrouwbaarheidTellerstandRDWOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpvragenBetrouwbaarheidTellerstandRDWOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenBetrouwbaarheidTellerstandRDWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenBetrouwbaarheidTellerstandRDWCompleted(Me, New OpvragenBetrouwbaarheidTellerstandRDWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/opvragenbetrouwbaarheidtellerstandvwe", RequestElementName:="opvragenbetrouwbaarheidtellerstandvwe", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="opvragenbetrouwbaarheidtellerstandvweResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenBetrouwbaarheidTellerstandVWE(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As OpvragenVweRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> OpvragenBetrouwbaarheidTellerstandResponse
            ' VWE counterpart of the call above: an OpvragenVweRequest in, the same response type
            ' out.
            Dim results() As Object = Me.Invoke("OpvragenBetrouwbaarheidTellerstandVWE", New Object() {request})
            Return CType(results(0),OpvragenBetrouwbaarheidTellerstandResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpvragenBetrouwbaarheidTellerstandVWEAsync(ByVal request As OpvragenVweRequest)
            Me.OpvragenBetrouwbaarheidTellerstandVWEAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpvragenBetrouwbaarheidTellerstandVWEAsync(ByVal request As OpvragenVweRequest, ByVal userState As Object)
            If (Me.OpvragenBetrouwbaarheidTellerstandVWEOperationCompleted Is Nothing) Then
                Me.OpvragenBetrouwbaarheidTellerstandVWEOperationCompleted = AddressOf Me.OnOpvragenBetrouwbaarheidTellerstandVWEOperationCompleted
            End If
            ' userState is passed through untouched and handed back in the event, so any object a
            ' caller chooses can mark this call.
            Me.InvokeAsync("OpvragenBetrouwbaarheidTellerstandVWE", New Object() {request}, Me.OpvragenBetrouwbaarheidTellerstandVWEOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpvragenBetrouwbaarheidTellerstandVWEOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenBetrouwbaarheidTellerstandVWECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenBetrouwbaarheidTellerstandVWECompleted(Me, New OpvragenBetrouwbaarheidTellerstandVWECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/opvragentellerrapportrdw", RequestElementName:="opvragentellerrapportrdw", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="opvragentellerrapportrdwResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenTellerrapportRDW(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As OpvragenTellerrapportRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> OpvragenTellerrapportResponse
            ' Sends OpvragenTellerrapportRequest, used by this operation alone.
            Dim results() As Object = Me.Invoke("OpvragenTellerrapportRDW", New Object() {request})
            ' OpvragenTellerrapportResponse is also returned by
            ' OpvragenTellerrapportTransactieVWE.
            Return CType(results(0),OpvragenTellerrapportResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerrapportRDWAsync(ByVal request As OpvragenTellerrapportRequest)
            Me.OpvragenTellerrapportRDWAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerrapportRDWAsync(ByVal request As OpvragenTellerrapportRequest, ByVal userState As Object)
            If (Me.OpvragenTellerrapportRDWOperationCompleted Is Nothing) Then
                Me.OpvragenTellerrapportRDWOperationCompleted = AddressOf Me.OnOpvragenTellerrapportRDWOperationCompleted
            End If
            ' Completion goes to OnOpvragenTellerrapportRDWOperationCompleted through the field
            ' assigned just above.
            Me.InvokeAsync("OpvragenTellerrapportRDW", New Object() {request}, Me.OpvragenTellerrapportRDWOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpvragenTellerrapportRDWOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenTellerrapportRDWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenTellerrapportRDWCompleted(Me, New OpvragenTellerrapportRDWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/okr/opvragentellerrapporttransactievwe", RequestElementName:="opvragentellerrapporttransactievwe", RequestNamespace:="http://www.xmlMode.net/okr/", ResponseElementName:="opvragentellerrapporttransactievweResponse", ResponseNamespace:="http://www.xmlMode.net/okr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenTellerrapportTransactieVWE(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As OpvragenVweRequest) As <System.Xml.Serialization.XmlElementAttribute("response", IsNullable:=true)> OpvragenTellerrapportResponse
            ' The last of the VWE operations, again taking OpvragenVweRequest; its action string
            ' differs from the RDW report call although the response type is the same.
            Dim results() As Object = Me.Invoke("OpvragenTellerrapportTransactieVWE", New Object() {request})
            Return CType(results(0),OpvragenTellerrapportResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerrapportTransactieVWEAsync(ByVal request As OpvragenVweRequest)
            Me.OpvragenTellerrapportTransactieVWEAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpvragenTellerrapportTransactieVWEAsync(ByVal request As OpvragenVweRequest, ByVal userState As Object)
            If (Me.OpvragenTellerrapportTransactieVWEOperationCompleted Is Nothing) Then
                Me.OpvragenTellerrapportTransactieVWEOperationCompleted = AddressOf Me.OnOpvragenTellerrapportTransactieVWEOperationCompleted
            End If
            ' One-element argument array, as for every operation here, since each SOAP method is
            ' wrapped around a single request parameter.
            Me.InvokeAsync("OpvragenTellerrapportTransactieVWE", New Object() {request}, Me.OpvragenTellerrapportTransactieVWEOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpvragenTellerrapportTransactieVWEOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenTellerrapportTransactieVWECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised on the thread the callback runs on, so handlers may touch UI
                ' controls only if the call was started on a UI thread.
                RaiseEvent OpvragenTellerrapportTransactieVWECompleted(Me, New OpvragenTellerrapportTransactieVWECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call that was started with this same userState object,
            ' whichever operation it belongs to.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before the Uri constructor can be reached.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw
            ' UriFormatException, which reaches the constructor or Url setter that asked.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: host LocalHost on port 8080 gives True; host localhost on the scheme
            ' default port 80 gives False, and a numeric loopback host gives False on any port,
            ' since only the host name is compared, ignoring case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or a port below 1024, is treated as not local.
            Return false
        End Function
    End Class
    
End Namespace

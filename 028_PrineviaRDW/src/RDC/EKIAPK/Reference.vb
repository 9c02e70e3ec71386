' Provides a typed SOAP client for thirteen remote operations, each with a blocking call and an
' event-based asynchronous call. Each blocking method passes its request object to Invoke under
' the operation's name and casts the first element of the returned array to the matching response
' type. Each asynchronous method creates and caches a completion delegate on first use, then
' starts InvokeAsync with that delegate and the caller's userState. When the call ends, the
' delegate repackages the outcome as a typed event, but only if a handler is attached. The
' constructor reads the endpoint from application settings. The Url and UseDefaultCredentials
' properties share one flag, which decides whether changing the address may switch default
' credentials off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RDC.EKIAPK
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding that the operations below belong to. The four
    ''' XmlInclude entries register array types with the serializer, so instances of them can be
    ''' written and read where the declared type is more general than the array itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="eki", [Namespace]:="http://nsp.rdc.nl/RDC/diensten"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CarrosserieRDW())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AstypeRDW())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BijzonderheidRDW())),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TopXGebrek()))>  _
    Public Class EKI
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Completion delegate for bevestigenSteekproefAsync. It stays Nothing until the first
        ''' asynchronous call and is then reused for every later one. Each of the fields that follow
        ''' plays the same role for its own operation.
        ''' </summary>
        Private bevestigenSteekproefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvoerenMeldingAfkeuringAPKOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvoerenMeldingGoedkeuringAPKOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenAPKrapportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenKeuringsinstantieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenKeurmeesterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenMeldingAfkeuringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenMeldingGoedkeuringOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like its neighbours, this delegate is stored per client instance, so two separate EKI
        ''' objects never share completion callbacks.
        ''' </summary>
        Private opvragenTechnischeGegevensTbvKeuringsinstantieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenTechnischeControlepuntenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private wijzigenAdresKeurmeesterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private wijzigenPincodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenOpenstaandeSteekproevenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the default-credentials choice must be left alone when Url changes. It
        ''' becomes True once a caller sets UseDefaultCredentials through this class, or when
        ''' construction starts with a non-local address. It stays False only when the constructor
        ''' itself switched default credentials on for a local endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings and assigns it through the shadowed Url
        ''' property. A local address (host localhost on port 1024 or higher) switches default
        ''' credentials on. Any other address marks the choice as fixed, so later Url changes never
        ''' touch it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the Url setter below, so the local-to-remote check runs
            ' even during construction. With the flag still False, it can only clear credentials
            ' if MyBase.Url already held a local address.
            Me.Url = My.MySettings.Default.Prinevia_RDW_RDC_EKIAPK_EKI
            ' If the setting is non-empty but not an absolute URI, the Uri constructor inside
            ' IsLocalFileSystemWebService throws here, and construction fails instead of returning
            ' a client.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigns through the shadowed property, whose setter also marks the choice as
                ' explicit. That is why the reset on the next line must come after this line.
                Me.UseDefaultCredentials = true
                ' Puts the flag back to False so the choice counts as automatic. If the caller
                ' later points Url at a remote host without touching UseDefaultCredentials, the
                ' Url setter turns default credentials off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting address the flag is set, so the Url setter leaves
                ' credentials unchanged whatever address is assigned later.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared with Shadows, not Overrides, so this logic runs only when the property is
        ''' reached through a reference typed as EKI. Code holding the object as the base protocol
        ''' type gets the base property and skips the credentials check entirely.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old address is local, no caller has chosen
                ' credentials, and the new address is not local. Example: a client built for
                ' localhost on port 8080 has default credentials on and the flag False. Assigning
                ' an address on another host meets all three conditions and clears default
                ' credentials, while moving to localhost on port 9000 keeps them. AndAlso
                ' short-circuits, so the new value is parsed only when the first two conditions
                ' hold.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through the
                    ' shadowed setter would mark the choice as explicit and freeze it for every
                    ' later address change.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check reads the
                ' previous address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even one that repeats the current value, marks the
        ''' choice as explicit. After that, the Url setter no longer changes it.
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
        ''' Raised from OnbevestigenSteekproefOperationCompleted when an asynchronous call finishes.
        ''' Each event below pairs with its own operation in the same way. If no handler is attached
        ''' when the call completes, the outcome is not reported anywhere, including any error.
        ''' </summary>
        Public Event bevestigenSteekproefCompleted As bevestigenSteekproefCompletedEventHandler
        
        Public Event opvoerenMeldingAfkeuringAPKCompleted As opvoerenMeldingAfkeuringAPKCompletedEventHandler
        
        Public Event opvoerenMeldingGoedkeuringAPKCompleted As opvoerenMeldingGoedkeuringAPKCompletedEventHandler
        
        Public Event opvragenAPKrapportCompleted As opvragenAPKrapportCompletedEventHandler
        
        Public Event opvragenKeuringsinstantieCompleted As opvragenKeuringsinstantieCompletedEventHandler
        
        Public Event opvragenKeurmeesterCompleted As opvragenKeurmeesterCompletedEventHandler
        
        Public Event opvragenMeldingAfkeuringCompleted As opvragenMeldingAfkeuringCompletedEventHandler
        
        Public Event opvragenMeldingGoedkeuringCompleted As opvragenMeldingGoedkeuringCompletedEventHandler
        
        Public Event opvragenTechnischeGegevensTbvKeuringsinstantieCompleted As opvragenTechnischeGegevensTbvKeuringsinstantieCompletedEventHandler
        
        Public Event opvragenTechnischeControlepuntenCompleted As opvragenTechnischeControlepuntenCompletedEventHandler
        
        Public Event wijzigenAdresKeurmeesterCompleted As wijzigenAdresKeurmeesterCompletedEventHandler
        
        Public Event wijzigenPincodeCompleted As wijzigenPincodeCompletedEventHandler
        
        Public Event opvragenOpenstaandeSteekproevenCompleted As opvragenOpenstaandeSteekproevenCompletedEventHandler
        
        ''' <summary>
        ''' Literal use with the Bare parameter style sends the request object itself as the SOAP
        ''' body element, named by the XmlElement attribute, with no extra wrapper element for the
        ''' operation. The reply is read from the element carrying the Antw suffix.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("bevestigenSteekproef", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function bevestigenSteekproef(<System.Xml.Serialization.XmlElementAttribute("bevestigenSteekproef", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal bevestigenSteekproef1 As bevestigenSteekproef) As <System.Xml.Serialization.XmlElementAttribute("bevestigenSteekproefAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> bevestigenSteekproefAntw
            ' Invoke serializes the single-element argument array, posts it to Url and blocks
            ' until the reply is parsed. A SOAP fault surfaces as a SoapException instead of a
            ' result.
            Dim results() As Object = Me.Invoke("bevestigenSteekproef", New Object() {bevestigenSteekproef1})
            ' Element 0 of results holds the deserialized response body. An object of another type
            ' makes CType throw InvalidCastException, and Nothing is returned to the caller as
            ' Nothing.
            Return CType(results(0),bevestigenSteekproefAntw)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState, so the completion event later reports Nothing in its
        ''' UserState.
        ''' </summary>
        Public Overloads Sub bevestigenSteekproefAsync(ByVal bevestigenSteekproef1 As bevestigenSteekproef)
            Me.bevestigenSteekproefAsync(bevestigenSteekproef1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the result arrives through bevestigenSteekproefCompleted. The userState
        ''' is not inspected, only carried to InvokeAsync and back into the event arguments, which
        ''' lets a caller match each completion to the call that started it.
        ''' </summary>
        Public Overloads Sub bevestigenSteekproefAsync(ByVal bevestigenSteekproef1 As bevestigenSteekproef, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call for this operation and kept in
            ' the field, so later calls hand the same instance to InvokeAsync.
            If (Me.bevestigenSteekproefOperationCompleted Is Nothing) Then
                Me.bevestigenSteekproefOperationCompleted = AddressOf Me.OnbevestigenSteekproefOperationCompleted
            End If
            ' The string passed here must equal the name of the blocking method above, because the
            ' base class locates the operation's metadata by that name.
            Me.InvokeAsync("bevestigenSteekproef", New Object() {bevestigenSteekproef1}, Me.bevestigenSteekproefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous call ends, whether it succeeded, failed or was cancelled. arg
        ''' is the InvokeCompletedEventArgs supplied by the base class.
        ''' </summary>
        Private Sub OnbevestigenSteekproefOperationCompleted(ByVal arg As Object)
            ' Tests the hidden backing field that Visual Basic creates for the event, so the typed
            ' arguments are built only when at least one handler is attached.
            If (Not (Me.bevestigenSteekproefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed in that order. Results is the
                ' raw object array, whose element 0 holds the response when the call succeeded.
                RaiseEvent bevestigenSteekproefCompleted(Me, New bevestigenSteekproefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same bare document-literal exchange as bevestigenSteekproef. The request
        ''' element opvoerenMeldingAfkeuringAPK goes out as the body, and an
        ''' opvoerenMeldingAfkeuringAPKAntw element is expected back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvoerenMeldingAfkeuringAPK", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvoerenMeldingAfkeuringAPK(<System.Xml.Serialization.XmlElementAttribute("opvoerenMeldingAfkeuringAPK", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvoerenMeldingAfkeuringAPK1 As opvoerenMeldingAfkeuringAPK) As <System.Xml.Serialization.XmlElementAttribute("opvoerenMeldingAfkeuringAPKAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvoerenMeldingAfkeuringAPKAntw
            Dim results() As Object = Me.Invoke("opvoerenMeldingAfkeuringAPK", New Object() {opvoerenMeldingAfkeuringAPK1})
            ' A reply body that deserializes to a different type fails the cast here, instead of
            ' returning a partly filled object.
            Return CType(results(0),opvoerenMeldingAfkeuringAPKAntw)
        End Function
        
        Public Overloads Sub opvoerenMeldingAfkeuringAPKAsync(ByVal opvoerenMeldingAfkeuringAPK1 As opvoerenMeldingAfkeuringAPK)
            Me.opvoerenMeldingAfkeuringAPKAsync(opvoerenMeldingAfkeuringAPK1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same completion delegate serves every opvoerenMeldingAfkeuringAPK call made through
        ''' this instance; only the userState distinguishes one call from another.
        ''' </summary>
        Public Overloads Sub opvoerenMeldingAfkeuringAPKAsync(ByVal opvoerenMeldingAfkeuringAPK1 As opvoerenMeldingAfkeuringAPK, ByVal userState As Object)
            If (Me.opvoerenMeldingAfkeuringAPKOperationCompleted Is Nothing) Then
                Me.opvoerenMeldingAfkeuringAPKOperationCompleted = AddressOf Me.OnopvoerenMeldingAfkeuringAPKOperationCompleted
            End If
            Me.InvokeAsync("opvoerenMeldingAfkeuringAPK", New Object() {opvoerenMeldingAfkeuringAPK1}, Me.opvoerenMeldingAfkeuringAPKOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handlers of opvoerenMeldingAfkeuringAPKCompleted receive this client as sender, so one
        ''' handler attached to several clients can tell which one finished.
        ''' </summary>
        Private Sub OnopvoerenMeldingAfkeuringAPKOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvoerenMeldingAfkeuringAPKCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvoerenMeldingAfkeuringAPKCompleted(Me, New opvoerenMeldingAfkeuringAPKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation name appears in three places: the attribute, the Invoke string and the
        ''' request element name. Renaming one without the others breaks the base-class lookup or
        ''' changes the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvoerenMeldingGoedkeuringAPK", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvoerenMeldingGoedkeuringAPK(<System.Xml.Serialization.XmlElementAttribute("opvoerenMeldingGoedkeuringAPK", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvoerenMeldingGoedkeuringAPK1 As opvoerenMeldingGoedkeuringAPK) As <System.Xml.Serialization.XmlElementAttribute("opvoerenMeldingGoedkeuringAPKAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvoerenMeldingGoedkeuringAPKAntw
            Dim results() As Object = Me.Invoke("opvoerenMeldingGoedkeuringAPK", New Object() {opvoerenMeldingGoedkeuringAPK1})
            Return CType(results(0),opvoerenMeldingGoedkeuringAPKAntw)
        End Function
        
        Public Overloads Sub opvoerenMeldingGoedkeuringAPKAsync(ByVal opvoerenMeldingGoedkeuringAPK1 As opvoerenMeldingGoedkeuringAPK)
            Me.opvoerenMeldingGoedkeuringAPKAsync(opvoerenMeldingGoedkeuringAPK1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Attach a handler to opvoerenMeldingGoedkeuringAPKCompleted before calling this, because
        ''' a completion that arrives with no handler is not stored for later.
        ''' </summary>
        Public Overloads Sub opvoerenMeldingGoedkeuringAPKAsync(ByVal opvoerenMeldingGoedkeuringAPK1 As opvoerenMeldingGoedkeuringAPK, ByVal userState As Object)
            If (Me.opvoerenMeldingGoedkeuringAPKOperationCompleted Is Nothing) Then
                Me.opvoerenMeldingGoedkeuringAPKOperationCompleted = AddressOf Me.OnopvoerenMeldingGoedkeuringAPKOperationCompleted
            End If
            Me.InvokeAsync("opvoerenMeldingGoedkeuringAPK", New Object() {opvoerenMeldingGoedkeuringAPK1}, Me.opvoerenMeldingGoedkeuringAPKOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvoerenMeldingGoedkeuringAPKOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the cast and the allocation of event arguments are skipped, and
            ' the reply is discarded.
            If (Not (Me.opvoerenMeldingGoedkeuringAPKCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvoerenMeldingGoedkeuringAPKCompleted(Me, New opvoerenMeldingGoedkeuringAPKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only the element names opvragenAPKrapport and opvragenAPKrapportAntw set this exchange
        ''' apart from the others. Binding style, namespace and result handling are the same.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenAPKrapport", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenAPKrapport(<System.Xml.Serialization.XmlElementAttribute("opvragenAPKrapport", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenAPKrapport1 As opvragenAPKrapport) As <System.Xml.Serialization.XmlElementAttribute("opvragenAPKrapportAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenAPKrapportAntw
            Dim results() As Object = Me.Invoke("opvragenAPKrapport", New Object() {opvragenAPKrapport1})
            ' No check of the response content happens here; interpreting the returned
            ' opvragenAPKrapportAntw is left to the caller.
            Return CType(results(0),opvragenAPKrapportAntw)
        End Function
        
        Public Overloads Sub opvragenAPKrapportAsync(ByVal opvragenAPKrapport1 As opvragenAPKrapport)
            Me.opvragenAPKrapportAsync(opvragenAPKrapport1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The SendOrPostCallback is posted through the synchronization context captured when the
        ''' call starts. Under a UI context, the event handler therefore runs on the thread that
        ''' called this method.
        ''' </summary>
        Public Overloads Sub opvragenAPKrapportAsync(ByVal opvragenAPKrapport1 As opvragenAPKrapport, ByVal userState As Object)
            If (Me.opvragenAPKrapportOperationCompleted Is Nothing) Then
                Me.opvragenAPKrapportOperationCompleted = AddressOf Me.OnopvragenAPKrapportOperationCompleted
            End If
            Me.InvokeAsync("opvragenAPKrapport", New Object() {opvragenAPKrapport1}, Me.opvragenAPKrapportOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenAPKrapportOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenAPKrapportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenAPKrapportCompleted(Me, New opvragenAPKrapportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenKeuringsinstantie", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenKeuringsinstantie(<System.Xml.Serialization.XmlElementAttribute("opvragenKeuringsinstantie", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenKeuringsinstantie1 As opvragenKeuringsinstantie) As <System.Xml.Serialization.XmlElementAttribute("opvragenKeuringsinstantieAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenKeuringsinstantieAntw
            Dim results() As Object = Me.Invoke("opvragenKeuringsinstantie", New Object() {opvragenKeuringsinstantie1})
            ' The cast succeeds only when the reply body matched the opvragenKeuringsinstantieAntw
            ' element named on the return value.
            Return CType(results(0),opvragenKeuringsinstantieAntw)
        End Function
        
        Public Overloads Sub opvragenKeuringsinstantieAsync(ByVal opvragenKeuringsinstantie1 As opvragenKeuringsinstantie)
            Me.opvragenKeuringsinstantieAsync(opvragenKeuringsinstantie1, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState may be any object, including Nothing. It travels unchanged to the event raised
        ''' by OnopvragenKeuringsinstantieOperationCompleted.
        ''' </summary>
        Public Overloads Sub opvragenKeuringsinstantieAsync(ByVal opvragenKeuringsinstantie1 As opvragenKeuringsinstantie, ByVal userState As Object)
            If (Me.opvragenKeuringsinstantieOperationCompleted Is Nothing) Then
                Me.opvragenKeuringsinstantieOperationCompleted = AddressOf Me.OnopvragenKeuringsinstantieOperationCompleted
            End If
            Me.InvokeAsync("opvragenKeuringsinstantie", New Object() {opvragenKeuringsinstantie1}, Me.opvragenKeuringsinstantieOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenKeuringsinstantieOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenKeuringsinstantieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenKeuringsinstantieCompleted(Me, New opvragenKeuringsinstantieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElement attribute on the return value names opvragenKeurmeesterAntw as the reply
        ''' element that the serializer reads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenKeurmeester", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenKeurmeester(<System.Xml.Serialization.XmlElementAttribute("opvragenKeurmeester", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenKeurmeester1 As opvragenKeurmeester) As <System.Xml.Serialization.XmlElementAttribute("opvragenKeurmeesterAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenKeurmeesterAntw
            Dim results() As Object = Me.Invoke("opvragenKeurmeester", New Object() {opvragenKeurmeester1})
            Return CType(results(0),opvragenKeurmeesterAntw)
        End Function
        
        Public Overloads Sub opvragenKeurmeesterAsync(ByVal opvragenKeurmeester1 As opvragenKeurmeester)
            Me.opvragenKeurmeesterAsync(opvragenKeurmeester1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like the other starters, this method neither waits nor throws for service errors. A
        ''' failure appears later in the Error property of opvragenKeurmeesterCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub opvragenKeurmeesterAsync(ByVal opvragenKeurmeester1 As opvragenKeurmeester, ByVal userState As Object)
            If (Me.opvragenKeurmeesterOperationCompleted Is Nothing) Then
                Me.opvragenKeurmeesterOperationCompleted = AddressOf Me.OnopvragenKeurmeesterOperationCompleted
            End If
            Me.InvokeAsync("opvragenKeurmeester", New Object() {opvragenKeurmeester1}, Me.opvragenKeurmeesterOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenKeurmeesterOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenKeurmeesterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenKeurmeesterCompleted(Me, New opvragenKeurmeesterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call. The thread that calls it is held until the service answers or the request
        ''' times out, so UI code may prefer opvragenMeldingAfkeuringAsync.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenMeldingAfkeuring", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenMeldingAfkeuring(<System.Xml.Serialization.XmlElementAttribute("opvragenMeldingAfkeuring", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenMeldingAfkeuring1 As opvragenMeldingAfkeuring) As <System.Xml.Serialization.XmlElementAttribute("opvragenMeldingAfkeuringAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenMeldingAfkeuringAntw
            Dim results() As Object = Me.Invoke("opvragenMeldingAfkeuring", New Object() {opvragenMeldingAfkeuring1})
            Return CType(results(0),opvragenMeldingAfkeuringAntw)
        End Function
        
        Public Overloads Sub opvragenMeldingAfkeuringAsync(ByVal opvragenMeldingAfkeuring1 As opvragenMeldingAfkeuring)
            Me.opvragenMeldingAfkeuringAsync(opvragenMeldingAfkeuring1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Calls made through both overloads end up here, and the one-argument form supplies
        ''' Nothing as state.
        ''' </summary>
        Public Overloads Sub opvragenMeldingAfkeuringAsync(ByVal opvragenMeldingAfkeuring1 As opvragenMeldingAfkeuring, ByVal userState As Object)
            If (Me.opvragenMeldingAfkeuringOperationCompleted Is Nothing) Then
                Me.opvragenMeldingAfkeuringOperationCompleted = AddressOf Me.OnopvragenMeldingAfkeuringOperationCompleted
            End If
            Me.InvokeAsync("opvragenMeldingAfkeuring", New Object() {opvragenMeldingAfkeuring1}, Me.opvragenMeldingAfkeuringOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenMeldingAfkeuringOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenMeldingAfkeuringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenMeldingAfkeuringCompleted(Me, New opvragenMeldingAfkeuringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request and reply types here are distinct from those of opvragenMeldingAfkeuring,
        ''' even though the two exchanges are built the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenMeldingGoedkeuring", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenMeldingGoedkeuring(<System.Xml.Serialization.XmlElementAttribute("opvragenMeldingGoedkeuring", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenMeldingGoedkeuring1 As opvragenMeldingGoedkeuring) As <System.Xml.Serialization.XmlElementAttribute("opvragenMeldingGoedkeuringAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenMeldingGoedkeuringAntw
            Dim results() As Object = Me.Invoke("opvragenMeldingGoedkeuring", New Object() {opvragenMeldingGoedkeuring1})
            Return CType(results(0),opvragenMeldingGoedkeuringAntw)
        End Function
        
        Public Overloads Sub opvragenMeldingGoedkeuringAsync(ByVal opvragenMeldingGoedkeuring1 As opvragenMeldingGoedkeuring)
            Me.opvragenMeldingGoedkeuringAsync(opvragenMeldingGoedkeuring1, Nothing)
        End Sub
        
        Public Overloads Sub opvragenMeldingGoedkeuringAsync(ByVal opvragenMeldingGoedkeuring1 As opvragenMeldingGoedkeuring, ByVal userState As Object)
            If (Me.opvragenMeldingGoedkeuringOperationCompleted Is Nothing) Then
                Me.opvragenMeldingGoedkeuringOperationCompleted = AddressOf Me.OnopvragenMeldingGoedkeuringOperationCompleted
            End If
            Me.InvokeAsync("opvragenMeldingGoedkeuring", New Object() {opvragenMeldingGoedkeuring1}, Me.opvragenMeldingGoedkeuringOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises opvragenMeldingGoedkeuringCompleted only when someone is listening; otherwise the
        ''' completion passes silently.
        ''' </summary>
        Private Sub OnopvragenMeldingGoedkeuringOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenMeldingGoedkeuringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenMeldingGoedkeuringCompleted(Me, New opvragenMeldingGoedkeuringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The long operation name is used verbatim as method name, SOAP operation and request
        ''' element, and the reply element adds Antw. All must stay identical for Invoke's lookup
        ''' and the XML to agree.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenTechnischeGegevensTbvKeuringsinstantie", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenTechnischeGegevensTbvKeuringsinstantie(<System.Xml.Serialization.XmlElementAttribute("opvragenTechnischeGegevensTbvKeuringsinstantie", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenTechnischeGegevensTbvKeuringsinstantie1 As opvragenTechnischeGegevensTbvKeuringsinstantie) As <System.Xml.Serialization.XmlElementAttribute("opvragenTechnischeGegevensTbvKeuringsinstantieAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenTechnischeGegevensTbvKeuringsinstantieAntw
            Dim results() As Object = Me.Invoke("opvragenTechnischeGegevensTbvKeuringsinstantie", New Object() {opvragenTechnischeGegevensTbvKeuringsinstantie1})
            Return CType(results(0),opvragenTechnischeGegevensTbvKeuringsinstantieAntw)
        End Function
        
        Public Overloads Sub opvragenTechnischeGegevensTbvKeuringsinstantieAsync(ByVal opvragenTechnischeGegevensTbvKeuringsinstantie1 As opvragenTechnischeGegevensTbvKeuringsinstantie)
            Me.opvragenTechnischeGegevensTbvKeuringsinstantieAsync(opvragenTechnischeGegevensTbvKeuringsinstantie1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate cached in opvragenTechnischeGegevensTbvKeuringsinstantieOperationCompleted
        ''' is reused here on every call after the first.
        ''' </summary>
        Public Overloads Sub opvragenTechnischeGegevensTbvKeuringsinstantieAsync(ByVal opvragenTechnischeGegevensTbvKeuringsinstantie1 As opvragenTechnischeGegevensTbvKeuringsinstantie, ByVal userState As Object)
            If (Me.opvragenTechnischeGegevensTbvKeuringsinstantieOperationCompleted Is Nothing) Then
                Me.opvragenTechnischeGegevensTbvKeuringsinstantieOperationCompleted = AddressOf Me.OnopvragenTechnischeGegevensTbvKeuringsinstantieOperationCompleted
            End If
            Me.InvokeAsync("opvragenTechnischeGegevensTbvKeuringsinstantie", New Object() {opvragenTechnischeGegevensTbvKeuringsinstantie1}, Me.opvragenTechnischeGegevensTbvKeuringsinstantieOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenTechnischeGegevensTbvKeuringsinstantieOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenTechnischeGegevensTbvKeuringsinstantieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenTechnischeGegevensTbvKeuringsinstantieCompleted(Me, New opvragenTechnischeGegevensTbvKeuringsinstantieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element opvragenTechnischeControlepunten, reply element
        ''' opvragenTechnischeControlepuntenAntw, both in the namespace given on the parameter and
        ''' the return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenTechnischeControlepunten", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenTechnischeControlepunten(<System.Xml.Serialization.XmlElementAttribute("opvragenTechnischeControlepunten", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenTechnischeControlepunten1 As opvragenTechnischeControlepunten) As <System.Xml.Serialization.XmlElementAttribute("opvragenTechnischeControlepuntenAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenTechnischeControlepuntenAntw
            Dim results() As Object = Me.Invoke("opvragenTechnischeControlepunten", New Object() {opvragenTechnischeControlepunten1})
            Return CType(results(0),opvragenTechnischeControlepuntenAntw)
        End Function
        
        Public Overloads Sub opvragenTechnischeControlepuntenAsync(ByVal opvragenTechnischeControlepunten1 As opvragenTechnischeControlepunten)
            Me.opvragenTechnischeControlepuntenAsync(opvragenTechnischeControlepunten1, Nothing)
        End Sub
        
        Public Overloads Sub opvragenTechnischeControlepuntenAsync(ByVal opvragenTechnischeControlepunten1 As opvragenTechnischeControlepunten, ByVal userState As Object)
            If (Me.opvragenTechnischeControlepuntenOperationCompleted Is Nothing) Then
                Me.opvragenTechnischeControlepuntenOperationCompleted = AddressOf Me.OnopvragenTechnischeControlepuntenOperationCompleted
            End If
            Me.InvokeAsync("opvragenTechnischeControlepunten", New Object() {opvragenTechnischeControlepunten1}, Me.opvragenTechnischeControlepuntenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The raw Results array is handed to opvragenTechnischeControlepuntenCompletedEventArgs
        ''' without being cast here, so extracting the typed reply happens inside that class.
        ''' </summary>
        Private Sub OnopvragenTechnischeControlepuntenOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenTechnischeControlepuntenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenTechnischeControlepuntenCompleted(Me, New opvragenTechnischeControlepuntenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a wijzigenAdresKeurmeester object and expects wijzigenAdresKeurmeesterAntw.
        ''' Whatever status the reply carries is returned as is, not examined here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("wijzigenAdresKeurmeester", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function wijzigenAdresKeurmeester(<System.Xml.Serialization.XmlElementAttribute("wijzigenAdresKeurmeester", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal wijzigenAdresKeurmeester1 As wijzigenAdresKeurmeester) As <System.Xml.Serialization.XmlElementAttribute("wijzigenAdresKeurmeesterAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> wijzigenAdresKeurmeesterAntw
            Dim results() As Object = Me.Invoke("wijzigenAdresKeurmeester", New Object() {wijzigenAdresKeurmeester1})
            Return CType(results(0),wijzigenAdresKeurmeesterAntw)
        End Function
        
        Public Overloads Sub wijzigenAdresKeurmeesterAsync(ByVal wijzigenAdresKeurmeester1 As wijzigenAdresKeurmeester)
            Me.wijzigenAdresKeurmeesterAsync(wijzigenAdresKeurmeester1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion is reported through wijzigenAdresKeurmeesterCompleted, with the same
        ''' userState the caller passes in.
        ''' </summary>
        Public Overloads Sub wijzigenAdresKeurmeesterAsync(ByVal wijzigenAdresKeurmeester1 As wijzigenAdresKeurmeester, ByVal userState As Object)
            If (Me.wijzigenAdresKeurmeesterOperationCompleted Is Nothing) Then
                Me.wijzigenAdresKeurmeesterOperationCompleted = AddressOf Me.OnwijzigenAdresKeurmeesterOperationCompleted
            End If
            Me.InvokeAsync("wijzigenAdresKeurmeester", New Object() {wijzigenAdresKeurmeester1}, Me.wijzigenAdresKeurmeesterOperationCompleted, userState)
        End Sub
        
        Private Sub OnwijzigenAdresKeurmeesterOperationCompleted(ByVal arg As Object)
            If (Not (Me.wijzigenAdresKeurmeesterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent wijzigenAdresKeurmeesterCompleted(Me, New wijzigenAdresKeurmeesterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Exchange for wijzigenPincode. The request object is serialized as given, so any field
        ''' set on it appears in the SOAP body sent to Url.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("wijzigenPincode", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function wijzigenPincode(<System.Xml.Serialization.XmlElementAttribute("wijzigenPincode", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal wijzigenPincode1 As wijzigenPincode) As <System.Xml.Serialization.XmlElementAttribute("wijzigenPincodeAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> wijzigenPincodeAntw
            Dim results() As Object = Me.Invoke("wijzigenPincode", New Object() {wijzigenPincode1})
            Return CType(results(0),wijzigenPincodeAntw)
        End Function
        
        Public Overloads Sub wijzigenPincodeAsync(ByVal wijzigenPincode1 As wijzigenPincode)
            Me.wijzigenPincodeAsync(wijzigenPincode1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. A SOAP fault for this operation reaches the caller
        ''' only through the Error property of the completed event.
        ''' </summary>
        Public Overloads Sub wijzigenPincodeAsync(ByVal wijzigenPincode1 As wijzigenPincode, ByVal userState As Object)
            If (Me.wijzigenPincodeOperationCompleted Is Nothing) Then
                Me.wijzigenPincodeOperationCompleted = AddressOf Me.OnwijzigenPincodeOperationCompleted
            End If
            Me.InvokeAsync("wijzigenPincode", New Object() {wijzigenPincode1}, Me.wijzigenPincodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnwijzigenPincodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.wijzigenPincodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent wijzigenPincodeCompleted(Me, New wijzigenPincodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element opvragenOpenstaandeSteekproeven, reply element
        ''' opvragenOpenstaandeSteekproevenAntw. The cast on the next lines fails if the service
        ''' answers with any other element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenOpenstaandeSteekproeven", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenOpenstaandeSteekproeven(<System.Xml.Serialization.XmlElementAttribute("opvragenOpenstaandeSteekproeven", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenOpenstaandeSteekproeven1 As opvragenOpenstaandeSteekproeven) As <System.Xml.Serialization.XmlElementAttribute("opvragenOpenstaandeSteekproevenAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenOpenstaandeSteekproevenAntw
            Dim results() As Object = Me.Invoke("opvragenOpenstaandeSteekproeven", New Object() {opvragenOpenstaandeSteekproeven1})
            Return CType(results(0),opvragenOpenstaandeSteekproevenAntw)
        End Function
        
        Public Overloads Sub opvragenOpenstaandeSteekproevenAsync(ByVal opvragenOpenstaandeSteekproeven1 As opvragenOpenstaandeSteekproeven)
            Me.opvragenOpenstaandeSteekproevenAsync(opvragenOpenstaandeSteekproeven1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Last of the asynchronous starters. It follows the same cache-then-invoke order, so the
        ''' delegate field is always set before InvokeAsync receives it.
        ''' </summary>
        Public Overloads Sub opvragenOpenstaandeSteekproevenAsync(ByVal opvragenOpenstaandeSteekproeven1 As opvragenOpenstaandeSteekproeven, ByVal userState As Object)
            If (Me.opvragenOpenstaandeSteekproevenOperationCompleted Is Nothing) Then
                Me.opvragenOpenstaandeSteekproevenOperationCompleted = AddressOf Me.OnopvragenOpenstaandeSteekproevenOperationCompleted
            End If
            Me.InvokeAsync("opvragenOpenstaandeSteekproeven", New Object() {opvragenOpenstaandeSteekproeven1}, Me.opvragenOpenstaandeSteekproevenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Checks for subscribers before casting, so the handler list is read once per completion.
        ''' </summary>
        Private Sub OnopvragenOpenstaandeSteekproevenOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenOpenstaandeSteekproevenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenOpenstaandeSteekproevenCompleted(Me, New opvragenOpenstaandeSteekproevenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method only to expose it on this type. It passes userState to the base,
        ''' which cancels the pending call that was started with that same object. A call started
        ''' through a one-argument overload carries Nothing as its state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local only when its host is localhost, compared without regard to
        ''' case, and its port is 1024 or above. Examples: localhost on port 8080 gives True;
        ''' localhost with no port gives False, because the default HTTP port 80 is below 1024;
        ''' another host on port 8080 gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty return False before any parsing, so an unset address never
            ' counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Requires an absolute URI. A relative or malformed value throws UriFormatException,
            ' which propagates to the constructor or the Url setter that called this method.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Only the host name text is compared, so a numeric loopback address or a machine name
            ' that resolves locally does not count as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Reached for every absolute address that fails either the port test or the host test.
            Return false
        End Function
    End Class
    
End Namespace

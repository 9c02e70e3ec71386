' Wraps a remote SOAP service behind one client class built on SoapHttpClientProtocol, using
' RPC-style messages for eleven operations. Each operation follows the same path: a blocking
' function sends its arguments by operation name and casts the first returned value. Two Async
' overloads create a SendOrPostCallback the first time it is needed and start a non-blocking call.
' A private handler then wraps the completion data in an operation-specific args object and raises
' the matching Completed event. The constructor reads the endpoint address from application
' settings. Url and UseDefaultCredentials are shadowed so that one shared flag records whether
' credentials were chosen by the caller or only implied by a localhost endpoint.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.B2B
    
    ''' <summary>
    ''' The SoapInclude attributes list types the encoded SOAP serializer must know when building
    ''' messages for this binding. Cls_Backend_DataTypes_KeyValuePair and
    ''' Backend_Overdracht_Datatype_Output_Historie are returned as arrays by
    ''' raadplegenRecenteKopers, lijstOpvragen and zoeken. Removing an attribute can make
    ''' serialization of those payloads fail at run time rather than at build time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_OverdrachtBinding", [Namespace]:="https://rdwapi.cartalk.nl/Overdracht"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_KeyValuePair)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Overdracht_Datatype_Output_Koopintentie)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Overdracht_Datatype_Output_Historie))>  _
    Public Class Backend_OverdrachtService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation across the eleven fields here, start as Nothing.
        ''' Each is assigned on the first Async call of its operation and reused for every later
        ''' call on the same instance.
        ''' </summary>
        Private vastleggenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private lijstOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private intrekkenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenOpstVerkoperOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenOpstKoperOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenBedrijfsnaamOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenRecenteKopersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private zoekenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private detailsOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private vrijwaringsbewijsOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials through this class, or when the
        ''' constructor's endpoint is not a local address. It stays False only while the default
        ''' credentials were switched on automatically for a localhost endpoint, which is the one
        ''' case the Url setter may undo.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the client against the configured endpoint and decides whether default
        ''' credentials are implied or explicit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter before either branch below sets
            ' the flag, so the setter sees the flag at its default False.
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_B2B_Backend_OverdrachtService
            ' A localhost address on a port of 1024 or higher, for example port 8080, counts as
            ' local. Assigning Me.UseDefaultCredentials runs the shadowed setter, which sets the
            ' flag to True. The next line must therefore come after it, to mark the credentials as
            ' implied rather than chosen.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set to True right away, so later Url
                ' changes never alter the credential setting on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides: this logic runs only when the property is reached through a
        ''' Backend_OverdrachtService reference. Code that holds the object as
        ''' SoapHttpClientProtocol sets the base Url directly and skips the credential reset.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when moving from a local address to a
                ' non-local one while they were merely implied. For example, moving from localhost
                ' on port 8080 to a remote host turns them off if the constructor enabled them. If
                ' the caller had set UseDefaultCredentials, they are kept. The value is parsed
                ' only when the first two tests pass, so a malformed value throws only in that
                ' case.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes MyBase directly so the flag stays False. Going through the
                    ' shadowed property here would mark the reset as an explicit caller choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Records every assignment as explicit, even one that sets the same value again, so the
        ''' Url setter will leave the setting alone afterwards.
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
        ''' Each Completed event fires after its matching Async call finishes. A handler must be
        ''' attached before the call completes, or the result is dropped silently.
        ''' </summary>
        Public Event vastleggenCompleted As vastleggenCompletedEventHandler
        
        Public Event lijstOpvragenCompleted As lijstOpvragenCompletedEventHandler
        
        Public Event intrekkenCompleted As intrekkenCompletedEventHandler
        
        Public Event raadplegenCompleted As raadplegenCompletedEventHandler
        
        Public Event raadplegenOpstVerkoperCompleted As raadplegenOpstVerkoperCompletedEventHandler
        
        Public Event raadplegenOpstKoperCompleted As raadplegenOpstKoperCompletedEventHandler
        
        Public Event raadplegenBedrijfsnaamCompleted As raadplegenBedrijfsnaamCompletedEventHandler
        
        Public Event raadplegenRecenteKopersCompleted As raadplegenRecenteKopersCompletedEventHandler
        
        Public Event zoekenCompleted As zoekenCompletedEventHandler
        
        Public Event detailsOpvragenCompleted As detailsOpvragenCompletedEventHandler
        
        Public Event vrijwaringsbewijsOpvragenCompleted As vrijwaringsbewijsOpvragenCompletedEventHandler
        
        ''' <summary>
        ''' RPC style: the operation name and the two arguments are sent as a SOAP-encoded request
        ''' in the namespace given here, and the reply element named return becomes the result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#vastleggen", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function vastleggen(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_VastleggenOverdracht) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_VastleggenOverdracht
            ' Invoke blocks until the response arrives and serializes the array in order. The
            ' order of the elements must match the parameters declared above, because the
            ' positions, not the names, decide how the values are sent. SOAP faults and transport
            ' errors surface here as exceptions.
            Dim results() As Object = Me.Invoke("vastleggen", New Object() {requestheader, input})
            ' The single return value sits at index 0. A nil response yields Nothing, while a
            ' value of another type throws InvalidCastException.
            Return CType(results(0),Backend_Overdracht_Datatype_Output_VastleggenOverdracht)
        End Function
        
        ''' <summary>
        ''' Same as the three-argument overload with no userState, so the Completed event reports
        ''' Nothing as UserState.
        ''' </summary>
        Public Overloads Sub vastleggenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_VastleggenOverdracht)
            Me.vastleggenAsync(requestheader, input, Nothing)
        End Sub
        
        Public Overloads Sub vastleggenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_VastleggenOverdracht, ByVal userState As Object)
            ' The delegate is created once and cached, so repeated calls allocate no new callback.
            If (Me.vastleggenOperationCompleted Is Nothing) Then
                Me.vastleggenOperationCompleted = AddressOf Me.OnvastleggenOperationCompleted
            End If
            ' Returns immediately. userState travels with the call into the Completed event's
            ' args, and CancelAsync uses it to pick which pending call to stop.
            Me.InvokeAsync("vastleggen", New Object() {requestheader, input}, Me.vastleggenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call finishes. arg is the InvokeCompletedEventArgs built by the base
        ''' class, and its Results, Error, Cancelled and UserState are copied into the typed args
        ''' for vastleggenCompleted.
        ''' </summary>
        Private Sub OnvastleggenOperationCompleted(ByVal arg As Object)
            ' vastleggenCompletedEvent is the backing field that VB creates for the event. When it
            ' is Nothing, no listener is attached, so nothing is built or raised.
            If (Not (Me.vastleggenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent vastleggenCompleted(Me, New vastleggenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' page and limit are sent exactly as given. No range check happens here, so zero or
        ''' negative values reach the service unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#lijstOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function lijstOpvragen(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal page As Integer, ByVal limit As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_Historie()
            Dim results() As Object = Me.Invoke("lijstOpvragen", New Object() {requestheader, page, limit})
            ' The reply is cast to an array of Backend_Overdracht_Datatype_Output_Historie, the
            ' same element type zoeken returns.
            Return CType(results(0),Backend_Overdracht_Datatype_Output_Historie())
        End Function
        
        Public Overloads Sub lijstOpvragenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal page As Integer, ByVal limit As Integer)
            Me.lijstOpvragenAsync(requestheader, page, limit, Nothing)
        End Sub
        
        ''' <summary>
        ''' The integers are boxed into the argument array in the order header, page, limit,
        ''' matching the synchronous call.
        ''' </summary>
        Public Overloads Sub lijstOpvragenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal page As Integer, ByVal limit As Integer, ByVal userState As Object)
            If (Me.lijstOpvragenOperationCompleted Is Nothing) Then
                Me.lijstOpvragenOperationCompleted = AddressOf Me.OnlijstOpvragenOperationCompleted
            End If
            Me.InvokeAsync("lijstOpvragen", New Object() {requestheader, page, limit}, Me.lijstOpvragenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Works the same way as the vastleggen handler, but builds
        ''' lijstOpvragenCompletedEventArgs.
        ''' </summary>
        Private Sub OnlijstOpvragenOperationCompleted(ByVal arg As Object)
            If (Not (Me.lijstOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent lijstOpvragenCompleted(Me, New lijstOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-input operation using Backend_Overdracht_Datatype_IntrekkenOverdracht, with its
        ''' own output type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#intrekken", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function intrekken(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_IntrekkenOverdracht) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_IntrekkenOverdracht
            Dim results() As Object = Me.Invoke("intrekken", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_IntrekkenOverdracht)
        End Function
        
        Public Overloads Sub intrekkenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_IntrekkenOverdracht)
            Me.intrekkenAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is cached separately from the other operations, so each operation's
        ''' completion always routes to its own event.
        ''' </summary>
        Public Overloads Sub intrekkenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_IntrekkenOverdracht, ByVal userState As Object)
            If (Me.intrekkenOperationCompleted Is Nothing) Then
                Me.intrekkenOperationCompleted = AddressOf Me.OnintrekkenOperationCompleted
            End If
            Me.InvokeAsync("intrekken", New Object() {requestheader, input}, Me.intrekkenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises intrekkenCompleted only when a handler is attached, and passes through Error and
        ''' Cancelled without inspecting them.
        ''' </summary>
        Private Sub OnintrekkenOperationCompleted(ByVal arg As Object)
            If (Not (Me.intrekkenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent intrekkenCompleted(Me, New intrekkenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a Backend_Overdracht_Datatype_RaadplegenOverdracht and returns one
        ''' Backend_Overdracht_Datatype_Output_RaadplegenOverdracht.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#raadplegen", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function raadplegen(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOverdracht) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_RaadplegenOverdracht
            Dim results() As Object = Me.Invoke("raadplegen", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_RaadplegenOverdracht)
        End Function
        
        Public Overloads Sub raadplegenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOverdracht)
            Me.raadplegenAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same lazy callback and InvokeAsync pattern, keyed by the operation name raadplegen.
        ''' </summary>
        Public Overloads Sub raadplegenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOverdracht, ByVal userState As Object)
            If (Me.raadplegenOperationCompleted Is Nothing) Then
                Me.raadplegenOperationCompleted = AddressOf Me.OnraadplegenOperationCompleted
            End If
            Me.InvokeAsync("raadplegen", New Object() {requestheader, input}, Me.raadplegenOperationCompleted, userState)
        End Sub
        
        Private Sub OnraadplegenOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenCompleted(Me, New raadplegenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' raadplegenOpstVerkoper and raadplegenOpstKoper share the same input and output types and
        ''' differ only in the operation name sent. Swapping the name strings would silently call
        ''' the other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#raadplegenOpstVerkoper", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function raadplegenOpstVerkoper(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOpenstaande) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande
            Dim results() As Object = Me.Invoke("raadplegenOpstVerkoper", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande)
        End Function
        
        Public Overloads Sub raadplegenOpstVerkoperAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOpenstaande)
            Me.raadplegenOpstVerkoperAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the seller-side variant. Its completion goes only to
        ''' raadplegenOpstVerkoperCompleted, never to the Koper event.
        ''' </summary>
        Public Overloads Sub raadplegenOpstVerkoperAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOpenstaande, ByVal userState As Object)
            If (Me.raadplegenOpstVerkoperOperationCompleted Is Nothing) Then
                Me.raadplegenOpstVerkoperOperationCompleted = AddressOf Me.OnraadplegenOpstVerkoperOperationCompleted
            End If
            Me.InvokeAsync("raadplegenOpstVerkoper", New Object() {requestheader, input}, Me.raadplegenOpstVerkoperOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds raadplegenOpstVerkoperCompletedEventArgs from the base args when a listener
        ''' exists.
        ''' </summary>
        Private Sub OnraadplegenOpstVerkoperOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenOpstVerkoperCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenOpstVerkoperCompleted(Me, New raadplegenOpstVerkoperCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The twin of raadplegenOpstVerkoper, with an identical signature. Only the operation
        ''' string and the SOAP action differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#raadplegenOpstKoper", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function raadplegenOpstKoper(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOpenstaande) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande
            Dim results() As Object = Me.Invoke("raadplegenOpstKoper", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande)
        End Function
        
        Public Overloads Sub raadplegenOpstKoperAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOpenstaande)
            Me.raadplegenOpstKoperAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached callback, so both Opst variants can be pending at once without
        ''' mixing up their events.
        ''' </summary>
        Public Overloads Sub raadplegenOpstKoperAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenOpenstaande, ByVal userState As Object)
            If (Me.raadplegenOpstKoperOperationCompleted Is Nothing) Then
                Me.raadplegenOpstKoperOperationCompleted = AddressOf Me.OnraadplegenOpstKoperOperationCompleted
            End If
            Me.InvokeAsync("raadplegenOpstKoper", New Object() {requestheader, input}, Me.raadplegenOpstKoperOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises raadplegenOpstKoperCompleted, which carries the same result type as the Verkoper
        ''' event.
        ''' </summary>
        Private Sub OnraadplegenOpstKoperOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenOpstKoperCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenOpstKoperCompleted(Me, New raadplegenOpstKoperCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a Backend_Overdracht_Datatype_RaadplegenBedrijfsnaam input and returns a single
        ''' Backend_Overdracht_Datatype_Output_RaadplegenBedrijfsnaam.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#raadplegenBedrijfsnaam", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function raadplegenBedrijfsnaam(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenBedrijfsnaam) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_RaadplegenBedrijfsnaam
            Dim results() As Object = Me.Invoke("raadplegenBedrijfsnaam", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_RaadplegenBedrijfsnaam)
        End Function
        
        Public Overloads Sub raadplegenBedrijfsnaamAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenBedrijfsnaam)
            Me.raadplegenBedrijfsnaamAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same asynchronous pattern, with the argument array holding the header and the input.
        ''' </summary>
        Public Overloads Sub raadplegenBedrijfsnaamAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_RaadplegenBedrijfsnaam, ByVal userState As Object)
            If (Me.raadplegenBedrijfsnaamOperationCompleted Is Nothing) Then
                Me.raadplegenBedrijfsnaamOperationCompleted = AddressOf Me.OnraadplegenBedrijfsnaamOperationCompleted
            End If
            Me.InvokeAsync("raadplegenBedrijfsnaam", New Object() {requestheader, input}, Me.raadplegenBedrijfsnaamOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion data to raadplegenBedrijfsnaamCompleted listeners.
        ''' </summary>
        Private Sub OnraadplegenBedrijfsnaamOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenBedrijfsnaamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenBedrijfsnaamCompleted(Me, New raadplegenBedrijfsnaamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only the request header is sent, so the argument array has one element. The reply is an
        ''' array of Cls_Backend_DataTypes_KeyValuePair, a type registered by the class-level
        ''' SoapInclude.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#raadplegenRecenteKopers", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function raadplegenRecenteKopers(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader) As <System.Xml.Serialization.SoapElementAttribute("return")> Cls_Backend_DataTypes_KeyValuePair()
            Dim results() As Object = Me.Invoke("raadplegenRecenteKopers", New Object() {requestheader})
            Return CType(results(0),Cls_Backend_DataTypes_KeyValuePair())
        End Function
        
        ''' <summary>
        ''' There is no input parameter, so the short overload passes only the header and a Nothing
        ''' userState.
        ''' </summary>
        Public Overloads Sub raadplegenRecenteKopersAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader)
            Me.raadplegenRecenteKopersAsync(requestheader, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument array must stay one element long here. Adding a value without changing the
        ''' service contract would send an argument the binding does not declare.
        ''' </summary>
        Public Overloads Sub raadplegenRecenteKopersAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal userState As Object)
            If (Me.raadplegenRecenteKopersOperationCompleted Is Nothing) Then
                Me.raadplegenRecenteKopersOperationCompleted = AddressOf Me.OnraadplegenRecenteKopersOperationCompleted
            End If
            Me.InvokeAsync("raadplegenRecenteKopers", New Object() {requestheader}, Me.raadplegenRecenteKopersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises raadplegenRecenteKopersCompleted with the array result still inside the args.
        ''' </summary>
        Private Sub OnraadplegenRecenteKopersOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenRecenteKopersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenRecenteKopersCompleted(Me, New raadplegenRecenteKopersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the same Historie array type as lijstOpvragen, but selects the entries by a
        ''' Backend_Overdracht_Datatype_OverdrachtZoeken input instead of page and limit.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#zoeken", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function zoeken(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_OverdrachtZoeken) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_Historie()
            Dim results() As Object = Me.Invoke("zoeken", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_Historie())
        End Function
        
        Public Overloads Sub zoekenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_OverdrachtZoeken)
            Me.zoekenAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same asynchronous pattern. The completion goes to zoekenCompleted.
        ''' </summary>
        Public Overloads Sub zoekenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_OverdrachtZoeken, ByVal userState As Object)
            If (Me.zoekenOperationCompleted Is Nothing) Then
                Me.zoekenOperationCompleted = AddressOf Me.OnzoekenOperationCompleted
            End If
            Me.InvokeAsync("zoeken", New Object() {requestheader, input}, Me.zoekenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the base args in zoekenCompletedEventArgs when a handler is attached.
        ''' </summary>
        Private Sub OnzoekenOperationCompleted(ByVal arg As Object)
            If (Not (Me.zoekenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zoekenCompleted(Me, New zoekenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a Backend_Overdracht_Datatype_DetailsOpvragen and returns one
        ''' Backend_Overdracht_Datatype_Output_Detail.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#detailsOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function detailsOpvragen(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_DetailsOpvragen) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_Detail
            Dim results() As Object = Me.Invoke("detailsOpvragen", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_Detail)
        End Function
        
        Public Overloads Sub detailsOpvragenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_DetailsOpvragen)
            Me.detailsOpvragenAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts detailsOpvragen without blocking, reusing the cached callback after the first
        ''' call.
        ''' </summary>
        Public Overloads Sub detailsOpvragenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_DetailsOpvragen, ByVal userState As Object)
            If (Me.detailsOpvragenOperationCompleted Is Nothing) Then
                Me.detailsOpvragenOperationCompleted = AddressOf Me.OndetailsOpvragenOperationCompleted
            End If
            Me.InvokeAsync("detailsOpvragen", New Object() {requestheader, input}, Me.detailsOpvragenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises detailsOpvragenCompleted with the results, error, cancel state and userState
        ''' taken from the base args.
        ''' </summary>
        Private Sub OndetailsOpvragenOperationCompleted(ByVal arg As Object)
            If (Not (Me.detailsOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent detailsOpvragenCompleted(Me, New detailsOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a Backend_Overdracht_Datatype_VrijwaringsbewijsOpvragen and returns one
        ''' Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Overdracht#vrijwaringsbewijsOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Overdracht", ResponseNamespace:="https://rdwapi.cartalk.nl/Overdracht")>  _
        Public Function vrijwaringsbewijsOpvragen(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_VrijwaringsbewijsOpvragen) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs
            Dim results() As Object = Me.Invoke("vrijwaringsbewijsOpvragen", New Object() {requestheader, input})
            Return CType(results(0),Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs)
        End Function
        
        Public Overloads Sub vrijwaringsbewijsOpvragenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_VrijwaringsbewijsOpvragen)
            Me.vrijwaringsbewijsOpvragenAsync(requestheader, input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same lazy callback pattern as the other ten operations.
        ''' </summary>
        Public Overloads Sub vrijwaringsbewijsOpvragenAsync(ByVal requestheader As Cls_Backend_DataTypes_Rdw_RequestHeader, ByVal input As Backend_Overdracht_Datatype_VrijwaringsbewijsOpvragen, ByVal userState As Object)
            If (Me.vrijwaringsbewijsOpvragenOperationCompleted Is Nothing) Then
                Me.vrijwaringsbewijsOpvragenOperationCompleted = AddressOf Me.OnvrijwaringsbewijsOpvragenOperationCompleted
            End If
            Me.InvokeAsync("vrijwaringsbewijsOpvragen", New Object() {requestheader, input}, Me.vrijwaringsbewijsOpvragenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises vrijwaringsbewijsOpvragenCompleted, the last of the eleven per-operation events.
        ''' </summary>
        Private Sub OnvrijwaringsbewijsOpvragenOperationCompleted(ByVal arg As Object)
            If (Not (Me.vrijwaringsbewijsOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent vrijwaringsbewijsOpvragenCompleted(Me, New vrijwaringsbewijsOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with the same userState object. Its Completed
        ''' event then reports Cancelled. Calls started with a Nothing userState cannot be singled
        ''' out this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides what counts as local for the credential rules above: a host text equal to
        ''' localhost, ignoring case, on a port of 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or String.Empty address counts as non-local, so the constructor and setter
            ' never parse it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for relative or malformed text. That exception
            ' leaves the constructor or the Url setter before any state changes.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace

' Wraps four remote SOAP operations (opvoeren, berekenAantalHistorieEntries, haalHistorieOverzicht
' and toonHistorieDetail) in one client class, together with the serializable types that travel in
' their requests and replies. Each operation has a blocking form and an event-based form. The
' blocking form calls Invoke and casts the first reply element to a result type. The event-based
' form calls InvokeAsync with a lazily cached callback, and that callback raises a typed Completed
' event. Every call sends the same four leading values (referentie, gebruiker, wachtwoord,
' certificaatId) before its own arguments. The endpoint is read from application settings at
' construction, and the Url and UseDefaultCredentials properties share a flag that decides whether
' a later Url change may switch default credentials back off.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.ORAD
    
    ''' <summary>
    ''' Client for the Backend_OradBinding SOAP binding, in RPC style with SOAP encoding.
    ''' SoapInclude registers Backend_Orad_Result_Historie_Entry with the serializer because no
    ''' method signature in this class names that type directly, so without it the serializer could
    ''' not map replies that carry entries of that type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_OradBinding", [Namespace]:="https://rdwapi.cartalk.nl/Orad"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Orad_Result_Historie_Entry))>  _
    Public Class Backend_OradService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion callback for opvoerenAsync. It stays Nothing until the first
        ''' asynchronous call creates it, and that same delegate is reused for every later call.
        ''' </summary>
        Private opvoerenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for berekenAantalHistorieEntriesAsync, created on the first
        ''' asynchronous call and reused afterwards.
        ''' </summary>
        Private berekenAantalHistorieEntriesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for haalHistorieOverzichtAsync, created on the first asynchronous
        ''' call and reused afterwards.
        ''' </summary>
        Private haalHistorieOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for toonHistorieDetailAsync, created on the first asynchronous call
        ''' and reused afterwards.
        ''' </summary>
        Private toonHistorieDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials counts as a deliberate choice, either through the public
        ''' setter or because the configured endpoint was not local. While it is False, the Url
        ''' setter may turn default credentials back off when the endpoint moves from a local host
        ''' to a remote one.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Points the proxy at the endpoint stored in application settings. If that endpoint is a
        ''' local high-port host, it turns on default credentials but records the choice as
        ''' automatic rather than explicit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowed Url setter rather than MyBase.Url, so the credential
            ' rule in that setter also applies to this first assignment.
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_ORAD_Backend_OradService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property sets useDefaultCredentialsSetExplicitly
                ' to True as a side effect, which is why the next line is needed.
                Me.UseDefaultCredentials = true
                ' Resets the flag after the setter raised it. This marks the credentials as chosen
                ' automatically for a local endpoint, so a later switch of Url to a remote host
                ' turns them off again. Without this reset, a remote call would keep sending
                ' default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Treats a remote configured endpoint as an explicit setting. From then on,
                ' changing Url never alters UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that every assignment first checks whether default credentials
        ''' were switched on automatically for a local endpoint.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when three things hold together: the current URL
                ' is local, the credentials were not set explicitly, and the new URL is not local.
                ' For example, moving from localhost on port 8080 to a remote host turns them off,
                ' but moving between two local high ports leaves them unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase.UseDefaultCredentials directly so that the shadowed setter is
                    ' skipped and the flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced only after the credential check, because that check has
                ' to test the old value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment from outside is remembered as explicit,
        ''' which then protects it from the automatic reset in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is True, it stays True for the life of the instance, since only the
                ' constructor's local-endpoint branch ever sets it back to False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when an opvoerenAsync call finishes, whether it succeeds, fails or is cancelled.
        ''' Handlers run on the synchronization context that the base class captured when the call
        ''' started.
        ''' </summary>
        Public Event opvoerenCompleted As opvoerenCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a berekenAantalHistorieEntriesAsync call finishes, whether it succeeds,
        ''' fails or is cancelled.
        ''' </summary>
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a haalHistorieOverzichtAsync call finishes, whether it succeeds, fails or is
        ''' cancelled.
        ''' </summary>
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a toonHistorieDetailAsync call finishes, whether it succeeds, fails or is
        ''' cancelled.
        ''' </summary>
        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler
        
        ''' <summary>
        ''' Sends opvoeren as a blocking RPC call. The four credential and reference values go
        ''' first, followed by the vehicle data and the optional Teller object. The caller's thread
        ''' is held until the reply is parsed, and a SOAP fault or transport error surfaces as an
        ''' exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orad#opvoeren", RequestNamespace:="https://rdwapi.cartalk.nl/Orad", ResponseNamespace:="https://rdwapi.cartalk.nl/Orad")>  _
        Public Function opvoeren(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal kenteken As String, ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleletter As String, ByVal aantalkentekenplateningeleverd As Integer, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orad_Result_Opvoeren
            ' The order of the argument array has to match the parameter order of this signature,
            ' because RPC serialization maps the values by position to the declared parameters. If
            ' a parameter is added or reordered, this array and the one in opvoerenAsync must
            ' change in the same way.
            Dim results() As Object = Me.Invoke("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleletter, aantalkentekenplateningeleverd, teller, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2})
            ' Invoke returns the reply values in an array whose element 0 is the return value. The
            ' cast fails if the reply deserializes to another type.
            Return CType(results(0),Backend_Orad_Result_Opvoeren)
        End Function
        
        ''' <summary>
        ''' Starts an opvoeren call with no user state. Because no token is supplied, this
        ''' particular call cannot be singled out later through CancelAsync.
        ''' </summary>
        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal kenteken As String, ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleletter As String, ByVal aantalkentekenplateningeleverd As Integer, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String)
            Me.opvoerenAsync(referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleletter, aantalkentekenplateningeleverd, teller, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts an opvoeren call without blocking. userState is handed back in the completion
        ''' event arguments and is the key that CancelAsync matches against.
        ''' </summary>
        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal kenteken As String, ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleletter As String, ByVal aantalkentekenplateningeleverd As Integer, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String, ByVal userState As Object)
            ' Creates the delegate lazily, so each asynchronous call after the first reuses the
            ' same instance instead of allocating a new one.
            If (Me.opvoerenOperationCompleted Is Nothing) Then
                Me.opvoerenOperationCompleted = AddressOf Me.OnopvoerenOperationCompleted
            End If
            ' Sends the same argument array as the blocking opvoeren, in the same order. The
            ' result arrives later through OnopvoerenOperationCompleted rather than as a return
            ' value.
            Me.InvokeAsync("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleletter, aantalkentekenplateningeleverd, teller, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2}, Me.opvoerenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an opvoeren call completes. It converts the untyped callback argument into the
        ''' typed event arguments for opvoerenCompleted.
        ''' </summary>
        Private Sub OnopvoerenOperationCompleted(ByVal arg As Object)
            ' opvoerenCompletedEvent is the hidden backing field of the event. Checking it first
            ' means nothing is built or raised when no handler is attached, and the result of the
            ' call is simply dropped.
            If (Not (Me.opvoerenCompletedEvent) Is Nothing) Then
                ' The callback argument passed back by InvokeAsync is an InvokeCompletedEventArgs.
                ' It carries the reply array, any exception, the cancelled flag and the caller's
                ' userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply array, the error, the cancelled state and the user state are all
                ' forwarded without change. A failure therefore reaches the handler as Error and
                ' is not thrown from this point.
                RaiseEvent opvoerenCompleted(Me, New opvoerenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends only the four common values and returns a
        ''' Backend_Orad_Result_BerekenAantalHistorieEntries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orad#berekenAantalHistorieEntries", RequestNamespace:="https://rdwapi.cartalk.nl/Orad", ResponseNamespace:="https://rdwapi.cartalk.nl/Orad")>  _
        Public Function berekenAantalHistorieEntries(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orad_Result_BerekenAantalHistorieEntries
            ' Array order must stay in step with the signature and with
            ' berekenAantalHistorieEntriesAsync.
            Dim results() As Object = Me.Invoke("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId})
            Return CType(results(0),Backend_Orad_Result_BerekenAantalHistorieEntries)
        End Function
        
        ''' <summary>
        ''' Starts berekenAantalHistorieEntries with no user state, so CancelAsync has no token to
        ''' match this call against.
        ''' </summary>
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String)
            Me.berekenAantalHistorieEntriesAsync(referentie, gebruiker, wachtwoord, certificaatId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of berekenAantalHistorieEntries. Its result is delivered through
        ''' berekenAantalHistorieEntriesCompleted.
        ''' </summary>
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal userState As Object)
            If (Me.berekenAantalHistorieEntriesOperationCompleted Is Nothing) Then
                Me.berekenAantalHistorieEntriesOperationCompleted = AddressOf Me.OnberekenAantalHistorieEntriesOperationCompleted
            End If
            ' Sends the same four values as the blocking form and registers the cached callback.
            Me.InvokeAsync("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId}, Me.berekenAantalHistorieEntriesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion of berekenAantalHistorieEntries into the typed event, and does
        ''' so only when a handler is attached.
        ''' </summary>
        Private Sub OnberekenAantalHistorieEntriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.berekenAantalHistorieEntriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent berekenAantalHistorieEntriesCompleted(Me, New berekenAantalHistorieEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking paged request. startPagina and aantalEntriesPerPagina go to the service as they
        ''' are, with no check on range, sign or zero.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orad#haalHistorieOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Orad", ResponseNamespace:="https://rdwapi.cartalk.nl/Orad")>  _
        Public Function haalHistorieOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orad_Result_HaalHistorieOverzicht
            ' The two paging integers follow the four common values, in the same order as in the
            ' signature.
            Dim results() As Object = Me.Invoke("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina})
            Return CType(results(0),Backend_Orad_Result_HaalHistorieOverzicht)
        End Function
        
        ''' <summary>
        ''' Paged request with no user state, forwarding Nothing to the overload that accepts a
        ''' token.
        ''' </summary>
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer)
            Me.haalHistorieOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking paged request. Its reply reaches haalHistorieOverzichtCompleted.
        ''' </summary>
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer, ByVal userState As Object)
            If (Me.haalHistorieOverzichtOperationCompleted Is Nothing) Then
                Me.haalHistorieOverzichtOperationCompleted = AddressOf Me.OnhaalHistorieOverzichtOperationCompleted
            End If
            ' Same six-element argument array as the blocking form.
            Me.InvokeAsync("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina}, Me.haalHistorieOverzichtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion of haalHistorieOverzicht into the typed event, and does so only
        ''' when a handler is attached.
        ''' </summary>
        Private Sub OnhaalHistorieOverzichtOperationCompleted(ByVal arg As Object)
            If (Not (Me.haalHistorieOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent haalHistorieOverzichtCompleted(Me, New haalHistorieOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking request for a single record selected by oradId. The reply type
        ''' Backend_Orad_Result_ToonHistorieDetail can also carry a nested
        ''' Backend_Orad_Result_Vrijwaringsbewijs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orad#toonHistorieDetail", RequestNamespace:="https://rdwapi.cartalk.nl/Orad", ResponseNamespace:="https://rdwapi.cartalk.nl/Orad")>  _
        Public Function toonHistorieDetail(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal oradId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orad_Result_ToonHistorieDetail
            ' oradId is sent as the fifth element, after the four common values.
            Dim results() As Object = Me.Invoke("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, oradId})
            Return CType(results(0),Backend_Orad_Result_ToonHistorieDetail)
        End Function
        
        ''' <summary>
        ''' Detail request with no user state, forwarding Nothing as the token.
        ''' </summary>
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal oradId As Integer)
            Me.toonHistorieDetailAsync(referentie, gebruiker, wachtwoord, certificaatId, oradId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking detail request. Its result arrives through toonHistorieDetailCompleted.
        ''' </summary>
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal oradId As Integer, ByVal userState As Object)
            If (Me.toonHistorieDetailOperationCompleted Is Nothing) Then
                Me.toonHistorieDetailOperationCompleted = AddressOf Me.OntoonHistorieDetailOperationCompleted
            End If
            ' Same five-element argument array as the blocking form, passed together with the
            ' cached callback.
            Me.InvokeAsync("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, oradId}, Me.toonHistorieDetailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion of toonHistorieDetail into the typed event, and does so only
        ''' when a handler is attached.
        ''' </summary>
        Private Sub OntoonHistorieDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.toonHistorieDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent toonHistorieDetailCompleted(Me, New toonHistorieDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes straight to the base class, which cancels the pending asynchronous call that was
        ''' started with this same userState. A call that has already completed is not affected.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a development server on the local host: the host must be
        ''' localhost in any letter case and the port must be at least 1024. Nothing returns False.
        ''' A string that System.Uri cannot parse as an absolute URI makes the constructor throw
        ''' here.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Port is taken from the parsed URI. When the URL gives no port, it becomes the scheme
            ' default, 80 for http or 443 for https, so a local URL without a port counts as
            ' non-local.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Worked cases: localhost on port 8080 gives True. LOCALHOST on port 1024 gives True,
            ' because the name comparison ignores case and the bound is inclusive. localhost on
            ' port 80 gives False. A loopback address written as digits gives False, because only
            ' the host name is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Serializable SOAP-encoded type sent as the teller argument of opvoeren. Each of its three
    ''' values may be omitted by leaving it Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orad")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' Nullable so that a missing stand can be told apart from a stand of 0. Nothing is
        ''' serialized as a nil element rather than as 0.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)
        
        Private eenheidField As String
        
        Private statuscodeField As String
        
        ''' <summary>
        ''' IsNullable marks Nothing as an explicit nil in the encoded XML, and the same setting
        ''' applies to every property of these data types.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property stand() As System.Nullable(Of Integer)
            Get
                Return Me.standField
            End Get
            Set
                Me.standField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property eenheid() As String
            Get
                Return Me.eenheidField
            End Get
            Set
                Me.eenheidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statuscode() As String
            Get
                Return Me.statuscodeField
            End Get
            Set
                Me.statuscodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply of toonHistorieDetail. Most values arrive as text, including dates and times, so any
    ''' parsing or validation is left to the code that reads them. A nested vrijwaringsBewijs object
    ''' may be included.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orad")>  _
    Public Class Backend_Orad_Result_ToonHistorieDetail
        
        ''' <summary>
        ''' Transaction date and time kept as the raw string the service sent. No format is enforced
        ''' here.
        ''' </summary>
        Private transactieDatumTijdField As String
        
        ''' <summary>
        ''' Nullable, so a reply without an id leaves HasValue False instead of producing 0.
        ''' </summary>
        Private oradIdField As System.Nullable(Of Integer)
        
        Private bedrijfsnummerField As String
        
        Private kentekenField As String
        
        Private meldcodeField As String
        
        Private duplicaatcodeField As String
        
        Private controleletterField As String
        
        ''' <summary>
        ''' Typed as String here, unlike the Integer parameter of the same name that opvoeren sends,
        ''' so it needs converting before any numeric comparison.
        ''' </summary>
        Private aantalkentekenplateningeleverdField As String
        
        Private identificatienummerField As String
        
        Private kentekendocumentnummerField As String
        
        Private tenaamstellingscode1Field As String
        
        Private tenaamstellingscode2Field As String
        
        ''' <summary>
        ''' Date and time of registration come as two separate strings, and this class never
        ''' combines them.
        ''' </summary>
        Private registratieDatumAansprakelijkheidField As String
        
        Private registratieTijdAansprakelijkheidField As String
        
        Private bedrijfsnaamField As String
        
        Private vestigingsplaatsbedrijfField As String
        
        Private toelichting_aanspr_vwbField As String
        
        Private transactiecodeOrbField As String
        
        Private statusField As String
        
        Private meldingSoortField As String
        
        ''' <summary>
        ''' Nullable number that sits alongside meldingSoort and melding. When the service omits it,
        ''' it is Nothing.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        ''' <summary>
        ''' Nested object that is Nothing when the reply contains no such element. Check it before
        ''' reading any of its members.
        ''' </summary>
        Private vrijwaringsBewijsField As Backend_Orad_Result_Vrijwaringsbewijs
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactieDatumTijd() As String
            Get
                Return Me.transactieDatumTijdField
            End Get
            Set
                Me.transactieDatumTijdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property oradId() As System.Nullable(Of Integer)
            Get
                Return Me.oradIdField
            End Get
            Set
                Me.oradIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As String
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set
                Me.duplicaatcodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property controleletter() As String
            Get
                Return Me.controleletterField
            End Get
            Set
                Me.controleletterField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property aantalkentekenplateningeleverd() As String
            Get
                Return Me.aantalkentekenplateningeleverdField
            End Get
            Set
                Me.aantalkentekenplateningeleverdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property identificatienummer() As String
            Get
                Return Me.identificatienummerField
            End Get
            Set
                Me.identificatienummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kentekendocumentnummer() As String
            Get
                Return Me.kentekendocumentnummerField
            End Get
            Set
                Me.kentekendocumentnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set
                Me.tenaamstellingscode1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieDatumAansprakelijkheid() As String
            Get
                Return Me.registratieDatumAansprakelijkheidField
            End Get
            Set
                Me.registratieDatumAansprakelijkheidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieTijdAansprakelijkheid() As String
            Get
                Return Me.registratieTijdAansprakelijkheidField
            End Get
            Set
                Me.registratieTijdAansprakelijkheidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vestigingsplaatsbedrijf() As String
            Get
                Return Me.vestigingsplaatsbedrijfField
            End Get
            Set
                Me.vestigingsplaatsbedrijfField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting_aanspr_vwb() As String
            Get
                Return Me.toelichting_aanspr_vwbField
            End Get
            Set
                Me.toelichting_aanspr_vwbField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecodeOrb() As String
            Get
                Return Me.transactiecodeOrbField
            End Get
            Set
                Me.transactiecodeOrbField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because IsNullable is set, the serializer accepts a nil element for the nested object
        ''' and writes a nil element back when it is Nothing.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vrijwaringsBewijs() As Backend_Orad_Result_Vrijwaringsbewijs
            Get
                Return Me.vrijwaringsBewijsField
            End Get
            Set
                Me.vrijwaringsBewijsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Nested part of the toonHistorieDetail reply, holding the vrijwaringsBewijs values, and also
    ''' reachable from the vrijwaringsBewijs property of that reply. Like the other data types, it
    ''' is a plain bag of properties with no checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orad")>  _
    Public Class Backend_Orad_Result_Vrijwaringsbewijs
        
        Private kentekenField As String
        
        Private transactiecodeField As String
        
        Private datumField As String
        
        Private tijdField As String
        
        Private bedrijfsnaamField As String
        
        Private plaatsField As String
        
        ''' <summary>
        ''' Nullable Integer here, whereas the detail reply types bedrijfsnummer as String, so the
        ''' two cannot be compared without a conversion.
        ''' </summary>
        Private bedrijfsnummerField As System.Nullable(Of Integer)
        
        Private overigeInformatieField As String
        
        ''' <summary>
        ''' Held as an opaque string. No decoding or checking is done in this type.
        ''' </summary>
        Private pdfField As String
        
        Private meldingSoortField As String
        
        ''' <summary>
        ''' Nullable message number, separate from the one on the enclosing detail reply, and
        ''' Nothing when the element is absent.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set
                Me.transactiecodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property plaats() As String
            Get
                Return Me.plaatsField
            End Get
            Set
                Me.plaatsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overigeInformatie() As String
            Get
                Return Me.overigeInformatieField
            End Get
            Set
                Me.overigeInformatieField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set
                Me.pdfField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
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
    ''' Single row of history as registered through SoapInclude on the client class. It carries the
    ''' id, time, kenteken, transaction code and message of one record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orad")>  _
    Public Class Backend_Orad_Result_Historie_Entry
        
        ''' <summary>
        ''' Nullable id of the record. When the service omits it, HasValue is False rather than the
        ''' value being 0.
        ''' </summary>
        Private oradIdField As System.Nullable(Of Integer)
        
        Private transactieDatumTijdField As String
        
        Private kentekenField As String
        
        Private transactiecodeOrbField As String
        
        ''' <summary>
        ''' Nullable message number, Nothing when the service sends none.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property oradId() As System.Nullable(Of Integer)
            Get
                Return Me.oradIdField
            End Get
            Set
                Me.oradIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactieDatumTijd() As String
            Get
                Return Me.transactieDatumTijdField
            End Get
            Set
                Me.transactieDatumTijdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecodeOrb() As String
            Get
                Return Me.transactiecodeOrbField
            End Get
            Set
                Me.transactiecodeOrbField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
End Namespace

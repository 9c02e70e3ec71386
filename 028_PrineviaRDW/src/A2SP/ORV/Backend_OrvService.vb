' Wraps a remote SOAP service in a client class so the rest of the program can call its ten
' operations either blocking or in the background. Each operation has a function that sends its
' arguments through Invoke and casts the first returned value. It also has two Async overloads
' that send the same arguments through InvokeAsync and later raise a matching Completed event
' through a private callback. The constructor reads the endpoint URL from application settings.
' The shadowed Url and UseDefaultCredentials properties share one flag, so default credentials are
' switched on only for a local endpoint and dropped when the URL leaves it, unless a caller set
' them itself.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.ORV
    
    ''' <summary>
    ''' The binding attribute ties every SoapRpcMethod below to the named binding and namespace.
    ''' SoapInclude registers the history entry type with the SOAP serializer so it can be
    ''' recognised when it appears inside a response. The class inherits all transport,
    ''' serialization and async bookkeeping from SoapHttpClientProtocol.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_OrvBinding", Namespace:="https://rdwapi.cartalk.nl/Orv"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Orv_Result_Historie_Entry))>  _
    Public Class Backend_OrvService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one SendOrPostCallback field per operation. Each is created on the first call
        ''' to that operation's Async overload and reused afterwards. Each points at the private
        ''' On...OperationCompleted method that turns the raw completion into the typed event.
        ''' </summary>
        Private raadpleegVoertuigOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvoerenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private berekenAantalHistorieEntriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private haalHistorieOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenHistorieOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private toonHistorieDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private vrijwaringsbewijsOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private vrijwaringsbewijsOpvragenKentekenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private voorraadbewijsOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private tellerrapportOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials have been chosen deliberately, either by a caller through the
        ''' UseDefaultCredentials property or by the constructor for a remote URL. While it is
        ''' False, the Url setter may switch default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order inside the constructor matters because the shadowed properties below both read
        ''' and write useDefaultCredentialsSetExplicitly.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter while the flag still has its
            ' default False. The setter's check then depends on whatever MyBase.Url held before.
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_ORV_Backend_OrvService
            ' A malformed settings value makes IsLocalFileSystemWebService throw here, because it
            ' builds a System.Uri from it, so the proxy cannot be constructed.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Setting UseDefaultCredentials on the line above ran the shadowed setter, which
                ' forced the flag to True. Resetting it to False afterwards marks the credentials
                ' as automatic, so a later move to a remote URL can still turn them off. Swapping
                ' these two lines would stop that from ever happening.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is set to True, so the Url setter's condition can
                ' never pass and UseDefaultCredentials keeps the base default until a caller
                ' changes it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so a URL change can undo credentials that were switched on only
        ''' because the old endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. The current URL is local, nobody chose
                ' credentials explicitly, and the new URL is not local. Example: the constructor
                ' loaded a localhost URL on port 8080, so credentials are on and the flag is
                ' False. Assigning a URL with another host clears UseDefaultCredentials. Assigning
                ' a localhost URL on port 9000 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used so the flag stays False. Going through Me would mark the
                    ' choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the check, because the check must read the
                ' old URL from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so any assignment by a caller, True or False, is remembered as
        ''' explicit and protected from the Url setter.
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
        ''' Each Completed event is raised only from its private On...OperationCompleted callback,
        ''' after the matching Async overload finishes, fails or is cancelled. Handlers read the
        ''' outcome from the typed event args, whose constructors receive the result array, error,
        ''' cancel flag and user state.
        ''' </summary>
        Public Event raadpleegVoertuigCompleted As raadpleegVoertuigCompletedEventHandler
        
        Public Event opvoerenCompleted As opvoerenCompletedEventHandler
        
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
        
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        Public Event opvragenHistorieOverzichtCompleted As opvragenHistorieOverzichtCompletedEventHandler
        
        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler
        
        Public Event vrijwaringsbewijsOpvragenCompleted As vrijwaringsbewijsOpvragenCompletedEventHandler
        
        Public Event vrijwaringsbewijsOpvragenKentekenCompleted As vrijwaringsbewijsOpvragenKentekenCompletedEventHandler
        
        Public Event voorraadbewijsOpvragenCompleted As voorraadbewijsOpvragenCompletedEventHandler
        
        Public Event tellerrapportOpvragenCompleted As tellerrapportOpvragenCompletedEventHandler
        
        ''' <summary>
        ''' Every operation uses RPC-style SOAP with this action and namespace. Invoke looks up the
        ''' method by the given name on this class and pairs the array items with its parameters by
        ''' position. The array order must therefore match the signature exactly. Here
        ''' bedrijfsnummer is sent as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#raadpleegVoertuig", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function raadpleegVoertuig(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal bedrijfsnummer As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orv_Result_RaadpleegVoertuig
            ' Invoke blocks until the response arrives. A SOAP fault returned by the server
            ' surfaces as a SoapException, and transport errors propagate as thrown exceptions.
            Dim results() As Object = Me.Invoke("raadpleegVoertuig", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, bedrijfsnummer})
            ' results(0) holds the single value returned under the "return" element. CType throws
            ' InvalidCastException if the response carries another type, and passes Nothing
            ' through unchanged.
            Return CType(results(0),Backend_Orv_Result_RaadpleegVoertuig)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so the call cannot be singled out
        ''' later by CancelAsync.
        ''' </summary>
        Public Overloads Sub raadpleegVoertuigAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal bedrijfsnummer As String)
            Me.raadpleegVoertuigAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, bedrijfsnummer, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed to InvokeAsync unchanged and comes back in the event args. It is
        ''' also the key CancelAsync uses to find a pending call.
        ''' </summary>
        Public Overloads Sub raadpleegVoertuigAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal bedrijfsnummer As String, ByVal userState As Object)
            ' Lazy creation means the delegate is built once per proxy instance and shared by
            ' every later raadpleegVoertuig call.
            If (Me.raadpleegVoertuigOperationCompleted Is Nothing) Then
                Me.raadpleegVoertuigOperationCompleted = AddressOf Me.OnraadpleegVoertuigOperationCompleted
            End If
            ' Returns at once. The base class later invokes the callback with
            ' InvokeCompletedEventArgs through the AsyncOperation it creates for this call.
            Me.InvokeAsync("raadpleegVoertuig", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, bedrijfsnummer}, Me.raadpleegVoertuigOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This callback runs once the async call ends. If no handler is attached, it does nothing,
        ''' and the result or any error is silently dropped.
        ''' </summary>
        Private Sub OnraadpleegVoertuigOperationCompleted(ByVal arg As Object)
            ' raadpleegVoertuigCompletedEvent is the hidden delegate field Visual Basic creates
            ' for the event. Reading it is how the callback checks for attached handlers.
            If (Not (Me.raadpleegVoertuigCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, so the cast from
                ' Object is the only conversion needed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is forwarded. When Error is set or Cancelled is True,
                ' the event args carry that state instead of a usable result.
                RaiseEvent raadpleegVoertuigCompleted(Me, New raadpleegVoertuigCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Largest operation, with seventeen arguments. Strings, Booleans, an Integer
        ''' bedrijfsnummer and a Cls_Backend_DataTypes_Rdw_Teller object are all serialized into one
        ''' request. Unlike raadpleegVoertuig, bedrijfsnummer is typed Integer here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#opvoeren", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function opvoeren(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kenteken As String, ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleLetterKentekenbewijs As String, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String, ByVal kentekenkaart As Boolean, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal documentGegevens As Boolean, ByVal wachtOpKeurenAccepteren As Boolean, ByVal tellerrapportGewenst As Boolean) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orv_Result_Opvoeren
            ' The seventeen array entries mirror the parameter list one to one. Adding, removing
            ' or reordering a parameter requires the same edit here, in both Async overloads and
            ' in the InvokeAsync array.
            Dim results() As Object = Me.Invoke("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleLetterKentekenbewijs, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, teller, documentGegevens, wachtOpKeurenAccepteren, tellerrapportGewenst})
            ' The response is cast to Backend_Orv_Result_Opvoeren. A mismatch throws rather than
            ' returning Nothing.
            Return CType(results(0),Backend_Orv_Result_Opvoeren)
        End Function
        
        ''' <summary>
        ''' Forwards every argument plus Nothing for userState to the full overload below.
        ''' </summary>
        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kenteken As String, ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleLetterKentekenbewijs As String, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String, ByVal kentekenkaart As Boolean, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal documentGegevens As Boolean, ByVal wachtOpKeurenAccepteren As Boolean, ByVal tellerrapportGewenst As Boolean)
            Me.opvoerenAsync(referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleLetterKentekenbewijs, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, teller, documentGegevens, wachtOpKeurenAccepteren, tellerrapportGewenst, Nothing)
        End Sub
        
        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kenteken As String, ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleLetterKentekenbewijs As String, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String, ByVal kentekenkaart As Boolean, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal documentGegevens As Boolean, ByVal wachtOpKeurenAccepteren As Boolean, ByVal tellerrapportGewenst As Boolean, ByVal userState As Object)
            ' Same lazy one-time delegate creation as for raadpleegVoertuig, but with this
            ' operation's own field and callback.
            If (Me.opvoerenOperationCompleted Is Nothing) Then
                Me.opvoerenOperationCompleted = AddressOf Me.OnopvoerenOperationCompleted
            End If
            ' The argument array must stay in the same order as in the synchronous opvoeren above,
            ' because both paths are serialized against the same method metadata.
            Me.InvokeAsync("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleLetterKentekenbewijs, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, teller, documentGegevens, wachtOpKeurenAccepteren, tellerrapportGewenst}, Me.opvoerenOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvoerenOperationCompleted(ByVal arg As Object)
            ' Without subscribers to opvoerenCompleted, the outcome of the async call is
            ' discarded.
            If (Not (Me.opvoerenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args wrap the raw Results array and the error, cancel and state values
                ' from the base class.
                RaiseEvent opvoerenCompleted(Me, New opvoerenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the four values shared by every operation: referentie, gebruiker, wachtwoord
        ''' and certificaatId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#berekenAantalHistorieEntries", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function berekenAantalHistorieEntries(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orv_Result_BerekenAantalHistorieEntries
            ' Four arguments are passed in signature order and results(0) is cast below.
            Dim results() As Object = Me.Invoke("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId})
            Return CType(results(0),Backend_Orv_Result_BerekenAantalHistorieEntries)
        End Function
        
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String)
            Me.berekenAantalHistorieEntriesAsync(referentie, gebruiker, wachtwoord, certificaatId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The lazily created callback is reused for all later berekenAantalHistorieEntries calls
        ''' on this instance.
        ''' </summary>
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal userState As Object)
            If (Me.berekenAantalHistorieEntriesOperationCompleted Is Nothing) Then
                Me.berekenAantalHistorieEntriesOperationCompleted = AddressOf Me.OnberekenAantalHistorieEntriesOperationCompleted
            End If
            Me.InvokeAsync("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId}, Me.berekenAantalHistorieEntriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnberekenAantalHistorieEntriesOperationCompleted(ByVal arg As Object)
            ' No handlers on berekenAantalHistorieEntriesCompleted means the result is dropped.
            If (Not (Me.berekenAantalHistorieEntriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent berekenAantalHistorieEntriesCompleted(Me, New berekenAantalHistorieEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' startPagina and aantalEntriesPerPagina are passed through unchecked. Zero, negative or
        ''' very large values reach the server as they are, and any rejection comes back as a fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#haalHistorieOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function haalHistorieOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orv_Result_HaalHistorieOverzicht
            ' The two Integers sit at positions five and six of the array, matching the signature.
            Dim results() As Object = Me.Invoke("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina})
            Return CType(results(0),Backend_Orv_Result_HaalHistorieOverzicht)
        End Function
        
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer)
            Me.haalHistorieOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same paging arguments as the blocking call, plus userState for matching the completion.
        ''' </summary>
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer, ByVal userState As Object)
            If (Me.haalHistorieOverzichtOperationCompleted Is Nothing) Then
                Me.haalHistorieOverzichtOperationCompleted = AddressOf Me.OnhaalHistorieOverzichtOperationCompleted
            End If
            Me.InvokeAsync("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina}, Me.haalHistorieOverzichtOperationCompleted, userState)
        End Sub
        
        Private Sub OnhaalHistorieOverzichtOperationCompleted(ByVal arg As Object)
            ' As with the other operations, no subscribers means the page of results is discarded.
            If (Not (Me.haalHistorieOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent haalHistorieOverzichtCompleted(Me, New haalHistorieOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the same Backend_Orv_Result_HaalHistorieOverzicht type as haalHistorieOverzicht.
        ''' It takes a kenteken string instead of the two paging integers, so result handling code
        ''' can serve both.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#opvragenHistorieOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function opvragenHistorieOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orv_Result_HaalHistorieOverzicht
            ' Five arguments are sent in signature order.
            Dim results() As Object = Me.Invoke("opvragenHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken})
            Return CType(results(0),Backend_Orv_Result_HaalHistorieOverzicht)
        End Function
        
        Public Overloads Sub opvragenHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String)
            Me.opvragenHistorieOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is separate from haalHistorieOverzicht's, even though both operations
        ''' share a result type, because each raises its own event.
        ''' </summary>
        Public Overloads Sub opvragenHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal userState As Object)
            If (Me.opvragenHistorieOverzichtOperationCompleted Is Nothing) Then
                Me.opvragenHistorieOverzichtOperationCompleted = AddressOf Me.OnopvragenHistorieOverzichtOperationCompleted
            End If
            Me.InvokeAsync("opvragenHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken}, Me.opvragenHistorieOverzichtOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenHistorieOverzichtOperationCompleted(ByVal arg As Object)
            ' Only raises opvragenHistorieOverzichtCompleted. Handlers attached to
            ' haalHistorieOverzichtCompleted do not see these results.
            If (Not (Me.opvragenHistorieOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenHistorieOverzichtCompleted(Me, New opvragenHistorieOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identifies a single entry by the Integer orvId rather than by a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#toonHistorieDetail", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function toonHistorieDetail(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orv_Result_ToonHistorieDetail
            ' orvId is boxed into the Object array at position five.
            Dim results() As Object = Me.Invoke("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId})
            Return CType(results(0),Backend_Orv_Result_ToonHistorieDetail)
        End Function
        
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer)
            Me.toonHistorieDetailAsync(referentie, gebruiker, wachtwoord, certificaatId, orvId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern: lazy callback, then a non-blocking InvokeAsync.
        ''' </summary>
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer, ByVal userState As Object)
            If (Me.toonHistorieDetailOperationCompleted Is Nothing) Then
                Me.toonHistorieDetailOperationCompleted = AddressOf Me.OntoonHistorieDetailOperationCompleted
            End If
            Me.InvokeAsync("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId}, Me.toonHistorieDetailOperationCompleted, userState)
        End Sub
        
        Private Sub OntoonHistorieDetailOperationCompleted(ByVal arg As Object)
            ' The detail result is delivered only if toonHistorieDetailCompleted has handlers.
            If (Not (Me.toonHistorieDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent toonHistorieDetailCompleted(Me, New toonHistorieDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first of four operations that return a plain String instead of a result object. Here
        ''' the String is selected by orvId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#vrijwaringsbewijsOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function vrijwaringsbewijsOpvragen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("vrijwaringsbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId})
            ' CType to String passes Nothing through, so an empty "return" element yields Nothing
            ' rather than an exception.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub vrijwaringsbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer)
            Me.vrijwaringsbewijsOpvragenAsync(referentie, gebruiker, wachtwoord, certificaatId, orvId, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState again serves both to tell concurrent calls apart in the event and to cancel
        ''' them.
        ''' </summary>
        Public Overloads Sub vrijwaringsbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer, ByVal userState As Object)
            If (Me.vrijwaringsbewijsOpvragenOperationCompleted Is Nothing) Then
                Me.vrijwaringsbewijsOpvragenOperationCompleted = AddressOf Me.OnvrijwaringsbewijsOpvragenOperationCompleted
            End If
            Me.InvokeAsync("vrijwaringsbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId}, Me.vrijwaringsbewijsOpvragenOperationCompleted, userState)
        End Sub
        
        Private Sub OnvrijwaringsbewijsOpvragenOperationCompleted(ByVal arg As Object)
            ' Without handlers, the returned String is dropped.
            If (Not (Me.vrijwaringsbewijsOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent vrijwaringsbewijsOpvragenCompleted(Me, New vrijwaringsbewijsOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same String result as vrijwaringsbewijsOpvragen, but selected by a kenteken string
        ''' instead of orvId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#vrijwaringsbewijsOpvragenKenteken", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function vrijwaringsbewijsOpvragenKenteken(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Five arguments in signature order, the last one the kenteken string.
            Dim results() As Object = Me.Invoke("vrijwaringsbewijsOpvragenKenteken", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub vrijwaringsbewijsOpvragenKentekenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String)
            Me.vrijwaringsbewijsOpvragenKentekenAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own callback field, distinct from vrijwaringsbewijsOpvragen, so the two events
        ''' never cross.
        ''' </summary>
        Public Overloads Sub vrijwaringsbewijsOpvragenKentekenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal userState As Object)
            If (Me.vrijwaringsbewijsOpvragenKentekenOperationCompleted Is Nothing) Then
                Me.vrijwaringsbewijsOpvragenKentekenOperationCompleted = AddressOf Me.OnvrijwaringsbewijsOpvragenKentekenOperationCompleted
            End If
            Me.InvokeAsync("vrijwaringsbewijsOpvragenKenteken", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken}, Me.vrijwaringsbewijsOpvragenKentekenOperationCompleted, userState)
        End Sub
        
        Private Sub OnvrijwaringsbewijsOpvragenKentekenOperationCompleted(ByVal arg As Object)
            ' Raises only vrijwaringsbewijsOpvragenKentekenCompleted.
            If (Not (Me.vrijwaringsbewijsOpvragenKentekenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent vrijwaringsbewijsOpvragenKentekenCompleted(Me, New vrijwaringsbewijsOpvragenKentekenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature shape as vrijwaringsbewijsOpvragen: the four shared strings plus orvId,
        ''' returning a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#voorraadbewijsOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function voorraadbewijsOpvragen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The operation name string must match both the method name here and the action in the
            ' attribute.
            Dim results() As Object = Me.Invoke("voorraadbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub voorraadbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer)
            Me.voorraadbewijsOpvragenAsync(referentie, gebruiker, wachtwoord, certificaatId, orvId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazy callback creation, then a non-blocking call that reports through
        ''' voorraadbewijsOpvragenCompleted.
        ''' </summary>
        Public Overloads Sub voorraadbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer, ByVal userState As Object)
            If (Me.voorraadbewijsOpvragenOperationCompleted Is Nothing) Then
                Me.voorraadbewijsOpvragenOperationCompleted = AddressOf Me.OnvoorraadbewijsOpvragenOperationCompleted
            End If
            Me.InvokeAsync("voorraadbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId}, Me.voorraadbewijsOpvragenOperationCompleted, userState)
        End Sub
        
        Private Sub OnvoorraadbewijsOpvragenOperationCompleted(ByVal arg As Object)
            ' Outcome is dropped when no handler is attached.
            If (Not (Me.voorraadbewijsOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent voorraadbewijsOpvragenCompleted(Me, New voorraadbewijsOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Last String-returning operation, selected by orvId like the others of this shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orv#tellerrapportOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Orv", ResponseNamespace:="https://rdwapi.cartalk.nl/Orv")>  _
        Public Function tellerrapportOpvragen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Five arguments in signature order, with the result cast from results(0) below.
            Dim results() As Object = Me.Invoke("tellerrapportOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub tellerrapportOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer)
            Me.tellerrapportOpvragenAsync(referentie, gebruiker, wachtwoord, certificaatId, orvId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reports through tellerrapportOpvragenCompleted via its own lazily created callback.
        ''' </summary>
        Public Overloads Sub tellerrapportOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orvId As Integer, ByVal userState As Object)
            If (Me.tellerrapportOpvragenOperationCompleted Is Nothing) Then
                Me.tellerrapportOpvragenOperationCompleted = AddressOf Me.OntellerrapportOpvragenOperationCompleted
            End If
            Me.InvokeAsync("tellerrapportOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orvId}, Me.tellerrapportOpvragenOperationCompleted, userState)
        End Sub
        
        Private Sub OntellerrapportOpvragenOperationCompleted(ByVal arg As Object)
            ' As everywhere else, a missing handler means the result and any error are discarded.
            If (Not (Me.tellerrapportOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent tellerrapportOpvragenCompleted(Me, New tellerrapportOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class. A pending async call started with the same userState then
        ''' ends with Cancelled set in its Completed event. Calls started without a userState pass
        ''' Nothing and cannot be targeted this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local when its host is localhost, compared without case, and its port is
        ''' 1024 or higher. Example: host localhost on port 8080 returns True, while host localhost
        ''' on the default HTTP port 80 returns False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal checkUrl As String) As Boolean
            ' A Nothing URL returns False before System.Uri is built, since the Uri constructor
            ' throws on Nothing.
            If ((checkUrl Is Nothing)  _
                        OrElse (checkUrl Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed string. That
            ' exception reaches whichever caller, the constructor or the Url setter, passed it in.
            Dim wsUri As System.Uri = New System.Uri(checkUrl)
            ' Both tests must pass. A high port on another host, or localhost on a port below
            ' 1024, falls through to False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
End Namespace

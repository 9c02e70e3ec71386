' Wraps a SOAP web service in a client proxy class and adds two serializable data types, one used
' as an argument and one as a result. Each of the six remote operations can be called three ways.
' A blocking function passes its name and an argument array to the inherited Invoke and casts the
' first result. Two async overloads start InvokeAsync with a callback that is created on first use
' and then raises the matching Completed event. The constructor and the shadowed Url and
' UseDefaultCredentials properties share one flag, which decides whether default credentials are
' switched off when the endpoint moves from a local host to another host.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.OKR
    
    ''' <summary>
    ''' The binding attribute names the binding this proxy speaks. The two SoapInclude attributes
    ''' register extra types with the SOAP serializer, so they can be read from responses even
    ''' though no method here names them in its signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_TellerstandBinding", [Namespace]:="https://rdwapi.cartalk.nl/Tellerstand"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Tellerstand_Result_Historie_RegistrerenEntry)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Tellerstand_HistorieEntry))>  _
    Public Class Backend_TellerstandService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one SendOrPostCallback, created on its first async call and reused
        ''' for every later call of that operation. It points to the private On...OperationCompleted
        ''' method, which turns the raw completion argument into the typed event.
        ''' </summary>
        Private registrerenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private controlerenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieBerekenAantalRegistrerenEntriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieHaalRegisterenOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieToonRegistrerenDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only while the constructor's local-host default for
        ''' UseDefaultCredentials is still in force. Any assignment through the public
        ''' UseDefaultCredentials property sets it True, and the Url setter reads it to decide
        ''' whether it may switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint is read from the application settings, so moving the service needs no code
        ''' change. The assignment goes through the shadowed Url setter below, not straight to the
        ''' base property.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_OKR_Backend_TellerstandService
            ' For a local endpoint on port 1024 or above, default credentials are switched on.
            ' Assigning the shadowed property also sets the flag True, so the next line must come
            ' after it to reset the flag to False. If the two lines were swapped, the flag would
            ' stay True and the Url setter could never undo this default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is set True, so later Url changes never touch
                ' UseDefaultCredentials and it keeps whatever value the base class holds.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that a change of endpoint can also undo the constructor's
        ''' local-host credential default.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, no caller has set the
                ' credentials default, and the new URL is not local. Example: the proxy is built
                ' with a localhost address on port 8080, then a caller sets a URL on another host,
                ' so default credentials go from True to False before the new URL is stored.
                ' Because of AndAlso, the new value is parsed as a URI only when the first two
                ' conditions hold.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that a caller chose the value, which stops the
        ''' Url setter from overriding it later.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, even of the value already in force, locks the setting
                ' against the Url setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' There is one event per operation. It is raised only for calls started through the
        ''' matching ...Async method; the synchronous functions never raise it.
        ''' </summary>
        Public Event registrerenCompleted As registrerenCompletedEventHandler
        
        Public Event controlerenCompleted As controlerenCompletedEventHandler
        
        Public Event raadplegenCompleted As raadplegenCompletedEventHandler
        
        Public Event historieBerekenAantalRegistrerenEntriesCompleted As historieBerekenAantalRegistrerenEntriesCompletedEventHandler
        
        Public Event historieHaalRegisterenOverzichtCompleted As historieHaalRegisterenOverzichtCompletedEventHandler
        
        Public Event historieToonRegistrerenDetailCompleted As historieToonRegistrerenDetailCompletedEventHandler
        
        ''' <summary>
        ''' RPC-style SOAP call: the attribute gives the SOAPAction and the request and response
        ''' namespaces, and the return element is named "return". Invoke looks up this method's
        ''' parameters by the name string, so the string and the array order must match the
        ''' signature exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Tellerstand#registreren", RequestNamespace:="https://rdwapi.cartalk.nl/Tellerstand", ResponseNamespace:="https://rdwapi.cartalk.nl/Tellerstand")>  _
        Public Function registreren(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kvkNummer As String, ByVal kenteken As String, ByVal codeBron As String, ByVal teller As Cls_Backend_DataTypes_Rdw_TellerSimpel) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Tellerstand_Result_Registreren
            ' This call blocks until the response arrives. A SOAP fault or a transport failure
            ' comes out of Invoke as an exception, not as a result object.
            Dim results() As Object = Me.Invoke("registreren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kvkNummer, kenteken, codeBron, teller})
            ' Element 0 of the returned array is the deserialized return value. There are no ByRef
            ' parameters, so no later element is read.
            Return CType(results(0),Backend_Tellerstand_Result_Registreren)
        End Function
        
        ''' <summary>
        ''' Convenience overload without user state. It forwards Nothing, so the Completed event's
        ''' UserState is Nothing and the call cannot be told apart by state from other registreren
        ''' calls.
        ''' </summary>
        Public Overloads Sub registrerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kvkNummer As String, ByVal kenteken As String, ByVal codeBron As String, ByVal teller As Cls_Backend_DataTypes_Rdw_TellerSimpel)
            Me.registrerenAsync(referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kvkNummer, kenteken, codeBron, teller, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once; the outcome arrives only through
        ''' registrerenCompleted. userState is passed unchanged to the event and is also the key
        ''' that CancelAsync matches on.
        ''' </summary>
        Public Overloads Sub registrerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kvkNummer As String, ByVal kenteken As String, ByVal codeBron As String, ByVal teller As Cls_Backend_DataTypes_Rdw_TellerSimpel, ByVal userState As Object)
            If (Me.registrerenOperationCompleted Is Nothing) Then
                Me.registrerenOperationCompleted = AddressOf Me.OnregistrerenOperationCompleted
            End If
            ' Uses the same argument order as the synchronous call. Passing the callback field
            ' lets the base class post the completion back to the synchronization context that
            ' started the call.
            Me.InvokeAsync("registreren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kvkNummer, kenteken, codeBron, teller}, Me.registrerenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an async registreren call ends. If no handler is attached, the outcome is
        ''' dropped. Otherwise the generic InvokeCompletedEventArgs is rewrapped in typed args
        ''' carrying Results, Error, Cancelled and UserState, so handlers should check Error and
        ''' Cancelled before reading the result.
        ''' </summary>
        Private Sub OnregistrerenOperationCompleted(ByVal arg As Object)
            ' registrerenCompletedEvent is the hidden backing field VB creates for the event;
            ' testing it avoids building event args that nobody will read.
            If (Not (Me.registrerenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent registrerenCompleted(Me, New registrerenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as registreren, but with six arguments: bedrijfsnummer, kvkNummer and
        ''' codeBron are not sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Tellerstand#controleren", RequestNamespace:="https://rdwapi.cartalk.nl/Tellerstand", ResponseNamespace:="https://rdwapi.cartalk.nl/Tellerstand")>  _
        Public Function controleren(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal teller As Cls_Backend_DataTypes_Rdw_TellerSimpel) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Tellerstand_Result_Controleren
            Dim results() As Object = Me.Invoke("controleren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, teller})
            Return CType(results(0),Backend_Tellerstand_Result_Controleren)
        End Function
        
        Public Overloads Sub controlerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal teller As Cls_Backend_DataTypes_Rdw_TellerSimpel)
            Me.controlerenAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, teller, Nothing)
        End Sub
        
        Public Overloads Sub controlerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal teller As Cls_Backend_DataTypes_Rdw_TellerSimpel, ByVal userState As Object)
            If (Me.controlerenOperationCompleted Is Nothing) Then
                Me.controlerenOperationCompleted = AddressOf Me.OncontrolerenOperationCompleted
            End If
            Me.InvokeAsync("controleren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, teller}, Me.controlerenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same handler pattern as OnregistrerenOperationCompleted, rewrapping the outcome for
        ''' controlerenCompleted.
        ''' </summary>
        Private Sub OncontrolerenOperationCompleted(ByVal arg As Object)
            If (Not (Me.controlerenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent controlerenCompleted(Me, New controlerenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here bedrijfsnummer is a String, unlike the Integer in registreren, so a caller holding
        ''' the number as an Integer must convert it first. rijbewijsnummer is sent only by this
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Tellerstand#raadplegen", RequestNamespace:="https://rdwapi.cartalk.nl/Tellerstand", ResponseNamespace:="https://rdwapi.cartalk.nl/Tellerstand")>  _
        Public Function raadplegen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal rijbewijsnummer As String, ByVal kenteken As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Tellerstand_Result_Raadplegen
            Dim results() As Object = Me.Invoke("raadplegen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, rijbewijsnummer, kenteken})
            Return CType(results(0),Backend_Tellerstand_Result_Raadplegen)
        End Function
        
        Public Overloads Sub raadplegenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal rijbewijsnummer As String, ByVal kenteken As String)
            Me.raadplegenAsync(referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, rijbewijsnummer, kenteken, Nothing)
        End Sub
        
        Public Overloads Sub raadplegenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal rijbewijsnummer As String, ByVal kenteken As String, ByVal userState As Object)
            If (Me.raadplegenOperationCompleted Is Nothing) Then
                Me.raadplegenOperationCompleted = AddressOf Me.OnraadplegenOperationCompleted
            End If
            Me.InvokeAsync("raadplegen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, rijbewijsnummer, kenteken}, Me.raadplegenOperationCompleted, userState)
        End Sub
        
        Private Sub OnraadplegenOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenCompleted(Me, New raadplegenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the four leading string arguments that every operation shares; the count
        ''' comes back inside the result object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Tellerstand#historieBerekenAantalRegistrerenEntries", RequestNamespace:="https://rdwapi.cartalk.nl/Tellerstand", ResponseNamespace:="https://rdwapi.cartalk.nl/Tellerstand")>  _
        Public Function historieBerekenAantalRegistrerenEntries(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Tellerstand_Result_Historie_BerekenAantalRegistrerenEntries
            Dim results() As Object = Me.Invoke("historieBerekenAantalRegistrerenEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId})
            Return CType(results(0),Backend_Tellerstand_Result_Historie_BerekenAantalRegistrerenEntries)
        End Function
        
        Public Overloads Sub historieBerekenAantalRegistrerenEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String)
            Me.historieBerekenAantalRegistrerenEntriesAsync(referentie, gebruiker, wachtwoord, certificaatId, Nothing)
        End Sub
        
        Public Overloads Sub historieBerekenAantalRegistrerenEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal userState As Object)
            If (Me.historieBerekenAantalRegistrerenEntriesOperationCompleted Is Nothing) Then
                Me.historieBerekenAantalRegistrerenEntriesOperationCompleted = AddressOf Me.OnhistorieBerekenAantalRegistrerenEntriesOperationCompleted
            End If
            Me.InvokeAsync("historieBerekenAantalRegistrerenEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId}, Me.historieBerekenAantalRegistrerenEntriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnhistorieBerekenAantalRegistrerenEntriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieBerekenAantalRegistrerenEntriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieBerekenAantalRegistrerenEntriesCompleted(Me, New historieBerekenAantalRegistrerenEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paged listing: startPagina and aantalEntriesPerPagina are sent as given with no range
        ''' check here, so any paging rules are enforced by the service. The name string must keep
        ''' this method's spelling, "Registeren", even though the result type spells "Registreren",
        ''' or Invoke will not find the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Tellerstand#historieHaalRegisterenOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Tellerstand", ResponseNamespace:="https://rdwapi.cartalk.nl/Tellerstand")>  _
        Public Function historieHaalRegisterenOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Tellerstand_Result_Historie_HaalRegistrerenOverzicht
            Dim results() As Object = Me.Invoke("historieHaalRegisterenOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina})
            Return CType(results(0),Backend_Tellerstand_Result_Historie_HaalRegistrerenOverzicht)
        End Function
        
        Public Overloads Sub historieHaalRegisterenOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer)
            Me.historieHaalRegisterenOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina, Nothing)
        End Sub
        
        Public Overloads Sub historieHaalRegisterenOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer, ByVal userState As Object)
            If (Me.historieHaalRegisterenOverzichtOperationCompleted Is Nothing) Then
                Me.historieHaalRegisterenOverzichtOperationCompleted = AddressOf Me.OnhistorieHaalRegisterenOverzichtOperationCompleted
            End If
            Me.InvokeAsync("historieHaalRegisterenOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina}, Me.historieHaalRegisterenOverzichtOperationCompleted, userState)
        End Sub
        
        Private Sub OnhistorieHaalRegisterenOverzichtOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieHaalRegisterenOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieHaalRegisterenOverzichtCompleted(Me, New historieHaalRegisterenOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' tellerstandId selects one history record, and its detail comes back as the
        ''' Backend_Tellerstand_Result_Historie_ToonRegistrerenDetail class defined below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Tellerstand#historieToonRegistrerenDetail", RequestNamespace:="https://rdwapi.cartalk.nl/Tellerstand", ResponseNamespace:="https://rdwapi.cartalk.nl/Tellerstand")>  _
        Public Function historieToonRegistrerenDetail(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal tellerstandId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Tellerstand_Result_Historie_ToonRegistrerenDetail
            Dim results() As Object = Me.Invoke("historieToonRegistrerenDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, tellerstandId})
            Return CType(results(0),Backend_Tellerstand_Result_Historie_ToonRegistrerenDetail)
        End Function
        
        Public Overloads Sub historieToonRegistrerenDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal tellerstandId As Integer)
            Me.historieToonRegistrerenDetailAsync(referentie, gebruiker, wachtwoord, certificaatId, tellerstandId, Nothing)
        End Sub
        
        Public Overloads Sub historieToonRegistrerenDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal tellerstandId As Integer, ByVal userState As Object)
            If (Me.historieToonRegistrerenDetailOperationCompleted Is Nothing) Then
                Me.historieToonRegistrerenDetailOperationCompleted = AddressOf Me.OnhistorieToonRegistrerenDetailOperationCompleted
            End If
            Me.InvokeAsync("historieToonRegistrerenDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, tellerstandId}, Me.historieToonRegistrerenDetailOperationCompleted, userState)
        End Sub
        
        Private Sub OnhistorieToonRegistrerenDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieToonRegistrerenDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieToonRegistrerenDetailCompleted(Me, New historieToonRegistrerenDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is protected; this public wrapper makes it callable from outside.
        ''' It affects only a pending call started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a local host on a port of 1024 or above. Nothing and
        ''' String.Empty return False without parsing. Any other string goes to the Uri constructor,
        ''' which throws if it is not an absolute URI.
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
    ''' Counter value sent with registreren and controleren and nested inside detail results. Both
    ''' members can be Nothing, so an absent value stays distinct from zero.
    ''' </summary>
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Public Class Cls_Backend_DataTypes_Rdw_TellerSimpel
        
        ''' <summary>
        ''' Nullable, so a missing stand deserializes to Nothing rather than 0.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)
        
        Private eenheidField As String
        
        ''' <summary>
        ''' IsNullable True makes the serializer write a Nothing value as a nil element rather than
        ''' leaving the element out.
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
    End Class
    
    ''' <summary>
    ''' Result of historieToonRegistrerenDetail. Every member can be Nothing, and dates and times
    ''' are kept as the strings received, so callers must parse them and be ready for Nothing in any
    ''' field.
    ''' </summary>
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Public Class Backend_Tellerstand_Result_Historie_ToonRegistrerenDetail
        
        ''' <summary>
        ''' Kept as a raw string; no date parsing or time zone handling happens in this class.
        ''' </summary>
        Private transactieDatumTijdField As String
        
        Private tellerstandIdField As System.Nullable(Of Integer)
        
        Private bedrijfsnummerField As System.Nullable(Of Integer)
        
        Private kvkNummerField As String
        
        Private registratieDatumField As String
        
        Private registratieTijdField As String
        
        Private codeBronField As String
        
        Private kentekenField As String
        
        ''' <summary>
        ''' Nested counter object. It may be Nothing, and its own stand may also be Nothing, so both
        ''' levels need a check before use.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_TellerSimpel
        
        Private meldingSoortField As String
        
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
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
        Public Property tellerstandId() As System.Nullable(Of Integer)
            Get
                Return Me.tellerstandIdField
            End Get
            Set
                Me.tellerstandIdField = value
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
        Public Property kvkNummer() As String
            Get
                Return Me.kvkNummerField
            End Get
            Set
                Me.kvkNummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' registratieDatum and registratieTijd arrive as separate strings; combining them into one
        ''' point in time is left to the caller.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieDatum() As String
            Get
                Return Me.registratieDatumField
            End Get
            Set
                Me.registratieDatumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieTijd() As String
            Get
                Return Me.registratieTijdField
            End Get
            Set
                Me.registratieTijdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property codeBron() As String
            Get
                Return Me.codeBronField
            End Get
            Set
                Me.codeBronField = value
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
        Public Property teller() As Cls_Backend_DataTypes_Rdw_TellerSimpel
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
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
        
        ''' <summary>
        ''' Like tellerstandId and bedrijfsnummer, this is a nullable Integer, so an absent number
        ''' reads as Nothing, never as 0.
        ''' </summary>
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

' Wraps one SOAP endpoint as a client proxy on top of SoapHttpClientProtocol and exposes six
' RPC-style operations, each in a blocking form and an event-based asynchronous form. The blocking
' form packs its arguments into an object array in declared order, calls Invoke, and casts the
' first returned element to the operation's result type. The asynchronous form creates a
' per-operation SendOrPostCallback on first use and hands it to InvokeAsync. That callback wraps
' the framework's completion arguments in typed event arguments and raises the matching Completed
' event. The shadowed Url and UseDefaultCredentials properties share one flag, so default
' credentials that were switched on automatically for a local endpoint are switched off again when
' the URL moves elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.EDD
    
    ''' <summary>
    ''' The binding attribute fixes the SOAP namespace that every operation below repeats in its own
    ''' attribute. The three SoapInclude entries let the XML serializer recognise those history
    ''' entry types when they arrive in place of a more general declared type; a new derived result
    ''' type that is not listed here would fail to serialize.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_EdBinding", [Namespace]:="https://rdwapi.cartalk.nl/Ed"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Ed_Result_Historie_OverzichtEntry)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Ed_Result_Historie_EntrySimpel)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Ed_Result_Historie_EntryComplex))>  _
    Public Class Backend_EdService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these six callback fields stays Nothing until its operation is first started
        ''' asynchronously. After that it holds a delegate to the matching On...OperationCompleted
        ''' method and is reused, so repeated calls do not allocate new delegates.
        ''' </summary>
        Private opgaveKentekenUitvoerverklaringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieLeesAantalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieLeesOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieLeesDetailSimpelObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieLeesDetailComplexObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private historieLeesDetailJsonOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor switched default credentials on by itself for a local
        ''' endpoint. It becomes True when the endpoint was not local at construction or when a
        ''' caller assigns UseDefaultCredentials. The Url setter reads it to decide whether it may
        ''' undo the automatic setting.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor has to run first, because the Url assignment on the next line
            ' goes through the shadowed setter, which reads MyBase.Url and calls
            ' IsLocalFileSystemWebService.
            MyBase.New
            ' The endpoint comes from application settings and is assigned through the shadowed
            ' setter. If the base URL is still Nothing or empty at this point, the setter's first
            ' test returns False and the setter only stores the value.
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_EDD_Backend_EdService
            ' With host localhost on port 8080 this branch runs and credentials are switched on.
            ' With host localhost on port 80, or with any other host, the Else branch runs
            ' instead.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, and that setter sets the
                ' flag to True. The next line must therefore come after it, to put the flag back
                ' to False and mark the setting as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For an endpoint that is not local, the flag is set to True so that later URL
                ' changes never touch the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that a change of endpoint can first check whether automatic
        ''' default credentials must be withdrawn.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, credentials were set
                ' automatically, and the new URL is not local. For example, moving from localhost
                ' on port 8080 to a remote host turns credentials off. Moving between two local
                ' ports leaves them as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This assigns through MyBase rather than Me on purpose. The shadowed setter
                    ' would set the flag to True and wrongly record the change as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the checks, because those checks must see the
                ' old URL in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by a caller is recorded in the shared
        ''' flag.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment marks the setting as explicit, even one that writes False or
                ' repeats the current value. After that, Url changes never alter credentials
                ' again.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event opgaveKentekenUitvoerverklaringCompleted As opgaveKentekenUitvoerverklaringCompletedEventHandler
        
        '''<remarks/>
        Public Event historieLeesAantalCompleted As historieLeesAantalCompletedEventHandler
        
        '''<remarks/>
        Public Event historieLeesOverzichtCompleted As historieLeesOverzichtCompletedEventHandler
        
        '''<remarks/>
        Public Event historieLeesDetailSimpelObjectCompleted As historieLeesDetailSimpelObjectCompletedEventHandler
        
        '''<remarks/>
        Public Event historieLeesDetailComplexObjectCompleted As historieLeesDetailComplexObjectCompletedEventHandler
        
        '''<remarks/>
        Public Event historieLeesDetailJsonCompleted As historieLeesDetailJsonCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Ed#opgaveKentekenUitvoerverklaring", RequestNamespace:="https://rdwapi.cartalk.nl/Ed", ResponseNamespace:="https://rdwapi.cartalk.nl/Ed")>  _
        Public Function opgaveKentekenUitvoerverklaring(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal kentekengegevens As Cls_Backend_DataTypes_Rdw_Kentekengegevens, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal statusVoertuigToegevoegdeGegevens As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Ed_Result_OpgaveKentekenUitvoerverklaring
            ' Invoke serializes the array positionally against this method's parameters, so the
            ' element order must match the signature exactly. The first string must equal this
            ' method's name, because the framework looks up the SOAP attributes through it.
            ' Element 0 of the reply is the return value. A reply of another type makes CType
            ' throw, and Nothing is passed through unchanged.
            Dim results() As Object = Me.Invoke("opgaveKentekenUitvoerverklaring", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kentekengegevens, teller, statusVoertuigToegevoegdeGegevens})
            Return CType(results(0),Backend_Ed_Result_OpgaveKentekenUitvoerverklaring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub opgaveKentekenUitvoerverklaringAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal kentekengegevens As Cls_Backend_DataTypes_Rdw_Kentekengegevens, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal statusVoertuigToegevoegdeGegevens As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens)
            ' Passes Nothing as userState. A call started this way has no distinct token that a
            ' caller could later give to CancelAsync.
            Me.opgaveKentekenUitvoerverklaringAsync(referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kentekengegevens, teller, statusVoertuigToegevoegdeGegevens, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub opgaveKentekenUitvoerverklaringAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As String, ByVal kentekengegevens As Cls_Backend_DataTypes_Rdw_Kentekengegevens, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal statusVoertuigToegevoegdeGegevens As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens, ByVal userState As Object)
            ' The delegate is created only on the first asynchronous call and is reused after
            ' that.
            If (Me.opgaveKentekenUitvoerverklaringOperationCompleted Is Nothing) Then
                Me.opgaveKentekenUitvoerverklaringOperationCompleted = AddressOf Me.OnopgaveKentekenUitvoerverklaringOperationCompleted
            End If
            ' InvokeAsync returns at once. The completion delegate is later posted to the
            ' synchronization context that was current when the call was started, so UI
            ' subscribers can touch controls directly.
            Me.InvokeAsync("opgaveKentekenUitvoerverklaring", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kentekengegevens, teller, statusVoertuigToegevoegdeGegevens}, Me.opgaveKentekenUitvoerverklaringOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the framework's InvokeCompletedEventArgs and re-wraps its Results, Error,
        ''' Cancelled and UserState in the operation's own event type. On failure Error is set, and
        ''' reading the typed result from the handler is expected to raise that error.
        ''' </summary>
        Private Sub OnopgaveKentekenUitvoerverklaringOperationCompleted(ByVal arg As Object)
            ' This checks the hidden backing field that Visual Basic creates for the event, so no
            ' argument object is built when there are no subscribers. In that case the result is
            ' simply dropped.
            If (Not (Me.opgaveKentekenUitvoerverklaringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opgaveKentekenUitvoerverklaringCompleted(Me, New opgaveKentekenUitvoerverklaringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Ed#historieLeesAantal", RequestNamespace:="https://rdwapi.cartalk.nl/Ed", ResponseNamespace:="https://rdwapi.cartalk.nl/Ed")>  _
        Public Function historieLeesAantal(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Ed_Result_HistorieLeesAantal
            ' The two Integer identifiers are boxed into the array. The date parameters are sent
            ' as strings exactly as given, with no client-side parsing or format check.
            Dim results() As Object = Me.Invoke("historieLeesAantal", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId})
            Return CType(results(0),Backend_Ed_Result_HistorieLeesAantal)
        End Function
        
        '''<remarks/>
        Public Overloads Sub historieLeesAantalAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer)
            ' Convenience overload that forwards every argument and passes Nothing as userState.
            Me.historieLeesAantalAsync(referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub historieLeesAantalAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal userState As Object)
            If (Me.historieLeesAantalOperationCompleted Is Nothing) Then
                Me.historieLeesAantalOperationCompleted = AddressOf Me.OnhistorieLeesAantalOperationCompleted
            End If
            ' The argument list must match the blocking historieLeesAantal element by element.
            ' Both forms share the same operation name and attribute metadata.
            Me.InvokeAsync("historieLeesAantal", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId}, Me.historieLeesAantalOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same relay pattern as the other completion methods, here producing
        ''' historieLeesAantalCompletedEventArgs.
        ''' </summary>
        Private Sub OnhistorieLeesAantalOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieLeesAantalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieLeesAantalCompleted(Me, New historieLeesAantalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Ed#historieLeesOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Ed", ResponseNamespace:="https://rdwapi.cartalk.nl/Ed")>  _
        Public Function historieLeesOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Ed_Result_HistorieLeesOverzicht
            ' offset and aantal are forwarded unchanged. The client does not check them, so zero
            ' or negative values reach the server as given, and the shape of the returned page
            ' depends entirely on the reply.
            Dim results() As Object = Me.Invoke("historieLeesOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal})
            Return CType(results(0),Backend_Ed_Result_HistorieLeesOverzicht)
        End Function
        
        '''<remarks/>
        Public Overloads Sub historieLeesOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer)
            ' Forwards to the full overload with a Nothing userState.
            Me.historieLeesOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub historieLeesOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal userState As Object)
            If (Me.historieLeesOverzichtOperationCompleted Is Nothing) Then
                Me.historieLeesOverzichtOperationCompleted = AddressOf Me.OnhistorieLeesOverzichtOperationCompleted
            End If
            ' The asynchronous argument order must stay identical to the blocking call above it,
            ' including the trailing offset and aantal.
            Me.InvokeAsync("historieLeesOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal}, Me.historieLeesOverzichtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises historieLeesOverzichtCompleted only when a handler is attached. Any error travels
        ''' inside the event arguments rather than being thrown here.
        ''' </summary>
        Private Sub OnhistorieLeesOverzichtOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieLeesOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieLeesOverzichtCompleted(Me, New historieLeesOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Ed#historieLeesDetailSimpelObject", RequestNamespace:="https://rdwapi.cartalk.nl/Ed", ResponseNamespace:="https://rdwapi.cartalk.nl/Ed")>  _
        Public Function historieLeesDetailSimpelObject(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Ed_Result_HistorieLeesDetailSimpelObject
            ' geformateerd is sent as the final Boolean parameter. The three detail operations
            ' take the same thirteen parameters and differ only in operation name and result type.
            Dim results() As Object = Me.Invoke("historieLeesDetailSimpelObject", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd})
            Return CType(results(0),Backend_Ed_Result_HistorieLeesDetailSimpelObject)
        End Function
        
        '''<remarks/>
        Public Overloads Sub historieLeesDetailSimpelObjectAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean)
            Me.historieLeesDetailSimpelObjectAsync(referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub historieLeesDetailSimpelObjectAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean, ByVal userState As Object)
            ' The same lazy creation of a reusable delegate applies here, once per proxy instance.
            If (Me.historieLeesDetailSimpelObjectOperationCompleted Is Nothing) Then
                Me.historieLeesDetailSimpelObjectOperationCompleted = AddressOf Me.OnhistorieLeesDetailSimpelObjectOperationCompleted
            End If
            ' InvokeAsync returns before the response arrives. The outcome is delivered only
            ' through historieLeesDetailSimpelObjectCompleted.
            Me.InvokeAsync("historieLeesDetailSimpelObject", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd}, Me.historieLeesDetailSimpelObjectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-wraps the generic completion arguments in
        ''' historieLeesDetailSimpelObjectCompletedEventArgs.
        ''' </summary>
        Private Sub OnhistorieLeesDetailSimpelObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieLeesDetailSimpelObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieLeesDetailSimpelObjectCompleted(Me, New historieLeesDetailSimpelObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Ed#historieLeesDetailComplexObject", RequestNamespace:="https://rdwapi.cartalk.nl/Ed", ResponseNamespace:="https://rdwapi.cartalk.nl/Ed")>  _
        Public Function historieLeesDetailComplexObject(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Ed_Result_HistorieLeesDetailComplexObject
            ' The reply is cast to the complex result type. The serializer can materialise the
            ' derived entry types listed in the class attributes while reading it.
            Dim results() As Object = Me.Invoke("historieLeesDetailComplexObject", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd})
            Return CType(results(0),Backend_Ed_Result_HistorieLeesDetailComplexObject)
        End Function
        
        '''<remarks/>
        Public Overloads Sub historieLeesDetailComplexObjectAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean)
            ' Forwards to the full overload with a Nothing userState.
            Me.historieLeesDetailComplexObjectAsync(referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub historieLeesDetailComplexObjectAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean, ByVal userState As Object)
            If (Me.historieLeesDetailComplexObjectOperationCompleted Is Nothing) Then
                Me.historieLeesDetailComplexObjectOperationCompleted = AddressOf Me.OnhistorieLeesDetailComplexObjectOperationCompleted
            End If
            ' Shares the thirteen-element argument layout with the blocking detail call, with
            ' geformateerd last.
            Me.InvokeAsync("historieLeesDetailComplexObject", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd}, Me.historieLeesDetailComplexObjectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion to historieLeesDetailComplexObjectCompleted subscribers when any are
        ''' attached.
        ''' </summary>
        Private Sub OnhistorieLeesDetailComplexObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieLeesDetailComplexObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieLeesDetailComplexObjectCompleted(Me, New historieLeesDetailComplexObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Ed#historieLeesDetailJson", RequestNamespace:="https://rdwapi.cartalk.nl/Ed", ResponseNamespace:="https://rdwapi.cartalk.nl/Ed")>  _
        Public Function historieLeesDetailJson(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Ed_Result_HistorieLeesDetailJson
            ' Even though the name mentions JSON, the transport is still the same SOAP call. The
            ' JSON form appears only inside the returned result object.
            Dim results() As Object = Me.Invoke("historieLeesDetailJson", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd})
            Return CType(results(0),Backend_Ed_Result_HistorieLeesDetailJson)
        End Function
        
        '''<remarks/>
        Public Overloads Sub historieLeesDetailJsonAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean)
            ' Forwards to the full overload with a Nothing userState.
            Me.historieLeesDetailJsonAsync(referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub historieLeesDetailJsonAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal functie As String, ByVal startDatum As String, ByVal eindDatum As String, ByVal kenteken As String, ByVal transactieId As Integer, ByVal historieId As Integer, ByVal offset As Integer, ByVal aantal As Integer, ByVal geformateerd As Boolean, ByVal userState As Object)
            If (Me.historieLeesDetailJsonOperationCompleted Is Nothing) Then
                Me.historieLeesDetailJsonOperationCompleted = AddressOf Me.OnhistorieLeesDetailJsonOperationCompleted
            End If
            ' The completion delegate set just above is passed in so that the result comes back
            ' through OnhistorieLeesDetailJsonOperationCompleted.
            Me.InvokeAsync("historieLeesDetailJson", New Object() {referentie, gebruiker, wachtwoord, certificaatId, functie, startDatum, eindDatum, kenteken, transactieId, historieId, offset, aantal, geformateerd}, Me.historieLeesDetailJsonOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion to historieLeesDetailJsonCompleted subscribers; nothing happens when
        ''' none are attached.
        ''' </summary>
        Private Sub OnhistorieLeesDetailJsonOperationCompleted(ByVal arg As Object)
            If (Not (Me.historieLeesDetailJsonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent historieLeesDetailJsonCompleted(Me, New historieLeesDetailJsonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Hands cancellation to the base class, which matches the pending call by its
            ' userState. That call's Completed event then reports Cancelled as True instead of
            ' delivering a result.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' A Nothing or empty URL returns False without parsing. Any other string is parsed by the
        ''' Uri constructor, so a relative or malformed URL throws here and also makes the Url
        ''' setter throw.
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
    
End Namespace

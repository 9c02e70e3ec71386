Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.APK
    
    ''' <summary>
    ''' SOAP RPC client for the inspection service. Every operation takes referentie, gebruiker,
    ''' wachtwoord and certificaatId first, and these login values travel as ordinary message
    ''' parameters on every call. The SoapInclude attributes register these types with the SOAP
    ''' serializer so it can recognise them when they appear inside arrays and nested results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_ApkBinding", [Namespace]:="https://rdwapi.cartalk.nl/Apk"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Gebrek_SoortActie)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Voertuigsoort)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Apk_Result_Historie_Entry)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Apk_Erkenning)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Gebrek))>  _
    Public Class Backend_ApkService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation. Each is created on the first asynchronous call of
        ''' its operation and reused for every later call.
        ''' </summary>
        Private opvoerenGoedkeurOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to opvoerenAfkeurAsync to point at
        ''' OnopvoerenAfkeurOperationCompleted. That handler is the only route from a finished
        ''' opvoerenAfkeur request to the opvoerenAfkeurCompleted event.
        ''' </summary>
        Private opvoerenAfkeurOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to wijzigenKeurmeesterPincodeAsync. It forwards every finished PIN
        ''' change to OnwijzigenKeurmeesterPincodeOperationCompleted.
        ''' </summary>
        Private wijzigenKeurmeesterPincodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to opvragenGoedkeurAsync. It stays Nothing on instances that only
        ''' ever use the synchronous opvragenGoedkeur.
        ''' </summary>
        Private opvragenGoedkeurOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to opvragenAfkeurAsync and bound to
        ''' OnopvragenAfkeurOperationCompleted. It is separate from the opvragenGoedkeur field, so
        ''' the two events never receive each other's results.
        ''' </summary>
        Private opvragenAfkeurOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to wijzigenKeurmeesterGegevensAsync and reused for every later
        ''' call. Each pending call still keeps its own userState.
        ''' </summary>
        Private wijzigenKeurmeesterGegevensOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to opvragenKeurmeesterGegevensAsync. It stays Nothing while only
        ''' the synchronous method is used.
        ''' </summary>
        Private opvragenKeurmeesterGegevensOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to opvragenKeuringsinstantieGegevensAsync and bound to its own
        ''' completion handler on this instance.
        ''' </summary>
        Private opvragenKeuringsinstantieGegevensOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to aanvraagRapportAsync. Its handler raises
        ''' aanvraagRapportCompleted and no other event.
        ''' </summary>
        Private aanvraagRapportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to controleerSteekproefAsync. It is bound to
        ''' OncontroleerSteekproefOperationCompleted.
        ''' </summary>
        Private controleerSteekproefOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to opvragenSteekproefAsync. It is kept apart from the
        ''' bevestigSteekproef field even though both operations take the same arguments.
        ''' </summary>
        Private opvragenSteekproefOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to bevestigSteekproefAsync. Its results go only to
        ''' bevestigSteekproefCompleted, never to opvragenSteekproefCompleted.
        ''' </summary>
        Private bevestigSteekproefOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to berekenAantalHistorieEntriesAsync and reused by every later
        ''' count request.
        ''' </summary>
        Private berekenAantalHistorieEntriesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to haalHistorieOverzichtAsync. This delegate is separate from the
        ''' one for zoeken, although both operations return the same result type.
        ''' </summary>
        Private haalHistorieOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to zoekenAsync. A search result therefore arrives through
        ''' zoekenCompleted, not through haalHistorieOverzichtCompleted.
        ''' </summary>
        Private zoekenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to toonHistorieDetailAsync and bound to
        ''' OntoonHistorieDetailOperationCompleted.
        ''' </summary>
        Private toonHistorieDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first call to opvragenGebrekenlijstAsync. Like the other delegate fields,
        ''' nothing resets it to Nothing.
        ''' </summary>
        Private opvragenGebrekenlijstOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the starting Url was not
        ''' local. Only while it is False may the Url setter turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint is read from settings first, and only then is the credential flag set from
        ''' whether that address is local. Both steps finish before any operation can be called on
        ''' the new instance.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs before the assignment below. If the base Url holds no
            ' address yet, the shadowed setter finds the old address not local and simply stores
            ' the configured one, leaving UseDefaultCredentials untouched.
            MyBase.New
            ' The endpoint comes from application settings, so the service address is changed in
            ' configuration rather than in this class. The assignment goes through the shadowed
            ' Url property, so its credential rule applies here too.
            Me.Url = Global.Prinevia.RDW.My.MySettings.Default.Prinevia_RDW_A2SP_APK_Backend_ApkService
            ' This rereads the address that was just stored. An address on host localhost with
            ' port 8080 gives True and takes the first branch. The same host without a port, or
            ' any other host name, gives False.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, which also marks the choice
                ' as explicit. The next line must come after it to reset the flag to False. If the
                ' two lines were swapped, the flag would stay True and the Url setter could never
                ' switch default credentials off again.
                Me.UseDefaultCredentials = true
                ' False records that default credentials were turned on for a local service by
                ' this constructor, not by the caller. A later move to a non-local Url may then
                ' undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting Url counts as an explicit choice. Later Url changes on this
                ' instance never touch UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, so the credential rule below runs only when the caller holds a
        ''' Backend_ApkService reference. Assigning Url through a SoapHttpClientProtocol or
        ''' WebClientProtocol reference calls the base setter directly and skips the rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The value comes straight from the base. It is whatever was stored last, whether
                ' through this property or through a base-class reference.
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when three things hold: the current Url is
                ' local, the caller never set UseDefaultCredentials, and the new Url is not local.
                ' For example, starting at localhost on port 8080 turns default credentials on.
                ' Assigning a remote host then turns them off, while assigning localhost on port
                ' 9000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the explicit flag stays False.
                    ' Going through the shadowed property would mark the setting as the caller's
                    ' choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads MyBase.Url before this assignment, so it compares the old
                ' address with the new one. Moving the assignment above the check would compare
                ' the new address with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment marks the setting as the caller's choice, even one that stores the value
        ''' it already had. From then on the Url setter leaves UseDefaultCredentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' This returns the base value, which the Url setter may have turned off without
                ' the explicit flag changing.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The real setting lives on the base. An assignment through a base-class reference
                ' reaches only this part and leaves the flag as it was, so a later Url change
                ' could still clear the setting.
                MyBase.UseDefaultCredentials = value
                ' The only place that sets the flag to False is the constructor. Once this line
                ' sets it to True, it stays True for the rest of the instance's life.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event fires only when its asynchronous call finishes. InvokeAsync captures the
        ''' synchronization context of the thread that starts the call, so in Windows Forms a call
        ''' started on the UI thread raises its event on that thread.
        ''' </summary>
        Public Event opvoerenGoedkeurCompleted As opvoerenGoedkeurCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnopvoerenAfkeurOperationCompleted with the Results, Error, Cancelled and
        ''' UserState of the finished call. A handler attached after the call has finished receives
        ''' nothing for that call.
        ''' </summary>
        Public Event opvoerenAfkeurCompleted As opvoerenAfkeurCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnwijzigenKeurmeesterPincodeOperationCompleted when an asynchronous PIN
        ''' change finishes, fails or is cancelled.
        ''' </summary>
        Public Event wijzigenKeurmeesterPincodeCompleted As wijzigenKeurmeesterPincodeCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnopvragenGoedkeurOperationCompleted. Its args carry the same userState that
        ''' was passed to opvragenGoedkeurAsync.
        ''' </summary>
        Public Event opvragenGoedkeurCompleted As opvragenGoedkeurCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnopvragenAfkeurOperationCompleted for every finished opvragenAfkeurAsync
        ''' call, including failed and cancelled ones.
        ''' </summary>
        Public Event opvragenAfkeurCompleted As opvragenAfkeurCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnwijzigenKeurmeesterGegevensOperationCompleted. A failure shows up in Error
        ''' and is not thrown to the thread that started the call.
        ''' </summary>
        Public Event wijzigenKeurmeesterGegevensCompleted As wijzigenKeurmeesterGegevensCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnopvragenKeurmeesterGegevensOperationCompleted once the reply or a failure
        ''' arrives.
        ''' </summary>
        Public Event opvragenKeurmeesterGegevensCompleted As opvragenKeurmeesterGegevensCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnopvragenKeuringsinstantieGegevensOperationCompleted for each finished
        ''' asynchronous call.
        ''' </summary>
        Public Event opvragenKeuringsinstantieGegevensCompleted As opvragenKeuringsinstantieGegevensCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnaanvraagRapportOperationCompleted. It is the only place an asynchronous
        ''' aanvraagRapport result becomes visible.
        ''' </summary>
        Public Event aanvraagRapportCompleted As aanvraagRapportCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OncontroleerSteekproefOperationCompleted when an asynchronous call of that
        ''' operation finishes.
        ''' </summary>
        Public Event controleerSteekproefCompleted As controleerSteekproefCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnopvragenSteekproefOperationCompleted. The apkId that was sent is not in
        ''' the args, so a handler that needs it must pass it as userState.
        ''' </summary>
        Public Event opvragenSteekproefCompleted As opvragenSteekproefCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnbevestigSteekproefOperationCompleted. Like the others, it carries Error
        ''' instead of a result when the call failed.
        ''' </summary>
        Public Event bevestigSteekproefCompleted As bevestigSteekproefCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnberekenAantalHistorieEntriesOperationCompleted once the count request
        ''' finishes.
        ''' </summary>
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnhaalHistorieOverzichtOperationCompleted. The page numbers that were
        ''' requested are not repeated in the args, so pass them as userState to tell pages apart.
        ''' </summary>
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnzoekenOperationCompleted. It is a separate event from
        ''' haalHistorieOverzichtCompleted, even though both carry the same result type.
        ''' </summary>
        Public Event zoekenCompleted As zoekenCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OntoonHistorieDetailOperationCompleted for each finished detail request.
        ''' </summary>
        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnopvragenGebrekenlijstOperationCompleted when the list request finishes,
        ''' fails or is cancelled.
        ''' </summary>
        Public Event opvragenGebrekenlijstCompleted As opvragenGebrekenlijstCompletedEventHandler
        
        ''' <summary>
        ''' Invoke finds the operation by this method's name, so the string passed to it must equal
        ''' the method name exactly. In RPC encoding the parameter names become the element names in
        ''' the message, so renaming a parameter changes what is sent. Arguments are matched by
        ''' position in the array, which must follow the parameter list. The string parameters all
        ''' share one type, so swapping two of them still compiles but sends the wrong values.
        ''' results(0) holds the element named return. A SOAP fault arrives as SoapException and a
        ''' transport failure as WebException, not as a result object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvoerenGoedkeur", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvoerenGoedkeur(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal erkenning As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keuringsinstantieNummer As String, ByVal keuringsLocatieNummer As String, ByVal gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek, ByVal redenAfwijkObfcm As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvoerenGoedkeur
            ' Invoke blocks the calling thread until the reply or a failure arrives, using the
            ' Timeout and Url in effect at that moment. The array holds 14 entries. teller sits at
            ' index 6 and keurmeesterPasnummer, the only Integer, at index 8. gebreken at index 12
            ' is serialized as an encoded array of Cls_Backend_DataTypes_Rdw_Gebrek.
            Dim results() As Object = Me.Invoke("opvoerenGoedkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, teller, erkenning, keurmeesterPasnummer, keurmeesterPincode, keuringsinstantieNummer, keuringsLocatieNummer, gebreken, redenAfwijkObfcm})
            ' CType passes Nothing through as Nothing. An object of any other type raises
            ' InvalidCastException here, which happens only after the server's reply has already
            ' been received.
            Return CType(results(0),Backend_Apk_Result_OpvoerenGoedkeur)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so calls started through it cannot be told
        ''' apart in the completed event.
        ''' </summary>
        Public Overloads Sub opvoerenGoedkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal erkenning As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keuringsinstantieNummer As String, ByVal keuringsLocatieNummer As String, ByVal gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek, ByVal redenAfwijkObfcm As String)
            ' Forwards to the overload that takes userState. Like it, this returns as soon as the
            ' request is started, before any reply.
            Me.opvoerenGoedkeurAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, teller, erkenning, keurmeesterPasnummer, keurmeesterPincode, keuringsinstantieNummer, keuringsLocatieNummer, gebreken, redenAfwijkObfcm, Nothing)
        End Sub
        
        ''' <summary>
        ''' A userState other than Nothing must differ from that of every call still pending on this
        ''' instance, or InvokeAsync throws ArgumentException. The same object is what CancelAsync
        ''' needs in order to cancel this call.
        ''' </summary>
        Public Overloads Sub opvoerenGoedkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal erkenning As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keuringsinstantieNummer As String, ByVal keuringsLocatieNummer As String, ByVal gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek, ByVal redenAfwijkObfcm As String, ByVal userState As Object)
            ' The delegate is built once and cached in the field, so repeated calls reuse it.
            If (Me.opvoerenGoedkeurOperationCompleted Is Nothing) Then
                ' The check and the assignment are not locked. Two threads making their first call
                ' at the same moment may each build a delegate, but both point to the same method
                ' on this instance, so the outcome is the same.
                Me.opvoerenGoedkeurOperationCompleted = AddressOf Me.OnopvoerenGoedkeurOperationCompleted
            End If
            ' The operation name and the order of the argument array must match the synchronous
            ' opvoerenGoedkeur, as the same rules apply here as to Invoke.
            Me.InvokeAsync("opvoerenGoedkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, teller, erkenning, keurmeesterPasnummer, keurmeesterPincode, keuringsinstantieNummer, keuringsLocatieNummer, gebreken, redenAfwijkObfcm}, Me.opvoerenGoedkeurOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the call finishes. With no handler attached, the result is dropped along with
        ''' any exception carried in Error. An asynchronous submission that fails is therefore
        ''' reported to nobody unless a handler listens.
        ''' </summary>
        Private Sub OnopvoerenGoedkeurOperationCompleted(ByVal arg As Object)
            ' opvoerenGoedkeurCompletedEvent is the backing field Visual Basic creates for the
            ' event. Nothing means no handler is attached.
            If (Not (Me.opvoerenGoedkeurCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here. Its Results array
                ' holds the return value at index 0, and Error is set instead when the call
                ' failed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values reach the event args unchanged. A handler therefore sees the
                ' exact userState object that was given to opvoerenGoedkeurAsync and can match the
                ' reply to its call.
                RaiseEvent opvoerenGoedkeurCompleted(Me, New opvoerenGoedkeurCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This has the same parameter list and order as opvoerenGoedkeur; only the operation name
        ''' and the result type differ. Whether a pass or a fail is sent depends on which method is
        ''' called, not on any argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvoerenAfkeur", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvoerenAfkeur(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal erkenning As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keuringsinstantieNummer As String, ByVal keuringsLocatieNummer As String, ByVal gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek, ByVal redenAfwijkObfcm As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvoerenAfkeur
            ' Invoke reads the SoapRpcMethod attribute of the method named by this string. The
            ' request therefore goes out with the action ending in #opvoerenAfkeur, carrying the
            ' same 14 values in the same positions as opvoerenGoedkeur.
            Dim results() As Object = Me.Invoke("opvoerenAfkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, teller, erkenning, keurmeesterPasnummer, keurmeesterPincode, keuringsinstantieNummer, keuringsLocatieNummer, gebreken, redenAfwijkObfcm})
            ' A reply holding a different result type fails at this cast with
            ' InvalidCastException, after the server has already answered.
            Return CType(results(0),Backend_Apk_Result_OpvoerenAfkeur)
        End Function
        
        ''' <summary>
        ''' Supplies Nothing as userState. Calls started this way can only be told apart by the
        ''' order in which opvoerenAfkeurCompleted fires.
        ''' </summary>
        Public Overloads Sub opvoerenAfkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal erkenning As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keuringsinstantieNummer As String, ByVal keuringsLocatieNummer As String, ByVal gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek, ByVal redenAfwijkObfcm As String)
            ' Chains to the overload below, which does all the work.
            Me.opvoerenAfkeurAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, teller, erkenning, keurmeesterPasnummer, keurmeesterPincode, keuringsinstantieNummer, keuringsLocatieNummer, gebreken, redenAfwijkObfcm, Nothing)
        End Sub
        
        ''' <summary>
        ''' A userState other than Nothing must be unique among this instance's pending calls, and
        ''' the same object is what CancelAsync needs to cancel this call.
        ''' </summary>
        Public Overloads Sub opvoerenAfkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal erkenning As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keuringsinstantieNummer As String, ByVal keuringsLocatieNummer As String, ByVal gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek, ByVal redenAfwijkObfcm As String, ByVal userState As Object)
            ' The delegate is built only once, so every later call reuses the cached one.
            If (Me.opvoerenAfkeurOperationCompleted Is Nothing) Then
                ' Binds the completion callback to this instance's handler.
                Me.opvoerenAfkeurOperationCompleted = AddressOf Me.OnopvoerenAfkeurOperationCompleted
            End If
            ' The operation name and the argument order must match the synchronous opvoerenAfkeur.
            ' A different name would reach another operation's attribute, or none at all.
            Me.InvokeAsync("opvoerenAfkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, teller, erkenning, keurmeesterPasnummer, keurmeesterPincode, keuringsinstantieNummer, keuringsLocatieNummer, gebreken, redenAfwijkObfcm}, Me.opvoerenAfkeurOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an opvoerenAfkeur call finishes. With no handler attached, both the result and
        ''' any error are dropped.
        ''' </summary>
        Private Sub OnopvoerenAfkeurOperationCompleted(ByVal arg As Object)
            ' RaiseEvent already does nothing when no handler is attached. This test only avoids
            ' the cast and the allocation of the event args in that case.
            If (Not (Me.opvoerenAfkeurCompletedEvent) Is Nothing) Then
                ' arg arrives typed as Object because SendOrPostCallback takes Object. The cast
                ' recovers the InvokeCompletedEventArgs that InvokeAsync produced.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed args without
                ' change.
                RaiseEvent opvoerenAfkeurCompleted(Me, New opvoerenAfkeurCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The current PIN comes before the new one. Both are strings, so swapping them still
        ''' compiles but sends them the wrong way round.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#wijzigenKeurmeesterPincode", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function wijzigenKeurmeesterPincode(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keurmeesterPincodeNieuw As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_WijzigenKeurmeesterPincode
            ' The array holds seven values. keurmeesterPasnummer sits at index 4, the current PIN
            ' at index 5 and the new PIN at index 6. Reordering the array without reordering the
            ' parameters would send the new PIN in place of the current one.
            Dim results() As Object = Me.Invoke("wijzigenKeurmeesterPincode", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, keurmeesterPincodeNieuw})
            ' The reply is cast to the PIN-change result type. Nothing passes through unchanged.
            Return CType(results(0),Backend_Apk_Result_WijzigenKeurmeesterPincode)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState on to the full overload.
        ''' </summary>
        Public Overloads Sub wijzigenKeurmeesterPincodeAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keurmeesterPincodeNieuw As String)
            ' All seven values keep their order when forwarded, and userState is appended last as
            ' Nothing.
            Me.wijzigenKeurmeesterPincodeAsync(referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, keurmeesterPincodeNieuw, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls on this instance. Pass it to
        ''' CancelAsync to cancel this request.
        ''' </summary>
        Public Overloads Sub wijzigenKeurmeesterPincodeAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal keurmeesterPincodeNieuw As String, ByVal userState As Object)
            ' The delegate is created lazily on the first asynchronous PIN change.
            If (Me.wijzigenKeurmeesterPincodeOperationCompleted Is Nothing) Then
                ' Binds to OnwijzigenKeurmeesterPincodeOperationCompleted on this instance.
                Me.wijzigenKeurmeesterPincodeOperationCompleted = AddressOf Me.OnwijzigenKeurmeesterPincodeOperationCompleted
            End If
            ' The array layout must stay identical to the one in wijzigenKeurmeesterPincode, with
            ' the current PIN before the new one.
            Me.InvokeAsync("wijzigenKeurmeesterPincode", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, keurmeesterPincodeNieuw}, Me.wijzigenKeurmeesterPincodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous PIN change finishes. If no handler is attached, a failure goes
        ''' unreported.
        ''' </summary>
        Private Sub OnwijzigenKeurmeesterPincodeOperationCompleted(ByVal arg As Object)
            ' Skips the cast and the args allocation when nobody listens. RaiseEvent would be a
            ' no-op anyway.
            If (Not (Me.wijzigenKeurmeesterPincodeCompletedEvent) Is Nothing) Then
                ' The cast recovers the InvokeCompletedEventArgs passed in as Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the finished call's four values to wijzigenKeurmeesterPincodeCompleted
                ' unchanged.
                RaiseEvent wijzigenKeurmeesterPincodeCompleted(Me, New wijzigenKeurmeesterPincodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the four common parameters followed by kenteken, erkenning and
        ''' keuringsinstantieNummer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvragenGoedkeur", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvragenGoedkeur(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvragenGoedkeur
            ' kenteken, erkenning and keuringsinstantieNummer sit at indexes 4 to 6.
            ' opvragenAfkeur and aanvraagRapport use this same layout.
            Dim results() As Object = Me.Invoke("opvragenGoedkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer})
            ' The reply is cast to Backend_Apk_Result_OpvragenGoedkeur, and Nothing passes through
            ' as Nothing.
            Return CType(results(0),Backend_Apk_Result_OpvragenGoedkeur)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub opvragenGoedkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String)
            ' The three trailing strings keep their order, and Nothing is appended as userState.
            Me.opvragenGoedkeurAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls on this instance.
        ''' </summary>
        Public Overloads Sub opvragenGoedkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String, ByVal userState As Object)
            ' The delegate is created once, on the first asynchronous call.
            If (Me.opvragenGoedkeurOperationCompleted Is Nothing) Then
                ' Binds to OnopvragenGoedkeurOperationCompleted.
                Me.opvragenGoedkeurOperationCompleted = AddressOf Me.OnopvragenGoedkeurOperationCompleted
            End If
            ' The operation name and the array order must match the synchronous opvragenGoedkeur.
            Me.InvokeAsync("opvragenGoedkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer}, Me.opvragenGoedkeurOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion. Without a handler, the reply and any error are dropped.
        ''' </summary>
        Private Sub OnopvragenGoedkeurOperationCompleted(ByVal arg As Object)
            ' This only saves work when no handler is attached, since RaiseEvent checks for that
            ' itself.
            If (Not (Me.opvragenGoedkeurCompletedEvent) Is Nothing) Then
                ' Recovers the InvokeCompletedEventArgs that was passed in as Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged to the typed args.
                RaiseEvent opvragenGoedkeurCompleted(Me, New opvragenGoedkeurCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same seven parameters as opvragenGoedkeur. The operation name alone decides
        ''' which one is called.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvragenAfkeur", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvragenAfkeur(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvragenAfkeur
            ' Same seven values at the same indexes as in opvragenGoedkeur. Only the operation
            ' name string differs.
            Dim results() As Object = Me.Invoke("opvragenAfkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer})
            ' The reply is cast to the afkeur result type. A reply of any other type raises
            ' InvalidCastException here.
            Return CType(results(0),Backend_Apk_Result_OpvragenAfkeur)
        End Function
        
        ''' <summary>
        ''' Passes Nothing on as userState.
        ''' </summary>
        Public Overloads Sub opvragenAfkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String)
            ' Forwards to the full overload below.
            Me.opvragenAfkeurAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must differ from every call still pending on this instance.
        ''' </summary>
        Public Overloads Sub opvragenAfkeurAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String, ByVal userState As Object)
            ' The delegate is built lazily and cached.
            If (Me.opvragenAfkeurOperationCompleted Is Nothing) Then
                ' Binds to OnopvragenAfkeurOperationCompleted.
                Me.opvragenAfkeurOperationCompleted = AddressOf Me.OnopvragenAfkeurOperationCompleted
            End If
            ' The name and the array order must match the synchronous opvragenAfkeur.
            Me.InvokeAsync("opvragenAfkeur", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer}, Me.opvragenAfkeurOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an opvragenAfkeur call finishes. With no handler attached, nothing is
        ''' reported.
        ''' </summary>
        Private Sub OnopvragenAfkeurOperationCompleted(ByVal arg As Object)
            ' This guard avoids the cast when nobody listens.
            If (Not (Me.opvragenAfkeurCompletedEvent) Is Nothing) Then
                ' The cast recovers the completion data that was passed in as Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values pass through unchanged.
                RaiseEvent opvragenAfkeurCompleted(Me, New opvragenAfkeurCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' mobiel and email are sent as given, with no check of their format in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#wijzigenKeurmeesterGegevens", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function wijzigenKeurmeesterGegevens(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal mobiel As String, ByVal email As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_WijzigenKeurmeesterGegevens
            ' Eight values: keurmeesterPasnummer at index 4, keurmeesterPincode at index 5, mobiel
            ' at index 6 and email at index 7. mobiel and email are both strings, so swapping them
            ' still compiles.
            Dim results() As Object = Me.Invoke("wijzigenKeurmeesterGegevens", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, mobiel, email})
            ' The reply is cast to the gegevens-change result type.
            Return CType(results(0),Backend_Apk_Result_WijzigenKeurmeesterGegevens)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub wijzigenKeurmeesterGegevensAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal mobiel As String, ByVal email As String)
            ' The order of mobiel and email is kept when forwarding.
            Me.wijzigenKeurmeesterGegevensAsync(referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, mobiel, email, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls and is the key for
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub wijzigenKeurmeesterGegevensAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal mobiel As String, ByVal email As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused afterwards.
            If (Me.wijzigenKeurmeesterGegevensOperationCompleted Is Nothing) Then
                ' Binds to OnwijzigenKeurmeesterGegevensOperationCompleted.
                Me.wijzigenKeurmeesterGegevensOperationCompleted = AddressOf Me.OnwijzigenKeurmeesterGegevensOperationCompleted
            End If
            ' Keeps the same eight-value layout as wijzigenKeurmeesterGegevens.
            Me.InvokeAsync("wijzigenKeurmeesterGegevens", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, mobiel, email}, Me.wijzigenKeurmeesterGegevensOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous change finishes. Without a handler, a failed change is
        ''' reported to nobody.
        ''' </summary>
        Private Sub OnwijzigenKeurmeesterGegevensOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.wijzigenKeurmeesterGegevensCompletedEvent) Is Nothing) Then
                ' The cast recovers the InvokeCompletedEventArgs from arg.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values pass unchanged to wijzigenKeurmeesterGegevensCompleted.
                RaiseEvent wijzigenKeurmeesterGegevensCompleted(Me, New wijzigenKeurmeesterGegevensCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' opvragenBevoegheden is sent as a Boolean element under exactly this name, so its
        ''' spelling must stay as it is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvragenKeurmeesterGegevens", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvragenKeurmeesterGegevens(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal opvragenBevoegheden As Boolean) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvragenKeurmeesterGegevens
            ' Seven values. opvragenBevoegheden at index 6 is a Boolean, so it can never be
            ' Nothing, and False is sent as an explicit value.
            Dim results() As Object = Me.Invoke("opvragenKeurmeesterGegevens", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, opvragenBevoegheden})
            ' The reply is cast to the keurmeester-gegevens result type.
            Return CType(results(0),Backend_Apk_Result_OpvragenKeurmeesterGegevens)
        End Function
        
        ''' <summary>
        ''' Passes Nothing on as userState.
        ''' </summary>
        Public Overloads Sub opvragenKeurmeesterGegevensAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal opvragenBevoegheden As Boolean)
            ' Forwards the Boolean unchanged, along with the other six values.
            Me.opvragenKeurmeesterGegevensAsync(referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, opvragenBevoegheden, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among this instance's pending calls.
        ''' </summary>
        Public Overloads Sub opvragenKeurmeesterGegevensAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keurmeesterPasnummer As Integer, ByVal keurmeesterPincode As String, ByVal opvragenBevoegheden As Boolean, ByVal userState As Object)
            ' The delegate is created lazily and cached.
            If (Me.opvragenKeurmeesterGegevensOperationCompleted Is Nothing) Then
                ' Binds to OnopvragenKeurmeesterGegevensOperationCompleted.
                Me.opvragenKeurmeesterGegevensOperationCompleted = AddressOf Me.OnopvragenKeurmeesterGegevensOperationCompleted
            End If
            ' Same seven-value array as the synchronous call, with the Boolean last.
            Me.InvokeAsync("opvragenKeurmeesterGegevens", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keurmeesterPasnummer, keurmeesterPincode, opvragenBevoegheden}, Me.opvragenKeurmeesterGegevensOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion. If no handler is attached, nothing is reported.
        ''' </summary>
        Private Sub OnopvragenKeurmeesterGegevensOperationCompleted(ByVal arg As Object)
            ' This guard only avoids the cast and the allocation.
            If (Not (Me.opvragenKeurmeesterGegevensCompletedEvent) Is Nothing) Then
                ' Recovers the InvokeCompletedEventArgs that was passed in as Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the four values unchanged to opvragenKeurmeesterGegevensCompleted.
                RaiseEvent opvragenKeurmeesterGegevensCompleted(Me, New opvragenKeurmeesterGegevensCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the four common parameters plus keuringsinstantieNummer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvragenKeuringsinstantieGegevens", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvragenKeuringsinstantieGegevens(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keuringsinstantieNummer As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvragenKeuringsinstantieGegevens
            ' Five values, with keuringsinstantieNummer at index 4 as a string. No pass number or
            ' PIN is sent.
            Dim results() As Object = Me.Invoke("opvragenKeuringsinstantieGegevens", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keuringsinstantieNummer})
            ' The reply is cast to the keuringsinstantie result type.
            Return CType(results(0),Backend_Apk_Result_OpvragenKeuringsinstantieGegevens)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub opvragenKeuringsinstantieGegevensAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keuringsinstantieNummer As String)
            ' Chains to the full overload.
            Me.opvragenKeuringsinstantieGegevensAsync(referentie, gebruiker, wachtwoord, certificaatId, keuringsinstantieNummer, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must differ from every pending call on this instance.
        ''' </summary>
        Public Overloads Sub opvragenKeuringsinstantieGegevensAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal keuringsinstantieNummer As String, ByVal userState As Object)
            ' The delegate is built once.
            If (Me.opvragenKeuringsinstantieGegevensOperationCompleted Is Nothing) Then
                ' Binds to OnopvragenKeuringsinstantieGegevensOperationCompleted.
                Me.opvragenKeuringsinstantieGegevensOperationCompleted = AddressOf Me.OnopvragenKeuringsinstantieGegevensOperationCompleted
            End If
            ' The name and the array order must stay in step with the synchronous method.
            Me.InvokeAsync("opvragenKeuringsinstantieGegevens", New Object() {referentie, gebruiker, wachtwoord, certificaatId, keuringsinstantieNummer}, Me.opvragenKeuringsinstantieGegevensOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the call finishes. Without a handler, the result is dropped.
        ''' </summary>
        Private Sub OnopvragenKeuringsinstantieGegevensOperationCompleted(ByVal arg As Object)
            ' Skips the cast when nobody listens.
            If (Not (Me.opvragenKeuringsinstantieGegevensCompletedEvent) Is Nothing) Then
                ' The cast recovers the completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged.
                RaiseEvent opvragenKeuringsinstantieGegevensCompleted(Me, New opvragenKeuringsinstantieGegevensCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This takes the same arguments in the same order as opvragenGoedkeur and opvragenAfkeur;
        ''' only the operation name and the result type differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#aanvraagRapport", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function aanvraagRapport(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_AanvraagRapport
            ' kenteken, erkenning and keuringsinstantieNummer sit at indexes 4 to 6. Only the
            ' string aanvraagRapport tells this request apart from opvragenGoedkeur.
            Dim results() As Object = Me.Invoke("aanvraagRapport", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer})
            ' The reply is cast to Backend_Apk_Result_AanvraagRapport.
            Return CType(results(0),Backend_Apk_Result_AanvraagRapport)
        End Function
        
        ''' <summary>
        ''' Passes Nothing on as userState.
        ''' </summary>
        Public Overloads Sub aanvraagRapportAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String)
            Me.aanvraagRapportAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls on this instance.
        ''' </summary>
        Public Overloads Sub aanvraagRapportAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal erkenning As String, ByVal keuringsinstantieNummer As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call.
            If (Me.aanvraagRapportOperationCompleted Is Nothing) Then
                Me.aanvraagRapportOperationCompleted = AddressOf Me.OnaanvraagRapportOperationCompleted
            End If
            ' Uses the same seven-value layout as the synchronous aanvraagRapport.
            Me.InvokeAsync("aanvraagRapport", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, erkenning, keuringsinstantieNummer}, Me.aanvraagRapportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion. With no handler attached, nothing is reported.
        ''' </summary>
        Private Sub OnaanvraagRapportOperationCompleted(ByVal arg As Object)
            ' This guard avoids work when no handler is attached.
            If (Not (Me.aanvraagRapportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values pass unchanged to aanvraagRapportCompleted.
                RaiseEvent aanvraagRapportCompleted(Me, New aanvraagRapportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This takes only the four parameters common to every operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#controleerSteekproef", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function controleerSteekproef(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_ControleerSteekproef
            ' Only the four common values are sent, at indexes 0 to 3.
            Dim results() As Object = Me.Invoke("controleerSteekproef", New Object() {referentie, gebruiker, wachtwoord, certificaatId})
            ' The reply is cast to the steekproef-check result type.
            Return CType(results(0),Backend_Apk_Result_ControleerSteekproef)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub controleerSteekproefAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String)
            Me.controleerSteekproefAsync(referentie, gebruiker, wachtwoord, certificaatId, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among this instance's pending calls.
        ''' </summary>
        Public Overloads Sub controleerSteekproefAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal userState As Object)
            ' The delegate is created lazily.
            If (Me.controleerSteekproefOperationCompleted Is Nothing) Then
                Me.controleerSteekproefOperationCompleted = AddressOf Me.OncontroleerSteekproefOperationCompleted
            End If
            ' The four-value array matches the synchronous controleerSteekproef.
            Me.InvokeAsync("controleerSteekproef", New Object() {referentie, gebruiker, wachtwoord, certificaatId}, Me.controleerSteekproefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the call finishes. Without a handler, errors are not seen.
        ''' </summary>
        Private Sub OncontroleerSteekproefOperationCompleted(ByVal arg As Object)
            ' Skips the cast when nobody listens.
            If (Not (Me.controleerSteekproefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged.
                RaiseEvent controleerSteekproefCompleted(Me, New controleerSteekproefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' apkId is an Integer, so it is always sent, zero included. opvragenSteekproef and
        ''' bevestigSteekproef take the same parameter list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvragenSteekproef", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvragenSteekproef(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvragenSteekproef
            ' apkId sits at index 4, boxed as an Integer.
            Dim results() As Object = Me.Invoke("opvragenSteekproef", New Object() {referentie, gebruiker, wachtwoord, certificaatId, apkId})
            ' The reply is cast to Backend_Apk_Result_OpvragenSteekproef.
            Return CType(results(0),Backend_Apk_Result_OpvragenSteekproef)
        End Function
        
        ''' <summary>
        ''' Passes Nothing on as userState.
        ''' </summary>
        Public Overloads Sub opvragenSteekproefAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer)
            Me.opvragenSteekproefAsync(referentie, gebruiker, wachtwoord, certificaatId, apkId, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls. It can also carry the apkId,
        ''' so a handler knows which request answered.
        ''' </summary>
        Public Overloads Sub opvragenSteekproefAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer, ByVal userState As Object)
            ' The delegate is built once and cached.
            If (Me.opvragenSteekproefOperationCompleted Is Nothing) Then
                Me.opvragenSteekproefOperationCompleted = AddressOf Me.OnopvragenSteekproefOperationCompleted
            End If
            ' The name and the five-value array must match opvragenSteekproef.
            Me.InvokeAsync("opvragenSteekproef", New Object() {referentie, gebruiker, wachtwoord, certificaatId, apkId}, Me.opvragenSteekproefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion. With no handler attached, the reply is dropped.
        ''' </summary>
        Private Sub OnopvragenSteekproefOperationCompleted(ByVal arg As Object)
            ' This guard only avoids the cast and the allocation.
            If (Not (Me.opvragenSteekproefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values pass through unchanged.
                RaiseEvent opvragenSteekproefCompleted(Me, New opvragenSteekproefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same five parameters as opvragenSteekproef.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#bevestigSteekproef", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function bevestigSteekproef(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_BevestigSteekproef
            ' This is the same array as in opvragenSteekproef. If a copied call keeps the other
            ' operation name, that other operation runs with the same apkId.
            Dim results() As Object = Me.Invoke("bevestigSteekproef", New Object() {referentie, gebruiker, wachtwoord, certificaatId, apkId})
            ' The reply is cast to Backend_Apk_Result_BevestigSteekproef.
            Return CType(results(0),Backend_Apk_Result_BevestigSteekproef)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub bevestigSteekproefAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer)
            Me.bevestigSteekproefAsync(referentie, gebruiker, wachtwoord, certificaatId, apkId, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must differ from every call still pending on this instance.
        ''' </summary>
        Public Overloads Sub bevestigSteekproefAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer, ByVal userState As Object)
            ' The delegate is created lazily.
            If (Me.bevestigSteekproefOperationCompleted Is Nothing) Then
                Me.bevestigSteekproefOperationCompleted = AddressOf Me.OnbevestigSteekproefOperationCompleted
            End If
            ' The operation name here must stay bevestigSteekproef. The array alone does not
            ' distinguish this call from opvragenSteekproef.
            Me.InvokeAsync("bevestigSteekproef", New Object() {referentie, gebruiker, wachtwoord, certificaatId, apkId}, Me.bevestigSteekproefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the call finishes. Without a handler, nothing is reported.
        ''' </summary>
        Private Sub OnbevestigSteekproefOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.bevestigSteekproefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged.
                RaiseEvent bevestigSteekproefCompleted(Me, New bevestigSteekproefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This takes only the four common parameters; the count comes back inside the result
        ''' object, not as a plain Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#berekenAantalHistorieEntries", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function berekenAantalHistorieEntries(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_BerekenAantalHistorieEntries
            ' Only the four common values are sent.
            Dim results() As Object = Me.Invoke("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId})
            ' The reply is cast to the count result type, and the count itself must then be read
            ' from that object.
            Return CType(results(0),Backend_Apk_Result_BerekenAantalHistorieEntries)
        End Function
        
        ''' <summary>
        ''' Passes Nothing on as userState.
        ''' </summary>
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String)
            Me.berekenAantalHistorieEntriesAsync(referentie, gebruiker, wachtwoord, certificaatId, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls on this instance.
        ''' </summary>
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call.
            If (Me.berekenAantalHistorieEntriesOperationCompleted Is Nothing) Then
                Me.berekenAantalHistorieEntriesOperationCompleted = AddressOf Me.OnberekenAantalHistorieEntriesOperationCompleted
            End If
            ' The array matches the synchronous berekenAantalHistorieEntries.
            Me.InvokeAsync("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId}, Me.berekenAantalHistorieEntriesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion. With no handler attached, the count is dropped.
        ''' </summary>
        Private Sub OnberekenAantalHistorieEntriesOperationCompleted(ByVal arg As Object)
            ' This guard avoids the cast when nobody listens.
            If (Not (Me.berekenAantalHistorieEntriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values pass unchanged to berekenAantalHistorieEntriesCompleted.
                RaiseEvent berekenAantalHistorieEntriesCompleted(Me, New berekenAantalHistorieEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' startPagina and aantalEntriesPerPagina are passed on unchanged. No range check happens
        ''' here, so zero or negative values reach the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#haalHistorieOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function haalHistorieOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_HaalHistorieOverzicht
            ' startPagina sits at index 4 and aantalEntriesPerPagina at index 5. Both are
            ' Integers, so a swap still compiles: a request for page 2 with 25 entries per page
            ' would go out as page 25 with 2 entries per page.
            Dim results() As Object = Me.Invoke("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina})
            ' The reply is cast to the history overview result type, which zoeken also returns.
            Return CType(results(0),Backend_Apk_Result_HaalHistorieOverzicht)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer)
            Me.haalHistorieOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls. It can also hold the page
        ''' number, to tell replies apart.
        ''' </summary>
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer, ByVal userState As Object)
            ' The delegate is built once and cached.
            If (Me.haalHistorieOverzichtOperationCompleted Is Nothing) Then
                Me.haalHistorieOverzichtOperationCompleted = AddressOf Me.OnhaalHistorieOverzichtOperationCompleted
            End If
            ' The two Integers must keep the same order as in the synchronous
            ' haalHistorieOverzicht.
            Me.InvokeAsync("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina}, Me.haalHistorieOverzichtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the page request finishes. Without a handler, it is not reported.
        ''' </summary>
        Private Sub OnhaalHistorieOverzichtOperationCompleted(ByVal arg As Object)
            ' Skips the cast when nobody listens.
            If (Not (Me.haalHistorieOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged.
                RaiseEvent haalHistorieOverzichtCompleted(Me, New haalHistorieOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This returns the same result type as haalHistorieOverzicht. One piece of code for that
        ''' type can handle both a page of history and a search by kenteken.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#zoeken", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function zoeken(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_HaalHistorieOverzicht
            ' Five values, with kenteken at index 4. No page arguments are sent for a search.
            Dim results() As Object = Me.Invoke("zoeken", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken})
            ' The reply is cast to the same type as a history page.
            Return CType(results(0),Backend_Apk_Result_HaalHistorieOverzicht)
        End Function
        
        ''' <summary>
        ''' Passes Nothing on as userState.
        ''' </summary>
        Public Overloads Sub zoekenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String)
            Me.zoekenAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must differ from every pending call on this instance.
        ''' </summary>
        Public Overloads Sub zoekenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal userState As Object)
            ' The delegate is created lazily.
            If (Me.zoekenOperationCompleted Is Nothing) Then
                Me.zoekenOperationCompleted = AddressOf Me.OnzoekenOperationCompleted
            End If
            ' The name and the array must match the synchronous zoeken.
            Me.InvokeAsync("zoeken", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken}, Me.zoekenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion. With no handler attached, the search result is dropped.
        ''' </summary>
        Private Sub OnzoekenOperationCompleted(ByVal arg As Object)
            ' This guard only avoids the cast and the allocation.
            If (Not (Me.zoekenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values pass unchanged to zoekenCompleted.
                RaiseEvent zoekenCompleted(Me, New zoekenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' apkId is an Integer, so it is always sent, zero included.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#toonHistorieDetail", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function toonHistorieDetail(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_ToonHistorieDetail
            ' Five values, with apkId at index 4 boxed as an Integer.
            Dim results() As Object = Me.Invoke("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, apkId})
            ' The reply is cast to Backend_Apk_Result_ToonHistorieDetail.
            Return CType(results(0),Backend_Apk_Result_ToonHistorieDetail)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer)
            Me.toonHistorieDetailAsync(referentie, gebruiker, wachtwoord, certificaatId, apkId, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls on this instance.
        ''' </summary>
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal apkId As Integer, ByVal userState As Object)
            ' The delegate is built once.
            If (Me.toonHistorieDetailOperationCompleted Is Nothing) Then
                Me.toonHistorieDetailOperationCompleted = AddressOf Me.OntoonHistorieDetailOperationCompleted
            End If
            ' The array and the name match the synchronous toonHistorieDetail.
            Me.InvokeAsync("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, apkId}, Me.toonHistorieDetailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the detail request finishes. Without a handler, nothing is reported.
        ''' </summary>
        Private Sub OntoonHistorieDetailOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.toonHistorieDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged.
                RaiseEvent toonHistorieDetailCompleted(Me, New toonHistorieDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' wijzigingsDatumTijd is a string, not a DateTime. No conversion or format check happens
        ''' here, so the caller decides the exact text sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Apk#opvragenGebrekenlijst", RequestNamespace:="https://rdwapi.cartalk.nl/Apk", ResponseNamespace:="https://rdwapi.cartalk.nl/Apk")>  _
        Public Function opvragenGebrekenlijst(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal wijzigingsDatumTijd As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Apk_Result_OpvragenGebrekenlijst
            ' Five values, with wijzigingsDatumTijd at index 4 sent as text exactly as given.
            Dim results() As Object = Me.Invoke("opvragenGebrekenlijst", New Object() {referentie, gebruiker, wachtwoord, certificaatId, wijzigingsDatumTijd})
            ' The reply is cast to the defect-list result type.
            Return CType(results(0),Backend_Apk_Result_OpvragenGebrekenlijst)
        End Function
        
        ''' <summary>
        ''' Passes Nothing on as userState.
        ''' </summary>
        Public Overloads Sub opvragenGebrekenlijstAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal wijzigingsDatumTijd As String)
            Me.opvragenGebrekenlijstAsync(referentie, gebruiker, wachtwoord, certificaatId, wijzigingsDatumTijd, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls on this instance.
        ''' </summary>
        Public Overloads Sub opvragenGebrekenlijstAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal wijzigingsDatumTijd As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call.
            If (Me.opvragenGebrekenlijstOperationCompleted Is Nothing) Then
                Me.opvragenGebrekenlijstOperationCompleted = AddressOf Me.OnopvragenGebrekenlijstOperationCompleted
            End If
            ' The name and the array must stay in step with the synchronous opvragenGebrekenlijst.
            Me.InvokeAsync("opvragenGebrekenlijst", New Object() {referentie, gebruiker, wachtwoord, certificaatId, wijzigingsDatumTijd}, Me.opvragenGebrekenlijstOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion. With no handler attached, the list is dropped.
        ''' </summary>
        Private Sub OnopvragenGebrekenlijstOperationCompleted(ByVal arg As Object)
            ' This guard avoids the cast when nobody listens.
            If (Not (Me.opvragenGebrekenlijstCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values pass unchanged to opvragenGebrekenlijstCompleted.
                RaiseEvent opvragenGebrekenlijstCompleted(Me, New opvragenGebrekenlijstCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with this userState. Its completed event then
        ''' reports Cancelled, if a handler is attached.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This forwards to the base unchanged, so calling the shadowed method or the base
            ' method has the same effect.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' An address counts as local only when its host is the name localhost, in any letter case,
        ''' and its port is 1024 or higher. Host localhost with port 8080 gives True. A numeric
        ''' loopback address with port 8080 gives False, because the host is compared as text.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as not local. This lets the Url setter compare
            ' against a base Url that holds no address.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returning before the Uri constructor keeps an address that was never set from
                ' raising an exception.
                Return false
            End If
            ' Any other value must be an absolute URI, or the Uri constructor throws
            ' UriFormatException. That exception then comes out of the constructor or the Url
            ' setter that called this function.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port supplies the scheme's default when the address names no port: 80 for http
            ' and 443 for https. Both fall below 1024, so localhost without an explicit port
            ' counts as not local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both conditions hold, so the Url setter and the constructor treat this address
                ' as local.
                Return true
            End If
            ' Reached for every other host, and for localhost on a port below 1024.
            Return false
        End Function
    End Class
    
End Namespace

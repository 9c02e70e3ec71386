' Wraps a remote SOAP endpoint as a client class: each remote operation gets a blocking method
' plus two asynchronous overloads that share one lazily created completion callback per operation.
' A blocking call packs its arguments into an object array in declared order, sends it through the
' base protocol's Invoke, and casts element 0 of the reply. An asynchronous call passes the same
' array to InvokeAsync. When that call finishes, the matching private handler wraps the results,
' error, cancel flag and user state into an operation-specific event args object and raises the
' public event. Separately, the Url and UseDefaultCredentials shadows share one flag so that
' default credentials switched on for a localhost endpoint are switched off again when the
' endpoint moves elsewhere, unless a caller chose the credentials explicitly.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.ORB
    
    ''' <summary>
    ''' The binding attribute ties every operation below to one named binding and XML namespace.
    ''' SoapInclude registers Backend_Orb_Result_Historie_Entry with the serializer, so instances of
    ''' it can be read from replies where the declared type does not name it directly.
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_OrbBinding", [Namespace]:="https://rdwapi.cartalk.nl/Orb"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Orb_Result_Historie_Entry))>  _
    Public Class Backend_OrbService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these delegate fields starts as Nothing and is filled on the first asynchronous
        ''' call of its operation. Later calls reuse the same delegate instead of allocating a new
        ''' one.
        ''' </summary>
        Private opvoerenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private berekenAantalHistorieEntriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private haalHistorieOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenHistorieOverzichtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private toonHistorieDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private vrijwaringsbewijsOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private bedrijfsvoorraadbewijsOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private tellerrapportOpvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials through the shadowed property, or once
        ''' the constructor chose a non-local URL. While it is False, the Url setter may turn
        ''' default credentials off on its own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order inside this constructor matters. The URL must be assigned before the localhost
        ''' test, because the test reads the URL that was just set.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below rather than writing the base
            ' property directly.
            Me.Url = Global.Prinevia.RDW.My.MySettings.Default.Prinevia_RDW_A2SP_ORB_Backend_OrbService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which sets the flag to True as a side
                ' effect. The next line must therefore follow it, so the choice is recorded as
                ' automatic and the Url setter can still undo it later.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the credentials are left at the base default. They are
                ' marked explicit, so a later Url change never clears them on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Reading returns the base value unchanged; only assignment adds behaviour.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current URL is local, credentials were never set
                ' explicitly, and the new URL is not local. For example, moving from host
                ' localhost on port 8080 to a remote host clears default credentials, but moving
                ' from localhost:8080 to localhost:9000 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writing MyBase instead of Me bypasses the shadowed setter, so the flag stays
                    ' False and the automatic choice can be made again on a later move.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the check, because the check must still see
                ' the old URL in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowing this property lets the class notice when a caller chooses the credential mode,
        ''' so the Url setter no longer overrides that choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From this point on, Url changes never touch UseDefaultCredentials again for this
                ' instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each of these events is raised once per finished asynchronous call of its operation,
        ''' with or without an error or cancellation. It is raised only if at least one handler is
        ''' attached when the call completes.
        ''' </summary>
        Public Event opvoerenCompleted As opvoerenCompletedEventHandler
        
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
        
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        Public Event opvragenHistorieOverzichtCompleted As opvragenHistorieOverzichtCompletedEventHandler
        
        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler
        
        Public Event vrijwaringsbewijsOpvragenCompleted As vrijwaringsbewijsOpvragenCompletedEventHandler
        
        Public Event bedrijfsvoorraadbewijsOpvragenCompleted As bedrijfsvoorraadbewijsOpvragenCompletedEventHandler
        
        Public Event tellerrapportOpvragenCompleted As tellerrapportOpvragenCompletedEventHandler
        
        ''' <summary>
        ''' The RPC attribute fixes the SOAP action and the request and response namespaces for this
        ''' operation. The return value is read from the reply element named return.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#opvoeren", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function opvoeren(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kenteken As String,  _
                    ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleLetterKentekenbewijs As String, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String,  _
                    ByVal kentekenkaart As Boolean, ByVal kaartoverdrachtcode As Boolean, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal documentGegevens As Boolean, ByVal wachtOpKeurenAccepteren As Boolean) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orb_Result_Opvoeren
            ' The array must list the parameters in exactly the order of the method signature,
            ' because the base class maps them to message parts by position. Reordering the
            ' signature without reordering this array would send values under the wrong names.
            Dim results() As Object = Me.Invoke("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleLetterKentekenbewijs, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, kaartoverdrachtcode, teller, documentGegevens, wachtOpKeurenAccepteren})
            ' Element 0 holds the operation's return value. A reply of another type makes this
            ' CType throw instead of returning Nothing.
            Return CType(results(0),Backend_Orb_Result_Opvoeren)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state, so the caller cannot later
        ''' tell this call apart for CancelAsync.
        ''' </summary>
        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kenteken As String,  _
                    ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleLetterKentekenbewijs As String, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String,  _
                    ByVal kentekenkaart As Boolean, ByVal kaartoverdrachtcode As Boolean, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal documentGegevens As Boolean, ByVal wachtOpKeurenAccepteren As Boolean)
            Me.opvoerenAsync(referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleLetterKentekenbewijs, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, kaartoverdrachtcode, teller, documentGegevens, wachtOpKeurenAccepteren, Nothing)
        End Sub
        
        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal bedrijfsnummer As Integer, ByVal kenteken As String,  _
                    ByVal meldcode As String, ByVal duplicaatcode As String, ByVal controleLetterKentekenbewijs As String, ByVal kentekendocumentnummer As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String,  _
                    ByVal kentekenkaart As Boolean, ByVal kaartoverdrachtcode As Boolean, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal documentGegevens As Boolean, ByVal wachtOpKeurenAccepteren As Boolean,  _
                    ByVal userState As Object)
            ' The completion delegate is created on first use only, and the same instance serves
            ' every later asynchronous opvoeren call on this client.
            If (Me.opvoerenOperationCompleted Is Nothing) Then
                Me.opvoerenOperationCompleted = AddressOf Me.OnopvoerenOperationCompleted
            End If
            ' This returns at once. The outcome arrives later through
            ' OnopvoerenOperationCompleted, together with userState, so handlers can match the
            ' reply to its request.
            Me.InvokeAsync("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, bedrijfsnummer, kenteken, meldcode, duplicaatcode, controleLetterKentekenbewijs, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, kaartoverdrachtcode, teller, documentGegevens, wachtOpKeurenAccepteren}, Me.opvoerenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The arg parameter is always the InvokeCompletedEventArgs built by the base class for
        ''' this operation, so the cast below depends on being used only as the InvokeAsync
        ''' callback.
        ''' </summary>
        Private Sub OnopvoerenOperationCompleted(ByVal arg As Object)
            ' This reads the hidden backing field that VB creates for the opvoerenCompleted event.
            ' With no handler attached, the finished call's results and any error are dropped
            ' silently.
            If (Not (Me.opvoerenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged, so handlers should check them
                ' before they read the results.
                RaiseEvent opvoerenCompleted(Me, New opvoerenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes only the four identifying arguments shared by every operation here,
        ''' and returns a dedicated result object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#berekenAantalHistorieEntries", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function berekenAantalHistorieEntries(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orb_Result_BerekenAantalHistorieEntries
            ' The four values go in signature order, as with every other operation in this class.
            Dim results() As Object = Me.Invoke("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId})
            Return CType(results(0),Backend_Orb_Result_BerekenAantalHistorieEntries)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, in the same way as the other short overloads.
        ''' </summary>
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String)
            Me.berekenAantalHistorieEntriesAsync(referentie, gebruiker, wachtwoord, certificaatId, Nothing)
        End Sub
        
        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal userState As Object)
            ' The callback is created lazily here too, following the same pattern as opvoeren.
            If (Me.berekenAantalHistorieEntriesOperationCompleted Is Nothing) Then
                Me.berekenAantalHistorieEntriesOperationCompleted = AddressOf Me.OnberekenAantalHistorieEntriesOperationCompleted
            End If
            Me.InvokeAsync("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId}, Me.berekenAantalHistorieEntriesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises berekenAantalHistorieEntriesCompleted only when a handler is attached. Otherwise
        ''' the outcome is discarded.
        ''' </summary>
        Private Sub OnberekenAantalHistorieEntriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.berekenAantalHistorieEntriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent berekenAantalHistorieEntriesCompleted(Me, New berekenAantalHistorieEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The startPagina and aantalEntriesPerPagina values are passed through as plain integers.
        ''' Any range checking or paging rules are left to the remote side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#haalHistorieOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function haalHistorieOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orb_Result_HaalHistorieOverzicht
            ' The array ends with the two paging integers, after the four shared arguments.
            Dim results() As Object = Me.Invoke("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina})
            Return CType(results(0),Backend_Orb_Result_HaalHistorieOverzicht)
        End Function
        
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer)
            Me.haalHistorieOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user state travels with the call and comes back unchanged in the event args, which
        ''' lets several paged requests run at once and still be told apart.
        ''' </summary>
        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer, ByVal userState As Object)
            If (Me.haalHistorieOverzichtOperationCompleted Is Nothing) Then
                Me.haalHistorieOverzichtOperationCompleted = AddressOf Me.OnhaalHistorieOverzichtOperationCompleted
            End If
            Me.InvokeAsync("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina}, Me.haalHistorieOverzichtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The cast and raise follow the same steps as the other completion handlers.
        ''' </summary>
        Private Sub OnhaalHistorieOverzichtOperationCompleted(ByVal arg As Object)
            If (Not (Me.haalHistorieOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent haalHistorieOverzichtCompleted(Me, New haalHistorieOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the same result type as haalHistorieOverzicht, but selects by kenteken instead
        ''' of by page. Code that consumes either reply can therefore handle both.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#opvragenHistorieOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function opvragenHistorieOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orb_Result_HaalHistorieOverzicht
            ' The operation name here differs from the one used by haalHistorieOverzicht, even
            ' though the result is cast to the same type.
            Dim results() As Object = Me.Invoke("opvragenHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken})
            Return CType(results(0),Backend_Orb_Result_HaalHistorieOverzicht)
        End Function
        
        Public Overloads Sub opvragenHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String)
            Me.opvragenHistorieOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-callback and InvokeAsync steps as the other asynchronous
        ''' overloads.
        ''' </summary>
        Public Overloads Sub opvragenHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal userState As Object)
            If (Me.opvragenHistorieOverzichtOperationCompleted Is Nothing) Then
                Me.opvragenHistorieOverzichtOperationCompleted = AddressOf Me.OnopvragenHistorieOverzichtOperationCompleted
            End If
            Me.InvokeAsync("opvragenHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken}, Me.opvragenHistorieOverzichtOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenHistorieOverzichtOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenHistorieOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenHistorieOverzichtCompleted(Me, New opvragenHistorieOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes an orbId integer in fifth position instead of a string key, and returns a
        ''' detail-specific result object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#toonHistorieDetail", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function toonHistorieDetail(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Orb_Result_ToonHistorieDetail
            Dim results() As Object = Me.Invoke("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId})
            Return CType(results(0),Backend_Orb_Result_ToonHistorieDetail)
        End Function
        
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer)
            Me.toonHistorieDetailAsync(referentie, gebruiker, wachtwoord, certificaatId, orbId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The orbId is boxed into the argument array together with the four strings.
        ''' </summary>
        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer, ByVal userState As Object)
            If (Me.toonHistorieDetailOperationCompleted Is Nothing) Then
                Me.toonHistorieDetailOperationCompleted = AddressOf Me.OntoonHistorieDetailOperationCompleted
            End If
            Me.InvokeAsync("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId}, Me.toonHistorieDetailOperationCompleted, userState)
        End Sub
        
        Private Sub OntoonHistorieDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.toonHistorieDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent toonHistorieDetailCompleted(Me, New toonHistorieDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the calls above, this operation returns a plain String. The cast turns a missing
        ''' or nil return element into Nothing, so callers must allow for that.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#vrijwaringsbewijsOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function vrijwaringsbewijsOpvragen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("vrijwaringsbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub vrijwaringsbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer)
            Me.vrijwaringsbewijsOpvragenAsync(referentie, gebruiker, wachtwoord, certificaatId, orbId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same argument layout as toonHistorieDetailAsync and differs only in the
        ''' operation name and callback.
        ''' </summary>
        Public Overloads Sub vrijwaringsbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer, ByVal userState As Object)
            If (Me.vrijwaringsbewijsOpvragenOperationCompleted Is Nothing) Then
                Me.vrijwaringsbewijsOpvragenOperationCompleted = AddressOf Me.OnvrijwaringsbewijsOpvragenOperationCompleted
            End If
            Me.InvokeAsync("vrijwaringsbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId}, Me.vrijwaringsbewijsOpvragenOperationCompleted, userState)
        End Sub
        
        Private Sub OnvrijwaringsbewijsOpvragenOperationCompleted(ByVal arg As Object)
            If (Not (Me.vrijwaringsbewijsOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent vrijwaringsbewijsOpvragenCompleted(Me, New vrijwaringsbewijsOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same signature and String result shape as vrijwaringsbewijsOpvragen. Only the
        ''' operation name sent to the server differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#bedrijfsvoorraadbewijsOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function bedrijfsvoorraadbewijsOpvragen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("bedrijfsvoorraadbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub bedrijfsvoorraadbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer)
            Me.bedrijfsvoorraadbewijsOpvragenAsync(referentie, gebruiker, wachtwoord, certificaatId, orbId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates its callback lazily and sends the call in the same way as the sibling
        ''' String-returning operations.
        ''' </summary>
        Public Overloads Sub bedrijfsvoorraadbewijsOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer, ByVal userState As Object)
            If (Me.bedrijfsvoorraadbewijsOpvragenOperationCompleted Is Nothing) Then
                Me.bedrijfsvoorraadbewijsOpvragenOperationCompleted = AddressOf Me.OnbedrijfsvoorraadbewijsOpvragenOperationCompleted
            End If
            Me.InvokeAsync("bedrijfsvoorraadbewijsOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId}, Me.bedrijfsvoorraadbewijsOpvragenOperationCompleted, userState)
        End Sub
        
        Private Sub OnbedrijfsvoorraadbewijsOpvragenOperationCompleted(ByVal arg As Object)
            If (Not (Me.bedrijfsvoorraadbewijsOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent bedrijfsvoorraadbewijsOpvragenCompleted(Me, New bedrijfsvoorraadbewijsOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is the third operation that is keyed by orbId and returns String, and it follows
        ''' the same pattern as the two before it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Orb#tellerrapportOpvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Orb", ResponseNamespace:="https://rdwapi.cartalk.nl/Orb")>  _
        Public Function tellerrapportOpvragen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("tellerrapportOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub tellerrapportOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer)
            Me.tellerrapportOpvragenAsync(referentie, gebruiker, wachtwoord, certificaatId, orbId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion is reported through OntellerrapportOpvragenOperationCompleted, together with
        ''' the given userState.
        ''' </summary>
        Public Overloads Sub tellerrapportOpvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orbId As Integer, ByVal userState As Object)
            If (Me.tellerrapportOpvragenOperationCompleted Is Nothing) Then
                Me.tellerrapportOpvragenOperationCompleted = AddressOf Me.OntellerrapportOpvragenOperationCompleted
            End If
            Me.InvokeAsync("tellerrapportOpvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orbId}, Me.tellerrapportOpvragenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the last completion handler, and it behaves like every other one: if no handler
        ''' is attached, nothing is raised.
        ''' </summary>
        Private Sub OntellerrapportOpvragenOperationCompleted(ByVal arg As Object)
            If (Not (Me.tellerrapportOpvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent tellerrapportOpvragenCompleted(Me, New tellerrapportOpvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with this same userState object.
        ''' Calls started through the short overloads used Nothing as their state, so they cannot be
        ''' selected individually here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is localhost, compared case-insensitively, and
        ''' its port is 1024 or higher. A Nothing URL returns False without any parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw, and that exception
            ' reaches the Url setter or the constructor that called this function.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: host LOCALHOST on port 8080 gives True. The same host with no port uses the
            ' scheme default, which is 80 for http, so it gives False. Any other host name gives
            ' False whatever its port.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace

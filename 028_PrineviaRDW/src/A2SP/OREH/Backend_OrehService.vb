' Client proxy for the OREH SOAP service. It offers four RPC-encoded operations, each as a
' blocking call and as an asynchronous call with a completion event. Blocking calls pack their
' arguments into an Object array for Invoke and cast element 0 of the reply. Asynchronous calls go
' through InvokeAsync with one lazily created callback per operation. That callback wraps the
' InvokeCompletedEventArgs in a typed CompletedEventArgs and raises the matching event. The
' endpoint comes from application settings. A flag shared by the constructor, the Url setter and
' the UseDefaultCredentials setter decides whether changing the URL may switch default credentials
' back off.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.OREH
    ''' <summary>
    ''' Binds the proxy to the Backend_OrehBinding binding. SoapInclude registers the history entry
    ''' type so the encoded serializer can recognize it in replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Web.Services.WebServiceBindingAttribute(Name:="Backend_OrehBinding", [Namespace]:="https://rdwapi.cartalk.nl/Oreh"), System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Oreh_Result_Historie_Entry))> _
    Public Class Backend_OrehService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callbacks, one per operation. Each is created on its first asynchronous call
        ''' and reused after that, so repeated calls do not allocate a new delegate.
        ''' </summary>
        Private opvoerenOperationCompleted As System.Threading.SendOrPostCallback

        Private berekenAantalHistorieEntriesOperationCompleted As System.Threading.SendOrPostCallback

        Private haalHistorieOverzichtOperationCompleted As System.Threading.SendOrPostCallback

        Private toonHistorieDetailOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once credentials have been chosen deliberately. That covers a caller assigning
        ''' UseDefaultCredentials, or the constructor finding a non-local URL. While it is false,
        ''' the Url setter may turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New()
            ' Endpoint is read from application settings at construction time. Changing the
            ' setting later does not affect an existing instance.
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_OREH_Backend_OrehService
            ' Example: host localhost on port 8080 counts as local. Default credentials are
            ' switched on, but the flag stays false so a later move to a remote URL can undo it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Non-local start: the flag is set so the Url setter never changes credentials on
                ' its own. Note this path goes through the field, not the property.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, nobody chose
                ' credentials, and the new URL is not local. Example: constructed against
                ' localhost on port 8080, then Url set to a remote host, so default credentials
                ' are dropped. If the caller had assigned UseDefaultCredentials first, the setting
                ' is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Goes through MyBase so the explicit flag is not set. A later move back and
                    ' forth between URLs still follows the automatic rule.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base property so that any assignment, even one that repeats the current
        ''' value, pins the setting against the Url setter.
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
        ''' Raised only on the asynchronous path, from the private completion callbacks, and only
        ''' when a handler is attached.
        ''' </summary>
        Public Event opvoerenCompleted As opvoerenCompletedEventHandler

        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler

        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler

        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler

        ''' <summary>
        ''' Blocking RPC-style call. Invoke looks up this method's parameter list to build the
        ''' encoded request, so the Object array must follow the same order. huisnummer is an
        ''' Integer and kentekenkaart a Boolean, so both are always sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Oreh#opvoeren", RequestNamespace:="https://rdwapi.cartalk.nl/Oreh", ResponseNamespace:="https://rdwapi.cartalk.nl/Oreh")> _
        Public Function opvoeren(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String, ByVal kentekenkaart As Boolean, ByVal bedrijfsnummer As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal legitimatieSoort As String, ByVal legitimatieNummer As String, ByVal legitimatieHerkomst As String, ByVal naam As String, ByVal straat As String, ByVal huisnummer As Integer, ByVal huisnummerToevoeging As String, ByVal postcode As String, ByVal woonplaats As String, ByVal landcode As String, ByVal lamineercode1 As String, ByVal lamineercode2 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Oreh_Result_Opvoeren
            Dim results() As Object = Me.Invoke("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, bedrijfsnummer, teller, legitimatieSoort, legitimatieNummer, legitimatieHerkomst, naam, straat, huisnummer, huisnummerToevoeging, postcode, woonplaats, landcode, lamineercode1, lamineercode2})
            ' Element 0 of an RPC reply is the return value, marked "return" above. A fault from
            ' the service surfaces as an exception from Invoke, not here.
            Return CType(results(0),Backend_Oreh_Result_Opvoeren)
        End Function

        ''' <summary>
        ''' Convenience overload with Nothing as userState. That works while only one call is
        ''' outstanding, but a specific call can then not be told apart or cancelled by its state.
        ''' </summary>
        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String, ByVal kentekenkaart As Boolean, ByVal bedrijfsnummer As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal legitimatieSoort As String, ByVal legitimatieNummer As String, ByVal legitimatieHerkomst As String, ByVal naam As String, ByVal straat As String, ByVal huisnummer As Integer, ByVal huisnummerToevoeging As String, ByVal postcode As String, ByVal woonplaats As String, ByVal landcode As String, ByVal lamineercode1 As String, ByVal lamineercode2 As String)
            Me.opvoerenAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, bedrijfsnummer, teller, legitimatieSoort, legitimatieNummer, legitimatieHerkomst, naam, straat, huisnummer, huisnummerToevoeging, postcode, woonplaats, landcode, lamineercode1, lamineercode2, Nothing)
        End Sub

        Public Overloads Sub opvoerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal tenaamstellingscode1 As String, ByVal tenaamstellingscode2 As String, ByVal kentekenkaart As Boolean, ByVal bedrijfsnummer As String, ByVal teller As Cls_Backend_DataTypes_Rdw_Teller, ByVal legitimatieSoort As String, ByVal legitimatieNummer As String, ByVal legitimatieHerkomst As String, ByVal naam As String, ByVal straat As String, ByVal huisnummer As Integer, ByVal huisnummerToevoeging As String, ByVal postcode As String, ByVal woonplaats As String, ByVal landcode As String, ByVal lamineercode1 As String, ByVal lamineercode2 As String, ByVal userState As Object)
            ' Lazy creation: the delegate is built once and reused by every later asynchronous
            ' opvoeren call on this instance.
            If (Me.opvoerenOperationCompleted Is Nothing) Then
                Me.opvoerenOperationCompleted = AddressOf Me.OnopvoerenOperationCompleted
            End If
            ' Returns right away. The callback is posted to the synchronization context captured
            ' at this call, which can be the UI thread, so handlers run there.
            Me.InvokeAsync("opvoeren", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, bedrijfsnummer, teller, legitimatieSoort, legitimatieNummer, legitimatieHerkomst, naam, straat, huisnummer, huisnummerToevoeging, postcode, woonplaats, landcode, lamineercode1, lamineercode2}, Me.opvoerenOperationCompleted, userState)
        End Sub

        Private Sub OnopvoerenOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completed result, including any error, is silently dropped.
            If (Not (Me.opvoerenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw array, error, cancel flag and user state on unchanged. The typed
                ' Result getter does the rethrow and the cast.
                RaiseEvent opvoerenCompleted(Me, New opvoerenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes only the four credential arguments and returns the history count. The pattern is
        ''' the same as opvoeren.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Oreh#berekenAantalHistorieEntries", RequestNamespace:="https://rdwapi.cartalk.nl/Oreh", ResponseNamespace:="https://rdwapi.cartalk.nl/Oreh")> _
        Public Function berekenAantalHistorieEntries(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Oreh_Result_BerekenAantalHistorieEntries
            Dim results() As Object = Me.Invoke("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId})
            Return CType(results(0),Backend_Oreh_Result_BerekenAantalHistorieEntries)
        End Function

        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String)
            Me.berekenAantalHistorieEntriesAsync(referentie, gebruiker, wachtwoord, certificaatId, Nothing)
        End Sub

        Public Overloads Sub berekenAantalHistorieEntriesAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal userState As Object)
            If (Me.berekenAantalHistorieEntriesOperationCompleted Is Nothing) Then
                Me.berekenAantalHistorieEntriesOperationCompleted = AddressOf Me.OnberekenAantalHistorieEntriesOperationCompleted
            End If
            Me.InvokeAsync("berekenAantalHistorieEntries", New Object() {referentie, gebruiker, wachtwoord, certificaatId}, Me.berekenAantalHistorieEntriesOperationCompleted, userState)
        End Sub

        Private Sub OnberekenAantalHistorieEntriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.berekenAantalHistorieEntriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent berekenAantalHistorieEntriesCompleted(Me, New berekenAantalHistorieEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' startPagina and aantalEntriesPerPagina are passed through unchecked. Any range rules,
        ''' such as whether paging starts at 0 or 1, are up to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Oreh#haalHistorieOverzicht", RequestNamespace:="https://rdwapi.cartalk.nl/Oreh", ResponseNamespace:="https://rdwapi.cartalk.nl/Oreh")> _
        Public Function haalHistorieOverzicht(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Oreh_Result_HaalHistorieOverzicht
            Dim results() As Object = Me.Invoke("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina})
            Return CType(results(0),Backend_Oreh_Result_HaalHistorieOverzicht)
        End Function

        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer)
            Me.haalHistorieOverzichtAsync(referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina, Nothing)
        End Sub

        Public Overloads Sub haalHistorieOverzichtAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal startPagina As Integer, ByVal aantalEntriesPerPagina As Integer, ByVal userState As Object)
            If (Me.haalHistorieOverzichtOperationCompleted Is Nothing) Then
                Me.haalHistorieOverzichtOperationCompleted = AddressOf Me.OnhaalHistorieOverzichtOperationCompleted
            End If
            Me.InvokeAsync("haalHistorieOverzicht", New Object() {referentie, gebruiker, wachtwoord, certificaatId, startPagina, aantalEntriesPerPagina}, Me.haalHistorieOverzichtOperationCompleted, userState)
        End Sub

        Private Sub OnhaalHistorieOverzichtOperationCompleted(ByVal arg As Object)
            If (Not (Me.haalHistorieOverzichtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent haalHistorieOverzichtCompleted(Me, New haalHistorieOverzichtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' orehId identifies one history item. It is sent as-is; nothing here checks that it came
        ''' from an earlier overview.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Oreh#toonHistorieDetail", RequestNamespace:="https://rdwapi.cartalk.nl/Oreh", ResponseNamespace:="https://rdwapi.cartalk.nl/Oreh")> _
        Public Function toonHistorieDetail(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orehId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Oreh_Result_ToonHistorieDetail
            Dim results() As Object = Me.Invoke("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orehId})
            Return CType(results(0),Backend_Oreh_Result_ToonHistorieDetail)
        End Function

        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orehId As Integer)
            Me.toonHistorieDetailAsync(referentie, gebruiker, wachtwoord, certificaatId, orehId, Nothing)
        End Sub

        Public Overloads Sub toonHistorieDetailAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal orehId As Integer, ByVal userState As Object)
            If (Me.toonHistorieDetailOperationCompleted Is Nothing) Then
                Me.toonHistorieDetailOperationCompleted = AddressOf Me.OntoonHistorieDetailOperationCompleted
            End If
            Me.InvokeAsync("toonHistorieDetail", New Object() {referentie, gebruiker, wachtwoord, certificaatId, orehId}, Me.toonHistorieDetailOperationCompleted, userState)
        End Sub

        Private Sub OntoonHistorieDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.toonHistorieDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent toonHistorieDetailCompleted(Me, New toonHistorieDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' HttpWebClientProtocol.CancelAsync is protected, so this shadow makes it public. The
        ''' userState must be the same object passed to the asynchronous call being cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Despite its name, this only tests for a localhost host on a non-privileged port. Nothing
        ''' on the file system is examined.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as not local, so the constructor then treats
            ' credentials as chosen.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException, from
            ' the constructor or from the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace

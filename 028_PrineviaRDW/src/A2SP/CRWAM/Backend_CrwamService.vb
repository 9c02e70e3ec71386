' Acts as a SOAP client proxy that calls the remote "opvragen" RPC operation, either synchronously
' or asynchronously, and returns a Backend_Crwam_Result_Opvragen. The constructor reads the
' endpoint from application settings. The Url and UseDefaultCredentials properties shadow the base
' ones, so default credentials turned on automatically for a localhost endpoint are switched off
' when the Url moves to a non-local address, unless a caller has set them explicitly. Async calls
' go through a cached callback that re-raises completion as the opvragenCompleted event.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.CRWAM
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_CrwamBinding", [Namespace]:="https://rdwapi.cartalk.nl/Crwam")>  _
    Public Class Backend_CrwamService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private opvragenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by a caller rather than by the
        ''' constructor; only while it is false may the Url setter turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_CRWAM_Backend_CrwamService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting URL sets the flag, so later Url changes never touch
                ' credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when moving from a local endpoint to a non-local
                ' one with no explicit choice; MyBase.Url is tested before the new value is
                ' stored, so this check must come first.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, marks the choice as explicit.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event opvragenCompleted As opvragenCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Crwam#opvragen", RequestNamespace:="https://rdwapi.cartalk.nl/Crwam", ResponseNamespace:="https://rdwapi.cartalk.nl/Crwam")>  _
        Public Function opvragen(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal peilDatum As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Crwam_Result_Opvragen
            ' The six strings are sent as RPC parameters in this order, and element 0 of the
            ' returned array is cast to the result type.
            Dim results() As Object = Me.Invoke("opvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, peilDatum})
            Return CType(results(0),Backend_Crwam_Result_Opvragen)
        End Function
        
        Public Overloads Sub opvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal peilDatum As String)
            Me.opvragenAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, peilDatum, Nothing)
        End Sub
        
        Public Overloads Sub opvragenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal peilDatum As String, ByVal userState As Object)
            ' The delegate is created on the first async call and reused for all later ones.
            If (Me.opvragenOperationCompleted Is Nothing) Then
                Me.opvragenOperationCompleted = AddressOf Me.OnopvragenOperationCompleted
            End If
            Me.InvokeAsync("opvragen", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, peilDatum}, Me.opvragenOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenOperationCompleted(ByVal arg As Object)
            ' With no subscriber the completion is dropped; otherwise the results, error, cancel
            ' flag and user state are copied into the typed event args.
            If (Not (Me.opvragenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenCompleted(Me, New opvragenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns false for Nothing or String.Empty before parsing; other strings go to
        ''' System.Uri, which throws on a relative or malformed URL. Only a localhost host with a
        ''' port of 1024 or above counts as local.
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

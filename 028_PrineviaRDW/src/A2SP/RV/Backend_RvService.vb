' A SOAP client for one RPC-style remote operation, raadpleegVoertuig, which sends seven strings
' and reads back a Backend_Rv_Result_RaadpleegVoertuig. The constructor takes the endpoint from
' application settings. Url and UseDefaultCredentials hide the base properties so the class can
' track whether credentials were chosen explicitly. Default credentials switched on automatically
' for a localhost endpoint are switched off again when Url moves to a non-local address. The
' blocking call uses Invoke; the async overloads use InvokeAsync with a shared callback that
' raises raadpleegVoertuigCompleted.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.RV
    
    ''' <summary>
    ''' The SoapInclude entries register the listed result and defect types with the XML serializer,
    ''' so instances of them can be read from the SOAP-encoded response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_RvBinding", [Namespace]:="https://rdwapi.cartalk.nl/Rv"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Cls_Backend_DataTypes_Rdw_Gebrek)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Rv_Result_RaadpleegVoertuig_TopXGebrek)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Rv_Result_RaadpleegVoertuig_BijzonderheidsRegel)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Rv_Result_RaadpleegVoertuig_As)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Rv_Result_RaadpleegVoertuig_CarrosserieType)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Backend_Rv_Result_RaadpleegVoertuig_BrandstofType))>  _
    Public Class Backend_RvService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first async call and reused by every later one.
        ''' </summary>
        Private raadpleegVoertuigOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor enabled default credentials on its own; any assignment
        ''' through UseDefaultCredentials sets it to true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.Prinevia.RDW.My.MySettings.Default.Prinevia_RDW_A2SP_RV_Backend_RvService
            ' For example, a settings value on localhost port 8080 counts as local and enables
            ' default credentials, while port 80 or any other host does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Checks the current MyBase.Url before it is replaced, so the comparison is old
                ' local versus new non-local; a value the caller set explicitly is left untouched.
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
                ' Marks the choice as deliberate, so a later Url change no longer resets it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event raadpleegVoertuigCompleted As raadpleegVoertuigCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Rv#raadpleegVoertuig", RequestNamespace:="https://rdwapi.cartalk.nl/Rv", ResponseNamespace:="https://rdwapi.cartalk.nl/Rv")>  _
        Public Function raadpleegVoertuig(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal keuringsInstantieNummer As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Rv_Result_RaadpleegVoertuig
            ' The operation name and argument order must match the remote signature; the return
            ' value is the first element of the results array.
            Dim results() As Object = Me.Invoke("raadpleegVoertuig", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, keuringsInstantieNummer})
            Return CType(results(0),Backend_Rv_Result_RaadpleegVoertuig)
        End Function
        
        '''<remarks/>
        Public Overloads Sub raadpleegVoertuigAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal keuringsInstantieNummer As String)
            ' Passes Nothing as userState, so at most one such call can be outstanding at a time.
            Me.raadpleegVoertuigAsync(referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, keuringsInstantieNummer, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub raadpleegVoertuigAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal certificaatId As String, ByVal kenteken As String, ByVal meldcode As String, ByVal keuringsInstantieNummer As String, ByVal userState As Object)
            If (Me.raadpleegVoertuigOperationCompleted Is Nothing) Then
                Me.raadpleegVoertuigOperationCompleted = AddressOf Me.OnraadpleegVoertuigOperationCompleted
            End If
            ' The userState passed here is handed back in the completion event and used by
            ' CancelAsync to pick the call to cancel.
            Me.InvokeAsync("raadpleegVoertuig", New Object() {referentie, gebruiker, wachtwoord, certificaatId, kenteken, meldcode, keuringsInstantieNummer}, Me.raadpleegVoertuigOperationCompleted, userState)
        End Sub
        
        Private Sub OnraadpleegVoertuigOperationCompleted(ByVal arg As Object)
            ' Builds and raises the event only when at least one handler is attached.
            If (Not (Me.raadpleegVoertuigCompletedEvent) Is Nothing) Then
                ' Results, Error, Cancelled and UserState are copied from the base completion data
                ' into the operation-specific event args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadpleegVoertuigCompleted(Me, New raadpleegVoertuigCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws on a relative or malformed string, so Url must be absolute.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace

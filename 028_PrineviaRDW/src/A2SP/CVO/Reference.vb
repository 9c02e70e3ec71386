' Calls the SOAP RPC operation maakFormulier, either blocking or asynchronously, and returns a
' record carrying one string. Backend_CvoService takes its endpoint from application settings and
' keeps the default-credentials flag in step with whether that endpoint is a high local port. The
' blocking path returns the reply directly. The async path ends in
' OnmaakFormulierOperationCompleted, which wraps the outcome in maakFormulierCompletedEventArgs
' for subscribers of maakFormulierCompleted.
Option Strict On
Option Explicit On


Namespace A2SP.CVO
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_CvoBinding", [Namespace]:="https://rdwapi.cartalk.nl/Cvo")>  _
    Partial Public Class Backend_CvoService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private maakFormulierOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local
        ''' endpoint. An explicit set through UseDefaultCredentials, or a non-local starting URL,
        ''' makes it true, and after that Url changes leave credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowed Url setter below, not straight to the base property.
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_CVO_Backend_CvoService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter flips useDefaultCredentialsSetExplicitly to true, so the
                ' next line must run after it to mark the choice as automatic. Swapping the two
                ' would leave the flag true and stop the Url setter from ever turning these
                ' credentials off.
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
                ' Turns default credentials off only when moving from a local URL to a non-local
                ' one, and only if they were turned on automatically. For example, moving from
                ' localhost port 8080 to another host clears them, while moving from port 8080 to
                ' port 9090 on localhost keeps them.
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
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event maakFormulierCompleted As maakFormulierCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/Cvo#maakFormulier", RequestNamespace:="https://rdwapi.cartalk.nl/Cvo", ResponseNamespace:="https://rdwapi.cartalk.nl/Cvo")>  _
        Public Function maakFormulier(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal kenteken As String, ByVal template As String, ByVal klasse As String, ByVal meldcode As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_Cvo_Result_MaakRapport
            ' Invoke finds this method's SoapRpcMethod attribute by name and serializes the array
            ' by position, so the array order must match the parameter list. A SOAP fault comes
            ' back as a thrown SoapException.
            Dim results() As Object = Me.Invoke("maakFormulier", New Object() {referentie, gebruiker, wachtwoord, kenteken, template, klasse, meldcode})
            Return CType(results(0),Backend_Cvo_Result_MaakRapport)
        End Function
        
        Public Overloads Sub maakFormulierAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal kenteken As String, ByVal template As String, ByVal klasse As String, ByVal meldcode As String)
            Me.maakFormulierAsync(referentie, gebruiker, wachtwoord, kenteken, template, klasse, meldcode, Nothing)
        End Sub
        
        Public Overloads Sub maakFormulierAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal kenteken As String, ByVal template As String, ByVal klasse As String, ByVal meldcode As String, ByVal userState As Object)
            ' Created once and reused for every later async call on this instance.
            If (Me.maakFormulierOperationCompleted Is Nothing) Then
                Me.maakFormulierOperationCompleted = AddressOf Me.OnmaakFormulierOperationCompleted
            End If
            Me.InvokeAsync("maakFormulier", New Object() {referentie, gebruiker, wachtwoord, kenteken, template, klasse, meldcode}, Me.maakFormulierOperationCompleted, userState)
        End Sub
        
        Private Sub OnmaakFormulierOperationCompleted(ByVal arg As Object)
            ' Skips the cast and the event when no handler is attached, so an async call with no
            ' subscribers finishes silently and its result or error is dropped.
            If (Not (Me.maakFormulierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent maakFormulierCompleted(Me, New maakFormulierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for a well-formed absolute URL whose host is localhost in any letter case and
        ''' whose port is at least 1024; port 80 on localhost gives false. A relative or malformed
        ''' URL makes the Uri constructor throw UriFormatException.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Cvo")>  _
    Partial Public Class Backend_Cvo_Result_MaakRapport
        
        Private pdfField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set
                Me.pdfField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class maakFormulierCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Backend_Cvo_Result_MaakRapport
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Cvo_Result_MaakRapport)
            End Get
        End Property
    End Class
End Namespace

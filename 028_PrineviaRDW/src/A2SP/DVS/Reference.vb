' Wraps the SOAP RPC operation controleren, which sends five strings and receives a record of
' seven values, in a blocking call, an event-based asynchronous call and a cancel hook. The
' service class reads its endpoint from application settings at construction. The Url and
' UseDefaultCredentials overrides share useDefaultCredentialsSetExplicitly, so credentials enabled
' automatically for a local endpoint are dropped when the endpoint moves elsewhere. Asynchronous
' calls end in OncontrolerenOperationCompleted, which packs the outcome into
' controlerenCompletedEventArgs. Reading its Result rethrows any failure or cancellation.
Option Strict On
Option Explicit On


Namespace A2SP.DVS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Backend_RijbewijsValidatieBinding", [Namespace]:="https://rdwapi.cartalk.nl/RijbewijsValidatie")>  _
    Partial Public Class Backend_RijbewijsValidatieService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Nothing until the first async call; from then on it holds the one delegate passed to
        ''' every InvokeAsync call.
        ''' </summary>
        Private controlerenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Set through the shadowed setter, so the credential rule in that setter also applies
            ' to this first assignment.
            Me.Url = My.MySettings.Default.Prinevia_RDW_A2SP_DVS_Backend_RijbewijsValidatieService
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
                ' Worked case: the service is built against localhost port 5000 (flag false,
                ' credentials on), then Url is set to a remote host. All three conditions hold, so
                ' credentials switch off. If a caller had set UseDefaultCredentials itself, the
                ' flag is true and that choice is kept.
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
        
        Public Event controlerenCompleted As controlerenCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("https://rdwapi.cartalk.nl/RijbewijsValidatie#controleren", RequestNamespace:="https://rdwapi.cartalk.nl/RijbewijsValidatie", ResponseNamespace:="https://rdwapi.cartalk.nl/RijbewijsValidatie")>  _
        Public Function controleren(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal rijbewijsnummer As String, ByVal geboortedatum As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Backend_RijbewijsValidatie_Result_Controleren
            ' Arguments go out as the operation's parameters in this array's order, and results(0)
            ' is the element named return. Errors from the call are thrown here, unlike the async
            ' path, where they travel in the event args.
            Dim results() As Object = Me.Invoke("controleren", New Object() {referentie, gebruiker, wachtwoord, rijbewijsnummer, geboortedatum})
            Return CType(results(0),Backend_RijbewijsValidatie_Result_Controleren)
        End Function
        
        Public Overloads Sub controlerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal rijbewijsnummer As String, ByVal geboortedatum As String)
            ' Passes Nothing as userState, so handlers cannot tell this call apart from another
            ' one started the same way.
            Me.controlerenAsync(referentie, gebruiker, wachtwoord, rijbewijsnummer, geboortedatum, Nothing)
        End Sub
        
        Public Overloads Sub controlerenAsync(ByVal referentie As String, ByVal gebruiker As String, ByVal wachtwoord As String, ByVal rijbewijsnummer As String, ByVal geboortedatum As String, ByVal userState As Object)
            If (Me.controlerenOperationCompleted Is Nothing) Then
                Me.controlerenOperationCompleted = AddressOf Me.OncontrolerenOperationCompleted
            End If
            Me.InvokeAsync("controleren", New Object() {referentie, gebruiker, wachtwoord, rijbewijsnummer, geboortedatum}, Me.controlerenOperationCompleted, userState)
        End Sub
        
        Private Sub OncontrolerenOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing delegate, so the args object is only built when someone
            ' is listening.
            If (Not (Me.controlerenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent controlerenCompleted(Me, New controlerenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method without changing its behaviour. The userState must be the one
        ''' given to controlerenAsync for the matching call to be cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' a bad settings value makes the service constructor fail.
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
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/RijbewijsValidatie")>  _
    Partial Public Class Backend_RijbewijsValidatie_Result_Controleren
        
        ''' <summary>
        ''' zoekRijbewijsnummer and zoekGeboortedatum are separate elements from rijbewijsnummer.
        ''' This class does not compare them with each other or with the arguments sent to
        ''' controleren.
        ''' </summary>
        Private zoekRijbewijsnummerField As String
        
        Private zoekGeboortedatumField As String
        
        Private rijbewijsnummerField As String
        
        ''' <summary>
        ''' A String, not a Boolean, and no conversion happens here. Callers decide how to read its
        ''' text and must allow for Nothing.
        ''' </summary>
        Private rijbewijsGeldigField As String
        
        Private meldingSoortField As String
        
        ''' <summary>
        ''' Nullable, so a nil element gives Nothing rather than 0.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        ''' <summary>
        ''' The property name doubles as the SOAP element name, and IsNullable:=true writes Nothing
        ''' as a nil element. Renaming a property therefore changes what the serializer matches.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property zoekRijbewijsnummer() As String
            Get
                Return Me.zoekRijbewijsnummerField
            End Get
            Set
                Me.zoekRijbewijsnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property zoekGeboortedatum() As String
            Get
                Return Me.zoekGeboortedatumField
            End Get
            Set
                Me.zoekGeboortedatumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property rijbewijsnummer() As String
            Get
                Return Me.rijbewijsnummerField
            End Get
            Set
                Me.rijbewijsnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property rijbewijsGeldig() As String
            Get
                Return Me.rijbewijsGeldigField
            End Get
            Set
                Me.rijbewijsGeldigField = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class controlerenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Backend_RijbewijsValidatie_Result_Controleren
            Get
                ' Throws before the array is indexed if the call failed or was cancelled. Check
                ' Error or Cancelled first to avoid the exception in a handler.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_RijbewijsValidatie_Result_Controleren)
            End Get
        End Property
    End Class
End Namespace

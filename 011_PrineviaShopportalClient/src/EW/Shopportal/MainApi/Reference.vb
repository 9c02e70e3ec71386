' Acts as a SOAP client for a web service's GetMembers operation, which returns a DataSet for a
' given API key either synchronously through Invoke or asynchronously through InvokeAsync with a
' completion event. The constructor reads the endpoint from application settings. The shadowed Url
' and UseDefaultCredentials properties share a flag, so that default credentials switched on
' automatically for a localhost endpoint are switched off again when Url moves elsewhere, unless a
' caller set them on purpose. Asynchronous results come back through a callback created once,
' which wraps them in GetMembersCompletedEventArgs, whose Result rethrows any stored error or
' cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EW.Shopportal.MainApi
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MainApiSoap", [Namespace]:="http://portal.example/")>  _
    Public Class MainApi
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private GetMembersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tells whether UseDefaultCredentials was chosen by a caller rather than switched on by
        ''' the constructor for a local endpoint, because the Url setter only clears credentials
        ''' that were switched on automatically.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Prinevia_EWShopportal_EW_Shopportal_MainApi_MainApi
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
                ' Marks the value as the caller's choice, so later Url changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetMembersCompleted As GetMembersCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://portal.example/GetMembers", RequestNamespace:="http://portal.example/", ResponseNamespace:="http://portal.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMembers(ByVal apiKey As String) As System.Data.DataSet
            ' The API key is sent as the single wrapped parameter, and the first element of the
            ' response array holds the DataSet.
            Dim results() As Object = Me.Invoke("GetMembers", New Object() {apiKey})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetMembersAsync(ByVal apiKey As String)
            Me.GetMembersAsync(apiKey, Nothing)
        End Sub
        
        Public Overloads Sub GetMembersAsync(ByVal apiKey As String, ByVal userState As Object)
            ' The delegate is created on the first call and reused for every later asynchronous
            ' call on this instance.
            If (Me.GetMembersOperationCompleted Is Nothing) Then
                Me.GetMembersOperationCompleted = AddressOf Me.OnGetMembersOperationCompleted
            End If
            Me.InvokeAsync("GetMembers", New Object() {apiKey}, Me.GetMembersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMembersOperationCompleted(ByVal arg As Object)
            ' GetMembersCompletedEvent is the backing field Visual Basic creates for the event;
            ' with no subscribers, the result and any error are dropped.
            If (Not (Me.GetMembersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMembersCompleted(Me, New GetMembersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetMembersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response array of the asynchronous call; element 0 is the DataSet.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' If the call failed, this throws a TargetInvocationException that wraps the
                ' stored error; if it was cancelled, it throws InvalidOperationException. Either
                ' way the results are never read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
End Namespace

' Client proxy for a SOAP catalog service with four operations, plus typed completion args for the
' two that return a value. Each operation has a blocking method that sends its arguments through
' Invoke, and two Async overloads that use InvokeAsync with a callback created on first use. That
' callback raises the matching Completed event. ClearBasket and GetItemsFile return nothing, so
' their events carry plain AsyncCompletedEventArgs. A flag records whether UseDefaultCredentials
' was chosen automatically for a localhost address, so that moving Url elsewhere can undo it.
Imports System.web.services.protocols
Imports System.ComponentModel

Namespace wsCatalogInterface

''' <summary>
''' Besides marking generated code and debugger stepping, these attributes bind the proxy to the
''' binding name and XML namespace that every operation's action below repeats.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="CatalogInterfaceSoap", [Namespace]:="http://prinevia.example/")>  _
Public Class CatalogInterface
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each callback field stays Nothing until its operation's userState overload first runs, then
    ''' is reused for all later calls on this instance.
    ''' </summary>
    Private GetCatalogURLOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetBasketOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ClearBasketOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetItemsFileOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True after any assignment through the shadowing UseDefaultCredentials, or when the
    ''' configured address is not local. Only while it is False can the Url setter switch
    ''' credentials off.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Goes through the shadowing Url setter, so the endpoint from application settings is
        ' subject to the same credential rule as later assignments.
        Me.Url = My.MySettings.Default.EasyWork_Core_wsCatalogInterface_CatalogInterface
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' Has to follow the assignment above, because the shadowing setter just set the flag
            ' to True. Resetting it marks the credentials as chosen automatically.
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
            ' Credentials are turned off only when leaving a local address for a non-local one
            ' while the flag is False. Example: localhost on port 8080 to another host clears
            ' them, but not if a caller had assigned UseDefaultCredentials.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property, so the flag stays False and the change is not recorded
                ' as a caller's choice.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored only after the check, which needs the old address still in MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' The flag goes back to False only in the constructor, so a caller's choice then holds
            ' through every Url change.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' GetCatalogURL and GetBasket raise typed args with a Result. The other two events carry only
    ''' error, cancellation and userState.
    ''' </summary>
    Public Event GetCatalogURLCompleted As GetCatalogURLCompletedEventHandler
    
    Public Event GetBasketCompleted As GetBasketCompletedEventHandler
    
    Public Event ClearBasketCompleted As ClearBasketCompletedEventHandler
    
    Public Event GetItemsFileCompleted As GetItemsFileCompletedEventHandler
    
    ''' <summary>
    ''' Returns a String. The four arguments are sent as child elements of one wrapped GetCatalogURL
    ''' element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetCatalogURL", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCatalogURL(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal options As String) As String
        ' The name passed to Invoke must equal the method name, because the proxy looks up this
        ' method's attribute and parameters by it.
        Dim results() As Object = Me.Invoke("GetCatalogURL", New Object() {appID, appSecret, catalog, options})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetCatalogURLAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal options As String)
        Me.GetCatalogURLAsync(appID, appSecret, catalog, options, Nothing)
    End Sub
    
    Public Overloads Sub GetCatalogURLAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal options As String, ByVal userState As Object)
        If (Me.GetCatalogURLOperationCompleted Is Nothing) Then
            Me.GetCatalogURLOperationCompleted = AddressOf Me.OnGetCatalogURLOperationCompleted
        End If
        Me.InvokeAsync("GetCatalogURL", New Object() {appID, appSecret, catalog, options}, Me.GetCatalogURLOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetCatalogURLOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetCatalogURLCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetCatalogURLCompleted(Me, New GetCatalogURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The DataSet is rebuilt from the schema and data that come inside the SOAP response.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetBasket", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetBasket(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("GetBasket", New Object() {appID, appSecret, ubid})
        ' A missing return element leaves results(0) as Nothing, and the cast then returns Nothing
        ' instead of an empty DataSet.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub GetBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String)
        Me.GetBasketAsync(appID, appSecret, ubid, Nothing)
    End Sub
    
    Public Overloads Sub GetBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal userState As Object)
        If (Me.GetBasketOperationCompleted Is Nothing) Then
            Me.GetBasketOperationCompleted = AddressOf Me.OnGetBasketOperationCompleted
        End If
        Me.InvokeAsync("GetBasket", New Object() {appID, appSecret, ubid}, Me.GetBasketOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetBasketOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetBasketCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetBasketCompleted(Me, New GetBasketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A Sub: the reply carries no value, but a SOAP fault still throws SoapException from Invoke.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/ClearBasket", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub ClearBasket(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String)
        ' The array Invoke returns is ignored, since this operation has no return value to read.
        Me.Invoke("ClearBasket", New Object() {appID, appSecret, ubid})
    End Sub
    
    Public Overloads Sub ClearBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String)
        Me.ClearBasketAsync(appID, appSecret, ubid, Nothing)
    End Sub
    
    Public Overloads Sub ClearBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal userState As Object)
        If (Me.ClearBasketOperationCompleted Is Nothing) Then
            Me.ClearBasketOperationCompleted = AddressOf Me.OnClearBasketOperationCompleted
        End If
        Me.InvokeAsync("ClearBasket", New Object() {appID, appSecret, ubid}, Me.ClearBasketOperationCompleted, userState)
    End Sub
    
    Private Sub OnClearBasketOperationCompleted(ByVal arg As Object)
        If (Not (Me.ClearBasketCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' With no value to return, the plain AsyncCompletedEventArgs is enough. Handlers must
            ' check Error and Cancelled themselves, because there is no Result to rethrow them.
            RaiseEvent ClearBasketCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetItemsFile", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub GetItemsFile(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String)
        ' Sends only the catalog name with the credentials and reads nothing back.
        Me.Invoke("GetItemsFile", New Object() {appID, appSecret, catalog})
    End Sub
    
    Public Overloads Sub GetItemsFileAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String)
        Me.GetItemsFileAsync(appID, appSecret, catalog, Nothing)
    End Sub
    
    Public Overloads Sub GetItemsFileAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal userState As Object)
        If (Me.GetItemsFileOperationCompleted Is Nothing) Then
            Me.GetItemsFileOperationCompleted = AddressOf Me.OnGetItemsFileOperationCompleted
        End If
        Me.InvokeAsync("GetItemsFile", New Object() {appID, appSecret, catalog}, Me.GetItemsFileOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetItemsFileOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetItemsFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Like ClearBasket, completion is reported without a result, so a failure shows only
            ' in Error.
            RaiseEvent GetItemsFileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' userState must be the object given to an Async overload; the matching call then completes
    ''' with Cancelled set.
    ''' </summary>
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

''' <summary>
''' Completion args whose Result is the String from GetCatalogURL.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetCatalogURLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Throws the stored error or a cancellation exception before any value is returned.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args whose Result is the DataSet from GetBasket.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetBasketCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' A failed or cancelled call throws here, so the cast below runs only after a
            ' completed call and may still yield Nothing for an empty reply.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

End Namespace

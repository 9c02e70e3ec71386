' Wraps a remote SOAP web-shop service as a client proxy on SoapHttpClientProtocol, giving each
' remote operation a blocking method, two Async overloads and a Completed event. A blocking call
' packs its arguments into an object array in signature order, passes it to Invoke and casts
' element 0 of the reply to the declared type. An Async call lazily creates a per-operation
' SendOrPostCallback and hands it to InvokeAsync. The private handler it points at repackages the
' InvokeCompletedEventArgs into a typed args object and raises the matching event. The constructor
' and the shadowed Url and UseDefaultCredentials properties share one flag deciding when default
' credentials are dropped.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsWebShopInterface
    
    ''' <summary>
    ''' WebServiceBinding names the SOAP binding and the XML namespace that every SoapDocumentMethod
    ''' below refers to, so both must change together. DebuggerStepThrough makes the debugger step
    ''' over these members, so to break inside one a breakpoint must be set explicitly.
    ''' DesignerCategory "code" makes designers open the class as code rather than as a component
    ''' surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebShopInterfaceSoap", [Namespace]:="http://prinevia.com/")>  _
    Public Class WebShopInterface
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation owns one callback field of this kind. It stays Nothing until the first
        ''' Async call for that operation, which stores a delegate to the matching private handler,
        ''' and every later Async call reuses that same delegate instead of allocating a new one.
        ''' </summary>
        Private CheckCredentialsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemListUncompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemListWithStockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemListWithStockUncompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemCrossListUncompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStockUncompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PlaceOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemInfoCompleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemInfoCompleteCompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemInfoCompleteExOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetItemInfoCompleteExCompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is False only while default credentials were switched on automatically because the
        ''' endpoint is a local one. Any assignment through the shadowed UseDefaultCredentials
        ''' property makes it True. The Url setter reads it to decide whether changing the address
        ''' may turn default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Construction reads the endpoint address from the application settings and then decides
        ''' whether Windows default credentials are sent. That choice depends on whether the address
        ''' points at a local high-port host, as tested by IsLocalFileSystemWebService.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter, which at this moment still
            ' sees the flag at its Boolean default of False. Changing the configured setting
            ' therefore changes the endpoint for every instance created with this constructor.
            Me.Url = Global.Prinevia.EasyCore.My.MySettings.Default.Prinevia_EasyCore_wsWebShopInterface_WebShopInterface
            ' Example: a configured host of localhost on port 8080 takes this branch and turns on
            ' default credentials. The same host with no explicit http port resolves to port 80
            ' and takes the Else branch instead.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the property assignment above, because that shadowed setter
                ' sets the flag to True. Resetting it here marks the credentials as automatic, so
                ' a later move to a remote Url may switch them off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is True from the start, so the Url setter
                ' never touches UseDefaultCredentials for this instance. Whatever the base class
                ' default is stays in effect until the caller sets it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides the base Url, so the credential logic runs only when the
        ''' object is used through this class's type. A reference typed as the base class bypasses
        ''' it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Worked case: built for localhost on port 8080, so credentials are on and the
                ' flag is False. Then set to a remote host: all three tests hold and default
                ' credentials are turned off. Set instead to localhost on port 9000: the last test
                ' fails and they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would set the flag to True and stop any later Url
                    ' change from adjusting credentials.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the test above, because that test reads the old
                ' address from MyBase.Url. Swapping the order would compare the new address with
                ' itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any explicit assignment, including False, records that the caller chose
        ''' the credential mode. After that the Url setter no longer changes it, whatever addresses
        ''' are assigned.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base write, so the flag marks the choice as explicit even when the
                ' value equals what was already there.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' One Completed event per operation, raised only by that operation's private handler after
        ''' an Async call finishes. Handlers run with the sender set to this proxy and receive the
        ''' reply array, any error, the cancelled flag and the caller's userState.
        ''' </summary>
        Public Event CheckCredentialsCompleted As CheckCredentialsCompletedEventHandler
        
        Public Event GetCustomerInfoCompleted As GetCustomerInfoCompletedEventHandler
        
        Public Event GetItemListCompleted As GetItemListCompletedEventHandler
        
        Public Event GetItemListUncompressedCompleted As GetItemListUncompressedCompletedEventHandler
        
        Public Event SearchItemCompleted As SearchItemCompletedEventHandler
        
        Public Event GetItemListWithStockCompleted As GetItemListWithStockCompletedEventHandler
        
        Public Event GetItemListWithStockUncompressedCompleted As GetItemListWithStockUncompressedCompletedEventHandler
        
        Public Event GetItemCrossListUncompressedCompleted As GetItemCrossListUncompressedCompletedEventHandler
        
        Public Event GetStockCompleted As GetStockCompletedEventHandler
        
        Public Event GetStockUncompressedCompleted As GetStockUncompressedCompletedEventHandler
        
        Public Event PlaceOrderCompleted As PlaceOrderCompletedEventHandler
        
        Public Event GetItemInfoCompleteCompleted As GetItemInfoCompleteCompletedEventHandler
        
        Public Event GetItemInfoCompleteCompressedCompleted As GetItemInfoCompleteCompressedCompletedEventHandler
        
        Public Event GetItemInfoCompleteExCompleted As GetItemInfoCompleteExCompletedEventHandler
        
        Public Event GetItemInfoCompleteExCompressedCompleted As GetItemInfoCompleteExCompressedCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with wrapped parameters: the request is one element named after the
        ''' operation, and each argument becomes a child element named after its parameter. Renaming
        ''' a parameter changes the XML sent. The action URI must match what the service publishes
        ''' or the call is rejected.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/CheckCredentials", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckCredentials(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String) As Boolean
            ' Invoke serializes the array in the order given, and that order must match the
            ' parameter list of the attributed method. appID, appSecret, userName and userPassword
            ' lead every call in this class. A SOAP fault or transport failure surfaces here as an
            ' exception instead of a return value.
            Dim results() As Object = Me.Invoke("CheckCredentials", New Object() {appID, appSecret, userName, userPassword})
            ' Element 0 of the reply array is the operation's return value. Under Option Strict an
            ' explicit CType is required, and it throws if the service sends back something that
            ' is not a Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. A caller that needs to tell
        ''' overlapping calls apart, or cancel one through CancelAsync, must use the overload with
        ''' an explicit state.
        ''' </summary>
        Public Overloads Sub CheckCredentialsAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String)
            Me.CheckCredentialsAsync(appID, appSecret, userName, userPassword, Nothing)
        End Sub
        
        Public Overloads Sub CheckCredentialsAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal userState As Object)
            ' Lazy one-time setup of the completion delegate. The test keeps later calls from
            ' replacing it, so all pending CheckCredentials calls complete through the same
            ' handler.
            If (Me.CheckCredentialsOperationCompleted Is Nothing) Then
                Me.CheckCredentialsOperationCompleted = AddressOf Me.OnCheckCredentialsOperationCompleted
            End If
            ' Returns at once. When the call finishes, the base class invokes the callback with an
            ' InvokeCompletedEventArgs, posting it through the synchronization context current
            ' when InvokeAsync was called, so a UI caller gets the event on its own thread.
            Me.InvokeAsync("CheckCredentials", New Object() {appID, appSecret, userName, userPassword}, Me.CheckCredentialsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the untyped completion argument into the operation-specific args and raises the
        ''' public event. The Async overloads are the only place this handler is wired up.
        ''' </summary>
        Private Sub OnCheckCredentialsOperationCompleted(ByVal arg As Object)
            ' CheckCredentialsCompletedEvent is the backing delegate Visual Basic creates for the
            ' event. When nobody has subscribed, the reply is dropped without building an args
            ' object.
            If (Not (Me.CheckCredentialsCompletedEvent) Is Nothing) Then
                ' The cast assumes the base class always passes InvokeCompletedEventArgs to this
                ' callback; any other argument type would throw here on the completion thread.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed on and not only element 0, so the typed args
                ' decide how to read the Boolean. When Error is set, callers should check it
                ' before reading any result.
                RaiseEvent CheckCredentialsCompleted(Me, New CheckCredentialsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same four leading arguments as CheckCredentials, but the reply is deserialized into a
        ''' DataSet. Its tables and columns come from the schema the service sends with the data,
        ''' not from anything declared here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetCustomerInfo", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerInfo(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetCustomerInfo", New Object() {appID, appSecret, userName, userPassword})
            ' A null reply element casts to Nothing instead of failing, so callers must allow for
            ' a missing DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCustomerInfoAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String)
            Me.GetCustomerInfoAsync(appID, appSecret, userName, userPassword, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-callback pattern as CheckCredentialsAsync, but with its own
        ''' callback field, so completions of the two operations never share a handler.
        ''' </summary>
        Public Overloads Sub GetCustomerInfoAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetCustomerInfoOperationCompleted Is Nothing) Then
                Me.GetCustomerInfoOperationCompleted = AddressOf Me.OnGetCustomerInfoOperationCompleted
            End If
            Me.InvokeAsync("GetCustomerInfo", New Object() {appID, appSecret, userName, userPassword}, Me.GetCustomerInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerInfoCompleted(Me, New GetCustomerInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return element is typed base64Binary, so the service's bytes travel as base64 text
        ''' in the XML and arrive here decoded into a plain Byte array. This proxy does not
        ''' interpret those bytes; the caller must know their format.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemList", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemList(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetItemList", New Object() {appID, appSecret, userName, userPassword, webGroup})
            ' The cast requires the reply element to be a Byte array; an empty reply yields
            ' Nothing or a zero-length array depending on what the service sends.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetItemListAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer)
            Me.GetItemListAsync(appID, appSecret, userName, userPassword, webGroup, Nothing)
        End Sub
        
        ''' <summary>
        ''' webGroup is sent as an integer element after the four leading arguments. The Async
        ''' overloads must keep that same array order as the blocking method, or the service would
        ''' read the values in the wrong slots.
        ''' </summary>
        Public Overloads Sub GetItemListAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal userState As Object)
            If (Me.GetItemListOperationCompleted Is Nothing) Then
                Me.GetItemListOperationCompleted = AddressOf Me.OnGetItemListOperationCompleted
            End If
            Me.InvokeAsync("GetItemList", New Object() {appID, appSecret, userName, userPassword, webGroup}, Me.GetItemListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemListCompleted(Me, New GetItemListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five parameters as GetItemList, but the reply is read as a DataSet instead of a
        ''' byte array. This lets a caller choose between the raw byte form and the parsed table
        ''' form of the same request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemListUncompressed", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemListUncompressed(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetItemListUncompressed", New Object() {appID, appSecret, userName, userPassword, webGroup})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetItemListUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer)
            Me.GetItemListUncompressedAsync(appID, appSecret, userName, userPassword, webGroup, Nothing)
        End Sub
        
        Public Overloads Sub GetItemListUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal userState As Object)
            If (Me.GetItemListUncompressedOperationCompleted Is Nothing) Then
                Me.GetItemListUncompressedOperationCompleted = AddressOf Me.OnGetItemListUncompressedOperationCompleted
            End If
            Me.InvokeAsync("GetItemListUncompressed", New Object() {appID, appSecret, userName, userPassword, webGroup}, Me.GetItemListUncompressedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemListUncompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemListUncompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemListUncompressedCompleted(Me, New GetItemListUncompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine arguments go out in a fixed order: the four leading ones, the search text, the
        ''' filialen string, then three Boolean switches. The reply is again a base64 byte array
        ''' left for the caller to decode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/SearchItem", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchItem(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal searchString As String, ByVal filialen As String, ByVal withStock As Boolean, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The three Booleans sit next to each other, so swapping withStock, withNettPrice or
            ' withDepotStock here would compile and silently change the request; the order must
            ' mirror the signature.
            Dim results() As Object = Me.Invoke("SearchItem", New Object() {appID, appSecret, userName, userPassword, searchString, filialen, withStock, withNettPrice, withDepotStock})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub SearchItemAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal searchString As String, ByVal filialen As String, ByVal withStock As Boolean, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean)
            Me.SearchItemAsync(appID, appSecret, userName, userPassword, searchString, filialen, withStock, withNettPrice, withDepotStock, Nothing)
        End Sub
        
        Public Overloads Sub SearchItemAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal searchString As String, ByVal filialen As String, ByVal withStock As Boolean, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean, ByVal userState As Object)
            If (Me.SearchItemOperationCompleted Is Nothing) Then
                Me.SearchItemOperationCompleted = AddressOf Me.OnSearchItemOperationCompleted
            End If
            ' The async path builds the identical nine-element array, so any parameter added to
            ' SearchItem has to be added in all three places and in the same position.
            Me.InvokeAsync("SearchItem", New Object() {appID, appSecret, userName, userPassword, searchString, filialen, withStock, withNettPrice, withDepotStock}, Me.SearchItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnSearchItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.SearchItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchItemCompleted(Me, New SearchItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes webGroup plus the filialen string and the withNettPrice and withDepotStock
        ''' switches, but unlike SearchItem no withStock flag or search text. The reply is a
        ''' base64-decoded byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemListWithStock", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemListWithStock(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal filialen As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Eight arguments; webGroup precedes filialen here, while GetStock sends filialen
            ' first, so the two argument lists cannot be copied across without reordering.
            Dim results() As Object = Me.Invoke("GetItemListWithStock", New Object() {appID, appSecret, userName, userPassword, webGroup, filialen, withNettPrice, withDepotStock})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetItemListWithStockAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal filialen As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean)
            Me.GetItemListWithStockAsync(appID, appSecret, userName, userPassword, webGroup, filialen, withNettPrice, withDepotStock, Nothing)
        End Sub
        
        Public Overloads Sub GetItemListWithStockAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal filialen As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean, ByVal userState As Object)
            If (Me.GetItemListWithStockOperationCompleted Is Nothing) Then
                Me.GetItemListWithStockOperationCompleted = AddressOf Me.OnGetItemListWithStockOperationCompleted
            End If
            Me.InvokeAsync("GetItemListWithStock", New Object() {appID, appSecret, userName, userPassword, webGroup, filialen, withNettPrice, withDepotStock}, Me.GetItemListWithStockOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemListWithStockOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemListWithStockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemListWithStockCompleted(Me, New GetItemListWithStockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identical argument list to GetItemListWithStock, with the reply deserialized into a
        ''' DataSet instead of a byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemListWithStockUncompressed", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemListWithStockUncompressed(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal filialen As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetItemListWithStockUncompressed", New Object() {appID, appSecret, userName, userPassword, webGroup, filialen, withNettPrice, withDepotStock})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetItemListWithStockUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal filialen As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean)
            Me.GetItemListWithStockUncompressedAsync(appID, appSecret, userName, userPassword, webGroup, filialen, withNettPrice, withDepotStock, Nothing)
        End Sub
        
        Public Overloads Sub GetItemListWithStockUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal webGroup As Integer, ByVal filialen As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean, ByVal userState As Object)
            If (Me.GetItemListWithStockUncompressedOperationCompleted Is Nothing) Then
                Me.GetItemListWithStockUncompressedOperationCompleted = AddressOf Me.OnGetItemListWithStockUncompressedOperationCompleted
            End If
            Me.InvokeAsync("GetItemListWithStockUncompressed", New Object() {appID, appSecret, userName, userPassword, webGroup, filialen, withNettPrice, withDepotStock}, Me.GetItemListWithStockUncompressedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemListWithStockUncompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemListWithStockUncompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemListWithStockUncompressedCompleted(Me, New GetItemListWithStockUncompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a supplier range and a list of item numbers joined by a caller-chosen separator,
        ''' and returns the answer as one String. Neither splitting nor joining happens in this
        ''' proxy; both strings are passed through untouched.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemCrossListUncompressed", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemCrossListUncompressed(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal fromSupplier As Integer, ByVal toSupplier As Integer, ByVal itemNumbers As String, ByVal itemSeparator As String) As String
            ' itemSeparator is sent as its own element, so the service is told which separator the
            ' caller used in itemNumbers rather than assuming one.
            Dim results() As Object = Me.Invoke("GetItemCrossListUncompressed", New Object() {appID, appSecret, userName, userPassword, fromSupplier, toSupplier, itemNumbers, itemSeparator})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetItemCrossListUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal fromSupplier As Integer, ByVal toSupplier As Integer, ByVal itemNumbers As String, ByVal itemSeparator As String)
            Me.GetItemCrossListUncompressedAsync(appID, appSecret, userName, userPassword, fromSupplier, toSupplier, itemNumbers, itemSeparator, Nothing)
        End Sub
        
        Public Overloads Sub GetItemCrossListUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal fromSupplier As Integer, ByVal toSupplier As Integer, ByVal itemNumbers As String, ByVal itemSeparator As String, ByVal userState As Object)
            If (Me.GetItemCrossListUncompressedOperationCompleted Is Nothing) Then
                Me.GetItemCrossListUncompressedOperationCompleted = AddressOf Me.OnGetItemCrossListUncompressedOperationCompleted
            End If
            Me.InvokeAsync("GetItemCrossListUncompressed", New Object() {appID, appSecret, userName, userPassword, fromSupplier, toSupplier, itemNumbers, itemSeparator}, Me.GetItemCrossListUncompressedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemCrossListUncompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemCrossListUncompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemCrossListUncompressedCompleted(Me, New GetItemCrossListUncompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes filialen and an itemNumbers string plus the two price and stock switches, with no
        ''' webGroup. The reply comes back as a base64-decoded byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetStock", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStock(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filialen As String, ByVal itemNumbers As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetStock", New Object() {appID, appSecret, userName, userPassword, filialen, itemNumbers, withNettPrice, withDepotStock})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetStockAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filialen As String, ByVal itemNumbers As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean)
            Me.GetStockAsync(appID, appSecret, userName, userPassword, filialen, itemNumbers, withNettPrice, withDepotStock, Nothing)
        End Sub
        
        Public Overloads Sub GetStockAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filialen As String, ByVal itemNumbers As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean, ByVal userState As Object)
            If (Me.GetStockOperationCompleted Is Nothing) Then
                Me.GetStockOperationCompleted = AddressOf Me.OnGetStockOperationCompleted
            End If
            Me.InvokeAsync("GetStock", New Object() {appID, appSecret, userName, userPassword, filialen, itemNumbers, withNettPrice, withDepotStock}, Me.GetStockOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStockOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStockCompleted(Me, New GetStockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same eight arguments and order as GetStock, but the reply is parsed into a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetStockUncompressed", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStockUncompressed(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filialen As String, ByVal itemNumbers As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetStockUncompressed", New Object() {appID, appSecret, userName, userPassword, filialen, itemNumbers, withNettPrice, withDepotStock})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetStockUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filialen As String, ByVal itemNumbers As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean)
            Me.GetStockUncompressedAsync(appID, appSecret, userName, userPassword, filialen, itemNumbers, withNettPrice, withDepotStock, Nothing)
        End Sub
        
        Public Overloads Sub GetStockUncompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filialen As String, ByVal itemNumbers As String, ByVal withNettPrice As Boolean, ByVal withDepotStock As Boolean, ByVal userState As Object)
            If (Me.GetStockUncompressedOperationCompleted Is Nothing) Then
                Me.GetStockUncompressedOperationCompleted = AddressOf Me.OnGetStockUncompressedOperationCompleted
            End If
            Me.InvokeAsync("GetStockUncompressed", New Object() {appID, appSecret, userName, userPassword, filialen, itemNumbers, withNettPrice, withDepotStock}, Me.GetStockUncompressedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStockUncompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStockUncompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStockUncompressedCompleted(Me, New GetStockUncompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The WebshopOrder object is serialized by XmlSerializer into a child element of the
        ''' request, so only its public read-write members and public fields reach the service. The
        ''' Integer reply is taken from element 0 like the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/PlaceOrder", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PlaceOrder(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal wsOrder As WebshopOrder) As Integer
            Dim results() As Object = Me.Invoke("PlaceOrder", New Object() {appID, appSecret, userName, userPassword, wsOrder})
            ' CType to Integer throws if the reply element is missing or not numeric, so a failed
            ' order shows up either as this exception or as a fault raised inside Invoke.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub PlaceOrderAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal wsOrder As WebshopOrder)
            Me.PlaceOrderAsync(appID, appSecret, userName, userPassword, wsOrder, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order object is placed in the array by reference and serialized only when the
        ''' request is written. Changing it before the call completes may therefore affect what is
        ''' sent.
        ''' </summary>
        Public Overloads Sub PlaceOrderAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal wsOrder As WebshopOrder, ByVal userState As Object)
            If (Me.PlaceOrderOperationCompleted Is Nothing) Then
                Me.PlaceOrderOperationCompleted = AddressOf Me.OnPlaceOrderOperationCompleted
            End If
            Me.InvokeAsync("PlaceOrder", New Object() {appID, appSecret, userName, userPassword, wsOrder}, Me.PlaceOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises PlaceOrderCompleted only when someone is subscribed, so a fire-and-forget
        ''' PlaceOrderAsync gives no sign of success or failure.
        ''' </summary>
        Private Sub OnPlaceOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.PlaceOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PlaceOrderCompleted(Me, New PlaceOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a single integer filiaalNr and an itemNumbers string, and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemInfoComplete", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemInfoComplete(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetItemInfoComplete", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetItemInfoCompleteAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String)
            Me.GetItemInfoCompleteAsync(appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, Nothing)
        End Sub
        
        Public Overloads Sub GetItemInfoCompleteAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal userState As Object)
            If (Me.GetItemInfoCompleteOperationCompleted Is Nothing) Then
                Me.GetItemInfoCompleteOperationCompleted = AddressOf Me.OnGetItemInfoCompleteOperationCompleted
            End If
            Me.InvokeAsync("GetItemInfoComplete", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers}, Me.GetItemInfoCompleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemInfoCompleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemInfoCompleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemInfoCompleteCompleted(Me, New GetItemInfoCompleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same arguments as GetItemInfoComplete, but the reply is a base64-decoded byte array
        ''' instead of a parsed DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemInfoCompleteCompressed", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemInfoCompleteCompressed(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetItemInfoCompleteCompressed", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetItemInfoCompleteCompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String)
            Me.GetItemInfoCompleteCompressedAsync(appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, Nothing)
        End Sub
        
        Public Overloads Sub GetItemInfoCompleteCompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal userState As Object)
            If (Me.GetItemInfoCompleteCompressedOperationCompleted Is Nothing) Then
                Me.GetItemInfoCompleteCompressedOperationCompleted = AddressOf Me.OnGetItemInfoCompleteCompressedOperationCompleted
            End If
            Me.InvokeAsync("GetItemInfoCompleteCompressed", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers}, Me.GetItemInfoCompleteCompressedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemInfoCompleteCompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemInfoCompleteCompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemInfoCompleteCompressedCompleted(Me, New GetItemInfoCompleteCompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends GetItemInfoComplete with an extraParameters string appended as the seventh
        ''' argument and passed through unparsed. The reply is a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemInfoCompleteEx", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemInfoCompleteEx(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal extraParameters As String) As System.Data.DataSet
            ' extraParameters must stay last in this array to match its position in the signature
            ' and the wrapped request element.
            Dim results() As Object = Me.Invoke("GetItemInfoCompleteEx", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, extraParameters})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetItemInfoCompleteExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal extraParameters As String)
            Me.GetItemInfoCompleteExAsync(appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, extraParameters, Nothing)
        End Sub
        
        Public Overloads Sub GetItemInfoCompleteExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal extraParameters As String, ByVal userState As Object)
            If (Me.GetItemInfoCompleteExOperationCompleted Is Nothing) Then
                Me.GetItemInfoCompleteExOperationCompleted = AddressOf Me.OnGetItemInfoCompleteExOperationCompleted
            End If
            Me.InvokeAsync("GetItemInfoCompleteEx", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, extraParameters}, Me.GetItemInfoCompleteExOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetItemInfoCompleteExOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemInfoCompleteExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemInfoCompleteExCompleted(Me, New GetItemInfoCompleteExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven-argument variant returning base64-decoded bytes; it pairs with
        ''' GetItemInfoCompleteEx the way GetItemInfoCompleteCompressed pairs with
        ''' GetItemInfoComplete.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetItemInfoCompleteExCompressed", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemInfoCompleteExCompressed(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal extraParameters As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetItemInfoCompleteExCompressed", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, extraParameters})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetItemInfoCompleteExCompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal extraParameters As String)
            Me.GetItemInfoCompleteExCompressedAsync(appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, extraParameters, Nothing)
        End Sub
        
        Public Overloads Sub GetItemInfoCompleteExCompressedAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal filiaalNr As Integer, ByVal itemNumbers As String, ByVal extraParameters As String, ByVal userState As Object)
            If (Me.GetItemInfoCompleteExCompressedOperationCompleted Is Nothing) Then
                Me.GetItemInfoCompleteExCompressedOperationCompleted = AddressOf Me.OnGetItemInfoCompleteExCompressedOperationCompleted
            End If
            ' Last of the fifteen operations; each has its own callback field, event and handler.
            ' Adding an operation means repeating all of those pieces with matching names.
            Me.InvokeAsync("GetItemInfoCompleteExCompressed", New Object() {appID, appSecret, userName, userPassword, filiaalNr, itemNumbers, extraParameters}, Me.GetItemInfoCompleteExCompressedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same handler shape as the others. The args object is built only when the event has
        ''' subscribers, and it carries the whole Results array.
        ''' </summary>
        Private Sub OnGetItemInfoCompleteExCompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetItemInfoCompleteExCompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetItemInfoCompleteExCompressedCompleted(Me, New GetItemInfoCompleteExCompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only forwards to the base class, which cancels the pending asynchronous call that was
        ''' started with the same userState object. A call started through an overload without
        ''' userState uses Nothing as its state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' The guard returns False before the System.Uri constructor runs, which would throw on
            ' a Nothing argument.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes this constructor throw UriFormatException,
            ' which then escapes from the constructor or the Url setter, whichever made the call.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port reports the scheme default when no port is written, such as 80 for http.
            ' That keeps a bare localhost address below the 1024 threshold.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host, including other loopback names or addresses, lands here and leaves
            ' the credential setting unchanged.
            Return false
        End Function
    End Class
    
End Namespace

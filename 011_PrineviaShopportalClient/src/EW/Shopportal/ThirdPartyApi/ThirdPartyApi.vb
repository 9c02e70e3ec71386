' Wraps a remote SOAP service as a client proxy class. Each remote operation is offered in three
' forms. A blocking function passes the operation name and an argument array to Invoke and casts
' the first result. Two Async overloads pass the same data to InvokeAsync with a per-operation
' callback that is created on first use. A private handler then turns the base class's
' InvokeCompletedEventArgs into a typed event. The Url and UseDefaultCredentials overrides share
' one flag with the constructor and IsLocalFileSystemWebService, so default Windows credentials
' switched on automatically for a localhost endpoint are dropped again when the endpoint moves to
' a remote host.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EW.Shopportal.ThirdPartyApi
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ThirdPartyApiSoap", [Namespace]:="http://prinevia.com/")>  _
    Partial Public Class ThirdPartyApi
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Per-operation completion callback, Nothing until the first Async call for that operation
        ''' creates it; every later call reuses the same delegate. The nine fields below follow the
        ''' same pattern for their own operations.
        ''' </summary>
        Private GetShopPortalUrlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetShopPortalSessionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetShopModulesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RequestAvailabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateShoppingCartItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetShoppingCartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteShoppingCartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OrderShoppingCartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetShoppingCartItemCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAanbiedingOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically by the constructor
        ''' for a local endpoint. Any assignment to UseDefaultCredentials through the shadowed
        ''' property sets it to True, and the Url setter then stops touching credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings and decides the starting credential mode
        ''' from it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigned through the shadowed Url setter, so its local-to-remote credential check
            ' also runs here.
            Me.Url = Global.Prinevia.ShopportalClient.My.MySettings.Default.Prinevia_EWShopportal_EW_Shopportal_ThirdPartyApi_ThirdPartyApi
            ' For example, host "localhost" on port 8080 counts as local and turns default
            ' credentials on. A remote host leaves them at the base default and marks the choice
            ' as explicit, so later Url changes never alter them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the previous line, because the shadowed UseDefaultCredentials setter
                ' has just set the flag to True. Resetting it to False marks the credentials as
                ' automatic, so a later move to a remote Url can clear them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting Url counts as an explicit choice, which disables the
                ' automatic reset in the Url setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that changing the endpoint can also undo automatically enabled
        ''' credentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current base Url is local, credentials were
                ' never set by a caller, and the new value is not local. Local to remote clears
                ' credentials, local to local keeps them, and a remote current Url never changes
                ' them. The check reads MyBase.Url before it is overwritten below. If the order
                ' were reversed, the new value would be compared with itself.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Sets the base property directly so the flag stays False. Moving back to a
                    ' local Url later does not switch credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any caller assignment is remembered as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From now on the Url setter leaves the caller's credential choice alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from the matching private completion handler after a GetShopPortalUrlAsync
        ''' call. The typed args carry Results, Error, Cancelled and UserState, so a subscriber
        ''' should check Error and Cancelled before using the result. The events below work the same
        ''' way for their own operations.
        ''' </summary>
        Public Event GetShopPortalUrlCompleted As GetShopPortalUrlCompletedEventHandler
        
        Public Event GetShopPortalSessionCompleted As GetShopPortalSessionCompletedEventHandler
        
        Public Event GetShopModulesCompleted As GetShopModulesCompletedEventHandler
        
        Public Event RequestAvailabilityCompleted As RequestAvailabilityCompletedEventHandler
        
        Public Event UpdateShoppingCartItemCompleted As UpdateShoppingCartItemCompletedEventHandler
        
        Public Event GetShoppingCartCompleted As GetShoppingCartCompletedEventHandler
        
        Public Event DeleteShoppingCartCompleted As DeleteShoppingCartCompletedEventHandler
        
        Public Event OrderShoppingCartCompleted As OrderShoppingCartCompletedEventHandler
        
        Public Event GetShoppingCartItemCountCompleted As GetShoppingCartItemCountCompletedEventHandler
        
        Public Event GetAanbiedingCompleted As GetAanbiedingCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and namespaces in the attribute must match the service contract. The
        ''' wrapped literal style sends the parameters as child elements named after them, in
        ''' declaration order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetShopPortalUrl", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetShopPortalUrl(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal remoteMessageHost As String) As String
            ' The name string must match this method's name so Invoke can find its SOAP metadata.
            ' The array order must match the parameter list. A SOAP fault from the server surfaces
            ' here as an exception.
            Dim results() As Object = Me.Invoke("GetShopPortalUrl", New Object() {apiKey, username, password, remoteMessageHost})
            ' results(0) holds the operation's return value. With Option Strict Off, CType
            ' performs the conversion at run time.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with no userState.
        ''' </summary>
        Public Overloads Sub GetShopPortalUrlAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal remoteMessageHost As String)
            Me.GetShopPortalUrlAsync(apiKey, username, password, remoteMessageHost, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is returned in the completion event and is also the key CancelAsync uses to
        ''' find this call.
        ''' </summary>
        Public Overloads Sub GetShopPortalUrlAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal remoteMessageHost As String, ByVal userState As Object)
            ' Lazy creation means one delegate serves every call to this operation.
            If (Me.GetShopPortalUrlOperationCompleted Is Nothing) Then
                Me.GetShopPortalUrlOperationCompleted = AddressOf Me.OnGetShopPortalUrlOperationCompleted
            End If
            ' Returns immediately. The result arrives later through the callback, which runs
            ' OnGetShopPortalUrlOperationCompleted.
            Me.InvokeAsync("GetShopPortalUrl", New Object() {apiKey, username, password, remoteMessageHost}, Me.GetShopPortalUrlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this with an InvokeCompletedEventArgs when the call finishes, fails
        ''' or is cancelled.
        ''' </summary>
        Private Sub OnGetShopPortalUrlOperationCompleted(ByVal arg As Object)
            ' GetShopPortalUrlCompletedEvent is the hidden backing field of the event. With no
            ' subscribers the outcome, including any error, is silently dropped.
            If (Not (Me.GetShopPortalUrlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies all four parts of the base args into the typed args, so callers do not
                ' have to unpack the object array.
                RaiseEvent GetShopPortalUrlCompleted(Me, New GetShopPortalUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a ThirdPartySessionRequest object as the fourth wrapped parameter and expects a
        ''' ThirdPartySessionResponse back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetShopPortalSession", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetShopPortalSession(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal requestData As ThirdPartySessionRequest) As ThirdPartySessionResponse
            Dim results() As Object = Me.Invoke("GetShopPortalSession", New Object() {apiKey, username, password, requestData})
            ' The response object deserialized from the reply comes back as results(0) and is cast
            ' to its declared type.
            Return CType(results(0),ThirdPartySessionResponse)
        End Function
        
        Public Overloads Sub GetShopPortalSessionAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal requestData As ThirdPartySessionRequest)
            Me.GetShopPortalSessionAsync(apiKey, username, password, requestData, Nothing)
        End Sub
        
        Public Overloads Sub GetShopPortalSessionAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal requestData As ThirdPartySessionRequest, ByVal userState As Object)
            If (Me.GetShopPortalSessionOperationCompleted Is Nothing) Then
                Me.GetShopPortalSessionOperationCompleted = AddressOf Me.OnGetShopPortalSessionOperationCompleted
            End If
            ' Same lazy-callback pattern as GetShopPortalUrlAsync, with requestData passed in
            ' fourth position.
            Me.InvokeAsync("GetShopPortalSession", New Object() {apiKey, username, password, requestData}, Me.GetShopPortalSessionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetShopPortalSessionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetShopPortalSessionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetShopPortalSessionCompleted(Me, New GetShopPortalSessionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the three credential strings and returns an array of ShopModuleBase.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetShopModules", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetShopModules(ByVal apiKey As String, ByVal username As String, ByVal password As String) As ShopModuleBase()
            Dim results() As Object = Me.Invoke("GetShopModules", New Object() {apiKey, username, password})
            ' The whole reply array is the single return value, so results(0) is cast to an array
            ' type rather than to one element.
            Return CType(results(0),ShopModuleBase())
        End Function
        
        Public Overloads Sub GetShopModulesAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String)
            Me.GetShopModulesAsync(apiKey, username, password, Nothing)
        End Sub
        
        Public Overloads Sub GetShopModulesAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.GetShopModulesOperationCompleted Is Nothing) Then
                Me.GetShopModulesOperationCompleted = AddressOf Me.OnGetShopModulesOperationCompleted
            End If
            ' The three-element argument array must keep the same order as the synchronous
            ' GetShopModules.
            Me.InvokeAsync("GetShopModules", New Object() {apiKey, username, password}, Me.GetShopModulesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetShopModulesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetShopModulesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetShopModulesCompleted(Me, New GetShopModulesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an array of ItemInfo and receives an ItemInfo array in reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/RequestAvailability", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequestAvailability(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal items() As ItemInfo) As ItemInfo()
            ' The items array travels as one parameter, the fourth element of the argument array.
            Dim results() As Object = Me.Invoke("RequestAvailability", New Object() {apiKey, username, password, items})
            Return CType(results(0),ItemInfo())
        End Function
        
        Public Overloads Sub RequestAvailabilityAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal items() As ItemInfo)
            Me.RequestAvailabilityAsync(apiKey, username, password, items, Nothing)
        End Sub
        
        Public Overloads Sub RequestAvailabilityAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal items() As ItemInfo, ByVal userState As Object)
            If (Me.RequestAvailabilityOperationCompleted Is Nothing) Then
                Me.RequestAvailabilityOperationCompleted = AddressOf Me.OnRequestAvailabilityOperationCompleted
            End If
            ' The items array is captured in the argument array when the call starts.
            Me.InvokeAsync("RequestAvailability", New Object() {apiKey, username, password, items}, Me.RequestAvailabilityOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequestAvailabilityOperationCompleted(ByVal arg As Object)
            If (Not (Me.RequestAvailabilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RequestAvailabilityCompleted(Me, New RequestAvailabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one ShoppingCartItemBase and returns an Integer from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/UpdateShoppingCartItem", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateShoppingCartItem(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal item As ShoppingCartItemBase) As Integer
            Dim results() As Object = Me.Invoke("UpdateShoppingCartItem", New Object() {apiKey, username, password, item})
            ' CType converts the boxed result to Integer.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UpdateShoppingCartItemAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal item As ShoppingCartItemBase)
            Me.UpdateShoppingCartItemAsync(apiKey, username, password, item, Nothing)
        End Sub
        
        Public Overloads Sub UpdateShoppingCartItemAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal item As ShoppingCartItemBase, ByVal userState As Object)
            If (Me.UpdateShoppingCartItemOperationCompleted Is Nothing) Then
                Me.UpdateShoppingCartItemOperationCompleted = AddressOf Me.OnUpdateShoppingCartItemOperationCompleted
            End If
            ' Completion reaches UpdateShoppingCartItemCompleted, whose args hold the Integer
            ' result in Results.
            Me.InvokeAsync("UpdateShoppingCartItem", New Object() {apiKey, username, password, item}, Me.UpdateShoppingCartItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateShoppingCartItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateShoppingCartItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateShoppingCartItemCompleted(Me, New UpdateShoppingCartItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three credential parameters as GetShopModules; the reply is an array of
        ''' ShoppingCartItemBase.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetShoppingCart", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetShoppingCart(ByVal apiKey As String, ByVal username As String, ByVal password As String) As ShoppingCartItemBase()
            Dim results() As Object = Me.Invoke("GetShoppingCart", New Object() {apiKey, username, password})
            Return CType(results(0),ShoppingCartItemBase())
        End Function
        
        Public Overloads Sub GetShoppingCartAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String)
            Me.GetShoppingCartAsync(apiKey, username, password, Nothing)
        End Sub
        
        Public Overloads Sub GetShoppingCartAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.GetShoppingCartOperationCompleted Is Nothing) Then
                Me.GetShoppingCartOperationCompleted = AddressOf Me.OnGetShoppingCartOperationCompleted
            End If
            ' Completion is routed through OnGetShoppingCartOperationCompleted.
            Me.InvokeAsync("GetShoppingCart", New Object() {apiKey, username, password}, Me.GetShoppingCartOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetShoppingCartOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetShoppingCartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetShoppingCartCompleted(Me, New GetShoppingCartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the credentials and returns the service's Boolean result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/DeleteShoppingCart", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteShoppingCart(ByVal apiKey As String, ByVal username As String, ByVal password As String) As Boolean
            Dim results() As Object = Me.Invoke("DeleteShoppingCart", New Object() {apiKey, username, password})
            ' The boxed Boolean in results(0) is unboxed here.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteShoppingCartAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String)
            Me.DeleteShoppingCartAsync(apiKey, username, password, Nothing)
        End Sub
        
        Public Overloads Sub DeleteShoppingCartAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.DeleteShoppingCartOperationCompleted Is Nothing) Then
                Me.DeleteShoppingCartOperationCompleted = AddressOf Me.OnDeleteShoppingCartOperationCompleted
            End If
            ' The Boolean result reaches subscribers of DeleteShoppingCartCompleted.
            Me.InvokeAsync("DeleteShoppingCart", New Object() {apiKey, username, password}, Me.DeleteShoppingCartOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteShoppingCartOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteShoppingCartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteShoppingCartCompleted(Me, New DeleteShoppingCartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a ShoppingCartOrderRequest and returns a ShoppingCartOrderResponse, in the same
        ''' shape as GetShopPortalSession.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/OrderShoppingCart", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderShoppingCart(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal requestData As ShoppingCartOrderRequest) As ShoppingCartOrderResponse
            Dim results() As Object = Me.Invoke("OrderShoppingCart", New Object() {apiKey, username, password, requestData})
            Return CType(results(0),ShoppingCartOrderResponse)
        End Function
        
        Public Overloads Sub OrderShoppingCartAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal requestData As ShoppingCartOrderRequest)
            Me.OrderShoppingCartAsync(apiKey, username, password, requestData, Nothing)
        End Sub
        
        Public Overloads Sub OrderShoppingCartAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal requestData As ShoppingCartOrderRequest, ByVal userState As Object)
            If (Me.OrderShoppingCartOperationCompleted Is Nothing) Then
                Me.OrderShoppingCartOperationCompleted = AddressOf Me.OnOrderShoppingCartOperationCompleted
            End If
            ' requestData is the fourth argument, as in the blocking OrderShoppingCart.
            Me.InvokeAsync("OrderShoppingCart", New Object() {apiKey, username, password, requestData}, Me.OrderShoppingCartOperationCompleted, userState)
        End Sub
        
        Private Sub OnOrderShoppingCartOperationCompleted(ByVal arg As Object)
            If (Not (Me.OrderShoppingCartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OrderShoppingCartCompleted(Me, New OrderShoppingCartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer from a call that takes only the credentials.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetShoppingCartItemCount", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetShoppingCartItemCount(ByVal apiKey As String, ByVal username As String, ByVal password As String) As Integer
            Dim results() As Object = Me.Invoke("GetShoppingCartItemCount", New Object() {apiKey, username, password})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetShoppingCartItemCountAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String)
            Me.GetShoppingCartItemCountAsync(apiKey, username, password, Nothing)
        End Sub
        
        Public Overloads Sub GetShoppingCartItemCountAsync(ByVal apiKey As String, ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.GetShoppingCartItemCountOperationCompleted Is Nothing) Then
                Me.GetShoppingCartItemCountOperationCompleted = AddressOf Me.OnGetShoppingCartItemCountOperationCompleted
            End If
            ' Completion goes through OnGetShoppingCartItemCountOperationCompleted.
            Me.InvokeAsync("GetShoppingCartItemCount", New Object() {apiKey, username, password}, Me.GetShoppingCartItemCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetShoppingCartItemCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetShoppingCartItemCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetShoppingCartItemCountCompleted(Me, New GetShoppingCartItemCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other operations, this one sends only apiKey and aanbiedingID, with no
        ''' username or password, and returns an array of Aanbieding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetAanbieding", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAanbieding(ByVal apiKey As String, ByVal aanbiedingID As String) As Aanbieding()
            ' The two-element argument array must match the two parameters in order.
            Dim results() As Object = Me.Invoke("GetAanbieding", New Object() {apiKey, aanbiedingID})
            Return CType(results(0),Aanbieding())
        End Function
        
        Public Overloads Sub GetAanbiedingAsync(ByVal apiKey As String, ByVal aanbiedingID As String)
            Me.GetAanbiedingAsync(apiKey, aanbiedingID, Nothing)
        End Sub
        
        Public Overloads Sub GetAanbiedingAsync(ByVal apiKey As String, ByVal aanbiedingID As String, ByVal userState As Object)
            If (Me.GetAanbiedingOperationCompleted Is Nothing) Then
                Me.GetAanbiedingOperationCompleted = AddressOf Me.OnGetAanbiedingOperationCompleted
            End If
            ' The same two values are passed as in the blocking form.
            Me.InvokeAsync("GetAanbieding", New Object() {apiKey, aanbiedingID}, Me.GetAanbiedingOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAanbiedingOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAanbiedingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAanbiedingCompleted(Me, New GetAanbiedingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which looks up the pending asynchronous call by its
        ''' userState. Calls started through the overloads without userState passed Nothing as that
        ''' key.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL counts as a local development endpoint. Both the constructor and
        ''' the Url setter rely on it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing Url is treated as non-local, so it never triggers or keeps automatic
            ' credentials.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Parsing requires an absolute URI, so a relative or malformed string throws here
            ' rather than returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host or port is treated as remote.
            Return false
        End Function
    End Class
    
End Namespace

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Namespace wsUserInterface
    
    ''' <summary>
    ''' SOAP client for the ordering service. Every operation takes appID, appSecret, userLogin and
    ''' userPassword first, in that order, and sends them in the body of each request. Their
    ''' protection on the wire therefore depends on the scheme of Url. Each operation has a blocking
    ''' method, two Async overloads and a private completion handler that raises a matching event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="UserInterfaceSoap", [Namespace]:="http://prinevia.com/")>  _
    Public Class UserInterface
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has its own cached completion delegate, filled in lazily by its Async
        ''' method. A Nothing here only means that operation has not yet been called asynchronously.
        ''' </summary>
        Private GetDeliveryDatesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetDeliveryTimesAsync. Once set, it points at
        ''' OnGetDeliveryTimesOperationCompleted. Both GetDeliveryTimesAsync overloads use it,
        ''' because the shorter one forwards to the longer.
        ''' </summary>
        Private GetDeliveryTimesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate to OnGetTakeawayDatesOperationCompleted. Nothing in this class sets
        ''' it back to Nothing, so after the first GetTakeawayDatesAsync call it stays set for the
        ''' client's lifetime.
        ''' </summary>
        Private GetTakeawayDatesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for finished GetTakeawayTimes calls. It is bound to this instance, so the event
        ''' it leads to always names this client as sender.
        ''' </summary>
        Private GetTakeawayTimesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created by the first GetUserIDAsync call and passed to InvokeAsync by every later one.
        ''' </summary>
        Private GetUserIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetOrCreateUserIDAsync, whose requests carry version as a fifth
        ''' value after the four credentials.
        ''' </summary>
        Private GetOrCreateUserIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Routes finished ImportItem calls, with their Boolean result, to
        ''' OnImportItemOperationCompleted.
        ''' </summary>
        Private ImportItemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for ImportItemExAsync. It is kept apart from ImportItem's, so each
        ''' operation raises only its own event.
        ''' </summary>
        Private ImportItemExOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for ImportItemExWithPriceAsync, the only import operation here that
        ''' also sends a price.
        ''' </summary>
        Private ImportItemExWithPriceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for ImportItemObjectAsync, whose request carries a whole BasketItem
        ''' instead of separate item fields.
        ''' </summary>
        Private ImportItemObjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for OrderBasketAsync. In the asynchronous path, the returned String
        ''' reaches callers only through the handler this points to.
        ''' </summary>
        Private OrderBasketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for OrderBasketAtSupplierAsync. It is separate from OrderBasket's,
        ''' although the two requests differ only by orderSupplier.
        ''' </summary>
        Private OrderBasketAtSupplierOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetLogoAsync, whose result is a byte array.
        ''' </summary>
        Private GetLogoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetLCDBitmapAsync, whose result is also a byte array.
        ''' </summary>
        Private GetLCDBitmapOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetOfferAsync, whose result is a DataSet.
        ''' </summary>
        Private GetOfferOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetCreditsAsync, whose result is an Integer.
        ''' </summary>
        Private GetCreditsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetWholesalerAsync, one of three orderID lookups that each keep
        ''' their own delegate.
        ''' </summary>
        Private GetWholesalerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetSupplierAsync, the second orderID lookup.
        ''' </summary>
        Private GetSupplierOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetOrderAsync, the third orderID lookup.
        ''' </summary>
        Private GetOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for ClearBasketAsync, whose result is a Boolean.
        ''' </summary>
        Private ClearBasketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetBasketAsync, whose result is a DataSet.
        ''' </summary>
        Private GetBasketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetBasketCompleteAsync. It is not shared with GetBasket, so a
        ''' GetBasketComplete result never arrives in GetBasketCompleted.
        ''' </summary>
        Private GetBasketCompleteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetNearestSuppliersAsync, whose result is a DataSet.
        ''' </summary>
        Private GetNearestSuppliersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for SetSupplierAsync, whose result is a Boolean.
        ''' </summary>
        Private SetSupplierOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetContactInfoSupplierAsync, whose result is a naw object.
        ''' </summary>
        Private GetContactInfoSupplierOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetContactInfoCustomerAsync. It also yields naw, but through its
        ''' own handler and event.
        ''' </summary>
        Private GetContactInfoCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential choice belongs to the caller, or when the starting URL was not
        ''' local. The Url setter reads it to decide whether it may clear credentials it turned on
        ''' itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor has to finish first. The Url assignment below goes through the
            ' shadowed setter, which reads MyBase.Url before it stores the new value.
            MyBase.New
            ' The endpoint comes from application settings, so each build or deployment can point
            ' at a different server without code changes. An empty setting leaves Url empty, and
            ' the first call fails rather than the constructor.
            Me.Url = My.MySettings.Default.EasyWork_Core_wsUserInterface_UserInterface
            ' A local service gets the process's default credentials automatically. The flag stays
            ' False so that a later move to a non-local Url turns them back off.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials setter. That setter stores
                ' True in the base property and also sets useDefaultCredentialsSetExplicitly to
                ' True.
                Me.UseDefaultCredentials = true
                ' This has to come after the line above, because it undoes the True that the
                ' shadowed setter just stored. In the reverse order the flag would end True, and
                ' the Url setter's condition could never hold.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other URL the flag is set from the start. The Url setter then never
                ' alters UseDefaultCredentials, whatever address is assigned later.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows is not an override, so the credential logic here runs only when the client is
        ''' used through this class's type. Code holding it as SoapHttpClientProtocol sets the base
        ''' Url directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Returns the base value unchanged. It therefore also shows assignments made
                ' through a reference typed as SoapHttpClientProtocol, which skip the setter
                ' below.
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag stays False. Nothing here
                    ' turns credentials back on. If Url later returns to a local address, they
                    ' stay off until the caller sets UseDefaultCredentials.
                    MyBase.UseDefaultCredentials = false
                End If
                ' This must stay after the check above. Assigning first would make the check
                ' compare the new URL with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any caller assignment is recorded as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reports the base value, whether the constructor, the Url setter or a caller last
                ' set it.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base object holds the credential setting itself. This class only records
                ' that a caller made the choice.
                MyBase.UseDefaultCredentials = value
                ' Any assignment, including False, marks the choice as explicit. From then on the
                ' Url setter leaves UseDefaultCredentials as the caller set it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetDeliveryDatesCompleted As GetDeliveryDatesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDeliveryTimesCompleted As GetDeliveryTimesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTakeawayDatesCompleted As GetTakeawayDatesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTakeawayTimesCompleted As GetTakeawayTimesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUserIDCompleted As GetUserIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrCreateUserIDCompleted As GetOrCreateUserIDCompletedEventHandler
        
        '''<remarks/>
        Public Event ImportItemCompleted As ImportItemCompletedEventHandler
        
        '''<remarks/>
        Public Event ImportItemExCompleted As ImportItemExCompletedEventHandler
        
        '''<remarks/>
        Public Event ImportItemExWithPriceCompleted As ImportItemExWithPriceCompletedEventHandler
        
        '''<remarks/>
        Public Event ImportItemObjectCompleted As ImportItemObjectCompletedEventHandler
        
        '''<remarks/>
        Public Event OrderBasketCompleted As OrderBasketCompletedEventHandler
        
        '''<remarks/>
        Public Event OrderBasketAtSupplierCompleted As OrderBasketAtSupplierCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLogoCompleted As GetLogoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLCDBitmapCompleted As GetLCDBitmapCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOfferCompleted As GetOfferCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCreditsCompleted As GetCreditsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWholesalerCompleted As GetWholesalerCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSupplierCompleted As GetSupplierCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrderCompleted As GetOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event ClearBasketCompleted As ClearBasketCompletedEventHandler
        
        '''<remarks/>
        Public Event GetBasketCompleted As GetBasketCompletedEventHandler
        
        '''<remarks/>
        Public Event GetBasketCompleteCompleted As GetBasketCompleteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNearestSuppliersCompleted As GetNearestSuppliersCompletedEventHandler
        
        '''<remarks/>
        Public Event SetSupplierCompleted As SetSupplierCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactInfoSupplierCompleted As GetContactInfoSupplierCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactInfoCustomerCompleted As GetContactInfoCustomerCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetDeliveryDates", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDeliveryDates(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As Date()
            ' Invoke finds the method to call by this name among this class's methods and
            ' serializes the array by position. The string, the argument order and the
            ' SoapDocumentMethod attribute above must therefore agree with the signature. A server
            ' fault is thrown as SoapException and a network failure as WebException.
            Dim results() As Object = Me.Invoke("GetDeliveryDates", New Object() {appID, appSecret, userLogin, userPassword})
            ' The response carries one return value, always at index 0. It is cast straight to the
            ' declared type, so a change of type on the service side shows up here as a cast
            ' failure.
            Return CType(results(0),Date())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDeliveryDatesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Passing Nothing as userState gives the call no token, so CancelAsync cannot single
            ' it out. Use the other overload with a distinct object when a call may need
            ' cancelling.
            Me.GetDeliveryDatesAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDeliveryDatesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            ' The callback delegate is created on the first async call and reused for all later
            ' ones. Every pending GetDeliveryDates call completes through this one method.
            If (Me.GetDeliveryDatesOperationCompleted Is Nothing) Then
                ' Every value stored here points to the same handler on this instance. Reusing the
                ' cached delegate therefore behaves exactly like creating a new one for each call.
                Me.GetDeliveryDatesOperationCompleted = AddressOf Me.OnGetDeliveryDatesOperationCompleted
            End If
            ' Returns at once. A transport or SOAP failure does not throw here; it arrives in the
            ' Error of the completion event. The callback is posted through the context captured
            ' when the call starts, so a UI caller gets the event on its UI thread.
            Me.InvokeAsync("GetDeliveryDates", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetDeliveryDatesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync posts this through the context captured when the call started. With no
        ''' synchronization context, for example in a console process, it runs on a thread-pool
        ''' thread instead.
        ''' </summary>
        Private Sub OnGetDeliveryDatesOperationCompleted(ByVal arg As Object)
            ' This reads the hidden backing field of the event, which is Nothing while no handler
            ' is attached. Without a handler the result is dropped. That includes any error or
            ' cancellation, so a failed async call then goes unnoticed.
            If (Not (Me.GetDeliveryDatesCompletedEvent) Is Nothing) Then
                ' The cast expects the InvokeCompletedEventArgs that InvokeAsync posts to this
                ' callback. Any other object would throw InvalidCastException inside the posted
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the result, error, cancellation flag and userState of the finished call
                ' into the operation-specific event args. The sender is this client, not the
                ' thread that ran the request.
                RaiseEvent GetDeliveryDatesCompleted(Me, New GetDeliveryDatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetDeliveryTimes", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDeliveryTimes(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As Date()
            ' Blocks the calling thread until the response arrives or the base Timeout elapses.
            ' Called from a UI thread, this leaves the interface unresponsive for that time.
            Dim results() As Object = Me.Invoke("GetDeliveryTimes", New Object() {appID, appSecret, userLogin, userPassword})
            ' CType turns a Nothing element into a Nothing array. Callers that index the result
            ' should test for Nothing first.
            Return CType(results(0),Date())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDeliveryTimesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' The shorter overload only adds a Nothing userState. Both overloads therefore share
            ' one delegate and one completion path.
            Me.GetDeliveryTimesAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDeliveryTimesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            ' This test runs on every call, but the delegate is created only the first time.
            If (Me.GetDeliveryTimesOperationCompleted Is Nothing) Then
                Me.GetDeliveryTimesOperationCompleted = AddressOf Me.OnGetDeliveryTimesOperationCompleted
            End If
            ' Same pattern as GetDeliveryDatesAsync: returns at once, and failures arrive in the
            ' completion event.
            Me.InvokeAsync("GetDeliveryTimes", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetDeliveryTimesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDeliveryTimesOperationCompleted(ByVal arg As Object)
            ' VB's RaiseEvent already does nothing when no handler is attached. This explicit test
            ' also skips the cast and the allocation of the event args in that case.
            If (Not (Me.GetDeliveryTimesCompletedEvent) Is Nothing) Then
                ' invokeArgs.Results is the whole object array from the response. It is handed to
                ' the event args as a whole, not just element 0.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Dropped when no GetDeliveryTimesCompleted handler is attached.
                RaiseEvent GetDeliveryTimesCompleted(Me, New GetDeliveryTimesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetTakeawayDates", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTakeawayDates(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As Date()
            ' Sends the same four credentials in the same order as GetDeliveryDates. Only the
            ' operation name and SOAP action differ, so those alone tell the service which list to
            ' return.
            Dim results() As Object = Me.Invoke("GetTakeawayDates", New Object() {appID, appSecret, userLogin, userPassword})
            ' Each call returns a new array deserialized from its own response. Changing it does
            ' not affect the result of any other call.
            Return CType(results(0),Date())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTakeawayDatesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Forwards with a Nothing userState. To tell several pending GetTakeawayDates calls
            ' apart in the completed event, use the five-argument overload.
            Me.GetTakeawayDatesAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTakeawayDatesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetTakeawayDatesOperationCompleted Is Nothing) Then
                ' Created on the first asynchronous GetTakeawayDates call and kept from then on.
                Me.GetTakeawayDatesOperationCompleted = AddressOf Me.OnGetTakeawayDatesOperationCompleted
            End If
            ' The argument values are boxed into the array at this point. Changing the caller's
            ' variables after this returns does not alter the request.
            Me.InvokeAsync("GetTakeawayDates", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetTakeawayDatesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetTakeawayDatesAsync call, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnGetTakeawayDatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTakeawayDatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Every handler attached to GetTakeawayDatesCompleted runs in turn inside this
                ' callback, in the order it was added. An exception from one handler stops the
                ' rest and leaves this method uncaught.
                RaiseEvent GetTakeawayDatesCompleted(Me, New GetTakeawayDatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetTakeawayTimes", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTakeawayTimes(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As Date()
            ' Like the other Date-array calls, this holds the calling thread for the whole round
            ' trip.
            Dim results() As Object = Me.Invoke("GetTakeawayTimes", New Object() {appID, appSecret, userLogin, userPassword})
            ' This operation has no out parameters, so element 0 is the only value in results that
            ' is read.
            Return CType(results(0),Date())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTakeawayTimesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Forwards the four credentials unchanged and adds a Nothing userState.
            Me.GetTakeawayTimesAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTakeawayTimesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetTakeawayTimesOperationCompleted Is Nothing) Then
                ' Bound once to OnGetTakeawayTimesOperationCompleted, and reused by every later
                ' call.
                Me.GetTakeawayTimesOperationCompleted = AddressOf Me.OnGetTakeawayTimesOperationCompleted
            End If
            ' Returns without waiting for the response. No result exists until
            ' GetTakeawayTimesCompleted fires.
            Me.InvokeAsync("GetTakeawayTimes", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetTakeawayTimesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished GetTakeawayTimesAsync call, on the context captured when that
        ''' call started.
        ''' </summary>
        Private Sub OnGetTakeawayTimesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTakeawayTimesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion event receives this client as sender and the userState given to
                ' the five-argument overload.
                RaiseEvent GetTakeawayTimesCompleted(Me, New GetTakeawayTimesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetUserID", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserID(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As Integer
            ' If Invoke throws, no ID is produced at all. Callers that need a fallback must catch
            ' the exception around this call.
            Dim results() As Object = Me.Invoke("GetUserID", New Object() {appID, appSecret, userLogin, userPassword})
            ' The service's integer answer is returned as is. This client attaches no meaning to
            ' particular values such as zero.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUserIDAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Passes Nothing as userState, so the completed event reports Nothing as UserState for
            ' this call.
            Me.GetUserIDAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUserIDAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetUserIDOperationCompleted Is Nothing) Then
                ' Bound to this instance's OnGetUserIDOperationCompleted and kept for later calls.
                Me.GetUserIDOperationCompleted = AddressOf Me.OnGetUserIDOperationCompleted
            End If
            ' Several GetUserID calls started on one client can complete in any order. A distinct
            ' userState per call is the only way to match each ID to its request.
            Me.InvokeAsync("GetUserID", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetUserIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The single completion path for every GetUserIDAsync call on this client.
        ''' </summary>
        Private Sub OnGetUserIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result reaches handlers only through these event args. No field on
                ' this client keeps it.
                RaiseEvent GetUserIDCompleted(Me, New GetUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetOrCreateUserID", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrCreateUserID(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal version As Integer) As Integer
            ' version is passed through unchanged as the fifth argument. Reordering the array
            ' would send it in another parameter's slot.
            Dim results() As Object = Me.Invoke("GetOrCreateUserID", New Object() {appID, appSecret, userLogin, userPassword, version})
            ' VB's CType turns a Nothing element into 0, so a 0 returned here cannot be told apart
            ' from an explicit 0 in the response.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrCreateUserIDAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal version As Integer)
            ' Keeps version in fifth position and adds a Nothing userState as the sixth argument.
            Me.GetOrCreateUserIDAsync(appID, appSecret, userLogin, userPassword, version, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrCreateUserIDAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal version As Integer, ByVal userState As Object)
            If (Me.GetOrCreateUserIDOperationCompleted Is Nothing) Then
                ' Created the first time GetOrCreateUserIDAsync runs, then reused.
                Me.GetOrCreateUserIDOperationCompleted = AddressOf Me.OnGetOrCreateUserIDOperationCompleted
            End If
            ' Returns at once. The integer result arrives in GetOrCreateUserIDCompleted.
            Me.InvokeAsync("GetOrCreateUserID", New Object() {appID, appSecret, userLogin, userPassword, version}, Me.GetOrCreateUserIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetOrCreateUserIDAsync call, including failed and cancelled ones.
        ''' </summary>
        Private Sub OnGetOrCreateUserIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrCreateUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Each handler receives its own new event args object for this completion.
                RaiseEvent GetOrCreateUserIDCompleted(Me, New GetOrCreateUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/ImportItem", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportItem(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String) As Boolean
            ' Eleven arguments go in the exact order of the signature. itemCount and itemGroup are
            ' sent as given, with no range check here.
            Dim results() As Object = Me.Invoke("ImportItem", New Object() {appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemDescription, itemCount, carType, carLicensePlate, orderRowReference})
            ' A Nothing element converts to False, which reads the same as an explicit False from
            ' the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ImportItemAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String)
            ' Forwards all eleven values in signature order and adds a Nothing userState as the
            ' twelfth argument.
            Me.ImportItemAsync(appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemDescription, itemCount, carType, carLicensePlate, orderRowReference, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ImportItemAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String, ByVal userState As Object)
            If (Me.ImportItemOperationCompleted Is Nothing) Then
                ' Bound to OnImportItemOperationCompleted on the first asynchronous ImportItem
                ' call.
                Me.ImportItemOperationCompleted = AddressOf Me.OnImportItemOperationCompleted
            End If
            ' Returns at once. The Boolean result arrives in ImportItemCompleted.
            Me.InvokeAsync("ImportItem", New Object() {appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemDescription, itemCount, carType, carLicensePlate, orderRowReference}, Me.ImportItemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished ImportItemAsync call on this client.
        ''' </summary>
        Private Sub OnImportItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImportItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this client, so one handler attached to several clients can tell
                ' them apart by sender.
                RaiseEvent ImportItemCompleted(Me, New ImportItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/ImportItemEx", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportItemEx(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemSource As Integer, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String) As Boolean
            ' Same as ImportItem, plus itemSource placed after itemNumber. The array order must
            ' follow that position.
            Dim results() As Object = Me.Invoke("ImportItemEx", New Object() {appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemSource, itemDescription, itemCount, carType, carLicensePlate, orderRowReference})
            ' A failed call throws instead of returning, so a False result and an exception are
            ' different outcomes for the caller.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ImportItemExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemSource As Integer, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String)
            ' Forwarding keeps itemSource in seventh position, matching the longer overload and
            ' the request array.
            Me.ImportItemExAsync(appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemSource, itemDescription, itemCount, carType, carLicensePlate, orderRowReference, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ImportItemExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemSource As Integer, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String, ByVal userState As Object)
            If (Me.ImportItemExOperationCompleted Is Nothing) Then
                ' Bound once to OnImportItemExOperationCompleted.
                Me.ImportItemExOperationCompleted = AddressOf Me.OnImportItemExOperationCompleted
            End If
            ' Returns at once. The Boolean result arrives in ImportItemExCompleted.
            Me.InvokeAsync("ImportItemEx", New Object() {appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemSource, itemDescription, itemCount, carType, carLicensePlate, orderRowReference}, Me.ImportItemExOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished ImportItemExAsync call, whatever its outcome.
        ''' </summary>
        Private Sub OnImportItemExOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImportItemExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed on as InvokeAsync reported them, so
                ' handlers see the same state the base class recorded.
                RaiseEvent ImportItemExCompleted(Me, New ImportItemExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/ImportItemExWithPrice", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportItemExWithPrice(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemSource As Integer, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal itemPrice As Double, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String) As Boolean
            ' itemPrice is a Double, so decimal amounts are carried approximately. For example,
            ' 19.99 is stored as the nearest binary value, not exactly.
            Dim results() As Object = Me.Invoke("ImportItemExWithPrice", New Object() {appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemSource, itemDescription, itemCount, itemPrice, carType, carLicensePlate, orderRowReference})
            ' itemPrice is written as an XML double. NaN and infinities are not filtered here, and
            ' go out in the form the serializer writes them.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ImportItemExWithPriceAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemSource As Integer, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal itemPrice As Double, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String)
            ' Passes thirteen values plus a Nothing userState. itemPrice sits between itemCount
            ' and carType in both overloads and in the array.
            Me.ImportItemExWithPriceAsync(appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemSource, itemDescription, itemCount, itemPrice, carType, carLicensePlate, orderRowReference, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ImportItemExWithPriceAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal itemGroup As Integer, ByVal itemNumber As String, ByVal itemSource As Integer, ByVal itemDescription As String, ByVal itemCount As Integer, ByVal itemPrice As Double, ByVal carType As String, ByVal carLicensePlate As String, ByVal orderRowReference As String, ByVal userState As Object)
            If (Me.ImportItemExWithPriceOperationCompleted Is Nothing) Then
                ' Bound once to OnImportItemExWithPriceOperationCompleted.
                Me.ImportItemExWithPriceOperationCompleted = AddressOf Me.OnImportItemExWithPriceOperationCompleted
            End If
            ' Returns at once. The Boolean result arrives in ImportItemExWithPriceCompleted.
            Me.InvokeAsync("ImportItemExWithPrice", New Object() {appID, appSecret, userLogin, userPassword, itemGroup, itemNumber, itemSource, itemDescription, itemCount, itemPrice, carType, carLicensePlate, orderRowReference}, Me.ImportItemExWithPriceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished ImportItemExWithPriceAsync call.
        ''' </summary>
        Private Sub OnImportItemExWithPriceOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImportItemExWithPriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean result and any error reach callers only through these event args.
                RaiseEvent ImportItemExWithPriceCompleted(Me, New ImportItemExWithPriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/ImportItemObject", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportItemObject(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal item As BasketItem) As Boolean
            ' The BasketItem object is serialized as one XML element. Its public members decide
            ' what reaches the service.
            Dim results() As Object = Me.Invoke("ImportItemObject", New Object() {appID, appSecret, userLogin, userPassword, item})
            ' A Nothing item goes into the array like any other value. How it is written, and how
            ' the service answers, is not decided by this method.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ImportItemObjectAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal item As BasketItem)
            ' Passes the same item reference on without copying it. Leaving the object unchanged
            ' until ImportItemObjectCompleted fires keeps the sent data predictable.
            Me.ImportItemObjectAsync(appID, appSecret, userLogin, userPassword, item, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ImportItemObjectAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal item As BasketItem, ByVal userState As Object)
            If (Me.ImportItemObjectOperationCompleted Is Nothing) Then
                ' Bound once to OnImportItemObjectOperationCompleted.
                Me.ImportItemObjectOperationCompleted = AddressOf Me.OnImportItemObjectOperationCompleted
            End If
            ' Returns at once. The Boolean result arrives in ImportItemObjectCompleted.
            Me.InvokeAsync("ImportItemObject", New Object() {appID, appSecret, userLogin, userPassword, item}, Me.ImportItemObjectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished ImportItemObjectAsync call.
        ''' </summary>
        Private Sub OnImportItemObjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImportItemObjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the finished call's state, not the BasketItem that was sent.
                RaiseEvent ImportItemObjectCompleted(Me, New ImportItemObjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/OrderBasket", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderBasket(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderDeliveryMode As Integer, ByVal orderDeliveryDate As Date, ByVal orderReference As String, ByVal orderRemarks As String) As String
            ' orderDeliveryDate is serialized as an XML date-time, so its Kind affects how the
            ' time is written. The order reference comes back as the returned String.
            Dim results() As Object = Me.Invoke("OrderBasket", New Object() {appID, appSecret, userLogin, userPassword, orderDeliveryMode, orderDeliveryDate, orderReference, orderRemarks})
            ' For String, CType turns a Nothing element into Nothing. Callers should test the
            ' returned reference before using it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OrderBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderDeliveryMode As Integer, ByVal orderDeliveryDate As Date, ByVal orderReference As String, ByVal orderRemarks As String)
            ' orderDeliveryDate is a value type, so the call gets its own copy. Later changes to
            ' the caller's variable do not affect the request.
            Me.OrderBasketAsync(appID, appSecret, userLogin, userPassword, orderDeliveryMode, orderDeliveryDate, orderReference, orderRemarks, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OrderBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderDeliveryMode As Integer, ByVal orderDeliveryDate As Date, ByVal orderReference As String, ByVal orderRemarks As String, ByVal userState As Object)
            If (Me.OrderBasketOperationCompleted Is Nothing) Then
                ' Bound once to OnOrderBasketOperationCompleted.
                Me.OrderBasketOperationCompleted = AddressOf Me.OnOrderBasketOperationCompleted
            End If
            ' Returns at once. The order reference and any error arrive only through
            ' OrderBasketCompleted, so a handler must be attached before calling.
            Me.InvokeAsync("OrderBasket", New Object() {appID, appSecret, userLogin, userPassword, orderDeliveryMode, orderDeliveryDate, orderReference, orderRemarks}, Me.OrderBasketOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished OrderBasketAsync call, including failed and cancelled ones.
        ''' </summary>
        Private Sub OnOrderBasketOperationCompleted(ByVal arg As Object)
            If (Not (Me.OrderBasketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Without an OrderBasketCompleted handler, the outcome of the order, including any
                ' error, is discarded.
                RaiseEvent OrderBasketCompleted(Me, New OrderBasketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/OrderBasketAtSupplier", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderBasketAtSupplier(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderDeliveryMode As Integer, ByVal orderDeliveryDate As Date, ByVal orderReference As String, ByVal orderRemarks As String, ByVal orderSupplier As Integer) As String
            ' Same as OrderBasket, plus orderSupplier appended last in the argument array.
            Dim results() As Object = Me.Invoke("OrderBasketAtSupplier", New Object() {appID, appSecret, userLogin, userPassword, orderDeliveryMode, orderDeliveryDate, orderReference, orderRemarks, orderSupplier})
            ' The String answer is returned unchanged. As with OrderBasket, a Nothing element
            ' comes back as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OrderBasketAtSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderDeliveryMode As Integer, ByVal orderDeliveryDate As Date, ByVal orderReference As String, ByVal orderRemarks As String, ByVal orderSupplier As Integer)
            ' orderSupplier is the ninth value in both overloads, ahead of userState.
            Me.OrderBasketAtSupplierAsync(appID, appSecret, userLogin, userPassword, orderDeliveryMode, orderDeliveryDate, orderReference, orderRemarks, orderSupplier, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OrderBasketAtSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderDeliveryMode As Integer, ByVal orderDeliveryDate As Date, ByVal orderReference As String, ByVal orderRemarks As String, ByVal orderSupplier As Integer, ByVal userState As Object)
            If (Me.OrderBasketAtSupplierOperationCompleted Is Nothing) Then
                ' Bound once to OnOrderBasketAtSupplierOperationCompleted.
                Me.OrderBasketAtSupplierOperationCompleted = AddressOf Me.OnOrderBasketAtSupplierOperationCompleted
            End If
            ' Returns at once. The outcome arrives only through OrderBasketAtSupplierCompleted.
            Me.InvokeAsync("OrderBasketAtSupplier", New Object() {appID, appSecret, userLogin, userPassword, orderDeliveryMode, orderDeliveryDate, orderReference, orderRemarks, orderSupplier}, Me.OrderBasketAtSupplierOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when OrderBasketAtSupplierAsync was called.
        ''' </summary>
        Private Sub OnOrderBasketAtSupplierOperationCompleted(ByVal arg As Object)
            If (Not (Me.OrderBasketAtSupplierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Without an OrderBasketAtSupplierCompleted handler, the outcome, including any
                ' error, is discarded.
                RaiseEvent OrderBasketAtSupplierCompleted(Me, New OrderBasketAtSupplierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetLogo", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLogo(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal logoWidth As Integer, ByVal logoBackColor As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The bytes arrive base64-encoded, as the XmlElement attribute on the return value
            ' declares. They are decoded into the array before this method returns.
            Dim results() As Object = Me.Invoke("GetLogo", New Object() {appID, appSecret, userLogin, userPassword, logoWidth, logoBackColor})
            ' Base64 uses four characters per three bytes. A 30,000-byte image therefore takes
            ' 40,000 characters in the response, and the array returned here holds the decoded
            ' 30,000 bytes.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLogoAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal logoWidth As Integer, ByVal logoBackColor As String)
            ' logoWidth and logoBackColor pass through unchanged. This client checks neither the
            ' width nor the color text.
            Me.GetLogoAsync(appID, appSecret, userLogin, userPassword, logoWidth, logoBackColor, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLogoAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal logoWidth As Integer, ByVal logoBackColor As String, ByVal userState As Object)
            If (Me.GetLogoOperationCompleted Is Nothing) Then
                ' Bound once to OnGetLogoOperationCompleted.
                Me.GetLogoOperationCompleted = AddressOf Me.OnGetLogoOperationCompleted
            End If
            ' Returns at once. The decoded bytes arrive in GetLogoCompleted.
            Me.InvokeAsync("GetLogo", New Object() {appID, appSecret, userLogin, userPassword, logoWidth, logoBackColor}, Me.GetLogoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetLogoAsync call.
        ''' </summary>
        Private Sub OnGetLogoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLogoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The decoded bytes travel inside the event args. This client does not keep them.
                RaiseEvent GetLogoCompleted(Me, New GetLogoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetLCDBitmap", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLCDBitmap(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal lcdType As Integer, ByVal lcdCustomText As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' lcdType and lcdCustomText are sent as given. The returned image bytes arrive
            ' base64-encoded, like those of GetLogo.
            Dim results() As Object = Me.Invoke("GetLCDBitmap", New Object() {appID, appSecret, userLogin, userPassword, lcdType, lcdCustomText})
            ' Neither this call nor GetLogo caches an image. Each call fetches and decodes a new
            ' array.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLCDBitmapAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal lcdType As Integer, ByVal lcdCustomText As String)
            ' lcdType and lcdCustomText keep their positions, with a Nothing userState appended.
            Me.GetLCDBitmapAsync(appID, appSecret, userLogin, userPassword, lcdType, lcdCustomText, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLCDBitmapAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal lcdType As Integer, ByVal lcdCustomText As String, ByVal userState As Object)
            If (Me.GetLCDBitmapOperationCompleted Is Nothing) Then
                ' Bound once to OnGetLCDBitmapOperationCompleted.
                Me.GetLCDBitmapOperationCompleted = AddressOf Me.OnGetLCDBitmapOperationCompleted
            End If
            ' Returns at once. The decoded bytes arrive in GetLCDBitmapCompleted.
            Me.InvokeAsync("GetLCDBitmap", New Object() {appID, appSecret, userLogin, userPassword, lcdType, lcdCustomText}, Me.GetLCDBitmapOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetLCDBitmapAsync call.
        ''' </summary>
        Private Sub OnGetLCDBitmapOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLCDBitmapCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failed and cancelled calls also raise this event, with Error or Cancelled set.
                RaiseEvent GetLCDBitmapCompleted(Me, New GetLCDBitmapCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetOffer", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOffer(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal offerWithImage As Boolean) As System.Data.DataSet
            ' The DataSet is rebuilt from the schema and data in the response. Its tables and
            ' columns are whatever the service sends.
            Dim results() As Object = Me.Invoke("GetOffer", New Object() {appID, appSecret, userLogin, userPassword, offerWithImage})
            ' No DataSet is cached, so each call repeats the full request and builds a new
            ' DataSet. A Nothing element comes back as Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOfferAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal offerWithImage As Boolean)
            ' offerWithImage keeps its fifth position, with a Nothing userState appended.
            Me.GetOfferAsync(appID, appSecret, userLogin, userPassword, offerWithImage, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOfferAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal offerWithImage As Boolean, ByVal userState As Object)
            If (Me.GetOfferOperationCompleted Is Nothing) Then
                ' Bound once to OnGetOfferOperationCompleted.
                Me.GetOfferOperationCompleted = AddressOf Me.OnGetOfferOperationCompleted
            End If
            ' offerWithImage is written as the XML boolean true or false.
            Me.InvokeAsync("GetOffer", New Object() {appID, appSecret, userLogin, userPassword, offerWithImage}, Me.GetOfferOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetOfferAsync call.
        ''' </summary>
        Private Sub OnGetOfferOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOfferCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet reaches handlers through the event args. This client keeps no
                ' reference to it.
                RaiseEvent GetOfferCompleted(Me, New GetOfferCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetCredits", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCredits(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal creditsType As Integer) As Integer
            ' creditsType is passed through unchanged. The integer answer is returned as is.
            Dim results() As Object = Me.Invoke("GetCredits", New Object() {appID, appSecret, userLogin, userPassword, creditsType})
            ' The calling thread waits for the whole round trip before it sees the Integer. A
            ' Nothing element would read as 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCreditsAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal creditsType As Integer)
            ' Forwards creditsType unchanged and adds a Nothing userState.
            Me.GetCreditsAsync(appID, appSecret, userLogin, userPassword, creditsType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCreditsAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal creditsType As Integer, ByVal userState As Object)
            If (Me.GetCreditsOperationCompleted Is Nothing) Then
                ' Bound once to OnGetCreditsOperationCompleted.
                Me.GetCreditsOperationCompleted = AddressOf Me.OnGetCreditsOperationCompleted
            End If
            ' creditsType is boxed into the array now, so changing the caller's variable
            ' afterwards does not change the request.
            Me.InvokeAsync("GetCredits", New Object() {appID, appSecret, userLogin, userPassword, creditsType}, Me.GetCreditsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetCreditsAsync call.
        ''' </summary>
        Private Sub OnGetCreditsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCreditsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Each handler sees the same event args instance for this completion.
                RaiseEvent GetCreditsCompleted(Me, New GetCreditsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetWholesaler", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWholesaler(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer) As System.Data.DataSet
            ' Looks up by orderID. The returned DataSet has whatever tables the service sends.
            Dim results() As Object = Me.Invoke("GetWholesaler", New Object() {appID, appSecret, userLogin, userPassword, orderID})
            ' orderID is sent as given, including 0 or negative values. A Nothing element comes
            ' back as a Nothing DataSet, so test it before reading Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWholesalerAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer)
            ' Forwards orderID unchanged and adds a Nothing userState.
            Me.GetWholesalerAsync(appID, appSecret, userLogin, userPassword, orderID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWholesalerAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer, ByVal userState As Object)
            If (Me.GetWholesalerOperationCompleted Is Nothing) Then
                ' Bound once to OnGetWholesalerOperationCompleted.
                Me.GetWholesalerOperationCompleted = AddressOf Me.OnGetWholesalerOperationCompleted
            End If
            ' Returns at once. The DataSet, or the failure, arrives in GetWholesalerCompleted.
            Me.InvokeAsync("GetWholesaler", New Object() {appID, appSecret, userLogin, userPassword, orderID}, Me.GetWholesalerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetWholesalerAsync call.
        ''' </summary>
        Private Sub OnGetWholesalerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWholesalerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through exactly as InvokeAsync
                ' reported them.
                RaiseEvent GetWholesalerCompleted(Me, New GetWholesalerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetSupplier", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSupplier(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer) As System.Data.DataSet
            ' Looks up by orderID, returning a DataSet built from the response.
            Dim results() As Object = Me.Invoke("GetSupplier", New Object() {appID, appSecret, userLogin, userPassword, orderID})
            ' orderID is not checked here. A Nothing element becomes a Nothing DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer)
            ' Forwards orderID unchanged and adds a Nothing userState.
            Me.GetSupplierAsync(appID, appSecret, userLogin, userPassword, orderID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer, ByVal userState As Object)
            If (Me.GetSupplierOperationCompleted Is Nothing) Then
                ' Bound once to OnGetSupplierOperationCompleted.
                Me.GetSupplierOperationCompleted = AddressOf Me.OnGetSupplierOperationCompleted
            End If
            ' Returns at once. The result and any failure arrive in GetSupplierCompleted.
            Me.InvokeAsync("GetSupplier", New Object() {appID, appSecret, userLogin, userPassword, orderID}, Me.GetSupplierOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetSupplierAsync call.
        ''' </summary>
        Private Sub OnGetSupplierOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSupplierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no GetSupplierCompleted handler, the DataSet and any error are discarded.
                RaiseEvent GetSupplierCompleted(Me, New GetSupplierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetOrder", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrder(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer) As System.Data.DataSet
            ' Looks up by orderID, returning a DataSet built from the response.
            Dim results() As Object = Me.Invoke("GetOrder", New Object() {appID, appSecret, userLogin, userPassword, orderID})
            ' Each call builds a new DataSet from its own response. A Nothing element becomes
            ' Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrderAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer)
            ' Forwards orderID unchanged and adds a Nothing userState.
            Me.GetOrderAsync(appID, appSecret, userLogin, userPassword, orderID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrderAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal orderID As Integer, ByVal userState As Object)
            If (Me.GetOrderOperationCompleted Is Nothing) Then
                ' Bound once to OnGetOrderOperationCompleted.
                Me.GetOrderOperationCompleted = AddressOf Me.OnGetOrderOperationCompleted
            End If
            ' Returns at once. The DataSet, or the failure, arrives in GetOrderCompleted.
            Me.InvokeAsync("GetOrder", New Object() {appID, appSecret, userLogin, userPassword, orderID}, Me.GetOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetOrderAsync call.
        ''' </summary>
        Private Sub OnGetOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no GetOrderCompleted handler, the DataSet and any error are discarded.
                RaiseEvent GetOrderCompleted(Me, New GetOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/ClearBasket", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClearBasket(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As Boolean
            ' Returns the service's Boolean answer for clearing the basket. A transport failure
            ' throws instead of returning False.
            Dim results() As Object = Me.Invoke("ClearBasket", New Object() {appID, appSecret, userLogin, userPassword})
            ' A Nothing element converts to False, which reads the same as an explicit False from
            ' the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ClearBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Forwards the four credentials and adds a Nothing userState.
            Me.ClearBasketAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ClearBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.ClearBasketOperationCompleted Is Nothing) Then
                ' Bound once to OnClearBasketOperationCompleted.
                Me.ClearBasketOperationCompleted = AddressOf Me.OnClearBasketOperationCompleted
            End If
            ' Returns at once. The Boolean result arrives in ClearBasketCompleted.
            Me.InvokeAsync("ClearBasket", New Object() {appID, appSecret, userLogin, userPassword}, Me.ClearBasketOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished ClearBasketAsync call.
        ''' </summary>
        Private Sub OnClearBasketOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClearBasketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed or cancelled ClearBasket call reaches handlers through Error or
                ' Cancelled, not through a False result.
                RaiseEvent ClearBasketCompleted(Me, New ClearBasketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetBasket", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBasket(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As System.Data.DataSet
            ' Returns the basket as a DataSet built from the response.
            Dim results() As Object = Me.Invoke("GetBasket", New Object() {appID, appSecret, userLogin, userPassword})
            ' Each call builds a new DataSet from its own response. A Nothing element becomes
            ' Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Forwards the four credentials and adds a Nothing userState.
            Me.GetBasketAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBasketAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetBasketOperationCompleted Is Nothing) Then
                ' Bound once to OnGetBasketOperationCompleted.
                Me.GetBasketOperationCompleted = AddressOf Me.OnGetBasketOperationCompleted
            End If
            ' Returns at once. The basket arrives in GetBasketCompleted.
            Me.InvokeAsync("GetBasket", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetBasketOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetBasketAsync call.
        ''' </summary>
        Private Sub OnGetBasketOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBasketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no GetBasketCompleted handler, the DataSet and any error are discarded.
                RaiseEvent GetBasketCompleted(Me, New GetBasketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetBasketComplete", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBasketComplete(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As System.Data.DataSet
            ' Same credentials as GetBasket, but a separate SOAP operation with its own response.
            Dim results() As Object = Me.Invoke("GetBasketComplete", New Object() {appID, appSecret, userLogin, userPassword})
            ' A Nothing element becomes a Nothing DataSet, as with GetBasket.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetBasketCompleteAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Forwards the four credentials and adds a Nothing userState.
            Me.GetBasketCompleteAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBasketCompleteAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetBasketCompleteOperationCompleted Is Nothing) Then
                ' Bound once to OnGetBasketCompleteOperationCompleted.
                Me.GetBasketCompleteOperationCompleted = AddressOf Me.OnGetBasketCompleteOperationCompleted
            End If
            ' Returns at once. The result arrives in GetBasketCompleteCompleted, not in
            ' GetBasketCompleted.
            Me.InvokeAsync("GetBasketComplete", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetBasketCompleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetBasketCompleteAsync call.
        ''' </summary>
        Private Sub OnGetBasketCompleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBasketCompleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no GetBasketCompleteCompleted handler, the result and any error are
                ' discarded.
                RaiseEvent GetBasketCompleteCompleted(Me, New GetBasketCompleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetNearestSuppliers", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNearestSuppliers(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal zipcode As String, ByVal count As Integer) As System.Data.DataSet
            ' zipcode and count are sent unchanged. This client does not limit count.
            Dim results() As Object = Me.Invoke("GetNearestSuppliers", New Object() {appID, appSecret, userLogin, userPassword, zipcode, count})
            ' zipcode is sent exactly as given, with no trimming or format check, and a 0 or
            ' negative count goes out unchanged.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNearestSuppliersAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal zipcode As String, ByVal count As Integer)
            ' Keeps zipcode and count in order and adds a Nothing userState.
            Me.GetNearestSuppliersAsync(appID, appSecret, userLogin, userPassword, zipcode, count, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNearestSuppliersAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal zipcode As String, ByVal count As Integer, ByVal userState As Object)
            If (Me.GetNearestSuppliersOperationCompleted Is Nothing) Then
                ' Bound once to OnGetNearestSuppliersOperationCompleted.
                Me.GetNearestSuppliersOperationCompleted = AddressOf Me.OnGetNearestSuppliersOperationCompleted
            End If
            ' Returns at once. The DataSet arrives in GetNearestSuppliersCompleted.
            Me.InvokeAsync("GetNearestSuppliers", New Object() {appID, appSecret, userLogin, userPassword, zipcode, count}, Me.GetNearestSuppliersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetNearestSuppliersAsync call.
        ''' </summary>
        Private Sub OnGetNearestSuppliersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNearestSuppliersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no GetNearestSuppliersCompleted handler, the DataSet and any error are
                ' discarded.
                RaiseEvent GetNearestSuppliersCompleted(Me, New GetNearestSuppliersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/SetSupplier", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetSupplier(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal supplierID As Integer) As Boolean
            ' Returns the service's Boolean answer for supplierID. A transport failure throws
            ' instead of returning False.
            Dim results() As Object = Me.Invoke("SetSupplier", New Object() {appID, appSecret, userLogin, userPassword, supplierID})
            ' A Nothing element converts to False, the same as an explicit False answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal supplierID As Integer)
            ' Forwards supplierID unchanged and adds a Nothing userState.
            Me.SetSupplierAsync(appID, appSecret, userLogin, userPassword, supplierID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal supplierID As Integer, ByVal userState As Object)
            If (Me.SetSupplierOperationCompleted Is Nothing) Then
                ' Bound once to OnSetSupplierOperationCompleted.
                Me.SetSupplierOperationCompleted = AddressOf Me.OnSetSupplierOperationCompleted
            End If
            ' Returns at once. The Boolean result arrives in SetSupplierCompleted.
            Me.InvokeAsync("SetSupplier", New Object() {appID, appSecret, userLogin, userPassword, supplierID}, Me.SetSupplierOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished SetSupplierAsync call.
        ''' </summary>
        Private Sub OnSetSupplierOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetSupplierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed SetSupplier call reaches handlers through Error, not through a False
                ' result.
                RaiseEvent SetSupplierCompleted(Me, New SetSupplierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetContactInfoSupplier", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContactInfoSupplier(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As naw
            ' The response element is deserialized into a naw object and cast to it.
            Dim results() As Object = Me.Invoke("GetContactInfoSupplier", New Object() {appID, appSecret, userLogin, userPassword})
            ' A Nothing element comes back as a Nothing naw reference, so test the result before
            ' reading its members.
            Return CType(results(0),naw)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactInfoSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Forwards the four credentials and adds a Nothing userState.
            Me.GetContactInfoSupplierAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactInfoSupplierAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetContactInfoSupplierOperationCompleted Is Nothing) Then
                ' Bound once to OnGetContactInfoSupplierOperationCompleted.
                Me.GetContactInfoSupplierOperationCompleted = AddressOf Me.OnGetContactInfoSupplierOperationCompleted
            End If
            ' Returns at once. The naw object arrives in GetContactInfoSupplierCompleted.
            Me.InvokeAsync("GetContactInfoSupplier", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetContactInfoSupplierOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetContactInfoSupplierAsync call.
        ''' </summary>
        Private Sub OnGetContactInfoSupplierOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactInfoSupplierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no GetContactInfoSupplierCompleted handler, the result and any error are
                ' discarded.
                RaiseEvent GetContactInfoSupplierCompleted(Me, New GetContactInfoSupplierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetContactInfoCustomer", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContactInfoCustomer(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String) As naw
            ' Same shape as GetContactInfoSupplier, but a separate SOAP operation with its own
            ' response.
            Dim results() As Object = Me.Invoke("GetContactInfoCustomer", New Object() {appID, appSecret, userLogin, userPassword})
            ' A Nothing element comes back as a Nothing naw reference, as with the supplier call.
            Return CType(results(0),naw)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactInfoCustomerAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String)
            ' Forwards the four credentials and adds a Nothing userState.
            Me.GetContactInfoCustomerAsync(appID, appSecret, userLogin, userPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactInfoCustomerAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetContactInfoCustomerOperationCompleted Is Nothing) Then
                ' Bound once to OnGetContactInfoCustomerOperationCompleted.
                Me.GetContactInfoCustomerOperationCompleted = AddressOf Me.OnGetContactInfoCustomerOperationCompleted
            End If
            ' Returns at once. The naw object arrives in GetContactInfoCustomerCompleted.
            Me.InvokeAsync("GetContactInfoCustomer", New Object() {appID, appSecret, userLogin, userPassword}, Me.GetContactInfoCustomerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished GetContactInfoCustomerAsync call.
        ''' </summary>
        Private Sub OnGetContactInfoCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactInfoCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no GetContactInfoCustomerCompleted handler, the result and any error are
                ' discarded.
                RaiseEvent GetContactInfoCustomerCompleted(Me, New GetContactInfoCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call started with this same userState. Its completion event
            ' is then raised with Cancelled set instead of a result.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty count as not local, before any parsing is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Because of this, an unset endpoint makes the constructor treat the credential
                ' choice as explicit, and the Url setter then leaves credentials alone.
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed string. A bad value
            ' in settings or in Url therefore fails here, before any request is sent.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' With no explicit port, Uri.Port is the scheme default, 80 for http and 443 for
            ' https, so both fail the 1024 test. Only a host written as localhost in any letter
            ' case passes the second test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both conditions hold, so the URL counts as local and the caller may switch
                ' default credentials on.
                Return true
            End If
            ' Any other host, or a port below 1024, counts as not local.
            Return false
        End Function
    End Class
    
End Namespace

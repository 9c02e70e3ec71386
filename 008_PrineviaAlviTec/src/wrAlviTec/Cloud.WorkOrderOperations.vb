' Client calls for a remote SOAP service that reads, changes and deletes work orders, their
' status, hour detail and parts, plus the completion path of a paged tender search. Each operation
' has a blocking method, which passes its arguments to Invoke and casts result slot 0, and two
' async overloads, which pass the same arguments to InvokeAsync. On first use each async path
' stores one callback delegate, and that callback turns the InvokeCompletedEventArgs into a typed
' or plain completion event. Invoke and InvokeAsync look up SOAP metadata by method name, so each
' string must equal the blocking method's name and each array must keep its parameter order.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Runs when the paged tender search started through InvokeAsync finishes. The protocol
        ''' posts it through the SynchronizationContext that was current when the call began, so in
        ''' a UI application the event handlers run on the thread that started the call.
        ''' </summary>
        Private Sub OnGetTendersWithSearchTypeLicenceStatuscodeWithPagingOperationCompleted(ByVal arg As Object)
            ' The ...Event field is the event's backing delegate. Testing it first skips the cast
            ' and the allocation of event args when no handler is attached, because RaiseEvent
            ' would do nothing in that case anyway.
            If (Not (Me.GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompletedEvent) Is Nothing) Then
                ' SendOrPostCallback hands its state over as a plain Object, so this cast recovers
                ' the outcome object the protocol built for the finished call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the deserialized return values, Error holds any fault or transport
                ' failure, Cancelled is set after CancelAsync, and UserState lets a handler match
                ' this event to the call that started it.
                RaiseEvent GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompleted(Me, New GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrder", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrder(ByVal workorderid As Integer, ByVal user As User) As WorkOrder
            ' Invoke builds a wrapped, literal request element named GetWorkOrder with one child
            ' per parameter, named after the declared parameters. Renaming workorderid or user in
            ' the signature therefore changes what goes on the wire. The call blocks until the
            ' reply arrives, and a SOAP fault or network error comes back as an exception rather
            ' than a return value.
            Dim results() As Object = Me.Invoke("GetWorkOrder", New Object() {workorderid, user})
            ' Slot 0 holds the operation's return value. CType of Nothing to a class type gives
            ' Nothing, so a reply without a work order reaches the caller as Nothing and must be
            ' checked before use.
            Return CType(results(0),WorkOrder)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderAsync(ByVal workorderid As Integer, ByVal user As User)
            ' Passes Nothing as userState. Completions of such calls carry no state, so a handler
            ' cannot tell concurrent stateless GetWorkOrder calls apart.
            Me.GetWorkOrderAsync(workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' The callback is created on the first async call and kept in the field, so later
            ' calls reuse one SendOrPostCallback instead of allocating one per request.
            If (Me.GetWorkOrderOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so the completion is raised on the same client
                ' object that started the request.
                Me.GetWorkOrderOperationCompleted = AddressOf Me.OnGetWorkOrderOperationCompleted
            End If
            ' InvokeAsync returns at once and reads the SOAP attributes of the blocking
            ' GetWorkOrder method found under this name. That is why this overload needs no
            ' attribute of its own. A non-Nothing userState must not equal one still pending on
            ' this client.
            Me.InvokeAsync("GetWorkOrder", New Object() {workorderid, user}, Me.GetWorkOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unpacks the finished GetWorkOrder call into the event's typed args. The async
        ''' counterpart of the cast in the blocking method happens there, not here.
        ''' </summary>
        Private Sub OnGetWorkOrderOperationCompleted(ByVal arg As Object)
            ' When no one handles GetWorkOrderCompleted, the result of the finished request is
            ' dropped without error.
            If (Not (Me.GetWorkOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded as they are, so a subscriber must check both
                ' before reading the work order from the args.
                RaiseEvent GetWorkOrderCompleted(Me, New GetWorkOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrdersForCustomer", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrdersForCustomer(ByVal customerId As Integer, ByVal user As User) As WorkOrder()
            ' Same wire shape as GetWorkOrder, but keyed by customerId. The order of the array
            ' must match the declared parameters, because serialization maps array entries to them
            ' by position.
            Dim results() As Object = Me.Invoke("GetWorkOrdersForCustomer", New Object() {customerId, user})
            ' The cast expects an array of WorkOrder. Whether a customer with no orders yields an
            ' empty array or Nothing depends on the reply, so callers should handle both.
            Return CType(results(0),WorkOrder())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrdersForCustomerAsync(ByVal customerId As Integer, ByVal user As User)
            ' Delegates with a Nothing userState, and so gives up per-call matching on completion.
            Me.GetWorkOrdersForCustomerAsync(customerId, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrdersForCustomerAsync(ByVal customerId As Integer, ByVal user As User, ByVal userState As Object)
            ' Lazily creates the completion callback for the customer query, in the same way as
            ' for single work orders, so repeated async calls share one delegate.
            If (Me.GetWorkOrdersForCustomerOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersForCustomerOperationCompleted = AddressOf Me.OnGetWorkOrdersForCustomerOperationCompleted
            End If
            ' The method name string ties this async call to the blocking GetWorkOrdersForCustomer
            ' metadata. A typo would only fail at run time.
            Me.InvokeAsync("GetWorkOrdersForCustomer", New Object() {customerId, user}, Me.GetWorkOrdersForCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersForCustomerOperationCompleted(ByVal arg As Object)
            ' Skips the work when GetWorkOrdersForCustomerCompleted has no subscribers.
            If (Not (Me.GetWorkOrdersForCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array on, and the typed args expose the WorkOrder array
                ' from it.
                RaiseEvent GetWorkOrdersForCustomerCompleted(Me, New GetWorkOrdersForCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrdersForCustomerWithStatus", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrdersForCustomerWithStatus(ByVal customerId As Integer, ByVal StatusCode As Integer, ByVal user As User) As WorkOrder()
            ' Three arguments in declared order: customerId, StatusCode, user. Customer and status
            ' are both Integer, so swapping them compiles but queries something else.
            Dim results() As Object = Me.Invoke("GetWorkOrdersForCustomerWithStatus", New Object() {customerId, StatusCode, user})
            ' The returned array may be empty or Nothing, in the same way as for the unfiltered
            ' customer query.
            Return CType(results(0),WorkOrder())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrdersForCustomerWithStatusAsync(ByVal customerId As Integer, ByVal StatusCode As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.GetWorkOrdersForCustomerWithStatusAsync(customerId, StatusCode, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrdersForCustomerWithStatusAsync(ByVal customerId As Integer, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates this operation's callback on first use.
            If (Me.GetWorkOrdersForCustomerWithStatusOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersForCustomerWithStatusOperationCompleted = AddressOf Me.OnGetWorkOrdersForCustomerWithStatusOperationCompleted
            End If
            ' StatusCode travels as a plain int element. No range is checked here, so any Integer
            ' value is sent as given.
            Me.InvokeAsync("GetWorkOrdersForCustomerWithStatus", New Object() {customerId, StatusCode, user}, Me.GetWorkOrdersForCustomerWithStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersForCustomerWithStatusOperationCompleted(ByVal arg As Object)
            ' Raises nothing when GetWorkOrdersForCustomerWithStatusCompleted has no handlers.
            If (Not (Me.GetWorkOrdersForCustomerWithStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the finished status-filtered query in its typed args, keeping error,
                ' cancel flag and state.
                RaiseEvent GetWorkOrdersForCustomerWithStatusCompleted(Me, New GetWorkOrdersForCustomerWithStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/UpdateWorkOrder", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateWorkOrder(ByVal workOrder As WorkOrder, ByVal workorderid As Integer, ByVal user As User)
            ' The service returns nothing for this operation, so Invoke's result array is ignored.
            ' Success is shown only by the absence of an exception.
            Me.Invoke("UpdateWorkOrder", New Object() {workOrder, workorderid, user})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateWorkOrderAsync(ByVal workOrder As WorkOrder, ByVal workorderid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.UpdateWorkOrderAsync(workOrder, workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateWorkOrderAsync(ByVal workOrder As WorkOrder, ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the update callback on first use.
            If (Me.UpdateWorkOrderOperationCompleted Is Nothing) Then
                Me.UpdateWorkOrderOperationCompleted = AddressOf Me.OnUpdateWorkOrderOperationCompleted
            End If
            ' workOrder goes first and workorderid second, mirroring the blocking method. Keeping
            ' this order is required for correct serialization.
            Me.InvokeAsync("UpdateWorkOrder", New Object() {workOrder, workorderid, user}, Me.UpdateWorkOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateWorkOrderOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.UpdateWorkOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' There is no return value to carry, so the plain AsyncCompletedEventArgs is
                ' enough: a handler learns only error, cancellation and state.
                RaiseEvent UpdateWorkOrderCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/DeleteWorkOrder", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteWorkOrder(ByVal workorderid As Integer, ByVal user As User) As Boolean
            ' Asks the service to remove the work order and returns its Boolean answer.
            Dim results() As Object = Me.Invoke("DeleteWorkOrder", New Object() {workorderid, user})
            ' CType of Nothing to Boolean gives False, so a reply without a value reads as a
            ' failed delete, not as an error.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteWorkOrderAsync(ByVal workorderid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.DeleteWorkOrderAsync(workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteWorkOrderAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the delete callback on first use.
            If (Me.DeleteWorkOrderOperationCompleted Is Nothing) Then
                Me.DeleteWorkOrderOperationCompleted = AddressOf Me.OnDeleteWorkOrderOperationCompleted
            End If
            ' The delete runs in the background. Its Boolean outcome arrives only through
            ' DeleteWorkOrderCompleted.
            Me.InvokeAsync("DeleteWorkOrder", New Object() {workorderid, user}, Me.DeleteWorkOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteWorkOrderOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.DeleteWorkOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args keep Results, so handlers can read the service's Boolean answer
                ' once Error is Nothing.
                RaiseEvent DeleteWorkOrderCompleted(Me, New DeleteWorkOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/UpdateWorkOrderStatus", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateWorkOrderStatus(ByVal workorderdetail As WorkOrderDetail, ByVal workorderid As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal workorderstatus As System.Nullable(Of Byte), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal [date] As System.Nullable(Of Date), ByVal user As User) As Integer
            ' workorderstatus and date are Nullable. Their XmlElement IsNullable setting makes
            ' XmlSerializer send an empty value as an element marked xsi:nil rather than leaving
            ' it out. The service can therefore tell "no value" apart from "element missing".
            Dim results() As Object = Me.Invoke("UpdateWorkOrderStatus", New Object() {workorderdetail, workorderid, workorderstatus, [date], user})
            ' Slot 0 is cast to Integer. A Nothing there would become 0 under VB conversion rules,
            ' so 0 cannot be told apart from an empty reply.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateWorkOrderStatusAsync(ByVal workorderdetail As WorkOrderDetail, ByVal workorderid As Integer, ByVal workorderstatus As System.Nullable(Of Byte), ByVal [date] As System.Nullable(Of Date), ByVal user As User)
            ' The async overloads carry no IsNullable attributes, yet nil handling is the same.
            ' Serialization uses the blocking UpdateWorkOrderStatus metadata found by name.
            Me.UpdateWorkOrderStatusAsync(workorderdetail, workorderid, workorderstatus, [date], user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateWorkOrderStatusAsync(ByVal workorderdetail As WorkOrderDetail, ByVal workorderid As Integer, ByVal workorderstatus As System.Nullable(Of Byte), ByVal [date] As System.Nullable(Of Date), ByVal user As User, ByVal userState As Object)
            ' Creates the status-update callback on first use.
            If (Me.UpdateWorkOrderStatusOperationCompleted Is Nothing) Then
                Me.UpdateWorkOrderStatusOperationCompleted = AddressOf Me.OnUpdateWorkOrderStatusOperationCompleted
            End If
            ' The five arguments keep the blocking method's order: detail, id, status, date, user.
            ' For example, a status of Nothing with a set date sends a nil status element followed
            ' by the date.
            Me.InvokeAsync("UpdateWorkOrderStatus", New Object() {workorderdetail, workorderid, workorderstatus, [date], user}, Me.UpdateWorkOrderStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateWorkOrderStatusOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.UpdateWorkOrderStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the Integer reply in Results for handlers to read after
                ' checking Error.
                RaiseEvent UpdateWorkOrderStatusCompleted(Me, New UpdateWorkOrderStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderStatus", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderStatus(ByVal workorderid As Integer, ByVal user As User) As Integer
            ' Returns the work order's status as an Integer. What each code means is decided by
            ' the service, not here.
            Dim results() As Object = Me.Invoke("GetWorkOrderStatus", New Object() {workorderid, user})
            ' A Nothing in slot 0 converts to 0 rather than throwing.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderStatusAsync(ByVal workorderid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.GetWorkOrderStatusAsync(workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderStatusAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the status-read callback on first use.
            If (Me.GetWorkOrderStatusOperationCompleted Is Nothing) Then
                Me.GetWorkOrderStatusOperationCompleted = AddressOf Me.OnGetWorkOrderStatusOperationCompleted
            End If
            ' The id and user pair follows the same positional rule as the other single-order
            ' reads.
            Me.InvokeAsync("GetWorkOrderStatus", New Object() {workorderid, user}, Me.GetWorkOrderStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderStatusOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached.
            If (Not (Me.GetWorkOrderStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the outcome in typed args, so handlers read the Integer from there.
                RaiseEvent GetWorkOrderStatusCompleted(Me, New GetWorkOrderStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderHourDetail", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderHourDetail(ByVal workorderid As Integer, ByVal user As User) As Integer
            ' Same request shape as GetWorkOrderStatus, but reaching a different service operation
            ' through the method name and its SOAPAction.
            Dim results() As Object = Me.Invoke("GetWorkOrderHourDetail", New Object() {workorderid, user})
            ' Returns slot 0 as an Integer. An empty value becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderHourDetailAsync(ByVal workorderid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.GetWorkOrderHourDetailAsync(workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderHourDetailAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the hour-detail callback on first use.
            If (Me.GetWorkOrderHourDetailOperationCompleted Is Nothing) Then
                Me.GetWorkOrderHourDetailOperationCompleted = AddressOf Me.OnGetWorkOrderHourDetailOperationCompleted
            End If
            ' Runs GetWorkOrderHourDetail in the background. The Integer arrives through the
            ' completion event.
            Me.InvokeAsync("GetWorkOrderHourDetail", New Object() {workorderid, user}, Me.GetWorkOrderHourDetailOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderHourDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrderHourDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Packs the hour-detail outcome into its typed args.
                RaiseEvent GetWorkOrderHourDetailCompleted(Me, New GetWorkOrderHourDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderPartsCount", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderPartsCount(ByVal workorderID As Integer, ByVal StatusCode As Integer, ByVal user As User) As Integer
            ' The parameter is spelled workorderID here. Because wrapped elements take the
            ' parameter's name, this request sends a child element with that exact casing, unlike
            ' the other operations.
            Dim results() As Object = Me.Invoke("GetWorkOrderPartsCount", New Object() {workorderID, StatusCode, user})
            ' The count comes back as an Integer, and an empty slot becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderPartsCountAsync(ByVal workorderID As Integer, ByVal StatusCode As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.GetWorkOrderPartsCountAsync(workorderID, StatusCode, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderPartsCountAsync(ByVal workorderID As Integer, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the parts-count callback on first use.
            If (Me.GetWorkOrderPartsCountOperationCompleted Is Nothing) Then
                Me.GetWorkOrderPartsCountOperationCompleted = AddressOf Me.OnGetWorkOrderPartsCountOperationCompleted
            End If
            ' The order is id, StatusCode, user. Both leading values are Integer, so an accidental
            ' swap still compiles.
            Me.InvokeAsync("GetWorkOrderPartsCount", New Object() {workorderID, StatusCode, user}, Me.GetWorkOrderPartsCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderPartsCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrderPartsCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args keep Results so handlers can read the count.
                RaiseEvent GetWorkOrderPartsCountCompleted(Me, New GetWorkOrderPartsCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderParts", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderParts(ByVal workorderid As Integer, ByVal user As User) As WorkOrderPart()
            ' Fetches every part of one work order as an array of WorkOrderPart.
            Dim results() As Object = Me.Invoke("GetWorkOrderParts", New Object() {workorderid, user})
            ' The array may be empty or Nothing, depending on the reply.
            Return CType(results(0),WorkOrderPart())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderPartsAsync(ByVal workorderid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.GetWorkOrderPartsAsync(workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderPartsAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the parts-list callback on first use.
            If (Me.GetWorkOrderPartsOperationCompleted Is Nothing) Then
                Me.GetWorkOrderPartsOperationCompleted = AddressOf Me.OnGetWorkOrderPartsOperationCompleted
            End If
            ' Runs GetWorkOrderParts in the background with the same two arguments as the blocking
            ' call.
            Me.InvokeAsync("GetWorkOrderParts", New Object() {workorderid, user}, Me.GetWorkOrderPartsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderPartsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrderPartsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the finished parts query in typed args.
                RaiseEvent GetWorkOrderPartsCompleted(Me, New GetWorkOrderPartsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderPartItem", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderPartItem(ByVal workorderpartid As Integer, ByVal user As User) As WorkOrderPart
            ' Keyed by the part's own id, not the work order's. Passing a work order id here asks
            ' for a different record.
            Dim results() As Object = Me.Invoke("GetWorkOrderPartItem", New Object() {workorderpartid, user})
            ' Nothing passes through the cast when the reply holds no part.
            Return CType(results(0),WorkOrderPart)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderPartItemAsync(ByVal workorderpartid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.GetWorkOrderPartItemAsync(workorderpartid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWorkOrderPartItemAsync(ByVal workorderpartid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the part-item callback on first use.
            If (Me.GetWorkOrderPartItemOperationCompleted Is Nothing) Then
                Me.GetWorkOrderPartItemOperationCompleted = AddressOf Me.OnGetWorkOrderPartItemOperationCompleted
            End If
            ' Sends workorderpartid and user to the service in the background.
            Me.InvokeAsync("GetWorkOrderPartItem", New Object() {workorderpartid, user}, Me.GetWorkOrderPartItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderPartItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrderPartItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the single-part outcome in typed args.
                RaiseEvent GetWorkOrderPartItemCompleted(Me, New GetWorkOrderPartItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/CreateWorkOrderPart", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWorkOrderPart(ByVal workorderid As Integer, ByVal part As WorkOrderPart, ByVal user As User) As Integer
            ' Adds part under the given work order. The Integer reply is passed back unchanged,
            ' and an empty slot becomes 0.
            Dim results() As Object = Me.Invoke("CreateWorkOrderPart", New Object() {workorderid, part, user})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateWorkOrderPartAsync(ByVal workorderid As Integer, ByVal part As WorkOrderPart, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.CreateWorkOrderPartAsync(workorderid, part, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateWorkOrderPartAsync(ByVal workorderid As Integer, ByVal part As WorkOrderPart, ByVal user As User, ByVal userState As Object)
            ' Creates the create-part callback on first use.
            If (Me.CreateWorkOrderPartOperationCompleted Is Nothing) Then
                Me.CreateWorkOrderPartOperationCompleted = AddressOf Me.OnCreateWorkOrderPartOperationCompleted
            End If
            ' The id comes first and the part second, matching the blocking method's parameters.
            Me.InvokeAsync("CreateWorkOrderPart", New Object() {workorderid, part, user}, Me.CreateWorkOrderPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateWorkOrderPartOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateWorkOrderPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args keep the Integer reply for handlers.
                RaiseEvent CreateWorkOrderPartCompleted(Me, New CreateWorkOrderPartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/DeleteWorkOrderPart", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteWorkOrderPart(ByVal workorderpartid As Integer, ByVal workorderid As Integer, ByVal user As User)
            ' No return value is read. The part id comes before the work order id, and both are
            ' Integer, so swapping them compiles but targets the wrong record.
            Me.Invoke("DeleteWorkOrderPart", New Object() {workorderpartid, workorderid, user})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteWorkOrderPartAsync(ByVal workorderpartid As Integer, ByVal workorderid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.DeleteWorkOrderPartAsync(workorderpartid, workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteWorkOrderPartAsync(ByVal workorderpartid As Integer, ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the delete-part callback on first use.
            If (Me.DeleteWorkOrderPartOperationCompleted Is Nothing) Then
                Me.DeleteWorkOrderPartOperationCompleted = AddressOf Me.OnDeleteWorkOrderPartOperationCompleted
            End If
            ' Keeps the part id, work order id, user order of the blocking method.
            Me.InvokeAsync("DeleteWorkOrderPart", New Object() {workorderpartid, workorderid, user}, Me.DeleteWorkOrderPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteWorkOrderPartOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteWorkOrderPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' There is nothing to return, so plain AsyncCompletedEventArgs is used.
                RaiseEvent DeleteWorkOrderPartCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/DeleteWorkOrderPartCollection", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteWorkOrderPartCollection(ByVal workorderid As Integer, ByVal user As User)
            ' Sends only the work order id and user. Nothing from the reply is returned, so only
            ' an exception signals trouble.
            Me.Invoke("DeleteWorkOrderPartCollection", New Object() {workorderid, user})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteWorkOrderPartCollectionAsync(ByVal workorderid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.DeleteWorkOrderPartCollectionAsync(workorderid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteWorkOrderPartCollectionAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the collection-delete callback on first use.
            If (Me.DeleteWorkOrderPartCollectionOperationCompleted Is Nothing) Then
                Me.DeleteWorkOrderPartCollectionOperationCompleted = AddressOf Me.OnDeleteWorkOrderPartCollectionOperationCompleted
            End If
            ' Runs DeleteWorkOrderPartCollection in the background with the same two arguments.
            Me.InvokeAsync("DeleteWorkOrderPartCollection", New Object() {workorderid, user}, Me.DeleteWorkOrderPartCollectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteWorkOrderPartCollectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteWorkOrderPartCollectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports only error, cancellation and state, since the operation returns nothing.
                RaiseEvent DeleteWorkOrderPartCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/UpdateWorkOrderPart", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateWorkOrderPart(ByVal part As WorkOrderPart, ByVal workorderid As Integer, ByVal partid As Integer, ByVal user As User)
            ' Sends the part first, then the work order id and part id, which are both Integer.
            ' The order must stay as declared, or the ids land in the wrong elements.
            Me.Invoke("UpdateWorkOrderPart", New Object() {part, workorderid, partid, user})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateWorkOrderPartAsync(ByVal part As WorkOrderPart, ByVal workorderid As Integer, ByVal partid As Integer, ByVal user As User)
            ' Forwards with Nothing as userState.
            Me.UpdateWorkOrderPartAsync(part, workorderid, partid, user, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateWorkOrderPartAsync(ByVal part As WorkOrderPart, ByVal workorderid As Integer, ByVal partid As Integer, ByVal user As User, ByVal userState As Object)
            ' Creates the update-part callback on first use.
            If (Me.UpdateWorkOrderPartOperationCompleted Is Nothing) Then
                Me.UpdateWorkOrderPartOperationCompleted = AddressOf Me.OnUpdateWorkOrderPartOperationCompleted
            End If
            ' Mirrors the blocking UpdateWorkOrderPart argument order exactly.
            Me.InvokeAsync("UpdateWorkOrderPart", New Object() {part, workorderid, partid, user}, Me.UpdateWorkOrderPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateWorkOrderPartOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateWorkOrderPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, because the update returns no value.
                RaiseEvent UpdateWorkOrderPartCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace

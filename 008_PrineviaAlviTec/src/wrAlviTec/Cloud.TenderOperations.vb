' Client-side SOAP operations for creating, reading, updating and deleting tenders and their parts
' on a remote web service. Each operation has three entry points. A synchronous method calls
' Invoke and casts the first element of the returned array. Of its two asynchronous overloads, the
' shorter one forwards Nothing as the user state. On the asynchronous path, InvokeAsync is given a
' per-operation callback delegate cached in an instance field, and that callback turns the
' library's InvokeCompletedEventArgs into the operation's own completion event, firing it only
' when a handler is attached. The operation name given to Invoke and InvokeAsync must match the
' name of the method that carries the SOAP attribute, and the argument array must follow that
' method's parameter order, because the base class reads serialization metadata from that method.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Event GetStatusCodeTypesCompleted As GetStatusCodeTypesCompletedEventHandler
        
        Public Event GetStatusCodeTypeCompleted As GetStatusCodeTypeCompletedEventHandler
        
        ''' <summary>
        ''' The action string is sent as the request's SOAPAction header. Literal use with the
        ''' Wrapped style makes the serializer send tender and user as child elements of one
        ''' CreateTender wrapper element in the request namespace, and read the reply from a
        ''' matching response wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/CreateTender", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTender(ByVal tender As Tender, ByVal user As User) As Integer
            ' Invoke looks up this method by name to read its attribute and parameter metadata,
            ' serializes the array in parameter order and posts it synchronously. It throws if the
            ' service answers with a SOAP fault; on success the return value is at index 0.
            Dim results() As Object = Me.Invoke("CreateTender", New Object() {tender, user})
            ' Option Strict is off, but the narrowing from Object is still written out with CType;
            ' a boxed integer unboxes directly, and a Nothing element would convert to 0 under VB
            ' conversion rules.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state, so the completion event's
        ''' UserState is Nothing and concurrent calls made through it cannot be told apart by state.
        ''' </summary>
        Public Overloads Sub CreateTenderAsync(ByVal tender As Tender, ByVal user As User)
            Me.CreateTenderAsync(tender, user, Nothing)
        End Sub
        
        Public Overloads Sub CreateTenderAsync(ByVal tender As Tender, ByVal user As User, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call and kept in the
            ' instance field, so later CreateTender calls on this proxy reuse the same delegate
            ' instead of allocating a new one.
            If (Me.CreateTenderOperationCompleted Is Nothing) Then
                Me.CreateTenderOperationCompleted = AddressOf Me.OnCreateTenderOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply or an error arrives, the base class
            ' calls the cached callback with InvokeCompletedEventArgs carrying the result array,
            ' any exception, the cancelled flag and the userState given here.
            Me.InvokeAsync("CreateTender", New Object() {tender, user}, Me.CreateTenderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback that converts the library's generic completion data into the typed
        ''' CreateTender event arguments.
        ''' </summary>
        Private Sub OnCreateTenderOperationCompleted(ByVal arg As Object)
            ' CreateTenderCompletedEvent is the hidden delegate field VB creates for the
            ' CreateTenderCompleted event; with no handler attached, the arguments are never built
            ' and the result is dropped.
            If (Not (Me.CreateTenderCompletedEvent) Is Nothing) Then
                ' The base class hands its callback an InvokeCompletedEventArgs, so the Object
                ' parameter is narrowed back to that type here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed or cancelled call still raises the event: the exception travels in
                ' Error and cancellation in Cancelled, so handlers must check both before reading
                ' a result.
                RaiseEvent CreateTenderCompleted(Me, New CreateTenderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single user parameter goes inside a GetTenders wrapper element; the XmlArrayItem
        ''' attribute on the return type makes the serializer read each element of the returned list
        ''' as a CollectionItem.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTenders", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTenders(ByVal user As User) As <System.Xml.Serialization.XmlArrayItemAttribute(GetType(CollectionItem))> CollectionItem()
            ' One-element argument array because the method takes only user; a parameter added to
            ' the signature must also be added here at the same position.
            Dim results() As Object = Me.Invoke("GetTenders", New Object() {user})
            ' The first result element is the deserialized array, so callers should allow for
            ' Nothing as well as an empty array.
            Return CType(results(0),CollectionItem())
        End Function
        
        Public Overloads Sub GetTendersAsync(ByVal user As User)
            ' Forwards with a Nothing state, like the other short overloads.
            Me.GetTendersAsync(user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersAsync(ByVal user As User, ByVal userState As Object)
            ' Each operation has its own callback field, so completions of different operations
            ' are never routed to another operation's event.
            If (Me.GetTendersOperationCompleted Is Nothing) Then
                Me.GetTendersOperationCompleted = AddressOf Me.OnGetTendersOperationCompleted
            End If
            ' Same name string as the synchronous call, because InvokeAsync also reads its
            ' serialization metadata from the GetTenders method.
            Me.InvokeAsync("GetTenders", New Object() {user}, Me.GetTendersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersOperationCompleted(ByVal arg As Object)
            ' RaiseEvent would already do nothing without handlers, so this check only saves the
            ' allocation and the cast.
            If (Not (Me.GetTendersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the raw result array inside the typed arguments; the
                ' synchronous CType step has no counterpart here.
                RaiseEvent GetTendersCompleted(Me, New GetTendersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' customerId is sent before user inside the GetTendersForCustomer wrapper, and the list
        ''' items are read as Tender objects, unlike GetTenders whose items are CollectionItem.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTendersForCustomer", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersForCustomer(ByVal customerId As Integer, ByVal user As User) As <System.Xml.Serialization.XmlArrayItemAttribute(GetType(Tender))> Tender()
            ' The boxed customerId comes first to match the declared parameter order.
            Dim results() As Object = Me.Invoke("GetTendersForCustomer", New Object() {customerId, user})
            ' The cast is to Tender(), not CollectionItem(), matching the XmlArrayItem type on the
            ' return value.
            Return CType(results(0),Tender())
        End Function
        
        Public Overloads Sub GetTendersForCustomerAsync(ByVal customerId As Integer, ByVal user As User)
            Me.GetTendersForCustomerAsync(customerId, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Example: GetTendersForCustomerAsync(42, u, "page1") sends customerId 42, and later
        ''' raises GetTendersForCustomerCompleted with UserState "page1", so the handler can match
        ''' the reply to its request.
        ''' </summary>
        Public Overloads Sub GetTendersForCustomerAsync(ByVal customerId As Integer, ByVal user As User, ByVal userState As Object)
            ' Lazy creation of the delegate, as for every other operation in the class.
            If (Me.GetTendersForCustomerOperationCompleted Is Nothing) Then
                Me.GetTendersForCustomerOperationCompleted = AddressOf Me.OnGetTendersForCustomerOperationCompleted
            End If
            ' Argument order matches the synchronous method, because the base class maps this
            ' array by position onto that method's parameters.
            Me.InvokeAsync("GetTendersForCustomer", New Object() {customerId, user}, Me.GetTendersForCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersForCustomerOperationCompleted(ByVal arg As Object)
            ' No handler attached means the finished call is silently discarded, including any
            ' error it carried.
            If (Not (Me.GetTendersForCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Error, Cancelled and UserState values are copied unchanged from the library
                ' arguments.
                RaiseEvent GetTendersForCustomerCompleted(Me, New GetTendersForCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three sibling elements, customerId, StatusCode and user in that order, make up the
        ''' wrapped request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTendersForCustomerWithStatus", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersForCustomerWithStatus(ByVal customerId As Integer, ByVal StatusCode As Integer, ByVal user As User) As <System.Xml.Serialization.XmlArrayItemAttribute(GetType(Tender))> Tender()
            ' StatusCode is passed through as a plain integer; the proxy does not check it against
            ' any set of codes.
            Dim results() As Object = Me.Invoke("GetTendersForCustomerWithStatus", New Object() {customerId, StatusCode, user})
            ' Items are deserialized as Tender, as declared by the XmlArrayItem attribute on the
            ' return type.
            Return CType(results(0),Tender())
        End Function
        
        Public Overloads Sub GetTendersForCustomerWithStatusAsync(ByVal customerId As Integer, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetTendersForCustomerWithStatusAsync(customerId, StatusCode, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The longest overload does the actual work; the shorter one above forwards to it with a
        ''' Nothing state.
        ''' </summary>
        Public Overloads Sub GetTendersForCustomerWithStatusAsync(ByVal customerId As Integer, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetTendersForCustomerWithStatusOperationCompleted Is Nothing) Then
                Me.GetTendersForCustomerWithStatusOperationCompleted = AddressOf Me.OnGetTendersForCustomerWithStatusOperationCompleted
            End If
            ' Reordering this array without also reordering the synchronous signature would send
            ' values under the wrong element names.
            Me.InvokeAsync("GetTendersForCustomerWithStatus", New Object() {customerId, StatusCode, user}, Me.GetTendersForCustomerWithStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersForCustomerWithStatusOperationCompleted(ByVal arg As Object)
            ' Same guard as the other callbacks: the event field is read once and the event is
            ' raised only if it is set.
            If (Not (Me.GetTendersForCustomerWithStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments receive the uncast result array.
                RaiseEvent GetTendersForCustomerWithStatusCompleted(Me, New GetTendersForCustomerWithStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Status filter across all tenders; results come back as CollectionItem arrays, like
        ''' GetTenders, not as Tender arrays like the per-customer variants.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTendersWithStatus", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithStatus(ByVal StatusCode As Integer, ByVal user As User) As <System.Xml.Serialization.XmlArrayItemAttribute(GetType(CollectionItem))> CollectionItem()
            ' StatusCode comes first and user second, as in the declared parameter list.
            Dim results() As Object = Me.Invoke("GetTendersWithStatus", New Object() {StatusCode, user})
            ' The cast matches the CollectionItem array declared on the return type.
            Return CType(results(0),CollectionItem())
        End Function
        
        Public Overloads Sub GetTendersWithStatusAsync(ByVal StatusCode As Integer, ByVal user As User)
            Me.GetTendersWithStatusAsync(StatusCode, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The state object passes through the base class untouched and reappears as UserState on
        ''' the completion event.
        ''' </summary>
        Public Overloads Sub GetTendersWithStatusAsync(ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetTendersWithStatusOperationCompleted Is Nothing) Then
                Me.GetTendersWithStatusOperationCompleted = AddressOf Me.OnGetTendersWithStatusOperationCompleted
            End If
            ' The call is queued and returns at once; results only arrive through
            ' GetTendersWithStatusCompleted.
            Me.InvokeAsync("GetTendersWithStatus", New Object() {StatusCode, user}, Me.GetTendersWithStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithStatusOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler listens.
            If (Not (Me.GetTendersWithStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The library's completion data is wrapped in the operation-specific event
                ' arguments.
                RaiseEvent GetTendersWithStatusCompleted(Me, New GetTendersWithStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The IsNullable flag on startRowIndex makes the serializer write an explicit nil element
        ''' when it has no value instead of omitting the element, so the service always receives all
        ''' seven parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTendersWithStatusWithPaging", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithStatusWithPaging( _
                    ByVal StatusCode As Integer,  _
                    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal startRowIndex As System.Nullable(Of Integer),  _
                    ByVal pageSize As Integer,  _
                    ByVal sortColumn As String,  _
                    ByVal sortOrder As String,  _
                    ByVal days As Integer,  _
                    ByVal user As User) As TenderCollection
            ' Example: StatusCode 1, startRowIndex Nothing, pageSize 20, two sort strings and days
            ' 30 fill positions 0 through 5 and user fills position 6; the empty start index goes
            ' out as a nil element.
            Dim results() As Object = Me.Invoke("GetTendersWithStatusWithPaging", New Object() {StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user})
            ' Unlike the other list operations, the result is a single TenderCollection object
            ' rather than an array, so no XmlArrayItem mapping appears on the return type.
            Return CType(results(0),TenderCollection)
        End Function
        
        ''' <summary>
        ''' The Nullable start index is forwarded unchanged, so Nothing stays Nothing on the
        ''' asynchronous path.
        ''' </summary>
        Public Overloads Sub GetTendersWithStatusWithPagingAsync(ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User)
            Me.GetTendersWithStatusWithPagingAsync(StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithStatusWithPagingAsync(ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User, ByVal userState As Object)
            ' Delegate caching is the same as for the other operations.
            If (Me.GetTendersWithStatusWithPagingOperationCompleted Is Nothing) Then
                Me.GetTendersWithStatusWithPagingOperationCompleted = AddressOf Me.OnGetTendersWithStatusWithPagingOperationCompleted
            End If
            ' Seven values in the same order as the synchronous method; changing the order in only
            ' one of the two arrays would make the two paths send different requests.
            Me.InvokeAsync("GetTendersWithStatusWithPaging", New Object() {StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user}, Me.GetTendersWithStatusWithPagingOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithStatusWithPagingOperationCompleted(ByVal arg As Object)
            ' The hidden event field is Nothing until a handler is added with AddHandler or a
            ' WithEvents Handles clause.
            If (Not (Me.GetTendersWithStatusWithPagingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The paging result stays inside the raw array passed to the typed arguments.
                RaiseEvent GetTendersWithStatusWithPagingCompleted(Me, New GetTendersWithStatusWithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches one tender by id; the wrapper carries tenderid and then user.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTender", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTender(ByVal tenderid As Integer, ByVal user As User) As Tender
            ' tenderid is boxed into the argument array ahead of user.
            Dim results() As Object = Me.Invoke("GetTender", New Object() {tenderid, user})
            ' If the response carries no Tender element, the deserialized value is Nothing, which
            ' CType passes through for a reference type, so callers should check before use.
            Return CType(results(0),Tender)
        End Function
        
        Public Overloads Sub GetTenderAsync(ByVal tenderid As Integer, ByVal user As User)
            Me.GetTenderAsync(tenderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the single-tender fetch; the state object identifies the request in the
        ''' completion handler.
        ''' </summary>
        Public Overloads Sub GetTenderAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetTenderOperationCompleted Is Nothing) Then
                Me.GetTenderOperationCompleted = AddressOf Me.OnGetTenderOperationCompleted
            End If
            ' The delegate cached above is passed so the base class can call it when the reply
            ' arrives.
            Me.InvokeAsync("GetTender", New Object() {tenderid, user}, Me.GetTenderOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTenderOperationCompleted(ByVal arg As Object)
            ' Handlers must be attached before the reply arrives, or this completion is dropped.
            If (Not (Me.GetTenderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set instead of a usable result when the service fails.
                RaiseEvent GetTenderCompleted(Me, New GetTenderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletion reports its outcome as a Boolean return value rather than a void response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/DeleteTender", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteTender(ByVal tenderid As Integer, ByVal user As User) As Boolean
            Dim results() As Object = Me.Invoke("DeleteTender", New Object() {tenderid, user})
            ' The boxed Boolean is converted from the response; a Nothing element would become
            ' False under VB conversion rules rather than throwing.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteTenderAsync(ByVal tenderid As Integer, ByVal user As User)
            Me.DeleteTenderAsync(tenderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous deletion; the Boolean outcome is delivered inside
        ''' DeleteTenderCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub DeleteTenderAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.DeleteTenderOperationCompleted Is Nothing) Then
                Me.DeleteTenderOperationCompleted = AddressOf Me.OnDeleteTenderOperationCompleted
            End If
            ' Same name string and argument order as the synchronous DeleteTender.
            Me.InvokeAsync("DeleteTender", New Object() {tenderid, user}, Me.DeleteTenderOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteTenderOperationCompleted(ByVal arg As Object)
            ' Without a handler, the deletion still happens on the service but its outcome is
            ' never seen.
            If (Not (Me.DeleteTenderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed arguments are used here because, unlike the void operations, there is a
                ' result to carry.
                RaiseEvent DeleteTenderCompleted(Me, New DeleteTenderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation returns nothing, so success is signalled only by Invoke returning without
        ''' throwing a SOAP fault exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/UpdateTender", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateTender(ByVal tender As Tender, ByVal tenderid As Integer, ByVal user As User)
            ' The result array is ignored. tender comes first and tenderid second, the reverse of
            ' the part operations, which put the id first.
            Me.Invoke("UpdateTender", New Object() {tender, tenderid, user})
        End Sub
        
        Public Overloads Sub UpdateTenderAsync(ByVal tender As Tender, ByVal tenderid As Integer, ByVal user As User)
            Me.UpdateTenderAsync(tender, tenderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' With no return value, the completion event only reports whether the update failed or was
        ''' cancelled.
        ''' </summary>
        Public Overloads Sub UpdateTenderAsync(ByVal tender As Tender, ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.UpdateTenderOperationCompleted Is Nothing) Then
                Me.UpdateTenderOperationCompleted = AddressOf Me.OnUpdateTenderOperationCompleted
            End If
            ' The three arguments keep the tender, tenderid, user order of the synchronous method.
            Me.InvokeAsync("UpdateTender", New Object() {tender, tenderid, user}, Me.UpdateTenderOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateTenderOperationCompleted(ByVal arg As Object)
            ' Same handler check as the value-returning operations.
            If (Not (Me.UpdateTenderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no result to carry, the plain AsyncCompletedEventArgs is used;
                ' invokeArgs.Results is not passed on, and handlers see only Error, Cancelled and
                ' UserState.
                RaiseEvent UpdateTenderCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an integer count for a tender filtered by a status code; tenderid, StatusCode
        ''' and user are sent in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTenderPartsCount", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTenderPartsCount(ByVal tenderid As Integer, ByVal StatusCode As Integer, ByVal user As User) As Integer
            ' The order of tenderid and StatusCode must match the signature, because both are
            ' integers and a swap would not be caught by any type check.
            Dim results() As Object = Me.Invoke("GetTenderPartsCount", New Object() {tenderid, StatusCode, user})
            ' A Nothing element would convert to 0 here, the same as an actual count of zero.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetTenderPartsCountAsync(ByVal tenderid As Integer, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetTenderPartsCountAsync(tenderid, StatusCode, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The counting call runs on the service; this overload only queues it.
        ''' </summary>
        Public Overloads Sub GetTenderPartsCountAsync(ByVal tenderid As Integer, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetTenderPartsCountOperationCompleted Is Nothing) Then
                Me.GetTenderPartsCountOperationCompleted = AddressOf Me.OnGetTenderPartsCountOperationCompleted
            End If
            ' The name string links this asynchronous call to the attribute on
            ' GetTenderPartsCount.
            Me.InvokeAsync("GetTenderPartsCount", New Object() {tenderid, StatusCode, user}, Me.GetTenderPartsCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTenderPartsCountOperationCompleted(ByVal arg As Object)
            ' No handler means the count is discarded.
            If (Not (Me.GetTenderPartsCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The count stays boxed inside the raw result array handed to the typed arguments.
                RaiseEvent GetTenderPartsCountCompleted(Me, New GetTenderPartsCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Lists all parts of one tender; each array item is deserialized as a TenderPart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTenderParts", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTenderParts(ByVal tenderid As Integer, ByVal user As User) As <System.Xml.Serialization.XmlArrayItemAttribute(GetType(TenderPart))> TenderPart()
            ' Two arguments, tenderid then user.
            Dim results() As Object = Me.Invoke("GetTenderParts", New Object() {tenderid, user})
            ' The cast matches the TenderPart element type declared on the return value.
            Return CType(results(0),TenderPart())
        End Function
        
        Public Overloads Sub GetTenderPartsAsync(ByVal tenderid As Integer, ByVal user As User)
            Me.GetTenderPartsAsync(tenderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The state object lets one handler serve several outstanding part-list requests.
        ''' </summary>
        Public Overloads Sub GetTenderPartsAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetTenderPartsOperationCompleted Is Nothing) Then
                Me.GetTenderPartsOperationCompleted = AddressOf Me.OnGetTenderPartsOperationCompleted
            End If
            ' The cached callback is reused across calls.
            Me.InvokeAsync("GetTenderParts", New Object() {tenderid, user}, Me.GetTenderPartsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTenderPartsOperationCompleted(ByVal arg As Object)
            ' Completion data is forwarded only when something listens.
            If (Not (Me.GetTenderPartsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The parts array reaches handlers inside GetTenderPartsCompletedEventArgs.
                RaiseEvent GetTenderPartsCompleted(Me, New GetTenderPartsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches one part by its own id, tenderpartid, not by the id of the parent tender.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/GetTenderPartItem", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTenderPartItem(ByVal tenderpartid As Integer, ByVal user As User) As TenderPart
            ' Only the part id and user are sent; no parent tender id is needed for this lookup.
            Dim results() As Object = Me.Invoke("GetTenderPartItem", New Object() {tenderpartid, user})
            ' As with GetTender, an absent element yields Nothing rather than an exception.
            Return CType(results(0),TenderPart)
        End Function
        
        Public Overloads Sub GetTenderPartItemAsync(ByVal tenderpartid As Integer, ByVal user As User)
            Me.GetTenderPartItemAsync(tenderpartid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous single-part fetch with caller-supplied state.
        ''' </summary>
        Public Overloads Sub GetTenderPartItemAsync(ByVal tenderpartid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetTenderPartItemOperationCompleted Is Nothing) Then
                Me.GetTenderPartItemOperationCompleted = AddressOf Me.OnGetTenderPartItemOperationCompleted
            End If
            ' Same argument order as the synchronous call.
            Me.InvokeAsync("GetTenderPartItem", New Object() {tenderpartid, user}, Me.GetTenderPartItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTenderPartItemOperationCompleted(ByVal arg As Object)
            ' Guard against building arguments nobody will read.
            If (Not (Me.GetTenderPartItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The part arrives through the typed arguments' raw result array.
                RaiseEvent GetTenderPartItemCompleted(Me, New GetTenderPartItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Creates a part under an existing tender; the wrapper carries the parent tenderid, then
        ''' the part, then user.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/CreateTenderPart", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTenderPart(ByVal tenderid As Integer, ByVal part As TenderPart, ByVal user As User) As Integer
            ' The parent id comes first, unlike CreateTender, which sends the object first.
            Dim results() As Object = Me.Invoke("CreateTenderPart", New Object() {tenderid, part, user})
            ' The integer returned by the service is unboxed from index 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateTenderPartAsync(ByVal tenderid As Integer, ByVal part As TenderPart, ByVal user As User)
            Me.CreateTenderPartAsync(tenderid, part, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous creation; the returned integer reaches the handler through
        ''' CreateTenderPartCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub CreateTenderPartAsync(ByVal tenderid As Integer, ByVal part As TenderPart, ByVal user As User, ByVal userState As Object)
            If (Me.CreateTenderPartOperationCompleted Is Nothing) Then
                Me.CreateTenderPartOperationCompleted = AddressOf Me.OnCreateTenderPartOperationCompleted
            End If
            ' Reordering tenderid and part here would break serialization against the synchronous
            ' method's metadata.
            Me.InvokeAsync("CreateTenderPart", New Object() {tenderid, part, user}, Me.CreateTenderPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateTenderPartOperationCompleted(ByVal arg As Object)
            ' Completion is ignored when no handler is attached.
            If (Not (Me.CreateTenderPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed arguments carry the raw result array along with Error, Cancelled and
                ' UserState.
                RaiseEvent CreateTenderPartCompleted(Me, New CreateTenderPartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes one part, identified by both tenderpartid and its parent tenderid, sent in that
        ''' order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/DeleteTenderPart", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteTenderPart(ByVal tenderpartid As Integer, ByVal tenderid As Integer, ByVal user As User)
            ' The result array is discarded; a service-side failure surfaces only as an exception
            ' from Invoke.
            Me.Invoke("DeleteTenderPart", New Object() {tenderpartid, tenderid, user})
        End Sub
        
        Public Overloads Sub DeleteTenderPartAsync(ByVal tenderpartid As Integer, ByVal tenderid As Integer, ByVal user As User)
            Me.DeleteTenderPartAsync(tenderpartid, tenderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous single-part delete; completion reports only failure, cancellation and
        ''' state.
        ''' </summary>
        Public Overloads Sub DeleteTenderPartAsync(ByVal tenderpartid As Integer, ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.DeleteTenderPartOperationCompleted Is Nothing) Then
                Me.DeleteTenderPartOperationCompleted = AddressOf Me.OnDeleteTenderPartOperationCompleted
            End If
            ' Argument order matches DeleteTenderPart: part id, parent id, user.
            Me.InvokeAsync("DeleteTenderPart", New Object() {tenderpartid, tenderid, user}, Me.DeleteTenderPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteTenderPartOperationCompleted(ByVal arg As Object)
            ' Same handler check as everywhere else in the class.
            If (Not (Me.DeleteTenderPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, because the operation returns no value.
                RaiseEvent DeleteTenderPartCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes the parts of one tender in a single request, identified only by the parent
        ''' tenderid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.tenderservice.example/DeleteTenderPartCollection", RequestNamespace:="http://www.tenderservice.example/", ResponseNamespace:="http://www.tenderservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteTenderPartCollection(ByVal tenderid As Integer, ByVal user As User)
            ' The result array is ignored; success means Invoke returned without throwing.
            Me.Invoke("DeleteTenderPartCollection", New Object() {tenderid, user})
        End Sub
        
        Public Overloads Sub DeleteTenderPartCollectionAsync(ByVal tenderid As Integer, ByVal user As User)
            Me.DeleteTenderPartCollectionAsync(tenderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous collection delete with caller state.
        ''' </summary>
        Public Overloads Sub DeleteTenderPartCollectionAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.DeleteTenderPartCollectionOperationCompleted Is Nothing) Then
                Me.DeleteTenderPartCollectionOperationCompleted = AddressOf Me.OnDeleteTenderPartCollectionOperationCompleted
            End If
            ' The call is queued; the outcome is reported only through
            ' DeleteTenderPartCollectionCompleted.
            Me.InvokeAsync("DeleteTenderPartCollection", New Object() {tenderid, user}, Me.DeleteTenderPartCollectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteTenderPartCollectionOperationCompleted(ByVal arg As Object)
            ' Without a handler, a failure of the bulk delete goes unnoticed on the asynchronous
            ' path.
            If (Not (Me.DeleteTenderPartCollectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive only Error, Cancelled and UserState, since the operation
                ' returns no value.
                RaiseEvent DeleteTenderPartCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace

' Client-side proxy operations that call remote SOAP web service methods to check for and search
' tenders and work orders, using a search type, a chassis number or a licence number, optionally
' with a status code and paging. Each operation is offered as a blocking call and as an
' event-based asynchronous call. A synchronous function packs its arguments into an object array
' in parameter order, hands it to the inherited Invoke, and casts the first returned element to
' the declared result type. Each asynchronous pair has a short overload that passes Nothing as the
' user state to the full overload. The full overload caches a callback delegate in a per-operation
' field and passes it to the inherited InvokeAsync, and that private callback raises the matching
' Completed event, so handlers must be attached before the response arrives or the result is lost.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the work-order existence check. InvokeAsync calls it once the
        ''' response, a fault or a cancellation is known, and it republishes that outcome as this
        ''' operation's own typed event arguments.
        ''' </summary>
        Private Sub OnHasWorkOrdersWithSearchTypeOperationCompleted(ByVal arg As Object)
            ' HasWorkOrdersWithSearchTypeCompletedEvent is the hidden delegate field VB generates
            ' for the event. It is Nothing while no handler is attached, and in that case the cast
            ' and the allocation below are skipped and the finished result is simply discarded.
            If (Not (Me.HasWorkOrdersWithSearchTypeCompletedEvent) Is Nothing) Then
                ' The parameter is typed Object only to fit the SendOrPostCallback signature;
                ' InvokeAsync passes an InvokeCompletedEventArgs, so the cast holds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across unchanged. A handler
                ' must check Error and Cancelled before reading any result, because Results
                ' carries no usable value when the call failed or was cancelled.
                RaiseEvent HasWorkOrdersWithSearchTypeCompleted(Me, New HasWorkOrdersWithSearchTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute fixes the SOAPAction header and the request and response namespaces. With
        ''' Literal use and Wrapped style, the arguments are serialized as child elements of a
        ''' single wrapper element named after the operation, in the order the parameters are
        ''' declared.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/HasTendersWithSearchType", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasTendersWithSearchType(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User) As Boolean
            ' Invoke finds this method's serialization metadata by the name string, so the string
            ' must match the method name exactly. The array must list the arguments in declaration
            ' order. A server fault surfaces here as a SoapException, not as a return value.
            Dim results() As Object = Me.Invoke("HasTendersWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user})
            ' Element zero of the results array holds the deserialized return value, and this
            ' operation has no ByRef parameters that would follow it. For example, a response
            ' whose result element reads true comes back as True.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Short form for callers that don't need to tell completions apart. It passes Nothing as
        ''' the user state, and InvokeAsync allows several calls with a Nothing state to be pending
        ''' at the same time.
        ''' </summary>
        Public Overloads Sub HasTendersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.HasTendersWithSearchTypeAsync(SearchType, SearchValue, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub HasTendersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and kept in this
            ' field. Later calls reuse the same instance instead of allocating a new delegate each
            ' time.
            If (Me.HasTendersWithSearchTypeOperationCompleted Is Nothing) Then
                Me.HasTendersWithSearchTypeOperationCompleted = AddressOf Me.OnHasTendersWithSearchTypeOperationCompleted
            End If
            ' InvokeAsync returns at once while the request runs in the background. The callback
            ' is posted back through the synchronization context captured at this point, so in a
            ' UI application the Completed event is raised on the thread that started the call.
            ' Reusing a non-Nothing userState while an earlier call with that same object is still
            ' pending makes InvokeAsync throw, so concurrent calls need distinct state objects.
            Me.InvokeAsync("HasTendersWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user}, Me.HasTendersWithSearchTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasTendersWithSearchTypeOperationCompleted(ByVal arg As Object)
            ' Raising the event is skipped when no handler is subscribed, which avoids building
            ' event arguments that nobody would read.
            If (Not (Me.HasTendersWithSearchTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The UserState passed here is the exact object the caller gave to
                ' HasTendersWithSearchTypeAsync, so one handler can match overlapping tender
                ' checks to their requests.
                RaiseEvent HasTendersWithSearchTypeCompleted(Me, New HasTendersWithSearchTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation returns a list rather than a flag, and unlike the existence checks it
        ''' takes no status code, only the search type, the search value and the user.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetWorkOrdersWithSearchType", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrdersWithSearchType(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal user As User) As CollectionItem()
            ' The argument array has three elements to match the three serialized parameters.
            ' Adding an element without a matching parameter on the method would break the mapping
            ' Invoke builds from the method's signature.
            Dim results() As Object = Me.Invoke("GetWorkOrdersWithSearchType", New Object() {SearchType, SearchValue, user})
            ' The cast is a reference conversion, so a Nothing result stays Nothing and is not
            ' replaced with an empty array. Callers should handle both a Nothing result and a
            ' zero-length array.
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as the user state. The completion then reports Nothing in UserState, so
        ''' this overload suits a single outstanding search at a time.
        ''' </summary>
        Public Overloads Sub GetWorkOrdersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal user As User)
            Me.GetWorkOrdersWithSearchTypeAsync(SearchType, SearchValue, user, Nothing)
        End Sub
        
        Public Overloads Sub GetWorkOrdersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal user As User, ByVal userState As Object)
            ' Same lazy, one-time delegate setup as the other operations. Each operation owns a
            ' separate field, so the callbacks cannot route completions to the wrong event.
            If (Me.GetWorkOrdersWithSearchTypeOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersWithSearchTypeOperationCompleted = AddressOf Me.OnGetWorkOrdersWithSearchTypeOperationCompleted
            End If
            ' The operation name given to InvokeAsync selects the same serialization metadata the
            ' synchronous GetWorkOrdersWithSearchType uses. The asynchronous and blocking forms
            ' therefore produce identical requests.
            Me.InvokeAsync("GetWorkOrdersWithSearchType", New Object() {SearchType, SearchValue, user}, Me.GetWorkOrdersWithSearchTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersWithSearchTypeOperationCompleted(ByVal arg As Object)
            ' The Nothing test reads the event's backing field directly. A handler removed before
            ' the response arrives means the completed search result is never delivered.
            If (Not (Me.GetWorkOrdersWithSearchTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the raw Results array, and the CollectionItem array
                ' sits in its first element, just as it does in the synchronous call.
                RaiseEvent GetWorkOrdersWithSearchTypeCompleted(Me, New GetWorkOrdersWithSearchTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Tender counterpart of GetWorkOrdersWithSearchType. It has the same three parameters and
        ''' the same CollectionItem array result, but it goes to a separate remote operation with
        ''' its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTendersWithSearchType", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithSearchType(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal user As User) As CollectionItem()
            ' Arguments go out in the order SearchType, SearchValue, user, matching the parameter
            ' list that the wrapped request element is built from.
            Dim results() As Object = Me.Invoke("GetTendersWithSearchType", New Object() {SearchType, SearchValue, user})
            ' As with the other list operations, callers must handle a Nothing result as well as
            ' an empty array.
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Convenience overload that supplies Nothing for the user state.
        ''' </summary>
        Public Overloads Sub GetTendersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal user As User)
            Me.GetTendersWithSearchTypeAsync(SearchType, SearchValue, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal user As User, ByVal userState As Object)
            ' The field starts as Nothing and is filled only here, so the first asynchronous
            ' tender search creates the delegate and every later one reuses it.
            If (Me.GetTendersWithSearchTypeOperationCompleted Is Nothing) Then
                Me.GetTendersWithSearchTypeOperationCompleted = AddressOf Me.OnGetTendersWithSearchTypeOperationCompleted
            End If
            ' Starting a second search with the same non-Nothing userState before the first
            ' completes throws, rather than queuing the second search.
            Me.InvokeAsync("GetTendersWithSearchType", New Object() {SearchType, SearchValue, user}, Me.GetTendersWithSearchTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithSearchTypeOperationCompleted(ByVal arg As Object)
            ' When no handler is subscribed, the callback returns without creating event
            ' arguments.
            If (Not (Me.GetTendersWithSearchTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set when the request failed, for example on a SOAP fault or an HTTP
                ' failure, and Cancelled is set when the call was cancelled. Only when both are
                ' clear does the first element of Results hold the tender list.
                RaiseEvent GetTendersWithSearchTypeCompleted(Me, New GetTendersWithSearchTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds an integer status code to the search-type work-order query. The code is sent as a
        ''' plain number, and the client applies no range check to it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetWorkOrdersWithStatusWithSearchType", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrdersWithStatusWithSearchType(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User) As CollectionItem()
            ' StatusCode sits third in the array, between SearchValue and user, which matches its
            ' position in the method signature and so its element order on the wire.
            Dim results() As Object = Me.Invoke("GetWorkOrdersWithStatusWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user})
            ' The response is read from the first element of the results array and cast to a
            ' CollectionItem array; a Nothing result stays Nothing.
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetWorkOrdersWithStatusWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetWorkOrdersWithStatusWithSearchTypeAsync(SearchType, SearchValue, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetWorkOrdersWithStatusWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' One-time creation of the callback delegate for the status-filtered work-order
            ' search.
            If (Me.GetWorkOrdersWithStatusWithSearchTypeOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersWithStatusWithSearchTypeOperationCompleted = AddressOf Me.OnGetWorkOrdersWithStatusWithSearchTypeOperationCompleted
            End If
            ' Runs the status-filtered work-order search in the background; completion comes back
            ' only through GetWorkOrdersWithStatusWithSearchTypeCompleted.
            Me.InvokeAsync("GetWorkOrdersWithStatusWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user}, Me.GetWorkOrdersWithStatusWithSearchTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersWithStatusWithSearchTypeOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when no handler is attached.
            If (Not (Me.GetWorkOrdersWithStatusWithSearchTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler needs to check Error and Cancelled before trusting Results, because
                ' failures are reported here and are not thrown.
                RaiseEvent GetWorkOrdersWithStatusWithSearchTypeCompleted(Me, New GetWorkOrdersWithStatusWithSearchTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the SearchType-based operations, this one takes no SearchType. The chassis number
        ''' travels as its own string element right after SearchValue, so swapping the two string
        ''' arguments would send each value under the other's element name without any error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetWorkOrdersWithSearchTypeChassisStatuscode", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrdersWithSearchTypeChassisStatuscode(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal user As User) As CollectionItem()
            ' The array order SearchValue, ChasisNumber, StatusCode, user must stay in step with
            ' the parameter list, since the elements are serialized by position.
            Dim results() As Object = Me.Invoke("GetWorkOrdersWithSearchTypeChassisStatuscode", New Object() {SearchValue, ChasisNumber, StatusCode, user})
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Short overload that passes Nothing for the user state.
        ''' </summary>
        Public Overloads Sub GetWorkOrdersWithSearchTypeChassisStatuscodeAsync(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetWorkOrdersWithSearchTypeChassisStatuscodeAsync(SearchValue, ChasisNumber, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetWorkOrdersWithSearchTypeChassisStatuscodeAsync(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' Caches the chassis-search callback the first time an asynchronous chassis search
            ' starts.
            If (Me.GetWorkOrdersWithSearchTypeChassisStatuscodeOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersWithSearchTypeChassisStatuscodeOperationCompleted = AddressOf Me.OnGetWorkOrdersWithSearchTypeChassisStatuscodeOperationCompleted
            End If
            ' Same four arguments as the blocking call; the callback set above turns the
            ' completion into GetWorkOrdersWithSearchTypeChassisStatuscodeCompleted.
            Me.InvokeAsync("GetWorkOrdersWithSearchTypeChassisStatuscode", New Object() {SearchValue, ChasisNumber, StatusCode, user}, Me.GetWorkOrdersWithSearchTypeChassisStatuscodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersWithSearchTypeChassisStatuscodeOperationCompleted(ByVal arg As Object)
            ' The event fires only if at least one handler is attached when the response arrives.
            If (Not (Me.GetWorkOrdersWithSearchTypeChassisStatuscodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState lets a handler tell which chassis search finished when several are
                ' pending under distinct state objects.
                RaiseEvent GetWorkOrdersWithSearchTypeChassisStatuscodeCompleted(Me, New GetWorkOrdersWithSearchTypeChassisStatuscodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Licence-number form of the chassis work-order query. LPnumber takes the second position
        ''' that ChasisNumber holds in the chassis variant, and there is no SearchType parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetWorkOrdersWithSearchTypeLicenceStatuscode", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrdersWithSearchTypeLicenceStatuscode(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal user As User) As CollectionItem()
            ' The argument order must match the declared parameters: SearchValue, LPnumber,
            ' StatusCode, user.
            Dim results() As Object = Me.Invoke("GetWorkOrdersWithSearchTypeLicenceStatuscode", New Object() {SearchValue, LPnumber, StatusCode, user})
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Supplies Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetWorkOrdersWithSearchTypeLicenceStatuscodeAsync(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetWorkOrdersWithSearchTypeLicenceStatuscodeAsync(SearchValue, LPnumber, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetWorkOrdersWithSearchTypeLicenceStatuscodeAsync(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' The delegate is created once per client instance and reused for every later licence
            ' search.
            If (Me.GetWorkOrdersWithSearchTypeLicenceStatuscodeOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersWithSearchTypeLicenceStatuscodeOperationCompleted = AddressOf Me.OnGetWorkOrdersWithSearchTypeLicenceStatuscodeOperationCompleted
            End If
            ' Hands the request to InvokeAsync and returns at once; the result arrives through the
            ' completion event.
            Me.InvokeAsync("GetWorkOrdersWithSearchTypeLicenceStatuscode", New Object() {SearchValue, LPnumber, StatusCode, user}, Me.GetWorkOrdersWithSearchTypeLicenceStatuscodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersWithSearchTypeLicenceStatuscodeOperationCompleted(ByVal arg As Object)
            ' No handler attached means the completion is discarded.
            If (Not (Me.GetWorkOrdersWithSearchTypeLicenceStatuscodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged into the typed
                ' event arguments.
                RaiseEvent GetWorkOrdersWithSearchTypeLicenceStatuscodeCompleted(Me, New GetWorkOrdersWithSearchTypeLicenceStatuscodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Status-filtered tender search by search type; it returns a CollectionItem array, not the
        ''' paged TenderCollection used by the WithPaging variants.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTendersWithStatusWithSearchType", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithStatusWithSearchType(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User) As CollectionItem()
            ' The four arguments are sent in signature order, with StatusCode as a plain integer.
            Dim results() As Object = Me.Invoke("GetTendersWithStatusWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user})
            ' A Nothing response passes through the cast unchanged.
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetTendersWithStatusWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetTendersWithStatusWithSearchTypeAsync(SearchType, SearchValue, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithStatusWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' One-time creation of the callback delegate for this operation.
            If (Me.GetTendersWithStatusWithSearchTypeOperationCompleted Is Nothing) Then
                Me.GetTendersWithStatusWithSearchTypeOperationCompleted = AddressOf Me.OnGetTendersWithStatusWithSearchTypeOperationCompleted
            End If
            ' Starts the status-filtered tender search without blocking.
            Me.InvokeAsync("GetTendersWithStatusWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user}, Me.GetTendersWithStatusWithSearchTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithStatusWithSearchTypeOperationCompleted(ByVal arg As Object)
            ' Skips work when no handler is subscribed.
            If (Not (Me.GetTendersWithStatusWithSearchTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers must check Error and Cancelled first, because failures arrive here
                ' instead of being thrown.
                RaiseEvent GetTendersWithStatusWithSearchTypeCompleted(Me, New GetTendersWithStatusWithSearchTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElement attribute with IsNullable set to true makes a Nothing startRowIndex go
        ''' out as an element marked xsi:nil instead of being left out. For example, Nothing yields
        ''' an empty nil startRowIndex element, while 40 yields a startRowIndex element containing
        ''' 40. pageSize and days are plain Integers, so they are always sent, even when zero.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTendersWithStatusWithSearchTypeWithPaging", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithStatusWithSearchTypeWithPaging(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User) As TenderCollection
            ' Nine arguments in declaration order. sortColumn and sortOrder are passed through as
            ' given, and the serializer omits a Nothing string because those parameters carry no
            ' IsNullable setting.
            Dim results() As Object = Me.Invoke("GetTendersWithStatusWithSearchTypeWithPaging", New Object() {SearchType, SearchValue, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user})
            ' Paging operations return a single TenderCollection object instead of an array, so
            ' the cast here targets that type.
            Return CType(results(0),TenderCollection)
        End Function
        
        ''' <summary>
        ''' Short overload that appends Nothing as the user state after the nine request arguments.
        ''' </summary>
        Public Overloads Sub GetTendersWithStatusWithSearchTypeWithPagingAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User)
            Me.GetTendersWithStatusWithSearchTypeWithPagingAsync(SearchType, SearchValue, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithStatusWithSearchTypeWithPagingAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User, ByVal userState As Object)
            ' The asynchronous overloads carry no XmlElement attribute on startRowIndex. Because
            ' InvokeAsync serializes with the metadata it finds by operation name, the nil
            ' handling declared on the synchronous method still applies.
            If (Me.GetTendersWithStatusWithSearchTypeWithPagingOperationCompleted Is Nothing) Then
                Me.GetTendersWithStatusWithSearchTypeWithPagingOperationCompleted = AddressOf Me.OnGetTendersWithStatusWithSearchTypeWithPagingOperationCompleted
            End If
            ' Sends the same nine values in the same order as the blocking call.
            Me.InvokeAsync("GetTendersWithStatusWithSearchTypeWithPaging", New Object() {SearchType, SearchValue, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user}, Me.GetTendersWithStatusWithSearchTypeWithPagingOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithStatusWithSearchTypeWithPagingOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.GetTendersWithStatusWithSearchTypeWithPagingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The first element of Results holds the TenderCollection only when Error is
                ' Nothing and Cancelled is False.
                RaiseEvent GetTendersWithStatusWithSearchTypeWithPagingCompleted(Me, New GetTendersWithStatusWithSearchTypeWithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Chassis-based tender search without paging; it takes no SearchType, and ChasisNumber
        ''' follows SearchValue.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTendersWithSearchTypeChassisStatuscode", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithSearchTypeChassisStatuscode(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal user As User) As CollectionItem()
            ' Positional array matching SearchValue, ChasisNumber, StatusCode, user.
            Dim results() As Object = Me.Invoke("GetTendersWithSearchTypeChassisStatuscode", New Object() {SearchValue, ChasisNumber, StatusCode, user})
            ' The CollectionItem array cast leaves a Nothing result as Nothing.
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetTendersWithSearchTypeChassisStatuscodeAsync(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetTendersWithSearchTypeChassisStatuscodeAsync(SearchValue, ChasisNumber, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithSearchTypeChassisStatuscodeAsync(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' Caches the completion delegate on first use.
            If (Me.GetTendersWithSearchTypeChassisStatuscodeOperationCompleted Is Nothing) Then
                Me.GetTendersWithSearchTypeChassisStatuscodeOperationCompleted = AddressOf Me.OnGetTendersWithSearchTypeChassisStatuscodeOperationCompleted
            End If
            ' Non-blocking form of GetTendersWithSearchTypeChassisStatuscode with identical
            ' serialization.
            Me.InvokeAsync("GetTendersWithSearchTypeChassisStatuscode", New Object() {SearchValue, ChasisNumber, StatusCode, user}, Me.GetTendersWithSearchTypeChassisStatuscodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithSearchTypeChassisStatuscodeOperationCompleted(ByVal arg As Object)
            ' Without subscribers the completion is dropped.
            If (Not (Me.GetTendersWithSearchTypeChassisStatuscodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' State, errors and cancellation reach the handler unchanged through the typed
                ' event arguments.
                RaiseEvent GetTendersWithSearchTypeChassisStatuscodeCompleted(Me, New GetTendersWithSearchTypeChassisStatuscodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paged chassis variant; startRowIndex again serializes as a nil element when it is
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTendersWithSearchTypeChassisStatuscodeWithPaging", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithSearchTypeChassisStatuscodeWithPaging(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User) As TenderCollection
            ' Nine positional arguments; pageSize and days are always sent because they are
            ' non-nullable Integers.
            Dim results() As Object = Me.Invoke("GetTendersWithSearchTypeChassisStatuscodeWithPaging", New Object() {SearchValue, ChasisNumber, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user})
            ' The paged result is cast to a TenderCollection.
            Return CType(results(0),TenderCollection)
        End Function
        
        ''' <summary>
        ''' Supplies Nothing for the user state.
        ''' </summary>
        Public Overloads Sub GetTendersWithSearchTypeChassisStatuscodeWithPagingAsync(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User)
            Me.GetTendersWithSearchTypeChassisStatuscodeWithPagingAsync(SearchValue, ChasisNumber, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithSearchTypeChassisStatuscodeWithPagingAsync(ByVal SearchValue As String, ByVal ChasisNumber As String, ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User, ByVal userState As Object)
            ' Lazily creates and stores the callback for the paged chassis search.
            If (Me.GetTendersWithSearchTypeChassisStatuscodeWithPagingOperationCompleted Is Nothing) Then
                Me.GetTendersWithSearchTypeChassisStatuscodeWithPagingOperationCompleted = AddressOf Me.OnGetTendersWithSearchTypeChassisStatuscodeWithPagingOperationCompleted
            End If
            ' Returns immediately; the page arrives through
            ' GetTendersWithSearchTypeChassisStatuscodeWithPagingCompleted.
            Me.InvokeAsync("GetTendersWithSearchTypeChassisStatuscodeWithPaging", New Object() {SearchValue, ChasisNumber, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user}, Me.GetTendersWithSearchTypeChassisStatuscodeWithPagingOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithSearchTypeChassisStatuscodeWithPagingOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler exists.
            If (Not (Me.GetTendersWithSearchTypeChassisStatuscodeWithPagingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers must check Error and Cancelled before reading the page from Results.
                RaiseEvent GetTendersWithSearchTypeChassisStatuscodeWithPagingCompleted(Me, New GetTendersWithSearchTypeChassisStatuscodeWithPagingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Licence-number tender search; LPnumber takes the second position, and there is no
        ''' SearchType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTendersWithSearchTypeLicenceStatuscode", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithSearchTypeLicenceStatuscode(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal user As User) As CollectionItem()
            ' Argument order SearchValue, LPnumber, StatusCode, user must match the declared
            ' parameters.
            Dim results() As Object = Me.Invoke("GetTendersWithSearchTypeLicenceStatuscode", New Object() {SearchValue, LPnumber, StatusCode, user})
            ' A Nothing result survives the cast.
            Return CType(results(0),CollectionItem())
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetTendersWithSearchTypeLicenceStatuscodeAsync(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetTendersWithSearchTypeLicenceStatuscodeAsync(SearchValue, LPnumber, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithSearchTypeLicenceStatuscodeAsync(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' One delegate per client instance, created on the first call.
            If (Me.GetTendersWithSearchTypeLicenceStatuscodeOperationCompleted Is Nothing) Then
                Me.GetTendersWithSearchTypeLicenceStatuscodeOperationCompleted = AddressOf Me.OnGetTendersWithSearchTypeLicenceStatuscodeOperationCompleted
            End If
            ' Starts the licence-number tender search in the background.
            Me.InvokeAsync("GetTendersWithSearchTypeLicenceStatuscode", New Object() {SearchValue, LPnumber, StatusCode, user}, Me.GetTendersWithSearchTypeLicenceStatuscodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTendersWithSearchTypeLicenceStatuscodeOperationCompleted(ByVal arg As Object)
            ' Nothing happens when no handler is attached.
            If (Not (Me.GetTendersWithSearchTypeLicenceStatuscodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments carry the raw outcome unchanged.
                RaiseEvent GetTendersWithSearchTypeLicenceStatuscodeCompleted(Me, New GetTendersWithSearchTypeLicenceStatuscodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paged licence-number tender search. As in the other paging operations, a Nothing
        ''' startRowIndex is sent as an explicit nil element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTendersWithSearchTypeLicenceStatuscodeWithPaging", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTendersWithSearchTypeLicenceStatuscodeWithPaging(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User) As TenderCollection
            ' Nine arguments in signature order, with LPnumber second.
            Dim results() As Object = Me.Invoke("GetTendersWithSearchTypeLicenceStatuscodeWithPaging", New Object() {SearchValue, LPnumber, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user})
            ' Cast to TenderCollection, the paging result type.
            Return CType(results(0),TenderCollection)
        End Function
        
        ''' <summary>
        ''' Short overload with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetTendersWithSearchTypeLicenceStatuscodeWithPagingAsync(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User)
            Me.GetTendersWithSearchTypeLicenceStatuscodeWithPagingAsync(SearchValue, LPnumber, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTendersWithSearchTypeLicenceStatuscodeWithPagingAsync(ByVal SearchValue As String, ByVal LPnumber As String, ByVal StatusCode As Integer, ByVal startRowIndex As System.Nullable(Of Integer), ByVal pageSize As Integer, ByVal sortColumn As String, ByVal sortOrder As String, ByVal days As Integer, ByVal user As User, ByVal userState As Object)
            ' Stores this operation's callback delegate in its field the first time an
            ' asynchronous call is made.
            If (Me.GetTendersWithSearchTypeLicenceStatuscodeWithPagingOperationCompleted Is Nothing) Then
                Me.GetTendersWithSearchTypeLicenceStatuscodeWithPagingOperationCompleted = AddressOf Me.OnGetTendersWithSearchTypeLicenceStatuscodeWithPagingOperationCompleted
            End If
            ' InvokeAsync serializes these nine values with the metadata of the synchronous method
            ' of the same name and then invokes the stored delegate when the request completes.
            Me.InvokeAsync("GetTendersWithSearchTypeLicenceStatuscodeWithPaging", New Object() {SearchValue, LPnumber, StatusCode, startRowIndex, pageSize, sortColumn, sortOrder, days, user}, Me.GetTendersWithSearchTypeLicenceStatuscodeWithPagingOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace

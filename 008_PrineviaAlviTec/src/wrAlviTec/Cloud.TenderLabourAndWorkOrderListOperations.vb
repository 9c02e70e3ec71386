' Client proxy for a SOAP web service that handles tender parts, tender labour and work orders.
' Each synchronous method packs its arguments into an Object array in parameter order and passes
' it to Invoke, which sends a document/literal wrapped request and returns the response values;
' for functions, the return value is at index 0. Each Async overload calls InvokeAsync with a
' completion delegate that is created on first use and then reused. That delegate's handler turns
' InvokeCompletedEventArgs into event args and raises the matching Completed event, but only when
' a handler is attached. Every operation-name string must stay identical to its method name,
' because Invoke finds the method's SOAP attribute through that name.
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
        ''' The attribute gives the SOAP action and sets the body as literal XML. Parameters are
        ''' wrapped in an element named after the operation, inside the service namespace. Invoke
        ''' reads this attribute by looking up the method whose name equals the string it receives,
        ''' so renaming the method alone breaks the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/UpdateTenderPartCollection", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateTenderPartCollection(ByVal tenderParts() As TenderPart, ByVal tenderid As Integer, ByVal user As User)
            ' Array slots are matched to parameters by position, so {tenderParts, tenderid, user}
            ' becomes the child elements tenderParts, tenderid and user in that order. The
            ' operation returns nothing, so the result array is discarded. A SOAP fault from the
            ' service surfaces here as a SoapException.
            Me.Invoke("UpdateTenderPartCollection", New Object() {tenderParts, tenderid, user})
        End Sub
        
        ''' <summary>
        ''' Shorter overload that passes Nothing as the state token. Every completion started this
        ''' way reports a UserState of Nothing, so concurrent calls cannot be told apart by it.
        ''' </summary>
        Public Overloads Sub UpdateTenderPartCollectionAsync(ByVal tenderParts() As TenderPart, ByVal tenderid As Integer, ByVal user As User)
            Me.UpdateTenderPartCollectionAsync(tenderParts, tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub UpdateTenderPartCollectionAsync(ByVal tenderParts() As TenderPart, ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            ' The completion delegate is built on the first asynchronous call and kept in its
            ' field. Later calls pass the same delegate instead of allocating a new one each time.
            If (Me.UpdateTenderPartCollectionOperationCompleted Is Nothing) Then
                Me.UpdateTenderPartCollectionOperationCompleted = AddressOf Me.OnUpdateTenderPartCollectionOperationCompleted
            End If
            ' InvokeAsync returns at once. The response is delivered later to the cached delegate,
            ' together with userState. The delegate runs through the AsyncOperation created for
            ' this call, so in a UI application it runs on the thread that started the call.
            Me.InvokeAsync("UpdateTenderPartCollection", New Object() {tenderParts, tenderid, user}, Me.UpdateTenderPartCollectionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the outcome of the request: success, error or cancellation. arg is typed Object
        ''' to fit the callback delegate, and is cast back to InvokeCompletedEventArgs before use.
        ''' </summary>
        Private Sub OnUpdateTenderPartCollectionOperationCompleted(ByVal arg As Object)
            ' UpdateTenderPartCollectionCompletedEvent is the hidden field Visual Basic creates
            ' for the event. It is Nothing while no handler is attached, and in that case no event
            ' args are built.
            If (Not (Me.UpdateTenderPartCollectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation has no return value, so AsyncCompletedEventArgs is enough. It
                ' carries only Error, Cancelled and UserState, so a handler must check Error to
                ' learn whether the update failed.
                RaiseEvent UpdateTenderPartCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/UpdateTenderPart", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateTenderPart(ByVal part As TenderPart, ByVal tenderid As Integer, ByVal partid As Integer, ByVal user As User)
            ' The part is sent with both the tender id and the part id, in the slot order {part,
            ' tenderid, partid, user}. tenderid and partid are both Integers, so swapping them
            ' here or at a call site still compiles and quietly sends the wrong values.
            Me.Invoke("UpdateTenderPart", New Object() {part, tenderid, partid, user})
        End Sub
        
        Public Overloads Sub UpdateTenderPartAsync(ByVal part As TenderPart, ByVal tenderid As Integer, ByVal partid As Integer, ByVal user As User)
            ' Passes Nothing as userState and forwards to the five-argument form, where the
            ' delegate caching happens.
            Me.UpdateTenderPartAsync(part, tenderid, partid, user, Nothing)
        End Sub
        
        Public Overloads Sub UpdateTenderPartAsync(ByVal part As TenderPart, ByVal tenderid As Integer, ByVal partid As Integer, ByVal user As User, ByVal userState As Object)
            ' Uses its own delegate field, separate from the collection update. Completions of the
            ' two operations therefore reach different handlers and raise different events.
            If (Me.UpdateTenderPartOperationCompleted Is Nothing) Then
                Me.UpdateTenderPartOperationCompleted = AddressOf Me.OnUpdateTenderPartOperationCompleted
            End If
            Me.InvokeAsync("UpdateTenderPart", New Object() {part, tenderid, partid, user}, Me.UpdateTenderPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateTenderPartOperationCompleted(ByVal arg As Object)
            ' Uses the same Nothing check on the hidden event field, here for
            ' UpdateTenderPartCompleted. A completion with no subscribers is dropped without
            ' raising anything.
            If (Not (Me.UpdateTenderPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the other update operations, only error, cancellation and state are
                ' passed on, because there is no result to expose.
                RaiseEvent UpdateTenderPartCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTenderLabourCount", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTenderLabourCount(ByVal tenderid As Integer, ByVal StatusCode As Integer, ByVal user As User) As Integer
            ' Invoke returns the response values as an Object array, and CType unboxes index 0.
            ' For example, a call with tenderid 12 and StatusCode 3 sends {12, 3, user}. If the
            ' service answers 5, results(0) holds a boxed 5 and the method returns 5.
            Dim results() As Object = Me.Invoke("GetTenderLabourCount", New Object() {tenderid, StatusCode, user})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetTenderLabourCountAsync(ByVal tenderid As Integer, ByVal StatusCode As Integer, ByVal user As User)
            ' StatusCode keeps its capitalised name because the serializer uses parameter names as
            ' element names. Renaming it would change the request XML, not just the Visual Basic
            ' code.
            Me.GetTenderLabourCountAsync(tenderid, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTenderLabourCountAsync(ByVal tenderid As Integer, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' This field is set only once. A later change that reassigns it while calls are
            ' pending would send those pending results to whichever delegate they were started
            ' with.
            If (Me.GetTenderLabourCountOperationCompleted Is Nothing) Then
                Me.GetTenderLabourCountOperationCompleted = AddressOf Me.OnGetTenderLabourCountOperationCompleted
            End If
            Me.InvokeAsync("GetTenderLabourCount", New Object() {tenderid, StatusCode, user}, Me.GetTenderLabourCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTenderLabourCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTenderLabourCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the update operations, the whole Results array goes to
                ' GetTenderLabourCountCompletedEventArgs, so a handler can read the count from the
                ' event args.
                RaiseEvent GetTenderLabourCountCompleted(Me, New GetTenderLabourCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTenderLabour", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTenderLabour(ByVal tenderid As Integer, ByVal user As User) As TenderLabour()
            Dim results() As Object = Me.Invoke("GetTenderLabour", New Object() {tenderid, user})
            ' results(0) is cast to a TenderLabour array. If the value is Nothing, CType passes
            ' Nothing through, so callers should allow for Nothing as well as an empty array.
            Return CType(results(0),TenderLabour())
        End Function
        
        Public Overloads Sub GetTenderLabourAsync(ByVal tenderid As Integer, ByVal user As User)
            ' Passes Nothing as userState and forwards to the full overload.
            Me.GetTenderLabourAsync(tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTenderLabourAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetTenderLabourOperationCompleted Is Nothing) Then
                Me.GetTenderLabourOperationCompleted = AddressOf Me.OnGetTenderLabourOperationCompleted
            End If
            ' Only {tenderid, user} is sent. The order in this array must match the two parameters
            ' above.
            Me.InvokeAsync("GetTenderLabour", New Object() {tenderid, user}, Me.GetTenderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTenderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTenderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes invokeArgs.Results through, so the labour array returned by the service
                ' reaches GetTenderLabourCompletedEventArgs.
                RaiseEvent GetTenderLabourCompleted(Me, New GetTenderLabourCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetTenderLabourItem", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTenderLabourItem(ByVal tenderlabourid As Integer, ByVal user As User) As TenderLabour
            ' Fetches one labour record by its own id instead of by tender id. results(0) is cast
            ' to a single TenderLabour, and a Nothing value passes through unchanged.
            Dim results() As Object = Me.Invoke("GetTenderLabourItem", New Object() {tenderlabourid, user})
            Return CType(results(0),TenderLabour)
        End Function
        
        Public Overloads Sub GetTenderLabourItemAsync(ByVal tenderlabourid As Integer, ByVal user As User)
            Me.GetTenderLabourItemAsync(tenderlabourid, user, Nothing)
        End Sub
        
        Public Overloads Sub GetTenderLabourItemAsync(ByVal tenderlabourid As Integer, ByVal user As User, ByVal userState As Object)
            ' Gets its own delegate field, like every other operation here. This keeps the
            ' single-item fetch apart from the list fetch.
            If (Me.GetTenderLabourItemOperationCompleted Is Nothing) Then
                Me.GetTenderLabourItemOperationCompleted = AddressOf Me.OnGetTenderLabourItemOperationCompleted
            End If
            Me.InvokeAsync("GetTenderLabourItem", New Object() {tenderlabourid, user}, Me.GetTenderLabourItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTenderLabourItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTenderLabourItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetTenderLabourItemCompletedEventArgs receives the Results array holding the
                ' single record.
                RaiseEvent GetTenderLabourItemCompleted(Me, New GetTenderLabourItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/CreateTenderLabour", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTenderLabour(ByVal tenderid As Integer, ByVal labour As TenderLabour, ByVal user As User) As Integer
            ' The tender id comes first here, before the labour object, unlike the update methods
            ' where the object comes first. The Integer the service returns is read from
            ' results(0).
            Dim results() As Object = Me.Invoke("CreateTenderLabour", New Object() {tenderid, labour, user})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateTenderLabourAsync(ByVal tenderid As Integer, ByVal labour As TenderLabour, ByVal user As User)
            ' Forwards with a Nothing state token. Two labour records created at the same time
            ' through this overload cannot be matched to their completions by UserState.
            Me.CreateTenderLabourAsync(tenderid, labour, user, Nothing)
        End Sub
        
        Public Overloads Sub CreateTenderLabourAsync(ByVal tenderid As Integer, ByVal labour As TenderLabour, ByVal user As User, ByVal userState As Object)
            If (Me.CreateTenderLabourOperationCompleted Is Nothing) Then
                Me.CreateTenderLabourOperationCompleted = AddressOf Me.OnCreateTenderLabourOperationCompleted
            End If
            ' The argument order {tenderid, labour, user} must match the synchronous
            ' CreateTenderLabour, because the attribute on that method is what describes the
            ' request.
            Me.InvokeAsync("CreateTenderLabour", New Object() {tenderid, labour, user}, Me.CreateTenderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateTenderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateTenderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result travels inside Results to
                ' CreateTenderLabourCompletedEventArgs, not in AsyncCompletedEventArgs, so
                ' handlers can read it.
                RaiseEvent CreateTenderLabourCompleted(Me, New CreateTenderLabourCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/DeleteTenderLabour", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteTenderLabour(ByVal tenderlabourid As Integer, ByVal tenderid As Integer, ByVal user As User)
            ' tenderlabourid comes first and tenderid second. Both are Integers, so swapping them
            ' at a call site compiles without warning.
            Me.Invoke("DeleteTenderLabour", New Object() {tenderlabourid, tenderid, user})
        End Sub
        
        Public Overloads Sub DeleteTenderLabourAsync(ByVal tenderlabourid As Integer, ByVal tenderid As Integer, ByVal user As User)
            ' Forwards with userState set to Nothing.
            Me.DeleteTenderLabourAsync(tenderlabourid, tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub DeleteTenderLabourAsync(ByVal tenderlabourid As Integer, ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.DeleteTenderLabourOperationCompleted Is Nothing) Then
                Me.DeleteTenderLabourOperationCompleted = AddressOf Me.OnDeleteTenderLabourOperationCompleted
            End If
            ' The state token is kept separate from the SOAP arguments. userState is never
            ' serialized; it only comes back in the completion args.
            Me.InvokeAsync("DeleteTenderLabour", New Object() {tenderlabourid, tenderid, user}, Me.DeleteTenderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteTenderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteTenderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A delete has no result, so handlers see only Error, Cancelled and UserState.
                RaiseEvent DeleteTenderLabourCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/DeleteTenderLabourCollection", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteTenderLabourCollection(ByVal tenderid As Integer, ByVal user As User)
            ' The request carries only the tender id and the user, with no labour ids.
            Me.Invoke("DeleteTenderLabourCollection", New Object() {tenderid, user})
        End Sub
        
        Public Overloads Sub DeleteTenderLabourCollectionAsync(ByVal tenderid As Integer, ByVal user As User)
            Me.DeleteTenderLabourCollectionAsync(tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub DeleteTenderLabourCollectionAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            ' Like the other operations, this one caches its own delegate on first use.
            If (Me.DeleteTenderLabourCollectionOperationCompleted Is Nothing) Then
                Me.DeleteTenderLabourCollectionOperationCompleted = AddressOf Me.OnDeleteTenderLabourCollectionOperationCompleted
            End If
            Me.InvokeAsync("DeleteTenderLabourCollection", New Object() {tenderid, user}, Me.DeleteTenderLabourCollectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteTenderLabourCollectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteTenderLabourCollectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion reports only error, cancellation and state, because the operation
                ' returns nothing.
                RaiseEvent DeleteTenderLabourCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/UpdateTenderLabourCollection", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateTenderLabourCollection(ByVal tenderLabour() As TenderLabour, ByVal tenderid As Integer, ByVal user As User)
            ' The whole TenderLabour array occupies one slot of the argument array, next to
            ' tenderid and user, and is serialized as a single parameter element.
            Me.Invoke("UpdateTenderLabourCollection", New Object() {tenderLabour, tenderid, user})
        End Sub
        
        Public Overloads Sub UpdateTenderLabourCollectionAsync(ByVal tenderLabour() As TenderLabour, ByVal tenderid As Integer, ByVal user As User)
            ' Forwards with a Nothing userState.
            Me.UpdateTenderLabourCollectionAsync(tenderLabour, tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub UpdateTenderLabourCollectionAsync(ByVal tenderLabour() As TenderLabour, ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.UpdateTenderLabourCollectionOperationCompleted Is Nothing) Then
                Me.UpdateTenderLabourCollectionOperationCompleted = AddressOf Me.OnUpdateTenderLabourCollectionOperationCompleted
            End If
            ' The same array reference is handed to InvokeAsync. Changing the array's contents
            ' before the request has been serialized could alter what is sent.
            Me.InvokeAsync("UpdateTenderLabourCollection", New Object() {tenderLabour, tenderid, user}, Me.UpdateTenderLabourCollectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateTenderLabourCollectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateTenderLabourCollectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result is exposed, only success or failure through Error.
                RaiseEvent UpdateTenderLabourCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/UpdateTenderLabour", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateTenderLabour(ByVal labour As TenderLabour, ByVal tenderid As Integer, ByVal labourid As Integer, ByVal user As User)
            ' The order is {labour, tenderid, labourid, user}. The object comes first and the two
            ' Integer ids follow, mirroring UpdateTenderPart.
            Me.Invoke("UpdateTenderLabour", New Object() {labour, tenderid, labourid, user})
        End Sub
        
        Public Overloads Sub UpdateTenderLabourAsync(ByVal labour As TenderLabour, ByVal tenderid As Integer, ByVal labourid As Integer, ByVal user As User)
            Me.UpdateTenderLabourAsync(labour, tenderid, labourid, user, Nothing)
        End Sub
        
        Public Overloads Sub UpdateTenderLabourAsync(ByVal labour As TenderLabour, ByVal tenderid As Integer, ByVal labourid As Integer, ByVal user As User, ByVal userState As Object)
            ' Uses a dedicated delegate field, distinct from the collection update of labour.
            If (Me.UpdateTenderLabourOperationCompleted Is Nothing) Then
                Me.UpdateTenderLabourOperationCompleted = AddressOf Me.OnUpdateTenderLabourOperationCompleted
            End If
            Me.InvokeAsync("UpdateTenderLabour", New Object() {labour, tenderid, labourid, user}, Me.UpdateTenderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateTenderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateTenderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion carries only error, cancellation and state.
                RaiseEvent UpdateTenderLabourCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/CreateWorkOrder", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWorkOrder(ByVal workOrder As WorkOrder, ByVal user As User) As Integer
            ' The work order is not tied to a tender id here. Only the object and the user are
            ' sent, and the Integer answer is read from results(0).
            Dim results() As Object = Me.Invoke("CreateWorkOrder", New Object() {workOrder, user})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateWorkOrderAsync(ByVal workOrder As WorkOrder, ByVal user As User)
            ' Forwards with userState Nothing.
            Me.CreateWorkOrderAsync(workOrder, user, Nothing)
        End Sub
        
        Public Overloads Sub CreateWorkOrderAsync(ByVal workOrder As WorkOrder, ByVal user As User, ByVal userState As Object)
            If (Me.CreateWorkOrderOperationCompleted Is Nothing) Then
                Me.CreateWorkOrderOperationCompleted = AddressOf Me.OnCreateWorkOrderOperationCompleted
            End If
            Me.InvokeAsync("CreateWorkOrder", New Object() {workOrder, user}, Me.CreateWorkOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateWorkOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateWorkOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CreateWorkOrderCompletedEventArgs receives the Results array, so the returned
                ' Integer is available to handlers.
                RaiseEvent CreateWorkOrderCompleted(Me, New CreateWorkOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/CreateWorkOrderWithTimestamp", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWorkOrderWithTimestamp(ByVal workOrder As WorkOrder, ByVal user As User, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal currentTimeStamp As System.Nullable(Of Date)) As Integer
            ' The Nullable(Of Date) is boxed into the array. A value boxes as a Date and an empty
            ' Nullable boxes as Nothing, which the serializer then writes as the nil element.
            Dim results() As Object = Me.Invoke("CreateWorkOrderWithTimestamp", New Object() {workOrder, user, currentTimeStamp})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateWorkOrderWithTimestampAsync(ByVal workOrder As WorkOrder, ByVal user As User, ByVal currentTimeStamp As System.Nullable(Of Date))
            ' This overload has no IsNullable attribute on its parameter, but it forwards the same
            ' Nullable value, and the request shape is taken from the synchronous method's
            ' declaration.
            Me.CreateWorkOrderWithTimestampAsync(workOrder, user, currentTimeStamp, Nothing)
        End Sub
        
        Public Overloads Sub CreateWorkOrderWithTimestampAsync(ByVal workOrder As WorkOrder, ByVal user As User, ByVal currentTimeStamp As System.Nullable(Of Date), ByVal userState As Object)
            If (Me.CreateWorkOrderWithTimestampOperationCompleted Is Nothing) Then
                Me.CreateWorkOrderWithTimestampOperationCompleted = AddressOf Me.OnCreateWorkOrderWithTimestampOperationCompleted
            End If
            ' Sends {workOrder, user, currentTimeStamp} in the same order as the synchronous
            ' method.
            Me.InvokeAsync("CreateWorkOrderWithTimestamp", New Object() {workOrder, user, currentTimeStamp}, Me.CreateWorkOrderWithTimestampOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateWorkOrderWithTimestampOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateWorkOrderWithTimestampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result reaches handlers through
                ' CreateWorkOrderWithTimestampCompletedEventArgs.
                RaiseEvent CreateWorkOrderWithTimestampCompleted(Me, New CreateWorkOrderWithTimestampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/HasWorkOrders", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasWorkOrders(ByVal licencePlate As String, ByVal StatusCode As Integer, ByVal user As User) As Boolean
            ' The lookup is by licence plate string and status code. CType converts results(0) to
            ' a Boolean.
            Dim results() As Object = Me.Invoke("HasWorkOrders", New Object() {licencePlate, StatusCode, user})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub HasWorkOrdersAsync(ByVal licencePlate As String, ByVal StatusCode As Integer, ByVal user As User)
            ' Forwards with a Nothing state token.
            Me.HasWorkOrdersAsync(licencePlate, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub HasWorkOrdersAsync(ByVal licencePlate As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.HasWorkOrdersOperationCompleted Is Nothing) Then
                Me.HasWorkOrdersOperationCompleted = AddressOf Me.OnHasWorkOrdersOperationCompleted
            End If
            Me.InvokeAsync("HasWorkOrders", New Object() {licencePlate, StatusCode, user}, Me.HasWorkOrdersOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasWorkOrdersOperationCompleted(ByVal arg As Object)
            If (Not (Me.HasWorkOrdersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' HasWorkOrdersCompletedEventArgs receives the Results array, so the Boolean
                ' answer reaches handlers.
                RaiseEvent HasWorkOrdersCompleted(Me, New HasWorkOrdersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetWorkOrders", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrders(ByVal licencePlate As String, ByVal user As User) As CollectionItem()
            ' The response is cast to a CollectionItem array. As with the labour list, a Nothing
            ' result passes through CType unchanged.
            Dim results() As Object = Me.Invoke("GetWorkOrders", New Object() {licencePlate, user})
            Return CType(results(0),CollectionItem())
        End Function
        
        Public Overloads Sub GetWorkOrdersAsync(ByVal licencePlate As String, ByVal user As User)
            ' Forwards with userState Nothing.
            Me.GetWorkOrdersAsync(licencePlate, user, Nothing)
        End Sub
        
        Public Overloads Sub GetWorkOrdersAsync(ByVal licencePlate As String, ByVal user As User, ByVal userState As Object)
            If (Me.GetWorkOrdersOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersOperationCompleted = AddressOf Me.OnGetWorkOrdersOperationCompleted
            End If
            ' Only the plate and the user are sent. GetWorkOrdersWithStatus below adds a
            ' StatusCode between them.
            Me.InvokeAsync("GetWorkOrders", New Object() {licencePlate, user}, Me.GetWorkOrdersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrdersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetWorkOrdersCompletedEventArgs receives the Results array holding the
                ' collection.
                RaiseEvent GetWorkOrdersCompleted(Me, New GetWorkOrdersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/GetWorkOrdersWithStatus", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrdersWithStatus(ByVal licencePlate As String, ByVal StatusCode As Integer, ByVal user As User) As CollectionItem()
            ' Same shape as GetWorkOrders, with StatusCode in the middle slot. The result is again
            ' a CollectionItem array read from index 0.
            Dim results() As Object = Me.Invoke("GetWorkOrdersWithStatus", New Object() {licencePlate, StatusCode, user})
            Return CType(results(0),CollectionItem())
        End Function
        
        Public Overloads Sub GetWorkOrdersWithStatusAsync(ByVal licencePlate As String, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetWorkOrdersWithStatusAsync(licencePlate, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub GetWorkOrdersWithStatusAsync(ByVal licencePlate As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' Uses its own cached delegate, separate from the one for GetWorkOrders.
            If (Me.GetWorkOrdersWithStatusOperationCompleted Is Nothing) Then
                Me.GetWorkOrdersWithStatusOperationCompleted = AddressOf Me.OnGetWorkOrdersWithStatusOperationCompleted
            End If
            Me.InvokeAsync("GetWorkOrdersWithStatus", New Object() {licencePlate, StatusCode, user}, Me.GetWorkOrdersWithStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrdersWithStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrdersWithStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The filtered collection reaches handlers inside the Results array.
                RaiseEvent GetWorkOrdersWithStatusCompleted(Me, New GetWorkOrdersWithStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.priritia.com/HasWorkOrdersWithSearchType", RequestNamespace:="http://www.priritia.com/", ResponseNamespace:="http://www.priritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasWorkOrdersWithSearchType(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User) As Boolean
            ' Inside this method, SearchType refers to the parameter, not the enum type of the
            ' same name. The enum value is boxed into the first slot and serialized as XML text by
            ' the XmlSerializer.
            Dim results() As Object = Me.Invoke("HasWorkOrdersWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub HasWorkOrdersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User)
            ' Forwards with a Nothing userState.
            Me.HasWorkOrdersWithSearchTypeAsync(SearchType, SearchValue, StatusCode, user, Nothing)
        End Sub
        
        Public Overloads Sub HasWorkOrdersWithSearchTypeAsync(ByVal SearchType As SearchType, ByVal SearchValue As String, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            ' The delegate is created from OnHasWorkOrdersWithSearchTypeOperationCompleted on
            ' first use and then reused, as for the other operations.
            If (Me.HasWorkOrdersWithSearchTypeOperationCompleted Is Nothing) Then
                Me.HasWorkOrdersWithSearchTypeOperationCompleted = AddressOf Me.OnHasWorkOrdersWithSearchTypeOperationCompleted
            End If
            ' The four SOAP arguments keep the synchronous method's order: {SearchType,
            ' SearchValue, StatusCode, user}. userState is passed separately and is not sent to
            ' the service.
            Me.InvokeAsync("HasWorkOrdersWithSearchType", New Object() {SearchType, SearchValue, StatusCode, user}, Me.HasWorkOrdersWithSearchTypeOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace

' Gives the Cloud SOAP client its calls for work-order parts and labour, tender conversion and
' customer records, each sent through the base SoapHttpClientProtocol as a document-literal,
' wrapped message. Every operation has three entry points that share one path: a blocking method
' that calls Invoke with the operation name and an argument array, an Async overload that forwards
' Nothing as userState, and an Async overload that stores a callback delegate in a class field and
' calls InvokeAsync. When the call finishes, that callback turns the base class's
' InvokeCompletedEventArgs into the operation's Completed event, so handlers must be attached
' before the reply arrives or the outcome is dropped. The name string, the argument order and the
' parameter names must stay in step with the attributed blocking method, because the base class
' reads that method's signature to build and parse the message.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header and namespaces. Wrapped style puts
        ''' workorderParts, workorderid and user as child elements of an
        ''' UpdateWorkOrderPartCollection element, so renaming a parameter changes what the server
        ''' receives. Being a Sub, it reports failure only through the exception Invoke throws, such
        ''' as a SoapException for a server fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/UpdateWorkOrderPartCollection", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateWorkOrderPartCollection(ByVal workorderParts() As WorkOrderPart, ByVal workorderid As Integer, ByVal user As User)
            ' The string must be the exact name of this attributed method, because Invoke looks up
            ' the serialization mapping by that name, and the array must follow the parameter
            ' order. The returned object array is ignored here because there is no result.
            Me.Invoke("UpdateWorkOrderPartCollection", New Object() {workorderParts, workorderid, user})
        End Sub
        
        ''' <summary>
        ''' Starts the call without a userState, so the outcome arrives only through the
        ''' UpdateWorkOrderPartCollectionCompleted event.
        ''' </summary>
        Public Overloads Sub UpdateWorkOrderPartCollectionAsync(ByVal workorderParts() As WorkOrderPart, ByVal workorderid As Integer, ByVal user As User)
            ' With Nothing as userState, handlers see UserState as Nothing and cannot use it to
            ' tell two overlapping calls of this operation apart.
            Me.UpdateWorkOrderPartCollectionAsync(workorderParts, workorderid, user, Nothing)
        End Sub
        
        Public Overloads Sub UpdateWorkOrderPartCollectionAsync(ByVal workorderParts() As WorkOrderPart, ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in the field, so later calls
            ' of this operation reuse the same SendOrPostCallback instead of building a new one
            ' each time.
            If (Me.UpdateWorkOrderPartCollectionOperationCompleted Is Nothing) Then
                Me.UpdateWorkOrderPartCollectionOperationCompleted = AddressOf Me.OnUpdateWorkOrderPartCollectionOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class later calls the stored callback with an
            ' InvokeCompletedEventArgs on the synchronization context captured when the call
            ' started, such as the UI thread in a Windows Forms app, and hands userState back
            ' unchanged.
            Me.InvokeAsync("UpdateWorkOrderPartCollection", New Object() {workorderParts, workorderid, user}, Me.UpdateWorkOrderPartCollectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateWorkOrderPartCollectionOperationCompleted(ByVal arg As Object)
            ' This reads the backing delegate that Visual Basic pairs with the
            ' UpdateWorkOrderPartCollectionCompleted event. With no subscriber, the completion,
            ' including any Error, is discarded without a trace.
            If (Not (Me.UpdateWorkOrderPartCollectionCompletedEvent) Is Nothing) Then
                ' SendOrPostCallback types its argument as Object, so it is cast back to the
                ' InvokeCompletedEventArgs the base class passed in.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A Sub has no return value, so plain AsyncCompletedEventArgs carries only Error,
                ' Cancelled and UserState, and the Results array is not passed on.
                RaiseEvent UpdateWorkOrderPartCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends workorderID and StatusCode with the user and expects one Integer back. The element
        ''' names come literally from the parameter names, casing included, so StatusCode goes on
        ''' the wire with a capital S.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderLabourCount", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderLabourCount(ByVal workorderID As Integer, ByVal StatusCode As Integer, ByVal user As User) As Integer
            ' For a Function, Invoke returns the deserialized return value at index 0 of the
            ' object array, followed by any out values; this operation declares none.
            Dim results() As Object = Me.Invoke("GetWorkOrderLabourCount", New Object() {workorderID, StatusCode, user})
            ' The reply's value comes back boxed at index 0, and CType unboxes it, so a reply
            ' carrying 3 makes this method return 3.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Convenience form without userState; it delegates to the four-argument overload with
        ''' Nothing.
        ''' </summary>
        Public Overloads Sub GetWorkOrderLabourCountAsync(ByVal workorderID As Integer, ByVal StatusCode As Integer, ByVal user As User)
            Me.GetWorkOrderLabourCountAsync(workorderID, StatusCode, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same lazy setup as the other operations but a field of its own, so each
        ''' operation keeps a separate callback and a separate completion event.
        ''' </summary>
        Public Overloads Sub GetWorkOrderLabourCountAsync(ByVal workorderID As Integer, ByVal StatusCode As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetWorkOrderLabourCountOperationCompleted Is Nothing) Then
                Me.GetWorkOrderLabourCountOperationCompleted = AddressOf Me.OnGetWorkOrderLabourCountOperationCompleted
            End If
            ' The values go in the same order as the blocking overload's parameters. Both IDs are
            ' Integers, so swapping workorderID and StatusCode would still compile but would send
            ' each value under the other's element name.
            Me.InvokeAsync("GetWorkOrderLabourCount", New Object() {workorderID, StatusCode, user}, Me.GetWorkOrderLabourCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderLabourCountOperationCompleted(ByVal arg As Object)
            ' If nobody handles GetWorkOrderLabourCountCompleted, the asynchronous count is lost,
            ' because the blocking path is the only other way to obtain it.
            If (Not (Me.GetWorkOrderLabourCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the Sub operations, this passes the raw Results array on to
                ' GetWorkOrderLabourCountCompletedEventArgs together with Error, Cancelled and
                ' UserState.
                RaiseEvent GetWorkOrderLabourCountCompleted(Me, New GetWorkOrderLabourCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Requests the labour lines of one work order by workorderid. XmlSerializer turns the
        ''' wrapped reply element into a WorkOrderLabour array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderLabour", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderLabour(ByVal workorderid As Integer, ByVal user As User) As WorkOrderLabour()
            ' Only two arguments are sent, so the array has two slots, matching workorderid and
            ' user in that order.
            Dim results() As Object = Me.Invoke("GetWorkOrderLabour", New Object() {workorderid, user})
            ' CType only converts the reference. If the reply has no result element, the method
            ' can return Nothing rather than an empty array, so callers should check for Nothing
            ' before looping.
            Return CType(results(0),WorkOrderLabour())
        End Function
        
        Public Overloads Sub GetWorkOrderLabourAsync(ByVal workorderid As Integer, ByVal user As User)
            Me.GetWorkOrderLabourAsync(workorderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here comes back in the event's UserState, which lets one handler
        ''' match replies to requests when several work orders are fetched at once.
        ''' </summary>
        Public Overloads Sub GetWorkOrderLabourAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetWorkOrderLabourOperationCompleted Is Nothing) Then
                Me.GetWorkOrderLabourOperationCompleted = AddressOf Me.OnGetWorkOrderLabourOperationCompleted
            End If
            Me.InvokeAsync("GetWorkOrderLabour", New Object() {workorderid, user}, Me.GetWorkOrderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed to GetWorkOrderLabourCompletedEventArgs unchanged. On a failed
                ' call, Error is set and there may be no usable results.
                RaiseEvent GetWorkOrderLabourCompleted(Me, New GetWorkOrderLabourCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up a single labour line by its own workorderLabourID, not by the work order's id.
        ''' The element name workorderLabourID is taken from the parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetWorkOrderLabourItem", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWorkOrderLabourItem(ByVal workorderLabourID As Integer, ByVal user As User) As WorkOrderLabour
            Dim results() As Object = Me.Invoke("GetWorkOrderLabourItem", New Object() {workorderLabourID, user})
            ' The single WorkOrderLabour object is cast from index 0. If the reply carries no
            ' item, this can be Nothing.
            Return CType(results(0),WorkOrderLabour)
        End Function
        
        Public Overloads Sub GetWorkOrderLabourItemAsync(ByVal workorderLabourID As Integer, ByVal user As User)
            Me.GetWorkOrderLabourItemAsync(workorderLabourID, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each GetWorkOrderLabourItemAsync call shares the one stored callback, so all replies for
        ''' this operation arrive through the single GetWorkOrderLabourItemCompleted event.
        ''' </summary>
        Public Overloads Sub GetWorkOrderLabourItemAsync(ByVal workorderLabourID As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetWorkOrderLabourItemOperationCompleted Is Nothing) Then
                Me.GetWorkOrderLabourItemOperationCompleted = AddressOf Me.OnGetWorkOrderLabourItemOperationCompleted
            End If
            Me.InvokeAsync("GetWorkOrderLabourItem", New Object() {workorderLabourID, user}, Me.GetWorkOrderLabourItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWorkOrderLabourItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWorkOrderLabourItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The item reaches subscribers inside GetWorkOrderLabourItemCompletedEventArgs,
                ' built from the same Results array the blocking overload reads at index 0.
                RaiseEvent GetWorkOrderLabourItemCompleted(Me, New GetWorkOrderLabourItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a WorkOrderLabour object under a work order id and receives an Integer. The labour
        ''' object is serialized by XmlSerializer as the labour element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/CreateWorkOrderLabour", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWorkOrderLabour(ByVal workorderid As Integer, ByVal labour As WorkOrderLabour, ByVal user As User) As Integer
            Dim results() As Object = Me.Invoke("CreateWorkOrderLabour", New Object() {workorderid, labour, user})
            ' Returns the Integer the service sends back for the create call, unboxed from index
            ' 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateWorkOrderLabourAsync(ByVal workorderid As Integer, ByVal labour As WorkOrderLabour, ByVal user As User)
            Me.CreateWorkOrderLabourAsync(workorderid, labour, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The labour object is placed in the argument array by reference. If a caller changes it
        ''' before serialization takes place on the background request, the change may be included
        ''' in the message.
        ''' </summary>
        Public Overloads Sub CreateWorkOrderLabourAsync(ByVal workorderid As Integer, ByVal labour As WorkOrderLabour, ByVal user As User, ByVal userState As Object)
            If (Me.CreateWorkOrderLabourOperationCompleted Is Nothing) Then
                Me.CreateWorkOrderLabourOperationCompleted = AddressOf Me.OnCreateWorkOrderLabourOperationCompleted
            End If
            Me.InvokeAsync("CreateWorkOrderLabour", New Object() {workorderid, labour, user}, Me.CreateWorkOrderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateWorkOrderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateWorkOrderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CreateWorkOrderLabourCompletedEventArgs receives the Results array, which holds
                ' the same boxed Integer the blocking call would return.
                RaiseEvent CreateWorkOrderLabourCompleted(Me, New CreateWorkOrderLabourCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes both the labour line id and its work order id, labour id first. Both are Integers,
        ''' so a swapped call compiles but deletes by the wrong values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/DeleteWorkOrderLabour", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteWorkOrderLabour(ByVal workorderlabourid As Integer, ByVal workorderid As Integer, ByVal user As User)
            ' No result is read. Success is simply the absence of an exception from Invoke.
            Me.Invoke("DeleteWorkOrderLabour", New Object() {workorderlabourid, workorderid, user})
        End Sub
        
        Public Overloads Sub DeleteWorkOrderLabourAsync(ByVal workorderlabourid As Integer, ByVal workorderid As Integer, ByVal user As User)
            Me.DeleteWorkOrderLabourAsync(workorderlabourid, workorderid, user, Nothing)
        End Sub
        
        Public Overloads Sub DeleteWorkOrderLabourAsync(ByVal workorderlabourid As Integer, ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.DeleteWorkOrderLabourOperationCompleted Is Nothing) Then
                Me.DeleteWorkOrderLabourOperationCompleted = AddressOf Me.OnDeleteWorkOrderLabourOperationCompleted
            End If
            ' The array order workorderlabourid, workorderid, user must mirror
            ' DeleteWorkOrderLabour's parameter list, since the mapping comes from that method.
            Me.InvokeAsync("DeleteWorkOrderLabour", New Object() {workorderlabourid, workorderid, user}, Me.DeleteWorkOrderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteWorkOrderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteWorkOrderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' For this void operation, a failed delete shows up only as a non-Nothing Error on
                ' the event args, so handlers must inspect it.
                RaiseEvent DeleteWorkOrderLabourCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Needs only the work order id. Compared with DeleteWorkOrderLabour, it is keyed by work
        ''' order rather than by a single labour line.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/DeleteWorkOrderLabourCollection", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteWorkOrderLabourCollection(ByVal workorderid As Integer, ByVal user As User)
            Me.Invoke("DeleteWorkOrderLabourCollection", New Object() {workorderid, user})
        End Sub
        
        Public Overloads Sub DeleteWorkOrderLabourCollectionAsync(ByVal workorderid As Integer, ByVal user As User)
            Me.DeleteWorkOrderLabourCollectionAsync(workorderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' As in every Async overload here, a later call before the first one finishes does not
        ''' replace the callback, because the field is set only while it is still Nothing.
        ''' </summary>
        Public Overloads Sub DeleteWorkOrderLabourCollectionAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.DeleteWorkOrderLabourCollectionOperationCompleted Is Nothing) Then
                Me.DeleteWorkOrderLabourCollectionOperationCompleted = AddressOf Me.OnDeleteWorkOrderLabourCollectionOperationCompleted
            End If
            Me.InvokeAsync("DeleteWorkOrderLabourCollection", New Object() {workorderid, user}, Me.DeleteWorkOrderLabourCollectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteWorkOrderLabourCollectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteWorkOrderLabourCollectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion of the bulk delete is reported with plain AsyncCompletedEventArgs,
                ' the same as the single delete.
                RaiseEvent DeleteWorkOrderLabourCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the whole labour object plus workorderid and labourid. The two Integer ids sit
        ''' side by side, so their order in calls matters and cannot be checked by the compiler.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/UpdateWorkOrderLabour", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateWorkOrderLabour(ByVal labour As WorkOrderLabour, ByVal workorderid As Integer, ByVal labourid As Integer, ByVal user As User)
            ' The argument array puts labour first, mirroring the parameter list rather than the
            ' id-first order used by DeleteWorkOrderLabour.
            Me.Invoke("UpdateWorkOrderLabour", New Object() {labour, workorderid, labourid, user})
        End Sub
        
        Public Overloads Sub UpdateWorkOrderLabourAsync(ByVal labour As WorkOrderLabour, ByVal workorderid As Integer, ByVal labourid As Integer, ByVal user As User)
            Me.UpdateWorkOrderLabourAsync(labour, workorderid, labourid, user, Nothing)
        End Sub
        
        Public Overloads Sub UpdateWorkOrderLabourAsync(ByVal labour As WorkOrderLabour, ByVal workorderid As Integer, ByVal labourid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.UpdateWorkOrderLabourOperationCompleted Is Nothing) Then
                Me.UpdateWorkOrderLabourOperationCompleted = AddressOf Me.OnUpdateWorkOrderLabourOperationCompleted
            End If
            ' Passes userState through to UpdateWorkOrderLabourCompleted unchanged. The callback
            ' was created once by the check above.
            Me.InvokeAsync("UpdateWorkOrderLabour", New Object() {labour, workorderid, labourid, user}, Me.UpdateWorkOrderLabourOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateWorkOrderLabourOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateWorkOrderLabourCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateWorkOrderLabourCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an array of labour lines with one work order id. XmlSerializer writes each element
        ''' of workorderLabour as a child of the workorderLabour element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/UpdateWorkOrderLabourCollection", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateWorkOrderLabourCollection(ByVal workorderLabour() As WorkOrderLabour, ByVal workorderid As Integer, ByVal user As User)
            ' The array is passed as a single argument, not spread out, so it fills one slot of
            ' the object array.
            Me.Invoke("UpdateWorkOrderLabourCollection", New Object() {workorderLabour, workorderid, user})
        End Sub
        
        Public Overloads Sub UpdateWorkOrderLabourCollectionAsync(ByVal workorderLabour() As WorkOrderLabour, ByVal workorderid As Integer, ByVal user As User)
            Me.UpdateWorkOrderLabourCollectionAsync(workorderLabour, workorderid, user, Nothing)
        End Sub
        
        Public Overloads Sub UpdateWorkOrderLabourCollectionAsync(ByVal workorderLabour() As WorkOrderLabour, ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.UpdateWorkOrderLabourCollectionOperationCompleted Is Nothing) Then
                Me.UpdateWorkOrderLabourCollectionOperationCompleted = AddressOf Me.OnUpdateWorkOrderLabourCollectionOperationCompleted
            End If
            Me.InvokeAsync("UpdateWorkOrderLabourCollection", New Object() {workorderLabour, workorderid, user}, Me.UpdateWorkOrderLabourCollectionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Mirrors OnUpdateWorkOrderPartCollectionOperationCompleted: there is no result to carry,
        ''' and the outcome is dropped if nobody subscribed.
        ''' </summary>
        Private Sub OnUpdateWorkOrderLabourCollectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateWorkOrderLabourCollectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateWorkOrderLabourCollectionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a tender id and receives an Integer from the conversion call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/ConvertTenderToWorkOrder", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConvertTenderToWorkOrder(ByVal tenderid As Integer, ByVal user As User) As Integer
            Dim results() As Object = Me.Invoke("ConvertTenderToWorkOrder", New Object() {tenderid, user})
            ' Unboxes the Integer returned at index 0 of the result array.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ConvertTenderToWorkOrderAsync(ByVal tenderid As Integer, ByVal user As User)
            Me.ConvertTenderToWorkOrderAsync(tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub ConvertTenderToWorkOrderAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.ConvertTenderToWorkOrderOperationCompleted Is Nothing) Then
                Me.ConvertTenderToWorkOrderOperationCompleted = AddressOf Me.OnConvertTenderToWorkOrderOperationCompleted
            End If
            ' The stored ConvertTenderToWorkOrderOperationCompleted callback later raises
            ' ConvertTenderToWorkOrderCompleted with the Integer inside Results.
            Me.InvokeAsync("ConvertTenderToWorkOrder", New Object() {tenderid, user}, Me.ConvertTenderToWorkOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnConvertTenderToWorkOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConvertTenderToWorkOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array goes into ConvertTenderToWorkOrderCompletedEventArgs, so the
                ' asynchronous path carries the same value the blocking call returns.
                RaiseEvent ConvertTenderToWorkOrderCompleted(Me, New ConvertTenderToWorkOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the user, so the wrapped request element holds a single child named user.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetCustomers", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomers(ByVal user As User) As Customer()
            ' The one-element array must still be an array, because Invoke always takes the
            ' arguments as an Object array even for a single parameter.
            Dim results() As Object = Me.Invoke("GetCustomers", New Object() {user})
            ' The result is cast to a Customer array. As with the labour list, a reply with no
            ' result element can yield Nothing.
            Return CType(results(0),Customer())
        End Function
        
        Public Overloads Sub GetCustomersAsync(ByVal user As User)
            Me.GetCustomersAsync(user, Nothing)
        End Sub
        
        ''' <summary>
        ''' With a single data argument, the userState parameter is the only way to tag concurrent
        ''' GetCustomers calls.
        ''' </summary>
        Public Overloads Sub GetCustomersAsync(ByVal user As User, ByVal userState As Object)
            If (Me.GetCustomersOperationCompleted Is Nothing) Then
                Me.GetCustomersOperationCompleted = AddressOf Me.OnGetCustomersOperationCompleted
            End If
            Me.InvokeAsync("GetCustomers", New Object() {user}, Me.GetCustomersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetCustomersCompletedEventArgs receives Results, and with it the customer array.
                RaiseEvent GetCustomersCompleted(Me, New GetCustomersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The customer id is sent apart from the Customer object, so the id argument, not any id
        ''' inside the object, picks the record in the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/EditCustomer", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub EditCustomer(ByVal customerid As Integer, ByVal customer As Customer, ByVal user As User)
            Me.Invoke("EditCustomer", New Object() {customerid, customer, user})
        End Sub
        
        Public Overloads Sub EditCustomerAsync(ByVal customerid As Integer, ByVal customer As Customer, ByVal user As User)
            Me.EditCustomerAsync(customerid, customer, user, Nothing)
        End Sub
        
        Public Overloads Sub EditCustomerAsync(ByVal customerid As Integer, ByVal customer As Customer, ByVal user As User, ByVal userState As Object)
            If (Me.EditCustomerOperationCompleted Is Nothing) Then
                Me.EditCustomerOperationCompleted = AddressOf Me.OnEditCustomerOperationCompleted
            End If
            ' Keeps the order customerid, customer, user from EditCustomer, and the lazily set
            ' callback later raises EditCustomerCompleted.
            Me.InvokeAsync("EditCustomer", New Object() {customerid, customer, user}, Me.EditCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnEditCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.EditCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error, Cancelled and UserState reach EditCustomerCompleted, because the
                ' edit returns nothing.
                RaiseEvent EditCustomerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five String criteria plus the user are wrapped under FindCustomers. All are Strings, so
        ''' passing an email in the phoneNumber slot compiles and is sent as phoneNumber.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/FindCustomers", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindCustomers(ByVal firstName As String, ByVal middleName As String, ByVal lastName As String, ByVal emailAddress As String, ByVal phoneNumber As String, ByVal user As User) As Customer()
            ' The six values must keep the exact order firstName, middleName, lastName,
            ' emailAddress, phoneNumber, user.
            Dim results() As Object = Me.Invoke("FindCustomers", New Object() {firstName, middleName, lastName, emailAddress, phoneNumber, user})
            ' The matches come back as a Customer array at index 0.
            Return CType(results(0),Customer())
        End Function
        
        Public Overloads Sub FindCustomersAsync(ByVal firstName As String, ByVal middleName As String, ByVal lastName As String, ByVal emailAddress As String, ByVal phoneNumber As String, ByVal user As User)
            Me.FindCustomersAsync(firstName, middleName, lastName, emailAddress, phoneNumber, user, Nothing)
        End Sub
        
        Public Overloads Sub FindCustomersAsync(ByVal firstName As String, ByVal middleName As String, ByVal lastName As String, ByVal emailAddress As String, ByVal phoneNumber As String, ByVal user As User, ByVal userState As Object)
            If (Me.FindCustomersOperationCompleted Is Nothing) Then
                Me.FindCustomersOperationCompleted = AddressOf Me.OnFindCustomersOperationCompleted
            End If
            ' The asynchronous call uses the same six-value order, and its matches reach
            ' FindCustomersCompleted through Results.
            Me.InvokeAsync("FindCustomers", New Object() {firstName, middleName, lastName, emailAddress, phoneNumber, user}, Me.FindCustomersOperationCompleted, userState)
        End Sub
        
        Private Sub OnFindCustomersOperationCompleted(ByVal arg As Object)
            If (Not (Me.FindCustomersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FindCustomersCompleted(Me, New FindCustomersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one Customer object and receives an Integer for the add call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/AddCustomer", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCustomer(ByVal customer As Customer, ByVal user As User) As Integer
            Dim results() As Object = Me.Invoke("AddCustomer", New Object() {customer, user})
            ' Unboxes the Integer at index 0 of the reply.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddCustomerAsync(ByVal customer As Customer, ByVal user As User)
            Me.AddCustomerAsync(customer, user, Nothing)
        End Sub
        
        Public Overloads Sub AddCustomerAsync(ByVal customer As Customer, ByVal user As User, ByVal userState As Object)
            If (Me.AddCustomerOperationCompleted Is Nothing) Then
                Me.AddCustomerOperationCompleted = AddressOf Me.OnAddCustomerOperationCompleted
            End If
            Me.InvokeAsync("AddCustomer", New Object() {customer, user}, Me.AddCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' AddCustomerCompletedEventArgs gets the Results array holding that Integer.
                RaiseEvent AddCustomerCompleted(Me, New AddCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes by customer id alone, and no result is read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/DeleteCustomer", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteCustomer(ByVal customerid As Integer, ByVal user As User)
            Me.Invoke("DeleteCustomer", New Object() {customerid, user})
        End Sub
        
        Public Overloads Sub DeleteCustomerAsync(ByVal customerid As Integer, ByVal user As User)
            Me.DeleteCustomerAsync(customerid, user, Nothing)
        End Sub
        
        Public Overloads Sub DeleteCustomerAsync(ByVal customerid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.DeleteCustomerOperationCompleted Is Nothing) Then
                Me.DeleteCustomerOperationCompleted = AddressOf Me.OnDeleteCustomerOperationCompleted
            End If
            ' Follows the shared Async pattern: the callback is stored once and the outcome is
            ' reported through DeleteCustomerCompleted.
            Me.InvokeAsync("DeleteCustomer", New Object() {customerid, user}, Me.DeleteCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteCustomerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up one Customer by tender id, so the key is the tender rather than the customer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.workshopcloud.example/GetCustomerFromTender", RequestNamespace:="http://www.workshopcloud.example/", ResponseNamespace:="http://www.workshopcloud.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerFromTender(ByVal tenderid As Integer, ByVal user As User) As Customer
            Dim results() As Object = Me.Invoke("GetCustomerFromTender", New Object() {tenderid, user})
            ' A single Customer is cast from index 0, and this can be Nothing when the reply has
            ' no result element.
            Return CType(results(0),Customer)
        End Function
        
        Public Overloads Sub GetCustomerFromTenderAsync(ByVal tenderid As Integer, ByVal user As User)
            Me.GetCustomerFromTenderAsync(tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomerFromTenderAsync(ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetCustomerFromTenderOperationCompleted Is Nothing) Then
                Me.GetCustomerFromTenderOperationCompleted = AddressOf Me.OnGetCustomerFromTenderOperationCompleted
            End If
            ' Sends tenderid and user in signature order, and the stored callback raises
            ' GetCustomerFromTenderCompleted when the reply arrives.
            Me.InvokeAsync("GetCustomerFromTender", New Object() {tenderid, user}, Me.GetCustomerFromTenderOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerFromTenderOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerFromTenderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results into GetCustomerFromTenderCompletedEventArgs. It is the last
                ' operation in this part of the class and follows the same completion pattern as
                ' the ones above.
                RaiseEvent GetCustomerFromTenderCompleted(Me, New GetCustomerFromTenderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace

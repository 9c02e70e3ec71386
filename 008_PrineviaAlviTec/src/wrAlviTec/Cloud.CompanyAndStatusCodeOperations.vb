' Exposes customer, company, country and status-code operations of a remote SOAP service as
' methods of the Cloud client, which gets its HTTP and XML transport from SoapHttpClientProtocol.
' Each operation has a blocking method that hands its arguments to Invoke and casts the first
' returned object. It also has a pair of async overloads that bind a per-operation callback field
' on first use and then start InvokeAsync. When a call finishes, the matching private handler
' unpacks InvokeCompletedEventArgs into event args and raises that operation's Completed event,
' but only if the event has handlers. A CancelAsync pass-through and a localhost URL check
' complete the class.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Literal use with the Wrapped style sends one request element named after the operation,
        ''' in the given request namespace, with each parameter as a child element named after the
        ''' VB parameter. Renaming workorderid or user therefore changes what the service receives.
        ''' The first string becomes the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetCustomerFromWorkOrder", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerFromWorkOrder(ByVal workorderid As Integer, ByVal user As User) As Customer
            ' Invoke finds this attributed method by the name string, so that string must stay
            ' equal to the method's name. It serializes the array by position against the
            ' parameter list, so the order workorderid, user must match the signature. A SOAP
            ' fault from the server surfaces here as a SoapException.
            Dim results() As Object = Me.Invoke("GetCustomerFromWorkOrder", New Object() {workorderid, user})
            ' results(0) holds the deserialized return value. When the response carries none, the
            ' cast yields Nothing rather than throwing, so callers must test the Customer for
            ' Nothing.
            Return CType(results(0),Customer)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as userState, so handlers cannot tell concurrent calls of
        ''' this operation apart by their state.
        ''' </summary>
        Public Overloads Sub GetCustomerFromWorkOrderAsync(ByVal workorderid As Integer, ByVal user As User)
            Me.GetCustomerFromWorkOrderAsync(workorderid, user, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomerFromWorkOrderAsync(ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            ' The callback field is set only on the first async call made through this client
            ' instance and then reused. All GetCustomerFromWorkOrder completions therefore go
            ' through the same handler.
            If (Me.GetCustomerFromWorkOrderOperationCompleted Is Nothing) Then
                Me.GetCustomerFromWorkOrderOperationCompleted = AddressOf Me.OnGetCustomerFromWorkOrderOperationCompleted
            End If
            ' Returns at once. Under the event-based async pattern, the callback later runs on the
            ' synchronization context current at this point, such as a UI thread. userState comes
            ' back unchanged in the completion args.
            Me.InvokeAsync("GetCustomerFromWorkOrder", New Object() {workorderid, user}, Me.GetCustomerFromWorkOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerFromWorkOrderOperationCompleted(ByVal arg As Object)
            ' GetCustomerFromWorkOrderCompletedEvent is the backing delegate VB creates for the
            ' event, and it is Nothing while no handler is attached. In that case the outcome,
            ' including any Error, is dropped without notice.
            If (Not (Me.GetCustomerFromWorkOrderCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync passes an InvokeCompletedEventArgs to this
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array goes to the typed args together with Error, Cancelled and
                ' UserState. A handler should therefore look at Error and Cancelled before it uses
                ' the result.
                RaiseEvent GetCustomerFromWorkOrderCompleted(Me, New GetCustomerFromWorkOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same SOAP binding as the other operations. Here a whole Customer object is serialized as
        ''' the customer element, alongside tenderid and user.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/AddCustomerToTender", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCustomerToTender(ByVal customer As Customer, ByVal tenderid As Integer, ByVal user As User) As Integer
            ' The array order customer, tenderid, user mirrors the signature, and Invoke relies on
            ' that order.
            Dim results() As Object = Me.Invoke("AddCustomerToTender", New Object() {customer, tenderid, user})
            ' In VB, CType of Nothing to Integer gives 0. If results(0) were Nothing, this would
            ' return 0 instead of throwing, which a caller cannot tell apart from a real 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState; the outcome arrives only through
        ''' AddCustomerToTenderCompleted.
        ''' </summary>
        Public Overloads Sub AddCustomerToTenderAsync(ByVal customer As Customer, ByVal tenderid As Integer, ByVal user As User)
            Me.AddCustomerToTenderAsync(customer, tenderid, user, Nothing)
        End Sub
        
        Public Overloads Sub AddCustomerToTenderAsync(ByVal customer As Customer, ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.AddCustomerToTenderOperationCompleted Is Nothing) Then
                Me.AddCustomerToTenderOperationCompleted = AddressOf Me.OnAddCustomerToTenderOperationCompleted
            End If
            ' InvokeAsync serializes against the attributed synchronous method of the same name,
            ' so this array must keep the same order as that method's parameters.
            Me.InvokeAsync("AddCustomerToTender", New Object() {customer, tenderid, user}, Me.AddCustomerToTenderOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddCustomerToTenderOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the Integer produced by the service is never seen by any caller.
            If (Not (Me.AddCustomerToTenderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised with Me as sender, so a handler shared by several Cloud
                ' instances can tell which client finished.
                RaiseEvent AddCustomerToTenderCompleted(Me, New AddCustomerToTenderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identifies the customer only by its number. Because this is a Sub, the operation has no
        ''' return value to read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/AddCustomerToTenderById", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddCustomerToTenderById(ByVal customerid As Integer, ByVal tenderid As Integer, ByVal user As User)
            ' The returned array is ignored because there is no return value. Failure shows up
            ' only as an exception from Invoke.
            Me.Invoke("AddCustomerToTenderById", New Object() {customerid, tenderid, user})
        End Sub
        
        Public Overloads Sub AddCustomerToTenderByIdAsync(ByVal customerid As Integer, ByVal tenderid As Integer, ByVal user As User)
            Me.AddCustomerToTenderByIdAsync(customerid, tenderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' customerid and tenderid are both Integer, so swapping them compiles and sends the wrong
        ''' IDs with no local error.
        ''' </summary>
        Public Overloads Sub AddCustomerToTenderByIdAsync(ByVal customerid As Integer, ByVal tenderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.AddCustomerToTenderByIdOperationCompleted Is Nothing) Then
                Me.AddCustomerToTenderByIdOperationCompleted = AddressOf Me.OnAddCustomerToTenderByIdOperationCompleted
            End If
            ' Three values go out here, in the same order as the synchronous method's parameters.
            Me.InvokeAsync("AddCustomerToTenderById", New Object() {customerid, tenderid, user}, Me.AddCustomerToTenderByIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddCustomerToTenderByIdOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddCustomerToTenderByIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no result to carry, the plain AsyncCompletedEventArgs is used, so a handler
                ' learns only of error, cancellation and state.
                RaiseEvent AddCustomerToTenderByIdCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Works like AddCustomerToTender but takes a work-order id, and it also returns an Integer
        ''' from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/AddCustomerToWorkOrder", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCustomerToWorkOrder(ByVal customer As Customer, ByVal workorderid As Integer, ByVal user As User) As Integer
            ' Positional order customer, workorderid, user must match the parameter list.
            Dim results() As Object = Me.Invoke("AddCustomerToWorkOrder", New Object() {customer, workorderid, user})
            ' As in AddCustomerToTender, a Nothing in results(0) would turn into 0 through the
            ' Integer cast.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddCustomerToWorkOrderAsync(ByVal customer As Customer, ByVal workorderid As Integer, ByVal user As User)
            Me.AddCustomerToWorkOrderAsync(customer, workorderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The four-argument overload is the one that does the work; the three-argument form only
        ''' adds Nothing as state.
        ''' </summary>
        Public Overloads Sub AddCustomerToWorkOrderAsync(ByVal customer As Customer, ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.AddCustomerToWorkOrderOperationCompleted Is Nothing) Then
                Me.AddCustomerToWorkOrderOperationCompleted = AddressOf Me.OnAddCustomerToWorkOrderOperationCompleted
            End If
            ' The callback field used here belongs to this operation alone, so completions of
            ' different operations never mix.
            Me.InvokeAsync("AddCustomerToWorkOrder", New Object() {customer, workorderid, user}, Me.AddCustomerToWorkOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddCustomerToWorkOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddCustomerToWorkOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on whole, so the typed args receive the array rather than an
                ' extracted Integer.
                RaiseEvent AddCustomerToWorkOrderCompleted(Me, New AddCustomerToWorkOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Counterpart of AddCustomerToWorkOrder that passes a customer id instead of a Customer
        ''' object and returns nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/AddCustomerToWorkOrderById", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddCustomerToWorkOrderById(ByVal customerid As Integer, ByVal workorderid As Integer, ByVal user As User)
            ' Success is signalled only by Invoke returning without an exception.
            Me.Invoke("AddCustomerToWorkOrderById", New Object() {customerid, workorderid, user})
        End Sub
        
        Public Overloads Sub AddCustomerToWorkOrderByIdAsync(ByVal customerid As Integer, ByVal workorderid As Integer, ByVal user As User)
            Me.AddCustomerToWorkOrderByIdAsync(customerid, workorderid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' customerid and workorderid share the Integer type, so their order is checked only by the
        ''' service.
        ''' </summary>
        Public Overloads Sub AddCustomerToWorkOrderByIdAsync(ByVal customerid As Integer, ByVal workorderid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.AddCustomerToWorkOrderByIdOperationCompleted Is Nothing) Then
                Me.AddCustomerToWorkOrderByIdOperationCompleted = AddressOf Me.OnAddCustomerToWorkOrderByIdOperationCompleted
            End If
            ' Starts the call without blocking. A caller waiting for completion must handle
            ' AddCustomerToWorkOrderByIdCompleted.
            Me.InvokeAsync("AddCustomerToWorkOrderById", New Object() {customerid, workorderid, user}, Me.AddCustomerToWorkOrderByIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddCustomerToWorkOrderByIdOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddCustomerToWorkOrderByIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like AddCustomerToTenderById, this uses plain AsyncCompletedEventArgs because
                ' the operation returns no value.
                RaiseEvent AddCustomerToWorkOrderByIdCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the user, which each operation in this file sends as its last parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetCountries", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCountries(ByVal user As User) As Country()
            Dim results() As Object = Me.Invoke("GetCountries", New Object() {user})
            ' The cast returns the deserialized array as is. If the response holds no array the
            ' result is Nothing, so callers should check for Nothing as well as a length of 0.
            Return CType(results(0),Country())
        End Function
        
        Public Overloads Sub GetCountriesAsync(ByVal user As User)
            Me.GetCountriesAsync(user, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is optional data the caller gets back in GetCountriesCompletedEventArgs, for
        ''' example to match a reply to the screen that asked.
        ''' </summary>
        Public Overloads Sub GetCountriesAsync(ByVal user As User, ByVal userState As Object)
            If (Me.GetCountriesOperationCompleted Is Nothing) Then
                Me.GetCountriesOperationCompleted = AddressOf Me.OnGetCountriesOperationCompleted
            End If
            ' The single-element array must still be an array, because InvokeAsync takes
            ' parameters as Object().
            Me.InvokeAsync("GetCountries", New Object() {user}, Me.GetCountriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCountriesOperationCompleted(ByVal arg As Object)
            ' Without a handler the country list is fetched over the network and then thrown away.
            If (Not (Me.GetCountriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCountriesCompleted(Me, New GetCountriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetCompanyTypes", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCompanyTypes(ByVal user As User) As CompanyType()
            ' The CompanyType array follows the same Nothing-or-array rule as GetCountries.
            Dim results() As Object = Me.Invoke("GetCompanyTypes", New Object() {user})
            Return CType(results(0),CompanyType())
        End Function
        
        Public Overloads Sub GetCompanyTypesAsync(ByVal user As User)
            Me.GetCompanyTypesAsync(user, Nothing)
        End Sub
        
        Public Overloads Sub GetCompanyTypesAsync(ByVal user As User, ByVal userState As Object)
            ' On a fresh client this field is Nothing, so the first GetCompanyTypesAsync call sets
            ' it.
            If (Me.GetCompanyTypesOperationCompleted Is Nothing) Then
                Me.GetCompanyTypesOperationCompleted = AddressOf Me.OnGetCompanyTypesOperationCompleted
            End If
            Me.InvokeAsync("GetCompanyTypes", New Object() {user}, Me.GetCompanyTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCompanyTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCompanyTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when the async call started, so UI handlers can
                ' touch controls directly.
                RaiseEvent GetCompanyTypesCompleted(Me, New GetCompanyTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetCompanies", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCompanies(ByVal user As User) As Company()
            ' The whole Company list comes back in one response, which is read and deserialized
            ' before Invoke returns.
            Dim results() As Object = Me.Invoke("GetCompanies", New Object() {user})
            Return CType(results(0),Company())
        End Function
        
        Public Overloads Sub GetCompaniesAsync(ByVal user As User)
            Me.GetCompaniesAsync(user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Overlapping GetCompaniesAsync calls are allowed by this code; only a distinct userState
        ''' lets handlers and CancelAsync tell them apart.
        ''' </summary>
        Public Overloads Sub GetCompaniesAsync(ByVal user As User, ByVal userState As Object)
            If (Me.GetCompaniesOperationCompleted Is Nothing) Then
                Me.GetCompaniesOperationCompleted = AddressOf Me.OnGetCompaniesOperationCompleted
            End If
            Me.InvokeAsync("GetCompanies", New Object() {user}, Me.GetCompaniesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCompaniesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCompaniesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is passed on as is, so a transport or SOAP failure reaches the handler
                ' rather than being thrown on this thread.
                RaiseEvent GetCompaniesCompleted(Me, New GetCompaniesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches one Company by companyid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetCompany", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCompany(ByVal companyid As Integer, ByVal user As User) As Company
            Dim results() As Object = Me.Invoke("GetCompany", New Object() {companyid, user})
            ' However the service answers for an unknown id, a missing value reaches the caller as
            ' Nothing rather than as an exception.
            Return CType(results(0),Company)
        End Function
        
        Public Overloads Sub GetCompanyAsync(ByVal companyid As Integer, ByVal user As User)
            Me.GetCompanyAsync(companyid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' companyid is sent first, then user, matching the synchronous signature.
        ''' </summary>
        Public Overloads Sub GetCompanyAsync(ByVal companyid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetCompanyOperationCompleted Is Nothing) Then
                Me.GetCompanyOperationCompleted = AddressOf Me.OnGetCompanyOperationCompleted
            End If
            Me.InvokeAsync("GetCompany", New Object() {companyid, user}, Me.GetCompanyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCompanyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCompanyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetCompanyCompletedEventArgs receives the raw Results array.
                RaiseEvent GetCompanyCompleted(Me, New GetCompanyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetStatusCodes", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusCodes(ByVal user As User) As StatusCode()
            ' Returns every status code the service offers for this user, with no filter parameter
            ' sent.
            Dim results() As Object = Me.Invoke("GetStatusCodes", New Object() {user})
            ' The array cast follows the same Nothing-or-array rule as the other list operations.
            Return CType(results(0),StatusCode())
        End Function
        
        Public Overloads Sub GetStatusCodesAsync(ByVal user As User)
            Me.GetStatusCodesAsync(user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback binding here is separate from the one for GetStatusCode, even though the
        ''' names differ only by a letter.
        ''' </summary>
        Public Overloads Sub GetStatusCodesAsync(ByVal user As User, ByVal userState As Object)
            If (Me.GetStatusCodesOperationCompleted Is Nothing) Then
                Me.GetStatusCodesOperationCompleted = AddressOf Me.OnGetStatusCodesOperationCompleted
            End If
            Me.InvokeAsync("GetStatusCodes", New Object() {user}, Me.GetStatusCodesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusCodesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusCodesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStatusCodesCompleted(Me, New GetStatusCodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two Integer keys. The order in the signature is statuscodeid, then
        ''' statuscodetypeid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetStatusCode", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusCode(ByVal statuscodeid As Integer, ByVal statuscodetypeid As Integer, ByVal user As User) As StatusCode
            ' Both ids are Integer, so a call with them swapped compiles and asks the service for
            ' a different code.
            Dim results() As Object = Me.Invoke("GetStatusCode", New Object() {statuscodeid, statuscodetypeid, user})
            Return CType(results(0),StatusCode)
        End Function
        
        Public Overloads Sub GetStatusCodeAsync(ByVal statuscodeid As Integer, ByVal statuscodetypeid As Integer, ByVal user As User)
            Me.GetStatusCodeAsync(statuscodeid, statuscodetypeid, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState argument shifts to fourth place here, after the two ids and the user.
        ''' </summary>
        Public Overloads Sub GetStatusCodeAsync(ByVal statuscodeid As Integer, ByVal statuscodetypeid As Integer, ByVal user As User, ByVal userState As Object)
            If (Me.GetStatusCodeOperationCompleted Is Nothing) Then
                Me.GetStatusCodeOperationCompleted = AddressOf Me.OnGetStatusCodeOperationCompleted
            End If
            ' The order statuscodeid, statuscodetypeid, user must match the synchronous method.
            Me.InvokeAsync("GetStatusCode", New Object() {statuscodeid, statuscodetypeid, user}, Me.GetStatusCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when GetStatusCodeCompleted has handlers.
                RaiseEvent GetStatusCodeCompleted(Me, New GetStatusCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' cultureCode goes into the request exactly as passed; this code makes no local check of
        ''' its format.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetStatusCodesTranslated", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusCodesTranslated(ByVal cultureCode As String, ByVal user As User) As StatusCode()
            ' cultureCode precedes user in the array, matching the parameter order.
            Dim results() As Object = Me.Invoke("GetStatusCodesTranslated", New Object() {cultureCode, user})
            Return CType(results(0),StatusCode())
        End Function
        
        Public Overloads Sub GetStatusCodesTranslatedAsync(ByVal cultureCode As String, ByVal user As User)
            Me.GetStatusCodesTranslatedAsync(cultureCode, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of GetStatusCodesTranslated; the culture string travels with the request
        ''' unchanged.
        ''' </summary>
        Public Overloads Sub GetStatusCodesTranslatedAsync(ByVal cultureCode As String, ByVal user As User, ByVal userState As Object)
            If (Me.GetStatusCodesTranslatedOperationCompleted Is Nothing) Then
                Me.GetStatusCodesTranslatedOperationCompleted = AddressOf Me.OnGetStatusCodesTranslatedOperationCompleted
            End If
            ' Returns at once, and the translated list arrives through
            ' GetStatusCodesTranslatedCompleted.
            Me.InvokeAsync("GetStatusCodesTranslated", New Object() {cultureCode, user}, Me.GetStatusCodesTranslatedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusCodesTranslatedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusCodesTranslatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStatusCodesTranslatedCompleted(Me, New GetStatusCodesTranslatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four parameters, combining the two ids of GetStatusCode with the cultureCode of
        ''' GetStatusCodesTranslated.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetStatusCodeTranslated", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusCodeTranslated(ByVal statuscodeid As Integer, ByVal statuscodetypeid As Integer, ByVal cultureCode As String, ByVal user As User) As StatusCode
            ' The array must keep the order statuscodeid, statuscodetypeid, cultureCode, user.
            Dim results() As Object = Me.Invoke("GetStatusCodeTranslated", New Object() {statuscodeid, statuscodetypeid, cultureCode, user})
            Return CType(results(0),StatusCode)
        End Function
        
        Public Overloads Sub GetStatusCodeTranslatedAsync(ByVal statuscodeid As Integer, ByVal statuscodetypeid As Integer, ByVal cultureCode As String, ByVal user As User)
            Me.GetStatusCodeTranslatedAsync(statuscodeid, statuscodetypeid, cultureCode, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Five arguments here, with userState last.
        ''' </summary>
        Public Overloads Sub GetStatusCodeTranslatedAsync(ByVal statuscodeid As Integer, ByVal statuscodetypeid As Integer, ByVal cultureCode As String, ByVal user As User, ByVal userState As Object)
            If (Me.GetStatusCodeTranslatedOperationCompleted Is Nothing) Then
                Me.GetStatusCodeTranslatedOperationCompleted = AddressOf Me.OnGetStatusCodeTranslatedOperationCompleted
            End If
            ' Same four values in the same order as the synchronous call.
            Me.InvokeAsync("GetStatusCodeTranslated", New Object() {statuscodeid, statuscodetypeid, cultureCode, user}, Me.GetStatusCodeTranslatedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusCodeTranslatedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusCodeTranslatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed through unchanged.
                RaiseEvent GetStatusCodeTranslatedCompleted(Me, New GetStatusCodeTranslatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetStatusCodeTypes", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusCodeTypes(ByVal user As User) As StatusCodeType()
            ' Lists the status code types, whose ids are the statuscodetypeid values the
            ' status-code lookups take.
            Dim results() As Object = Me.Invoke("GetStatusCodeTypes", New Object() {user})
            ' An absent array comes back as Nothing.
            Return CType(results(0),StatusCodeType())
        End Function
        
        Public Overloads Sub GetStatusCodeTypesAsync(ByVal user As User)
            Me.GetStatusCodeTypesAsync(user, Nothing)
        End Sub
        
        Public Overloads Sub GetStatusCodeTypesAsync(ByVal user As User, ByVal userState As Object)
            If (Me.GetStatusCodeTypesOperationCompleted Is Nothing) Then
                Me.GetStatusCodeTypesOperationCompleted = AddressOf Me.OnGetStatusCodeTypesOperationCompleted
            End If
            Me.InvokeAsync("GetStatusCodeTypes", New Object() {user}, Me.GetStatusCodeTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusCodeTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusCodeTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStatusCodeTypesCompleted(Me, New GetStatusCodeTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.cloudservice.example/GetStatusCodeType", RequestNamespace:="http://www.cloudservice.example/", ResponseNamespace:="http://www.cloudservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusCodeType(ByVal statuscodetypeid As Integer, ByVal user As User) As StatusCodeType
            ' statuscodetypeid is sent first, then user.
            Dim results() As Object = Me.Invoke("GetStatusCodeType", New Object() {statuscodetypeid, user})
            ' A missing value gives Nothing rather than an exception.
            Return CType(results(0),StatusCodeType)
        End Function
        
        Public Overloads Sub GetStatusCodeTypeAsync(ByVal statuscodetypeid As Integer, ByVal user As User)
            Me.GetStatusCodeTypeAsync(statuscodetypeid, user, Nothing)
        End Sub
        
        Public Overloads Sub GetStatusCodeTypeAsync(ByVal statuscodetypeid As Integer, ByVal user As User, ByVal userState As Object)
            ' Same lazy binding as every other operation in the class: the field is set once and
            ' then reused.
            If (Me.GetStatusCodeTypeOperationCompleted Is Nothing) Then
                Me.GetStatusCodeTypeOperationCompleted = AddressOf Me.OnGetStatusCodeTypeOperationCompleted
            End If
            ' Returns at once; the result arrives through GetStatusCodeTypeCompleted.
            Me.InvokeAsync("GetStatusCodeType", New Object() {statuscodetypeid, user}, Me.GetStatusCodeTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusCodeTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusCodeTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the raw Results array inside the typed args.
                RaiseEvent GetStatusCodeTypeCompleted(Me, New GetStatusCodeTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base CancelAsync and forwards to it. The call cancelled is the pending one
        ''' started with this userState object, so a caller who wants to cancel should start the
        ''' call with its own distinct state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute URL whose host is localhost, compared
        ''' case-insensitively, on port 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or empty url returns False before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return False
            End If
            ' New Uri throws UriFormatException for a relative or malformed URL, so the url must
            ' be an absolute address.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return True
            End If
            Return False
        End Function
    End Class
    
End Namespace

' Calls a SOAP web service over HTTP and maps its replies onto typed data classes.
' PartsNetOnlineInterface offers each remote operation in three forms. A blocking function passes
' its arguments to Invoke and casts the first result. An Async overload without state forwards
' Nothing. An Async overload with state hands a cached completion callback to InvokeAsync, and
' that callback later raises the matching Completed event with typed event arguments. The Url and
' UseDefaultCredentials properties share one flag, so default credentials that were switched on
' automatically for a local endpoint are switched off again when the address moves to a remote
' host. ArtikelInfo and A06Regel_Short are plain property holders that XmlSerializer reads from or
' writes to the service's XML namespace.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsPartsNet
    
    ''' <summary>
    ''' Client proxy. The base SoapHttpClientProtocol does the HTTP transport and XML serialization,
    ''' and this class supplies the operation names, the argument arrays and the result casts. The
    ''' binding attribute names the SOAP binding used by every method below. The XmlInclude
    ''' attribute lets the serializer handle type A0x when it builds or reads messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PartsNetOnlineInterfaceSoap", [Namespace]:="http://prinevia.com/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(A0x))>  _
    Public Class PartsNetOnlineInterface
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one cached callback. It is created on the first async call of that
        ''' operation and reused afterwards, so every completion reaches the matching
        ''' On...OperationCompleted handler.
        ''' </summary>
        Private GetKlantnrLevOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckArtikelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_A01OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_B01OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_A03OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_B03OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_A05OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_A05_ShortOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once UseDefaultCredentials has been set on purpose. The Url setter reads it
        ''' to decide whether it may undo the automatic default-credentials choice made for a local
        ''' endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint address comes from the application settings. Assigning through Me.Url
            ' runs the shadowed setter below, which already calls IsLocalFileSystemWebService on
            ' the old and the new address.
            Me.Url = Global.Prinevia.EasyWork.Core.My.MySettings.Default.EasyTrade_Core_wsPartsNet_PartsNetOnlineInterface
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials setter, which also sets the
                ' explicit flag to True as a side effect.
                Me.UseDefaultCredentials = true
                ' This line must come after the one above. Resetting the flag marks the choice as
                ' automatic, so a later move to a remote Url can switch default credentials off
                ' again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the credentials choice is treated as settled, so later Url
                ' changes leave UseDefaultCredentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the address can also adjust credentials. Example:
        ''' the proxy starts on localhost port 8080 with automatic default credentials, and the Url
        ''' is then set to a remote host. The setter sees a local old address, the flag still False,
        ''' and a non-local new address, so it clears UseDefaultCredentials before storing the new
        ''' address.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold before credentials are changed. Moving from one local
                ' address to another, or moving after an explicit choice, leaves
                ' UseDefaultCredentials as it was.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase directly so the explicit flag stays False; going
                    ' through Me would record the automatic change as an explicit one.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, counts as explicit. After that, the Url
        ''' setter never changes credentials again.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' This is read by the Url setter and reset by the constructor in the local case.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' There is one event per operation, raised only from that operation's completion handler.
        ''' A handler must be attached before the reply arrives, or the result is lost.
        ''' </summary>
        Public Event GetKlantnrLevCompleted As GetKlantnrLevCompletedEventHandler
        
        Public Event CheckArtikelCompleted As CheckArtikelCompletedEventHandler
        
        Public Event Send_A01Completed As Send_A01CompletedEventHandler
        
        Public Event Send_B01Completed As Send_B01CompletedEventHandler
        
        Public Event Send_A03Completed As Send_A03CompletedEventHandler
        
        Public Event Send_B03Completed As Send_B03CompletedEventHandler
        
        Public Event Send_A05Completed As Send_A05CompletedEventHandler
        
        Public Event Send_A05_ShortCompleted As Send_A05_ShortCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. Invoke finds this method by name and serializes the array elements by
        ''' position against its parameter list, so the array order must match the signature. The
        ''' app and user values are sent with every request. Invoke throws on a SOAP fault or a
        ''' transport error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetKlantnrLev", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetKlantnrLev(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal leverancierKode As Integer) As Integer
            Dim results() As Object = Me.Invoke("GetKlantnrLev", New Object() {appID, appSecret, userLogin, userPassword, leverancierKode})
            ' The response value is element 0 of the returned array. CType throws if it cannot be
            ' converted to Integer.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetKlantnrLevAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal leverancierKode As Integer)
            ' Passes Nothing as userState, so the call is started without caller state.
            Me.GetKlantnrLevAsync(appID, appSecret, userLogin, userPassword, leverancierKode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the completion delegate on first use, then queues the request and returns before
        ''' the reply arrives. The result appears only through GetKlantnrLevCompleted. userState
        ''' comes back unchanged in the event arguments and is the key that CancelAsync uses.
        ''' </summary>
        Public Overloads Sub GetKlantnrLevAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal leverancierKode As Integer, ByVal userState As Object)
            If (Me.GetKlantnrLevOperationCompleted Is Nothing) Then
                Me.GetKlantnrLevOperationCompleted = AddressOf Me.OnGetKlantnrLevOperationCompleted
            End If
            Me.InvokeAsync("GetKlantnrLev", New Object() {appID, appSecret, userLogin, userPassword, leverancierKode}, Me.GetKlantnrLevOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion from InvokeAsync. If no handler is attached, the reply is
        ''' dropped silently. Otherwise arg is cast to InvokeCompletedEventArgs, and its Results,
        ''' Error, Cancelled and UserState are passed into typed arguments. A failed or cancelled
        ''' call still raises the event instead of throwing here.
        ''' </summary>
        Private Sub OnGetKlantnrLevOperationCompleted(ByVal arg As Object)
            ' GetKlantnrLevCompletedEvent is the hidden delegate field that Visual Basic creates
            ' for the event, and it is Nothing while no handler is attached.
            If (Not (Me.GetKlantnrLevCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetKlantnrLevCompleted(Me, New GetKlantnrLevCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Follows the same request pattern as GetKlantnrLev, with the article number and group
        ''' added before leverancierKode. The reply is cast to an array of ArtikelInfo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/CheckArtikel", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckArtikel(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal artikelnummer As String, ByVal artikelgroep As Integer, ByVal leverancierKode As Integer) As ArtikelInfo()
            Dim results() As Object = Me.Invoke("CheckArtikel", New Object() {appID, appSecret, userLogin, userPassword, artikelnummer, artikelgroep, leverancierKode})
            Return CType(results(0),ArtikelInfo())
        End Function
        
        Public Overloads Sub CheckArtikelAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal artikelnummer As String, ByVal artikelgroep As Integer, ByVal leverancierKode As Integer)
            ' Starts the call without caller state.
            Me.CheckArtikelAsync(appID, appSecret, userLogin, userPassword, artikelnummer, artikelgroep, leverancierKode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use, then queues the seven arguments in signature order.
        ''' The reply arrives through CheckArtikelCompleted.
        ''' </summary>
        Public Overloads Sub CheckArtikelAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal artikelnummer As String, ByVal artikelgroep As Integer, ByVal leverancierKode As Integer, ByVal userState As Object)
            If (Me.CheckArtikelOperationCompleted Is Nothing) Then
                Me.CheckArtikelOperationCompleted = AddressOf Me.OnCheckArtikelOperationCompleted
            End If
            Me.InvokeAsync("CheckArtikel", New Object() {appID, appSecret, userLogin, userPassword, artikelnummer, artikelgroep, leverancierKode}, Me.CheckArtikelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises CheckArtikelCompleted only when a handler is attached, and passes on the results,
        ''' the error, the cancel state and the user state.
        ''' </summary>
        Private Sub OnCheckArtikelOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckArtikelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckArtikelCompleted(Me, New CheckArtikelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one A01 object after the four call arguments and casts the reply to A02. A cast
        ''' failure or a fault throws to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/Send_A01", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_A01(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a01Data As A01) As A02
            Dim results() As Object = Me.Invoke("Send_A01", New Object() {appID, appSecret, userLogin, userPassword, a01Data})
            Return CType(results(0),A02)
        End Function
        
        Public Overloads Sub Send_A01Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a01Data As A01)
            ' Starts the call without caller state.
            Me.Send_A01Async(appID, appSecret, userLogin, userPassword, a01Data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use and queues the request. The A02 reply surfaces through
        ''' Send_A01Completed.
        ''' </summary>
        Public Overloads Sub Send_A01Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a01Data As A01, ByVal userState As Object)
            If (Me.Send_A01OperationCompleted Is Nothing) Then
                Me.Send_A01OperationCompleted = AddressOf Me.OnSend_A01OperationCompleted
            End If
            Me.InvokeAsync("Send_A01", New Object() {appID, appSecret, userLogin, userPassword, a01Data}, Me.Send_A01OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Silently drops the completion when no handler is attached. Otherwise it passes the raw
        ''' results to Send_A01CompletedEventArgs.
        ''' </summary>
        Private Sub OnSend_A01OperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_A01CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_A01Completed(Me, New Send_A01CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as Send_A01, but with a B01 request and a B02 reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/Send_B01", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_B01(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal b01Data As B01) As B02
            Dim results() As Object = Me.Invoke("Send_B01", New Object() {appID, appSecret, userLogin, userPassword, b01Data})
            Return CType(results(0),B02)
        End Function
        
        Public Overloads Sub Send_B01Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal b01Data As B01)
            ' Starts the call without caller state.
            Me.Send_B01Async(appID, appSecret, userLogin, userPassword, b01Data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use and queues the B01 request. The reply comes through
        ''' Send_B01Completed.
        ''' </summary>
        Public Overloads Sub Send_B01Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal b01Data As B01, ByVal userState As Object)
            If (Me.Send_B01OperationCompleted Is Nothing) Then
                Me.Send_B01OperationCompleted = AddressOf Me.OnSend_B01OperationCompleted
            End If
            Me.InvokeAsync("Send_B01", New Object() {appID, appSecret, userLogin, userPassword, b01Data}, Me.Send_B01OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises Send_B01Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnSend_B01OperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_B01CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_B01Completed(Me, New Send_B01CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an A03 object and casts the reply to A04, in the same order as the other Send
        ''' methods.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/Send_A03", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_A03(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a03Data As A03) As A04
            Dim results() As Object = Me.Invoke("Send_A03", New Object() {appID, appSecret, userLogin, userPassword, a03Data})
            Return CType(results(0),A04)
        End Function
        
        Public Overloads Sub Send_A03Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a03Data As A03)
            ' Starts the call without caller state.
            Me.Send_A03Async(appID, appSecret, userLogin, userPassword, a03Data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use, then queues the request for Send_A03Completed.
        ''' </summary>
        Public Overloads Sub Send_A03Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a03Data As A03, ByVal userState As Object)
            If (Me.Send_A03OperationCompleted Is Nothing) Then
                Me.Send_A03OperationCompleted = AddressOf Me.OnSend_A03OperationCompleted
            End If
            Me.InvokeAsync("Send_A03", New Object() {appID, appSecret, userLogin, userPassword, a03Data}, Me.Send_A03OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises Send_A03Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnSend_A03OperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_A03CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_A03Completed(Me, New Send_A03CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a B03 object and casts the reply to B04.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/Send_B03", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_B03(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal b03Data As B03) As B04
            Dim results() As Object = Me.Invoke("Send_B03", New Object() {appID, appSecret, userLogin, userPassword, b03Data})
            Return CType(results(0),B04)
        End Function
        
        Public Overloads Sub Send_B03Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal b03Data As B03)
            ' Starts the call without caller state.
            Me.Send_B03Async(appID, appSecret, userLogin, userPassword, b03Data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use, then queues the request for Send_B03Completed.
        ''' </summary>
        Public Overloads Sub Send_B03Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal b03Data As B03, ByVal userState As Object)
            If (Me.Send_B03OperationCompleted Is Nothing) Then
                Me.Send_B03OperationCompleted = AddressOf Me.OnSend_B03OperationCompleted
            End If
            Me.InvokeAsync("Send_B03", New Object() {appID, appSecret, userLogin, userPassword, b03Data}, Me.Send_B03OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises Send_B03Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnSend_B03OperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_B03CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_B03Completed(Me, New Send_B03CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an A05 object and casts the reply to A06.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/Send_A05", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_A05(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a05Data As A05) As A06
            Dim results() As Object = Me.Invoke("Send_A05", New Object() {appID, appSecret, userLogin, userPassword, a05Data})
            Return CType(results(0),A06)
        End Function
        
        Public Overloads Sub Send_A05Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a05Data As A05)
            ' Starts the call without caller state.
            Me.Send_A05Async(appID, appSecret, userLogin, userPassword, a05Data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use, then queues the request for Send_A05Completed.
        ''' </summary>
        Public Overloads Sub Send_A05Async(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a05Data As A05, ByVal userState As Object)
            If (Me.Send_A05OperationCompleted Is Nothing) Then
                Me.Send_A05OperationCompleted = AddressOf Me.OnSend_A05OperationCompleted
            End If
            Me.InvokeAsync("Send_A05", New Object() {appID, appSecret, userLogin, userPassword, a05Data}, Me.Send_A05OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises Send_A05Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnSend_A05OperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_A05CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_A05Completed(Me, New Send_A05CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same A05 input and returns the same A06 type as Send_A05. The two differ only
        ''' in the operation name and SOAP action sent to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/Send_A05_Short", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_A05_Short(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a05Data As A05) As A06
            Dim results() As Object = Me.Invoke("Send_A05_Short", New Object() {appID, appSecret, userLogin, userPassword, a05Data})
            Return CType(results(0),A06)
        End Function
        
        Public Overloads Sub Send_A05_ShortAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a05Data As A05)
            ' Starts the call without caller state.
            Me.Send_A05_ShortAsync(appID, appSecret, userLogin, userPassword, a05Data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached callback and event, separate from Send_A05, so the completions of
        ''' the two operations never mix.
        ''' </summary>
        Public Overloads Sub Send_A05_ShortAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userLogin As String, ByVal userPassword As String, ByVal a05Data As A05, ByVal userState As Object)
            If (Me.Send_A05_ShortOperationCompleted Is Nothing) Then
                Me.Send_A05_ShortOperationCompleted = AddressOf Me.OnSend_A05_ShortOperationCompleted
            End If
            Me.InvokeAsync("Send_A05_Short", New Object() {appID, appSecret, userLogin, userPassword, a05Data}, Me.Send_A05_ShortOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises Send_A05_ShortCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnSend_A05_ShortOperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_A05_ShortCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_A05_ShortCompleted(Me, New Send_A05_ShortCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base, which cancels the pending async call that was started with this
        ''' same userState. Calls started through the overloads without state carry Nothing as their
        ''' state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as a local endpoint when its host is localhost, in any letter case,
        ''' and its port is 1024 or higher. For example, localhost on port 8080 gives True, and
        ''' localhost with no port uses the HTTP default of 80 and gives False. Any other host gives
        ''' False, and Nothing gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A non-empty string that System.Uri cannot parse as an absolute URI throws
            ' UriFormatException here. That exception reaches the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions are required. A remote host on a high port, or localhost on a port
            ' below 1024, gives False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Serializable holder for one entry of the CheckArtikel reply. XmlSerializer relies on the
    ''' public get/set pairs and the implicit parameterless constructor. Elements missing from the
    ''' reply leave the strings as Nothing and the group as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class ArtikelInfo
        
        ''' <summary>
        ''' The backing fields have no validation. Each property stores and returns exactly what it
        ''' is given.
        ''' </summary>
        Private artikelNummerField As String
        
        Private artikelGroepField As Integer
        
        Private omschrijvingField As String
        
        Public Property ArtikelNummer() As String
            Get
                Return Me.artikelNummerField
            End Get
            Set
                Me.artikelNummerField = value
            End Set
        End Property
        
        Public Property ArtikelGroep() As Integer
            Get
                Return Me.artikelGroepField
            End Get
            Set
                Me.artikelGroepField = value
            End Set
        End Property
        
        Public Property Omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set
                Me.omschrijvingField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Serializable holder for two Double values in the service's namespace. It has no logic of its
    ''' own. A value missing from a message leaves its field at 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class A06Regel_Short
        
        ''' <summary>
        ''' This is the backing field for B1_LA_Aantal_response, and the field below backs
        ''' B1_LB_Aantal_response. Both are plain storage.
        ''' </summary>
        Private b1_LA_Aantal_responseField As Double
        
        Private b1_LB_Aantal_responseField As Double
        
        Public Property B1_LA_Aantal_response() As Double
            Get
                Return Me.b1_LA_Aantal_responseField
            End Get
            Set
                Me.b1_LA_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B1_LB_Aantal_response() As Double
            Get
                Return Me.b1_LB_Aantal_responseField
            End Get
            Set
                Me.b1_LB_Aantal_responseField = value
            End Set
        End Property
    End Class
    
End Namespace

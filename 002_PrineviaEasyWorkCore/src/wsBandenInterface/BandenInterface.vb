' Wraps a SOAP web service as a client proxy: each remote operation has a blocking method that
' sends its arguments and casts the single reply value, plus an Async pair that starts the same
' call without blocking and reports later through a matching Completed event. The async path runs
' from the public Async overload through InvokeAsync to a private handler held in a per-operation
' delegate field. That handler repackages the base class's completion data into the operation's
' own event arguments. The endpoint comes from application settings at construction. The Url and
' UseDefaultCredentials properties share one flag, so default credentials switched on for a local
' endpoint are dropped again when the URL moves to a remote one, unless a caller set them.
Option Strict On
Option Explicit On


Namespace wsBandenInterface

    ''' <summary>
    ''' The binding attribute ties every SoapDocumentMethod below to one binding name and XML
    ''' namespace. The SOAP action and the request and response namespaces on each method must match
    ''' what the service expects, or the server will not recognise the message. DebuggerStepThrough
    ''' makes a debugger step over these members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BandenInterfaceSoap", [Namespace]:="http://prinevia.com/")>  _
    Public Class BandenInterface
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each of these delegate fields holds the completion callback for one operation. It starts
        ''' as Nothing and is filled on the first Async call of that operation, so one delegate
        ''' instance is reused by every later call instead of a new one being built each time.
        ''' </summary>
        Private GetAlleBreedtesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAlleVerhoudingenOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAlleDiametersOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAlleSnelheidsaanduidingenOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAlleFabrikantenOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAlleCategorienOperationCompleted As System.Threading.SendOrPostCallback

        Private GetBandenOperationCompleted As System.Threading.SendOrPostCallback

        Private GetBandenExOperationCompleted As System.Threading.SendOrPostCallback

        Private GetKlantNrOperationCompleted As System.Threading.SendOrPostCallback

        Private GetFilialenOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once credential handling is the caller's choice. It is set by the
        ''' UseDefaultCredentials setter, and by the constructor for non-local endpoints. While it
        ''' is False, the Url setter may switch default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New()
            ' This assignment goes through the shadowed Url setter, so its local-to-remote
            ' credential check applies even to the first URL.
            Me.Url = My.MySettings.Default.EasyTrade_Core_wsBandenInterface_BandenInterface
            ' A local endpoint, as decided by IsLocalFileSystemWebService, gets default
            ' credentials switched on. The switch is marked as not explicit, so a later move to a
            ' remote URL turns it off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the previous line. Me.UseDefaultCredentials goes through
                ' the shadowed setter, which sets the flag to True, and this line resets it. If
                ' the two lines were swapped, the flag would stay True and the credentials would
                ' follow the client to a remote endpoint.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other starting URL the flag is True from the outset, so later Url
                ' changes never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows hides the base property only when the object is used through a BandenInterface
        ''' reference. Assigning Url through a SoapHttpClientProtocol or WebClientProtocol reference
        ''' skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when all three conditions hold: the current
                ' URL is local, nobody set credentials explicitly, and the new URL is not local.
                ' Example: a client built on host localhost, port 8080, then pointed at another
                ' host loses them. Moving from localhost port 8080 to localhost port 9000 leaves
                ' them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used here so the flag stays False. Going through Me would run the
                    ' shadowed setter and mark the change as the caller's explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is written only after the check, because the check needs the old
                ' value still in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Any assignment, even of the current value, counts as the caller's choice. After it, the
        ''' Url setter no longer changes credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Each of these events is raised when the matching Async call finishes. The completion
        ''' callback is posted through the synchronization context captured when the call started,
        ''' so handlers can run on, for example, a UI thread rather than the thread that issued the
        ''' call.
        ''' </summary>
        Public Event GetAlleBreedtesCompleted As GetAlleBreedtesCompletedEventHandler

        Public Event GetAlleVerhoudingenCompleted As GetAlleVerhoudingenCompletedEventHandler

        Public Event GetAlleDiametersCompleted As GetAlleDiametersCompletedEventHandler

        Public Event GetAlleSnelheidsaanduidingenCompleted As GetAlleSnelheidsaanduidingenCompletedEventHandler

        Public Event GetAlleFabrikantenCompleted As GetAlleFabrikantenCompletedEventHandler

        Public Event GetAlleCategorienCompleted As GetAlleCategorienCompletedEventHandler

        Public Event GetBandenCompleted As GetBandenCompletedEventHandler

        Public Event GetBandenExCompleted As GetBandenExCompletedEventHandler

        Public Event GetKlantNrCompleted As GetKlantNrCompletedEventHandler

        Public Event GetFilialenCompleted As GetFilialenCompletedEventHandler

        ''' <summary>
        ''' Blocks until the reply arrives. Invoke finds this method by the name passed and reads
        ''' its SOAP attribute. It serialises the object array, in order, as the child elements of
        ''' the wrapped request and returns the reply's output values. results(0) is the single
        ''' return element, which the base64Binary mapping turns back into a byte array. A SOAP
        ''' fault or transport failure surfaces as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetAlleBreedtes", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetAlleBreedtes(ByVal appID As Integer, ByVal appSecret As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The name string must stay equal to this method's own name, since Invoke locates the
            ' SOAP metadata through it.
            Dim results() As Object = Me.Invoke("GetAlleBreedtes", New Object() {appID, appSecret})
            Return CType(results(0), Byte())
        End Function

        ''' <summary>
        ''' Passes Nothing as user state, so the caller has no object of its own to tell this call
        ''' apart in the Completed event or to hand to CancelAsync.
        ''' </summary>
        Public Overloads Sub GetAlleBreedtesAsync(ByVal appID As Integer, ByVal appSecret As String)
            Me.GetAlleBreedtesAsync(appID, appSecret, Nothing)
        End Sub

        Public Overloads Sub GetAlleBreedtesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userState As Object)
            ' The callback delegate is created on first use and then kept for every later call of
            ' this operation.
            If (Me.GetAlleBreedtesOperationCompleted Is Nothing) Then
                Me.GetAlleBreedtesOperationCompleted = AddressOf Me.OnGetAlleBreedtesOperationCompleted
            End If
            ' Returns at once while the request runs in the background. The base class later calls
            ' the handler with an InvokeCompletedEventArgs. userState travels unchanged to the
            ' event and is what CancelAsync matches on, so calls running at the same time need
            ' distinct state objects.
            Me.InvokeAsync("GetAlleBreedtes", New Object() {appID, appSecret}, Me.GetAlleBreedtesOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Receives the base class's completion data typed as Object. The hidden
        ''' GetAlleBreedtesCompletedEvent field is the event's delegate and is Nothing while no
        ''' handler is attached, so the cast and allocation are skipped then. Error and Cancelled
        ''' are passed on beside the results, and a handler must check them before reading the
        ''' reply.
        ''' </summary>
        Private Sub OnGetAlleBreedtesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAlleBreedtesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAlleBreedtesCompleted(Me, New GetAlleBreedtesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same request shape as GetAlleBreedtes: only appID and appSecret are sent, in that order,
        ''' and the reply is a byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetAlleVerhoudingen", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetAlleVerhoudingen(ByVal appID As Integer, ByVal appSecret As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetAlleVerhoudingen", New Object() {appID, appSecret})
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub GetAlleVerhoudingenAsync(ByVal appID As Integer, ByVal appSecret As String)
            Me.GetAlleVerhoudingenAsync(appID, appSecret, Nothing)
        End Sub

        Public Overloads Sub GetAlleVerhoudingenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userState As Object)
            If (Me.GetAlleVerhoudingenOperationCompleted Is Nothing) Then
                Me.GetAlleVerhoudingenOperationCompleted = AddressOf Me.OnGetAlleVerhoudingenOperationCompleted
            End If
            ' Shares the single cached delegate with every other GetAlleVerhoudingen call; only
            ' userState distinguishes concurrent calls in the event.
            Me.InvokeAsync("GetAlleVerhoudingen", New Object() {appID, appSecret}, Me.GetAlleVerhoudingenOperationCompleted, userState)
        End Sub

        Private Sub OnGetAlleVerhoudingenOperationCompleted(ByVal arg As Object)
            ' No handler attached means the completion is dropped silently, including any error
            ' the call produced.
            If (Not (Me.GetAlleVerhoudingenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAlleVerhoudingenCompleted(Me, New GetAlleVerhoudingenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Request and reply follow the same two-argument, byte-array pattern as the operations
        ''' above; the action string and the name passed to Invoke must match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetAlleDiameters", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetAlleDiameters(ByVal appID As Integer, ByVal appSecret As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetAlleDiameters", New Object() {appID, appSecret})
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub GetAlleDiametersAsync(ByVal appID As Integer, ByVal appSecret As String)
            Me.GetAlleDiametersAsync(appID, appSecret, Nothing)
        End Sub

        Public Overloads Sub GetAlleDiametersAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userState As Object)
            If (Me.GetAlleDiametersOperationCompleted Is Nothing) Then
                Me.GetAlleDiametersOperationCompleted = AddressOf Me.OnGetAlleDiametersOperationCompleted
            End If
            ' The operation name is repeated here as text; renaming the synchronous method without
            ' updating this string breaks the async call as well.
            Me.InvokeAsync("GetAlleDiameters", New Object() {appID, appSecret}, Me.GetAlleDiametersOperationCompleted, userState)
        End Sub

        Private Sub OnGetAlleDiametersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAlleDiametersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAlleDiametersCompleted(Me, New GetAlleDiametersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument operation returning bytes; the reply arrives base64-encoded in the XML and
        ''' is decoded by the serializer before the cast.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetAlleSnelheidsaanduidingen", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetAlleSnelheidsaanduidingen(ByVal appID As Integer, ByVal appSecret As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetAlleSnelheidsaanduidingen", New Object() {appID, appSecret})
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub GetAlleSnelheidsaanduidingenAsync(ByVal appID As Integer, ByVal appSecret As String)
            Me.GetAlleSnelheidsaanduidingenAsync(appID, appSecret, Nothing)
        End Sub

        Public Overloads Sub GetAlleSnelheidsaanduidingenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userState As Object)
            If (Me.GetAlleSnelheidsaanduidingenOperationCompleted Is Nothing) Then
                Me.GetAlleSnelheidsaanduidingenOperationCompleted = AddressOf Me.OnGetAlleSnelheidsaanduidingenOperationCompleted
            End If
            ' Starts the call without blocking; a failure is not thrown here but delivered later
            ' through Error in the Completed event.
            Me.InvokeAsync("GetAlleSnelheidsaanduidingen", New Object() {appID, appSecret}, Me.GetAlleSnelheidsaanduidingenOperationCompleted, userState)
        End Sub

        Private Sub OnGetAlleSnelheidsaanduidingenOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAlleSnelheidsaanduidingenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAlleSnelheidsaanduidingenCompleted(Me, New GetAlleSnelheidsaanduidingenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument operation returning bytes, built like the other list operations; only the
        ''' operation name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetAlleFabrikanten", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetAlleFabrikanten(ByVal appID As Integer, ByVal appSecret As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetAlleFabrikanten", New Object() {appID, appSecret})
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub GetAlleFabrikantenAsync(ByVal appID As Integer, ByVal appSecret As String)
            Me.GetAlleFabrikantenAsync(appID, appSecret, Nothing)
        End Sub

        Public Overloads Sub GetAlleFabrikantenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userState As Object)
            If (Me.GetAlleFabrikantenOperationCompleted Is Nothing) Then
                Me.GetAlleFabrikantenOperationCompleted = AddressOf Me.OnGetAlleFabrikantenOperationCompleted
            End If
            Me.InvokeAsync("GetAlleFabrikanten", New Object() {appID, appSecret}, Me.GetAlleFabrikantenOperationCompleted, userState)
        End Sub

        Private Sub OnGetAlleFabrikantenOperationCompleted(ByVal arg As Object)
            ' The event is checked and raised on the context captured by InvokeAsync, so a handler
            ' that updates UI state needs no marshalling of its own in that case.
            If (Not (Me.GetAlleFabrikantenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAlleFabrikantenCompleted(Me, New GetAlleFabrikantenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument operation returning bytes; the attribute's action and namespaces follow the
        ''' same pattern as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetAlleCategorien", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetAlleCategorien(ByVal appID As Integer, ByVal appSecret As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetAlleCategorien", New Object() {appID, appSecret})
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub GetAlleCategorienAsync(ByVal appID As Integer, ByVal appSecret As String)
            Me.GetAlleCategorienAsync(appID, appSecret, Nothing)
        End Sub

        Public Overloads Sub GetAlleCategorienAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userState As Object)
            If (Me.GetAlleCategorienOperationCompleted Is Nothing) Then
                Me.GetAlleCategorienOperationCompleted = AddressOf Me.OnGetAlleCategorienOperationCompleted
            End If
            ' userState Nothing from the shorter overload reaches here unchanged and appears as
            ' Nothing in the event's UserState.
            Me.InvokeAsync("GetAlleCategorien", New Object() {appID, appSecret}, Me.GetAlleCategorienOperationCompleted, userState)
        End Sub

        Private Sub OnGetAlleCategorienOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAlleCategorienCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAlleCategorienCompleted(Me, New GetAlleCategorienCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends fifteen values that Invoke pairs with the request elements by position. The arrays
        ''' here and in GetBandenAsync must therefore list them in exactly the signature's order.
        ''' For example, swapping breedte and diameter in an array would send each value under the
        ''' other's element name without any error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetBanden", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetBanden(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal breedte As Integer, ByVal verhouding As Integer, ByVal diameter As Integer, ByVal snelheidsaanduiding As String, ByVal fabrikant As String, ByVal categorie As String, ByVal filialen() As Integer, ByVal leveranciers() As Integer, ByVal nettoPrijzenOptie As Integer, ByVal maxNettoPrijzenAantal As Integer, ByVal maxBandenAantal As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' filialen and leveranciers travel as integer arrays inside the request, while the
            ' scalar values go as single elements.
            Dim results() As Object = Me.Invoke("GetBanden", New Object() {appID, appSecret, userName, userPassword, breedte, verhouding, diameter, snelheidsaanduiding, fabrikant, categorie, filialen, leveranciers, nettoPrijzenOptie, maxNettoPrijzenAantal, maxBandenAantal})
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub GetBandenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal breedte As Integer, ByVal verhouding As Integer, ByVal diameter As Integer, ByVal snelheidsaanduiding As String, ByVal fabrikant As String, ByVal categorie As String, ByVal filialen() As Integer, ByVal leveranciers() As Integer, ByVal nettoPrijzenOptie As Integer, ByVal maxNettoPrijzenAantal As Integer, ByVal maxBandenAantal As Integer)
            ' Forwards all fifteen values unchanged and adds Nothing as userState.
            Me.GetBandenAsync(appID, appSecret, userName, userPassword, breedte, verhouding, diameter, snelheidsaanduiding, fabrikant, categorie, filialen, leveranciers, nettoPrijzenOptie, maxNettoPrijzenAantal, maxBandenAantal, Nothing)
        End Sub

        Public Overloads Sub GetBandenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal breedte As Integer, ByVal verhouding As Integer, ByVal diameter As Integer, ByVal snelheidsaanduiding As String, ByVal fabrikant As String, ByVal categorie As String, ByVal filialen() As Integer, ByVal leveranciers() As Integer, ByVal nettoPrijzenOptie As Integer, ByVal maxNettoPrijzenAantal As Integer, ByVal maxBandenAantal As Integer, ByVal userState As Object)
            If (Me.GetBandenOperationCompleted Is Nothing) Then
                Me.GetBandenOperationCompleted = AddressOf Me.OnGetBandenOperationCompleted
            End If
            ' This is a second copy of the fifteen-value list. Any parameter added to GetBanden
            ' must also be added here, in the same position.
            Me.InvokeAsync("GetBanden", New Object() {appID, appSecret, userName, userPassword, breedte, verhouding, diameter, snelheidsaanduiding, fabrikant, categorie, filialen, leveranciers, nettoPrijzenOptie, maxNettoPrijzenAantal, maxBandenAantal}, Me.GetBandenOperationCompleted, userState)
        End Sub

        Private Sub OnGetBandenOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBandenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBandenCompleted(Me, New GetBandenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes the criteria as one string in xmlString instead of separate arguments. The string
        ''' is serialised as element text, so any markup inside it is escaped rather than embedded
        ''' as child elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetBandenEx", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetBandenEx(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal xmlString As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetBandenEx", New Object() {appID, appSecret, userName, userPassword, xmlString})
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub GetBandenExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal xmlString As String)
            Me.GetBandenExAsync(appID, appSecret, userName, userPassword, xmlString, Nothing)
        End Sub

        Public Overloads Sub GetBandenExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal xmlString As String, ByVal userState As Object)
            If (Me.GetBandenExOperationCompleted Is Nothing) Then
                Me.GetBandenExOperationCompleted = AddressOf Me.OnGetBandenExOperationCompleted
            End If
            ' The argument order here must match GetBandenEx's signature, as with every other
            ' operation.
            Me.InvokeAsync("GetBandenEx", New Object() {appID, appSecret, userName, userPassword, xmlString}, Me.GetBandenExOperationCompleted, userState)
        End Sub

        Private Sub OnGetBandenExOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBandenExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBandenExCompleted(Me, New GetBandenExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Unlike the byte-array operations, the reply is deserialised as an Integer and unboxed by
        ''' CType; the Completed event carries the same single value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetKlantNr", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetKlantNr(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String) As Integer
            Dim results() As Object = Me.Invoke("GetKlantNr", New Object() {appID, appSecret, userName, userPassword})
            Return CType(results(0), Integer)
        End Function

        Public Overloads Sub GetKlantNrAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String)
            Me.GetKlantNrAsync(appID, appSecret, userName, userPassword, Nothing)
        End Sub

        Public Overloads Sub GetKlantNrAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String, ByVal userState As Object)
            If (Me.GetKlantNrOperationCompleted Is Nothing) Then
                Me.GetKlantNrOperationCompleted = AddressOf Me.OnGetKlantNrOperationCompleted
            End If
            ' The four credential and identity values go out in the same order as in the
            ' synchronous call.
            Me.InvokeAsync("GetKlantNr", New Object() {appID, appSecret, userName, userPassword}, Me.GetKlantNrOperationCompleted, userState)
        End Sub

        Private Sub OnGetKlantNrOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetKlantNrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetKlantNrCompleted(Me, New GetKlantNrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Both the debnrs argument and the reply are plain strings. Any list the caller wants to
        ''' send must already be formatted into that one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.com/GetFilialen", RequestNamespace:="http://prinevia.com/", ResponseNamespace:="http://prinevia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function GetFilialen(ByVal appID As Integer, ByVal appSecret As String, ByVal debnrs As String) As String
            Dim results() As Object = Me.Invoke("GetFilialen", New Object() {appID, appSecret, debnrs})
            ' CType on a String reply is only a cast; no conversion happens.
            Return CType(results(0), String)
        End Function

        Public Overloads Sub GetFilialenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal debnrs As String)
            Me.GetFilialenAsync(appID, appSecret, debnrs, Nothing)
        End Sub

        Public Overloads Sub GetFilialenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal debnrs As String, ByVal userState As Object)
            If (Me.GetFilialenOperationCompleted Is Nothing) Then
                Me.GetFilialenOperationCompleted = AddressOf Me.OnGetFilialenOperationCompleted
            End If
            ' Follows the same pattern: the cached delegate, the argument array in signature
            ' order, and userState passed through.
            Me.InvokeAsync("GetFilialen", New Object() {appID, appSecret, debnrs}, Me.GetFilialenOperationCompleted, userState)
        End Sub

        Private Sub OnGetFilialenOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFilialenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFilialenCompleted(Me, New GetFilialenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Only forwards to the base method. It cancels the pending call started with this same
        ''' userState object, whose Completed event then arrives with Cancelled set to True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing is treated as not local and returns before the Uri constructor below could
            ' throw on it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this constructor throw UriFormatException. The
            ' exception then escapes from the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port returns the scheme's default when no port is written, for example 80 for
            ' http and 443 for https, so such URLs fail the 1024 test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace

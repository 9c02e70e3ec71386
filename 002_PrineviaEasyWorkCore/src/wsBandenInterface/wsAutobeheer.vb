' Provides typed completion arguments for ten asynchronous SOAP operations. It also holds, inside
' an #If False block that the compiler skips, a SoapHttpClientProtocol proxy for the same
' operations. In that proxy each operation has a blocking method that passes an ordered argument
' array to Invoke, and two Async overloads that call InvokeAsync with a callback created on first
' use. When an asynchronous call ends, the callback copies InvokeCompletedEventArgs into one of
' the event-args classes further down and raises the matching Completed event. That class's Result
' rethrows a stored error or cancellation before casting the first result. The proxy also keeps a
' flag so that moving Url away from a localhost address turns default credentials off only when no
' caller chose them.
Imports System.web.services.protocols
Imports System.ComponentModel

Namespace wsBandenInterface

#If False Then ' the proxy built is BandenInterface.vb's; this file gives its Get*CompletedEventArgs
''' <summary>
''' Binds the proxy to a SOAP binding name and XML namespace. Every method attribute below repeats
''' the same namespace in its action and request and response namespaces, so changing it means
''' changing each of them.
''' </summary>
<System.Web.Services.WebServiceBindingAttribute(Name:="BandenInterfaceSoap", [Namespace]:="http://prinevia.example/")>  _
Public Class BandenInterface
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each callback field stays Nothing until the first call to its operation's userState
    ''' overload. That call creates the delegate, and the instance keeps it for every later call.
    ''' </summary>
    Private GetAlleBreedtesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetAlleVerhoudingenOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetAlleDiametersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetAlleSnelheidsaanduidingenOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetAlleFabrikantenOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetAlleCategorienOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Filled and reused only by the thirteen-parameter GetBandenAsync overload, so the plain
    ''' GetBandenAsync overload also reaches it through that overload.
    ''' </summary>
    Private GetBandenOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetBandenExOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetKlantNrOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetFilialenOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once code has assigned UseDefaultCredentials through the shadowing property, or when
    ''' the constructor found a non-local address. While it is False, the Url setter may switch
    ''' default credentials off by itself.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Goes through the shadowing Url setter, so the credential rule there also applies to the
        ' address read from the application's settings.
        Me.Url = My.MySettings.Default.EasyWork_Core_wsBandenInterface_BandenInterface
        ' A configured address on localhost with a port of 1024 or more counts as local, so the
        ' proxy starts out sending the process's default Windows credentials.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' Must come after the line above. The shadowing UseDefaultCredentials setter has just
            ' set the flag to True, and resetting it marks the credentials as chosen
            ' automatically, which lets a later non-local Url turn them off.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' With a non-local configured address the flag starts True, so no later Url assignment
            ' changes UseDefaultCredentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base Url so that every assignment first checks whether automatically chosen
    ''' localhost credentials must be dropped.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three tests must hold: the current address is local, the credentials were set
            ' automatically, and the new address is not local. Example: moving from localhost on
            ' port 5000 with the flag False to another host passes all three, so default
            ' credentials are switched off. After any caller assignment to UseDefaultCredentials
            ' the second test fails and nothing changes.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property rather than the shadowing one, so the flag stays False
                ' and this automatic change is not recorded as a caller's choice.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored only after the check, because the check must look at the old address still
            ' held in MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property only to record that the credential choice came from outside the
    ''' Url rule.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' The flag is set back to False only in the constructor, so after a caller's
            ' assignment no later Url change alters the credentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Each Completed event is raised from its On...OperationCompleted method with the typed args
    ''' defined further down. A handler reads Result, which throws if the call failed or was
    ''' cancelled.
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
    ''' The SOAP action and both namespaces have to match what the service expects. Wrapped style
    ''' sends the four arguments as child elements of one element named after the operation. The
    ''' Byte() return is mapped as base64Binary, so XmlSerializer decodes the base64 text of the
    ''' reply into raw bytes.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetAlleBreedtes", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAlleBreedtes(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' Invoke serializes the array entries against this method's parameters in order, so the
        ' array must follow the signature. It blocks until the reply arrives and throws
        ' SoapException when the service returns a fault.
        Dim results() As Object = Me.Invoke("GetAlleBreedtes", New Object() {appID, appSecret, ubid, options})
        ' With no ByRef parameters, the returned array's first entry is the operation's return
        ' value.
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetAlleBreedtesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String)
        ' Passes Nothing as userState, so the handler sees Nothing in UserState. Callers running
        ' several requests at once need the other overload to tell the completions apart.
        Me.GetAlleBreedtesAsync(appID, appSecret, ubid, options, Nothing)
    End Sub
    
    Public Overloads Sub GetAlleBreedtesAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String, ByVal userState As Object)
        ' Creates the callback only once and caches it in the field, so repeated calls don't build
        ' a new delegate each time.
        If (Me.GetAlleBreedtesOperationCompleted Is Nothing) Then
            Me.GetAlleBreedtesOperationCompleted = AddressOf Me.OnGetAlleBreedtesOperationCompleted
        End If
        ' InvokeAsync returns at once. When the request ends, the cached callback is posted
        ' through the synchronization context captured for the operation, which in a forms
        ' application is the UI thread.
        Me.InvokeAsync("GetAlleBreedtes", New Object() {appID, appSecret, ubid, options}, Me.GetAlleBreedtesOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetAlleBreedtesOperationCompleted(ByVal arg As Object)
        ' GetAlleBreedtesCompletedEvent is the backing delegate field Visual Basic declares for
        ' the event. When no handler is attached it is Nothing, and the outcome of the call, error
        ' included, is discarded.
        If (Not (Me.GetAlleBreedtesCompletedEvent) Is Nothing) Then
            ' The callback argument is the InvokeCompletedEventArgs built by InvokeAsync; its four
            ' parts are copied unchanged into the typed args.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is handed over. The typed args read index 0 only when Result
            ' is requested, after the error and cancellation check.
            RaiseEvent GetAlleBreedtesCompleted(Me, New GetAlleBreedtesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same message shape as GetAlleBreedtes: four arguments and a base64 byte reply. Only the
    ''' operation name and action differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetAlleVerhoudingen", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAlleVerhoudingen(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' The first argument to Invoke must equal this method's name, because the proxy finds the
        ' SoapDocumentMethod attribute and parameter mapping by looking up that method.
        Dim results() As Object = Me.Invoke("GetAlleVerhoudingen", New Object() {appID, appSecret, ubid, options})
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetAlleVerhoudingenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String)
        Me.GetAlleVerhoudingenAsync(appID, appSecret, ubid, options, Nothing)
    End Sub
    
    Public Overloads Sub GetAlleVerhoudingenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String, ByVal userState As Object)
        If (Me.GetAlleVerhoudingenOperationCompleted Is Nothing) Then
            Me.GetAlleVerhoudingenOperationCompleted = AddressOf Me.OnGetAlleVerhoudingenOperationCompleted
        End If
        ' One cached callback serves every pending GetAlleVerhoudingen call at the same time. Each
        ' call's userState travels with it and is the only thing that tells their completions
        ' apart.
        Me.InvokeAsync("GetAlleVerhoudingen", New Object() {appID, appSecret, ubid, options}, Me.GetAlleVerhoudingenOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetAlleVerhoudingenOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAlleVerhoudingenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetAlleVerhoudingenCompleted(Me, New GetAlleVerhoudingenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Also four arguments returning base64 bytes, under its own action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetAlleDiameters", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAlleDiameters(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        Dim results() As Object = Me.Invoke("GetAlleDiameters", New Object() {appID, appSecret, ubid, options})
        ' If the reply has no return element, results(0) is Nothing and CType returns Nothing
        ' rather than an empty array, so callers should test for Nothing before reading the
        ' length.
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetAlleDiametersAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String)
        Me.GetAlleDiametersAsync(appID, appSecret, ubid, options, Nothing)
    End Sub
    
    Public Overloads Sub GetAlleDiametersAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String, ByVal userState As Object)
        If (Me.GetAlleDiametersOperationCompleted Is Nothing) Then
            Me.GetAlleDiametersOperationCompleted = AddressOf Me.OnGetAlleDiametersOperationCompleted
        End If
        Me.InvokeAsync("GetAlleDiameters", New Object() {appID, appSecret, ubid, options}, Me.GetAlleDiametersOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetAlleDiametersOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAlleDiametersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetAlleDiametersCompleted(Me, New GetAlleDiametersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same four-argument, byte-returning shape, under the GetAlleSnelheidsaanduidingen action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetAlleSnelheidsaanduidingen", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAlleSnelheidsaanduidingen(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        Dim results() As Object = Me.Invoke("GetAlleSnelheidsaanduidingen", New Object() {appID, appSecret, ubid, options})
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetAlleSnelheidsaanduidingenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String)
        Me.GetAlleSnelheidsaanduidingenAsync(appID, appSecret, ubid, options, Nothing)
    End Sub
    
    Public Overloads Sub GetAlleSnelheidsaanduidingenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String, ByVal userState As Object)
        If (Me.GetAlleSnelheidsaanduidingenOperationCompleted Is Nothing) Then
            Me.GetAlleSnelheidsaanduidingenOperationCompleted = AddressOf Me.OnGetAlleSnelheidsaanduidingenOperationCompleted
        End If
        ' Both the operation name passed here and the one in the synchronous method must stay
        ' equal to the method name when renaming.
        Me.InvokeAsync("GetAlleSnelheidsaanduidingen", New Object() {appID, appSecret, ubid, options}, Me.GetAlleSnelheidsaanduidingenOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetAlleSnelheidsaanduidingenOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAlleSnelheidsaanduidingenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetAlleSnelheidsaanduidingenCompleted(Me, New GetAlleSnelheidsaanduidingenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Four arguments and a base64 byte reply, like the other GetAlle operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetAlleFabrikanten", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAlleFabrikanten(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        Dim results() As Object = Me.Invoke("GetAlleFabrikanten", New Object() {appID, appSecret, ubid, options})
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetAlleFabrikantenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String)
        Me.GetAlleFabrikantenAsync(appID, appSecret, ubid, options, Nothing)
    End Sub
    
    Public Overloads Sub GetAlleFabrikantenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String, ByVal userState As Object)
        If (Me.GetAlleFabrikantenOperationCompleted Is Nothing) Then
            Me.GetAlleFabrikantenOperationCompleted = AddressOf Me.OnGetAlleFabrikantenOperationCompleted
        End If
        ' Completion reaches OnGetAlleFabrikantenOperationCompleted through the field filled just
        ' above, never through a new delegate per call.
        Me.InvokeAsync("GetAlleFabrikanten", New Object() {appID, appSecret, ubid, options}, Me.GetAlleFabrikantenOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetAlleFabrikantenOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAlleFabrikantenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetAlleFabrikantenCompleted(Me, New GetAlleFabrikantenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The last of the four-argument GetAlle operations; its reply is also decoded from base64.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetAlleCategorien", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAlleCategorien(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        Dim results() As Object = Me.Invoke("GetAlleCategorien", New Object() {appID, appSecret, ubid, options})
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetAlleCategorienAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String)
        Me.GetAlleCategorienAsync(appID, appSecret, ubid, options, Nothing)
    End Sub
    
    Public Overloads Sub GetAlleCategorienAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal options As String, ByVal userState As Object)
        If (Me.GetAlleCategorienOperationCompleted Is Nothing) Then
            Me.GetAlleCategorienOperationCompleted = AddressOf Me.OnGetAlleCategorienOperationCompleted
        End If
        Me.InvokeAsync("GetAlleCategorien", New Object() {appID, appSecret, ubid, options}, Me.GetAlleCategorienOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetAlleCategorienOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAlleCategorienCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetAlleCategorienCompleted(Me, New GetAlleCategorienCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes twelve arguments. Every filter after appSecret is passed as String, so numeric sizes
    ''' are handed over as text.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetBanden", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetBanden(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal ubid As String, ByVal klantnr As String, ByVal breedte As String, ByVal verhouding As String, ByVal diameter As String, ByVal snelheid As String, ByVal merk As String, ByVal profielhoogte As String, ByVal profieltekst As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' The array lists the twelve values in signature order. Reordering it without changing the
        ' signature would put values into the wrong XML elements.
        Dim results() As Object = Me.Invoke("GetBanden", New Object() {appID, appSecret, catalog, ubid, klantnr, breedte, verhouding, diameter, snelheid, merk, profielhoogte, profieltekst})
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetBandenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal ubid As String, ByVal klantnr As String, ByVal breedte As String, ByVal verhouding As String, ByVal diameter As String, ByVal snelheid As String, ByVal merk As String, ByVal profielhoogte As String, ByVal profieltekst As String)
        Me.GetBandenAsync(appID, appSecret, catalog, ubid, klantnr, breedte, verhouding, diameter, snelheid, merk, profielhoogte, profieltekst, Nothing)
    End Sub
    
    Public Overloads Sub GetBandenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal ubid As String, ByVal klantnr As String, ByVal breedte As String, ByVal verhouding As String, ByVal diameter As String, ByVal snelheid As String, ByVal merk As String, ByVal profielhoogte As String, ByVal profieltekst As String, ByVal userState As Object)
        If (Me.GetBandenOperationCompleted Is Nothing) Then
            Me.GetBandenOperationCompleted = AddressOf Me.OnGetBandenOperationCompleted
        End If
        ' Uses the same twelve-value array as the synchronous call, so any change to the argument
        ' order has to be made in both places.
        Me.InvokeAsync("GetBanden", New Object() {appID, appSecret, catalog, ubid, klantnr, breedte, verhouding, diameter, snelheid, merk, profielhoogte, profieltekst}, Me.GetBandenOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetBandenOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetBandenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetBandenCompleted(Me, New GetBandenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes the same twelve arguments as GetBanden followed by winterband and voorhanden, under a
    ''' separate action, so the two operations exist side by side.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetBandenEx", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetBandenEx(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal ubid As String, ByVal klantnr As String, ByVal breedte As String, ByVal verhouding As String, ByVal diameter As String, ByVal snelheid As String, ByVal merk As String, ByVal profielhoogte As String, ByVal profieltekst As String, ByVal winterband As String, ByVal voorhanden As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' The fourteen values follow the signature. The two extra ones go last, matching their
        ' place in the parameter list.
        Dim results() As Object = Me.Invoke("GetBandenEx", New Object() {appID, appSecret, catalog, ubid, klantnr, breedte, verhouding, diameter, snelheid, merk, profielhoogte, profieltekst, winterband, voorhanden})
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetBandenExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal ubid As String, ByVal klantnr As String, ByVal breedte As String, ByVal verhouding As String, ByVal diameter As String, ByVal snelheid As String, ByVal merk As String, ByVal profielhoogte As String, ByVal profieltekst As String, ByVal winterband As String, ByVal voorhanden As String)
        Me.GetBandenExAsync(appID, appSecret, catalog, ubid, klantnr, breedte, verhouding, diameter, snelheid, merk, profielhoogte, profieltekst, winterband, voorhanden, Nothing)
    End Sub
    
    Public Overloads Sub GetBandenExAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal catalog As String, ByVal ubid As String, ByVal klantnr As String, ByVal breedte As String, ByVal verhouding As String, ByVal diameter As String, ByVal snelheid As String, ByVal merk As String, ByVal profielhoogte As String, ByVal profieltekst As String, ByVal winterband As String, ByVal voorhanden As String, ByVal userState As Object)
        If (Me.GetBandenExOperationCompleted Is Nothing) Then
            Me.GetBandenExOperationCompleted = AddressOf Me.OnGetBandenExOperationCompleted
        End If
        Me.InvokeAsync("GetBandenEx", New Object() {appID, appSecret, catalog, ubid, klantnr, breedte, verhouding, diameter, snelheid, merk, profielhoogte, profieltekst, winterband, voorhanden}, Me.GetBandenExOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetBandenExOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetBandenExCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetBandenExCompleted(Me, New GetBandenExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only three arguments and returns an Integer instead of bytes.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetKlantNr", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetKlantNr(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String) As Integer
        Dim results() As Object = Me.Invoke("GetKlantNr", New Object() {appID, appSecret, ubid})
        ' CType unboxes the Integer from results(0). A SOAP fault throws inside Invoke before this
        ' line is reached.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetKlantNrAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String)
        Me.GetKlantNrAsync(appID, appSecret, ubid, Nothing)
    End Sub
    
    Public Overloads Sub GetKlantNrAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal userState As Object)
        If (Me.GetKlantNrOperationCompleted Is Nothing) Then
            Me.GetKlantNrOperationCompleted = AddressOf Me.OnGetKlantNrOperationCompleted
        End If
        Me.InvokeAsync("GetKlantNr", New Object() {appID, appSecret, ubid}, Me.GetKlantNrOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetKlantNrOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetKlantNrCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetKlantNrCompleted(Me, New GetKlantNrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Three arguments, and the reply is a plain String rather than base64 bytes.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinevia.example/GetFilialen", RequestNamespace:="http://prinevia.example/", ResponseNamespace:="http://prinevia.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetFilialen(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String) As String
        Dim results() As Object = Me.Invoke("GetFilialen", New Object() {appID, appSecret, ubid})
        ' Returns the string exactly as deserialized, with no decoding step.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetFilialenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String)
        Me.GetFilialenAsync(appID, appSecret, ubid, Nothing)
    End Sub
    
    Public Overloads Sub GetFilialenAsync(ByVal appID As Integer, ByVal appSecret As String, ByVal ubid As String, ByVal userState As Object)
        If (Me.GetFilialenOperationCompleted Is Nothing) Then
            Me.GetFilialenOperationCompleted = AddressOf Me.OnGetFilialenOperationCompleted
        End If
        ' Same three-value array as the synchronous GetFilialen call.
        Me.InvokeAsync("GetFilialen", New Object() {appID, appSecret, ubid}, Me.GetFilialenOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetFilialenOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetFilialenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetFilialenCompleted(Me, New GetFilialenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Forwards to the base. userState must be the same object that was given to an Async overload;
    ''' that call then completes with Cancelled set, so reading its Result throws.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an address counts as local for the credential rule used by the constructor
    ''' and the Url setter.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing or String.Empty returns False before the Uri constructor runs. For other text
        ' that is not an absolute URI, New Uri throws UriFormatException.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class
#End If

''' <summary>
''' The attributes mark the class as generated code for analysis tools, make the debugger step over
''' its members, and make designers open it as code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAlleBreedtesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the whole result array from InvokeCompletedEventArgs, of which only index 0 is read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly, such as the proxy's completion callback, can build
    ''' these args. The base class keeps the exception, cancelled flag and userState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Result is the only way a handler reads the returned bytes, so the error check below always
    ''' runs first.
    ''' </summary>
    Public ReadOnly Property Result() As Byte()
        Get
            ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when the
            ' call failed, and an InvalidOperationException when it was cancelled. The cast below
            ' therefore runs only for a completed call.
            Me.RaiseExceptionIfNecessary
            ' Returns the bytes decoded from base64. Index 0 is the operation's single return
            ' value.
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Same layout as GetAlleBreedtesCompletedEventArgs; Result gives the GetAlleVerhoudingen reply
''' bytes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAlleVerhoudingenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            ' Reached only after the check above, so a failed call never hands out partial data.
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Completion args for GetAlleDiameters with a byte array result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAlleDiametersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Completion args for GetAlleSnelheidsaanduidingen with a byte array result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAlleSnelheidsaanduidingenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Completion args for GetAlleFabrikanten with a byte array result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAlleFabrikantenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Completion args for GetAlleCategorien with a byte array result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAlleCategorienCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Completion args for both GetBanden overloads; Result yields the reply bytes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetBandenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Completion args for GetBandenEx, whose reply is also a byte array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetBandenExCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Byte()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Byte())
        End Get
    End Property
End Class

''' <summary>
''' Completion args whose Result is an Integer rather than bytes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetKlantNrCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Unboxes the Integer only after the error check, so a failed or cancelled call throws
            ' instead of returning a value.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

''' <summary>
''' Completion args whose Result is the String reply of GetFilialen.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetFilialenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the string as deserialized, after the same error and cancellation check.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

End Namespace

' Wraps a remote SOAP endpoint as fourteen operations, each callable synchronously or through the
' event-based asynchronous pattern. A synchronous call hands its single request object to the
' inherited Invoke, which serializes it as a bare literal body element in that operation's XML
' namespace, sends it to Url, and returns one deserialized answer object that the method casts. An
' asynchronous call reuses a cached per-operation callback, passes it to InvokeAsync with the
' caller's userState, and that callback later raises the matching Completed event. Url and
' UseDefaultCredentials are shadowed so that default credentials, switched on automatically for a
' local endpoint at construction, are dropped again when the address moves off that endpoint.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Microsoft.Web.Services3

Namespace RDC.ORX
    
    ''' <summary>
    ''' XmlInclude registers the two named types with the serializer built for this class, so it can
    ''' write or read them wherever a member declared as a base type holds one. DebuggerStepThrough
    ''' makes Step Into pass over the members of this class. Requests go through the
    ''' WebServicesClientProtocol base, so any WSE policy or security settings applied to an
    ''' instance also apply to every operation below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="OrxBinding", [Namespace]:="http://rdwservices.inmotiv.nl/orx"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InmotivAntwoord)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(InmotivVraag))>  _
    Public Class OrxService
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' One cached completion delegate per operation. Each field stays Nothing until the first
        ''' asynchronous call of its operation creates it, and every later call on the same instance
        ''' passes that same delegate.
        ''' </summary>
        Private opnemenInVoorraadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private aanvragenAutodemontageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenOpenstaandeInkopenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private invoerenVerkoopOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenOpenstaandeVerkopenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private intrekkenOpenstaandeVerkoopOperationCompleted As System.Threading.SendOrPostCallback
        
        Private aanvragenExportKentekenbewijsHandelaarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private aanvragenExportKentekenbewijsDienstverleningOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenVrijwaringsbewijsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenVoorraadbewijsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private aanvragenDocumentTenaamstellingscodesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenOpenstaandeDocumentnummersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenStatusVrwOperationCompleted As System.Threading.SendOrPostCallback
        
        Private raadplegenVoorraadStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. It stays False only after the constructor itself switched default
        ''' credentials on for a local endpoint, and only in that state does the Url setter switch
        ''' them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint address from the application settings and chooses the initial
        ''' credential mode from it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below, so its credential check
            ' already runs here, against whatever address the base held before this line.
            Me.Url = Global.Prinevia.RDW.My.MySettings.Default.Prinevia_RDW_RDC_ORX_ORX
            ' Example: a setting of localhost on port 8080 takes the first branch and turns
            ' default credentials on. A remote host, or localhost on port 80, takes the second
            ' branch and leaves credentials as the base set them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter used here marks the flag True, so the next line must come
                ' after it to record that this choice was automatic. Swapping the two lines would
                ' leave the flag True and stop the Url setter from ever undoing the choice.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint is treated as already configured, so later changes of Url
                ' never alter credentials on this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, not Overrides, so the credential logic runs only when code reaches the
        ''' property through an OrxService-typed reference. Assigning Url through a base-class
        ''' reference writes the base property directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current address is local, credentials were
                ' switched on by the constructor rather than by the caller, and the new address is
                ' not local. Example: constructed for localhost on 8080, then set to a remote host
                ' on 443, default credentials turn off. Set instead to localhost on 9090, they
                ' stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through the shadowed property would mark it True.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old address was read above before this assignment replaces it. Moving this
                ' line first would compare the new address with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any outside assignment, even of the current value, counts as the caller's choice and
        ''' freezes the credential setting against later Url changes.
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
        ''' One Completed event per operation, each raised only by its own private completion
        ''' handler. VB's implicit backing field for each event, named with an Event suffix, is what
        ''' those handlers test for Nothing.
        ''' </summary>
        Public Event opnemenInVoorraadCompleted As opnemenInVoorraadCompletedEventHandler
        
        Public Event aanvragenAutodemontageCompleted As aanvragenAutodemontageCompletedEventHandler
        
        Public Event raadplegenOpenstaandeInkopenCompleted As raadplegenOpenstaandeInkopenCompletedEventHandler
        
        Public Event invoerenVerkoopCompleted As invoerenVerkoopCompletedEventHandler
        
        Public Event raadplegenOpenstaandeVerkopenCompleted As raadplegenOpenstaandeVerkopenCompletedEventHandler
        
        Public Event intrekkenOpenstaandeVerkoopCompleted As intrekkenOpenstaandeVerkoopCompletedEventHandler
        
        Public Event aanvragenExportKentekenbewijsHandelaarCompleted As aanvragenExportKentekenbewijsHandelaarCompletedEventHandler
        
        Public Event aanvragenExportKentekenbewijsDienstverleningCompleted As aanvragenExportKentekenbewijsDienstverleningCompletedEventHandler
        
        Public Event opvragenVrijwaringsbewijsCompleted As opvragenVrijwaringsbewijsCompletedEventHandler
        
        Public Event opvragenVoorraadbewijsCompleted As opvragenVoorraadbewijsCompletedEventHandler
        
        Public Event aanvragenDocumentTenaamstellingscodesCompleted As aanvragenDocumentTenaamstellingscodesCompletedEventHandler
        
        Public Event opvragenOpenstaandeDocumentnummersCompleted As opvragenOpenstaandeDocumentnummersCompletedEventHandler
        
        Public Event opvragenStatusVrwCompleted As opvragenStatusVrwCompletedEventHandler
        
        Public Event raadplegenVoorraadStatusCompleted As raadplegenVoorraadStatusCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and the name passed to Invoke are the same string. With Bare style and
        ''' Literal use, the request object itself becomes the body element, in the namespace ending
        ''' in /voorraad. Its element name comes from the parameter name, because the parameter's
        ''' XmlElement attribute gives only a namespace, so renaming the parameter changes the
        ''' message. The answer element is fixed by ElementName on the return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opnemenInVoorraad", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opnemenInVoorraad(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")> ByVal opnemenInVoorraadVraag As opnemenInVoorraadVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad", ElementName:="opnemenInVoorraadAntwoord")> opnemenInVoorraadAntwoord
            ' Invoke blocks until the response arrives. A SOAP fault or a transport failure
            ' surfaces here as an exception rather than as a return value. The array holds exactly
            ' one element because the operation has a single body part.
            Dim results() As Object = Me.Invoke("opnemenInVoorraad", New Object() {opnemenInVoorraadVraag})
            ' With one bare answer part, the results array carries that object at index 0. CType
            ' throws InvalidCastException if it is of another type.
            Return CType(results(0),opnemenInVoorraadAntwoord)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, for callers that start only one call of this operation at a
        ''' time and do not need to match results by state.
        ''' </summary>
        Public Overloads Sub opnemenInVoorraadAsync(ByVal opnemenInVoorraadVraag As opnemenInVoorraadVraag)
            Me.opnemenInVoorraadAsync(opnemenInVoorraadVraag, Nothing)
        End Sub
        
        Public Overloads Sub opnemenInVoorraadAsync(ByVal opnemenInVoorraadVraag As opnemenInVoorraadVraag, ByVal userState As Object)
            ' Created on first use and kept in the field, so later calls reuse one delegate
            ' instead of building a new one each time.
            If (Me.opnemenInVoorraadOperationCompleted Is Nothing) Then
                Me.opnemenInVoorraadOperationCompleted = AddressOf Me.OnopnemenInVoorraadOperationCompleted
            End If
            ' Returns at once. The base later calls the cached delegate with an
            ' InvokeCompletedEventArgs, posting it through the synchronization context captured
            ' when the call began; in a UI application, that context is the UI thread.
            Me.InvokeAsync("opnemenInVoorraad", New Object() {opnemenInVoorraadVraag}, Me.opnemenInVoorraadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base's untyped completion argument into this operation's typed event
        ''' arguments, copying the results array, any error, the cancelled flag and the caller's
        ''' state unchanged.
        ''' </summary>
        Private Sub OnopnemenInVoorraadOperationCompleted(ByVal arg As Object)
            ' With no subscriber the completion is dropped silently, including any error, so a
            ' caller of the Async overloads must attach a handler before starting the call to
            ' learn the outcome.
            If (Not (Me.opnemenInVoorraadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opnemenInVoorraadCompleted(Me, New opnemenInVoorraadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same voorraad namespace as the operation above. On the wire the request element is
        ''' aanvragenAutodemontageVraag, taken from the parameter name, and the answer element is
        ''' aanvragenAutodemontageAntwoord.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("aanvragenAutodemontage", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function aanvragenAutodemontage(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")> ByVal aanvragenAutodemontageVraag As aanvragenAutodemontageVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad", ElementName:="aanvragenAutodemontageAntwoord")> aanvragenAutodemontageAntwoord
            ' The string must match this method's own name, because Invoke looks up the method's
            ' SOAP metadata by that name on this class.
            Dim results() As Object = Me.Invoke("aanvragenAutodemontage", New Object() {aanvragenAutodemontageVraag})
            Return CType(results(0),aanvragenAutodemontageAntwoord)
        End Function
        
        Public Overloads Sub aanvragenAutodemontageAsync(ByVal aanvragenAutodemontageVraag As aanvragenAutodemontageVraag)
            Me.aanvragenAutodemontageAsync(aanvragenAutodemontageVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState goes to the base unchanged and comes back in the event arguments, which lets a
        ''' handler tell several outstanding calls of this operation apart.
        ''' </summary>
        Public Overloads Sub aanvragenAutodemontageAsync(ByVal aanvragenAutodemontageVraag As aanvragenAutodemontageVraag, ByVal userState As Object)
            If (Me.aanvragenAutodemontageOperationCompleted Is Nothing) Then
                Me.aanvragenAutodemontageOperationCompleted = AddressOf Me.OnaanvragenAutodemontageOperationCompleted
            End If
            Me.InvokeAsync("aanvragenAutodemontage", New Object() {aanvragenAutodemontageVraag}, Me.aanvragenAutodemontageOperationCompleted, userState)
        End Sub
        
        Private Sub OnaanvragenAutodemontageOperationCompleted(ByVal arg As Object)
            ' Only this operation's own Completed event is raised, so a handler attached to
            ' another operation's event never sees this result.
            If (Not (Me.aanvragenAutodemontageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent aanvragenAutodemontageCompleted(Me, New aanvragenAutodemontageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The third voorraad operation. Its request and answer types belong to it alone, unlike
        ''' the two document operations further down, which share DocumentVraag and
        ''' DocumentAntwoord.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("raadplegenOpenstaandeInkopen", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function raadplegenOpenstaandeInkopen(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")> ByVal raadplegenOpenstaandeInkopenVraag As raadplegenOpenstaandeInkopenVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad", ElementName:="raadplegenOpenstaandeInkopenAntwoord")> raadplegenOpenstaandeInkopenAntwoord
            ' The request is built from the instance's current Url and credentials at this moment,
            ' so changes made before this line apply to this call.
            Dim results() As Object = Me.Invoke("raadplegenOpenstaandeInkopen", New Object() {raadplegenOpenstaandeInkopenVraag})
            Return CType(results(0),raadplegenOpenstaandeInkopenAntwoord)
        End Function
        
        Public Overloads Sub raadplegenOpenstaandeInkopenAsync(ByVal raadplegenOpenstaandeInkopenVraag As raadplegenOpenstaandeInkopenVraag)
            Me.raadplegenOpenstaandeInkopenAsync(raadplegenOpenstaandeInkopenVraag, Nothing)
        End Sub
        
        Public Overloads Sub raadplegenOpenstaandeInkopenAsync(ByVal raadplegenOpenstaandeInkopenVraag As raadplegenOpenstaandeInkopenVraag, ByVal userState As Object)
            If (Me.raadplegenOpenstaandeInkopenOperationCompleted Is Nothing) Then
                Me.raadplegenOpenstaandeInkopenOperationCompleted = AddressOf Me.OnraadplegenOpenstaandeInkopenOperationCompleted
            End If
            Me.InvokeAsync("raadplegenOpenstaandeInkopen", New Object() {raadplegenOpenstaandeInkopenVraag}, Me.raadplegenOpenstaandeInkopenOperationCompleted, userState)
        End Sub
        
        Private Sub OnraadplegenOpenstaandeInkopenOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenOpenstaandeInkopenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenOpenstaandeInkopenCompleted(Me, New raadplegenOpenstaandeInkopenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Opens the group in the namespace ending in /verkoop. The call path is the same as for
        ''' the voorraad operations; only the namespace and the element names on the wire differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("invoerenVerkoop", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function invoerenVerkoop(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")> ByVal invoerenVerkoopVraag As invoerenVerkoopVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop", ElementName:="invoerenVerkoopAntwoord")> invoerenVerkoopAntwoord
            ' Blocks the calling thread for the whole round trip. invoerenVerkoopAsync below sends
            ' the same request without blocking.
            Dim results() As Object = Me.Invoke("invoerenVerkoop", New Object() {invoerenVerkoopVraag})
            Return CType(results(0),invoerenVerkoopAntwoord)
        End Function
        
        Public Overloads Sub invoerenVerkoopAsync(ByVal invoerenVerkoopVraag As invoerenVerkoopVraag)
            Me.invoerenVerkoopAsync(invoerenVerkoopVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several calls may be outstanding at once. Each completes separately, all through the one
        ''' cached delegate, and they are told apart only by their userState.
        ''' </summary>
        Public Overloads Sub invoerenVerkoopAsync(ByVal invoerenVerkoopVraag As invoerenVerkoopVraag, ByVal userState As Object)
            If (Me.invoerenVerkoopOperationCompleted Is Nothing) Then
                Me.invoerenVerkoopOperationCompleted = AddressOf Me.OninvoerenVerkoopOperationCompleted
            End If
            Me.InvokeAsync("invoerenVerkoop", New Object() {invoerenVerkoopVraag}, Me.invoerenVerkoopOperationCompleted, userState)
        End Sub
        
        Private Sub OninvoerenVerkoopOperationCompleted(ByVal arg As Object)
            ' Error and Cancelled are copied as they are, so handlers should check them before
            ' using the answer carried in the event arguments.
            If (Not (Me.invoerenVerkoopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent invoerenVerkoopCompleted(Me, New invoerenVerkoopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Still in the verkoop namespace. The answer is read from the element named
        ''' raadplegenOpenstaandeVerkopenAntwoord, as set by ElementName on the return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("raadplegenOpenstaandeVerkopen", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function raadplegenOpenstaandeVerkopen(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")> ByVal raadplegenOpenstaandeVerkopenVraag As raadplegenOpenstaandeVerkopenVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop", ElementName:="raadplegenOpenstaandeVerkopenAntwoord")> raadplegenOpenstaandeVerkopenAntwoord
            ' The one-element object array mirrors the method's single parameter. Adding a
            ' parameter to this method would also mean adding it to this array, in the same order.
            Dim results() As Object = Me.Invoke("raadplegenOpenstaandeVerkopen", New Object() {raadplegenOpenstaandeVerkopenVraag})
            Return CType(results(0),raadplegenOpenstaandeVerkopenAntwoord)
        End Function
        
        ''' <summary>
        ''' Convenience overload that leaves userState as Nothing.
        ''' </summary>
        Public Overloads Sub raadplegenOpenstaandeVerkopenAsync(ByVal raadplegenOpenstaandeVerkopenVraag As raadplegenOpenstaandeVerkopenVraag)
            Me.raadplegenOpenstaandeVerkopenAsync(raadplegenOpenstaandeVerkopenVraag, Nothing)
        End Sub
        
        Public Overloads Sub raadplegenOpenstaandeVerkopenAsync(ByVal raadplegenOpenstaandeVerkopenVraag As raadplegenOpenstaandeVerkopenVraag, ByVal userState As Object)
            If (Me.raadplegenOpenstaandeVerkopenOperationCompleted Is Nothing) Then
                Me.raadplegenOpenstaandeVerkopenOperationCompleted = AddressOf Me.OnraadplegenOpenstaandeVerkopenOperationCompleted
            End If
            Me.InvokeAsync("raadplegenOpenstaandeVerkopen", New Object() {raadplegenOpenstaandeVerkopenVraag}, Me.raadplegenOpenstaandeVerkopenOperationCompleted, userState)
        End Sub
        
        Private Sub OnraadplegenOpenstaandeVerkopenOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenOpenstaandeVerkopenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenOpenstaandeVerkopenCompleted(Me, New raadplegenOpenstaandeVerkopenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Last operation in the verkoop namespace. It follows the same request, invoke and cast
        ''' path as the two operations above it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("intrekkenOpenstaandeVerkoop", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function intrekkenOpenstaandeVerkoop(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")> ByVal intrekkenOpenstaandeVerkoopVraag As intrekkenOpenstaandeVerkoopVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop", ElementName:="intrekkenOpenstaandeVerkoopAntwoord")> intrekkenOpenstaandeVerkoopAntwoord
            ' The request wrapped here is serialized under the element name
            ' intrekkenOpenstaandeVerkoopVraag, taken from the parameter name.
            Dim results() As Object = Me.Invoke("intrekkenOpenstaandeVerkoop", New Object() {intrekkenOpenstaandeVerkoopVraag})
            Return CType(results(0),intrekkenOpenstaandeVerkoopAntwoord)
        End Function
        
        Public Overloads Sub intrekkenOpenstaandeVerkoopAsync(ByVal intrekkenOpenstaandeVerkoopVraag As intrekkenOpenstaandeVerkoopVraag)
            Me.intrekkenOpenstaandeVerkoopAsync(intrekkenOpenstaandeVerkoopVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate is cached per operation, not per call. The only per-call data reaching the
        ''' handler is what the base carries in its completion argument, userState included.
        ''' </summary>
        Public Overloads Sub intrekkenOpenstaandeVerkoopAsync(ByVal intrekkenOpenstaandeVerkoopVraag As intrekkenOpenstaandeVerkoopVraag, ByVal userState As Object)
            If (Me.intrekkenOpenstaandeVerkoopOperationCompleted Is Nothing) Then
                Me.intrekkenOpenstaandeVerkoopOperationCompleted = AddressOf Me.OnintrekkenOpenstaandeVerkoopOperationCompleted
            End If
            Me.InvokeAsync("intrekkenOpenstaandeVerkoop", New Object() {intrekkenOpenstaandeVerkoopVraag}, Me.intrekkenOpenstaandeVerkoopOperationCompleted, userState)
        End Sub
        
        Private Sub OnintrekkenOpenstaandeVerkoopOperationCompleted(ByVal arg As Object)
            If (Not (Me.intrekkenOpenstaandeVerkoopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent intrekkenOpenstaandeVerkoopCompleted(Me, New intrekkenOpenstaandeVerkoopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation and the next share the namespace ending in /export but keep separate
        ''' request and answer types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("aanvragenExportKentekenbewijsHandelaar", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function aanvragenExportKentekenbewijsHandelaar(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")> ByVal aanvragenExportKentekenbewijsHandelaarVraag As aanvragenExportKentekenbewijsHandelaarVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export", ElementName:="aanvragenExportKentekenbewijsHandelaarAntwoord")> aanvragenExportKentekenbewijsHandelaarAntwoord
            ' A fault from the service raises an exception here instead of producing an answer
            ' object.
            Dim results() As Object = Me.Invoke("aanvragenExportKentekenbewijsHandelaar", New Object() {aanvragenExportKentekenbewijsHandelaarVraag})
            Return CType(results(0),aanvragenExportKentekenbewijsHandelaarAntwoord)
        End Function
        
        Public Overloads Sub aanvragenExportKentekenbewijsHandelaarAsync(ByVal aanvragenExportKentekenbewijsHandelaarVraag As aanvragenExportKentekenbewijsHandelaarVraag)
            Me.aanvragenExportKentekenbewijsHandelaarAsync(aanvragenExportKentekenbewijsHandelaarVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' The cached delegate is the only link between this call and
        ''' OnaanvragenExportKentekenbewijsHandelaarOperationCompleted. Replacing it with another
        ''' method would route completions elsewhere.
        ''' </summary>
        Public Overloads Sub aanvragenExportKentekenbewijsHandelaarAsync(ByVal aanvragenExportKentekenbewijsHandelaarVraag As aanvragenExportKentekenbewijsHandelaarVraag, ByVal userState As Object)
            If (Me.aanvragenExportKentekenbewijsHandelaarOperationCompleted Is Nothing) Then
                Me.aanvragenExportKentekenbewijsHandelaarOperationCompleted = AddressOf Me.OnaanvragenExportKentekenbewijsHandelaarOperationCompleted
            End If
            Me.InvokeAsync("aanvragenExportKentekenbewijsHandelaar", New Object() {aanvragenExportKentekenbewijsHandelaarVraag}, Me.aanvragenExportKentekenbewijsHandelaarOperationCompleted, userState)
        End Sub
        
        Private Sub OnaanvragenExportKentekenbewijsHandelaarOperationCompleted(ByVal arg As Object)
            If (Not (Me.aanvragenExportKentekenbewijsHandelaarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent aanvragenExportKentekenbewijsHandelaarCompleted(Me, New aanvragenExportKentekenbewijsHandelaarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Second export operation. The SOAP action, the Invoke name and the answer ElementName
        ''' must all stay in step with one another.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("aanvragenExportKentekenbewijsDienstverlening", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function aanvragenExportKentekenbewijsDienstverlening(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")> ByVal aanvragenExportKentekenbewijsDienstverleningVraag As aanvragenExportKentekenbewijsDienstverleningVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export", ElementName:="aanvragenExportKentekenbewijsDienstverleningAntwoord")> aanvragenExportKentekenbewijsDienstverleningAntwoord
            Dim results() As Object = Me.Invoke("aanvragenExportKentekenbewijsDienstverlening", New Object() {aanvragenExportKentekenbewijsDienstverleningVraag})
            Return CType(results(0),aanvragenExportKentekenbewijsDienstverleningAntwoord)
        End Function
        
        Public Overloads Sub aanvragenExportKentekenbewijsDienstverleningAsync(ByVal aanvragenExportKentekenbewijsDienstverleningVraag As aanvragenExportKentekenbewijsDienstverleningVraag)
            Me.aanvragenExportKentekenbewijsDienstverleningAsync(aanvragenExportKentekenbewijsDienstverleningVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns at once. The outcome arrives only through
        ''' aanvragenExportKentekenbewijsDienstverleningCompleted.
        ''' </summary>
        Public Overloads Sub aanvragenExportKentekenbewijsDienstverleningAsync(ByVal aanvragenExportKentekenbewijsDienstverleningVraag As aanvragenExportKentekenbewijsDienstverleningVraag, ByVal userState As Object)
            If (Me.aanvragenExportKentekenbewijsDienstverleningOperationCompleted Is Nothing) Then
                Me.aanvragenExportKentekenbewijsDienstverleningOperationCompleted = AddressOf Me.OnaanvragenExportKentekenbewijsDienstverleningOperationCompleted
            End If
            Me.InvokeAsync("aanvragenExportKentekenbewijsDienstverlening", New Object() {aanvragenExportKentekenbewijsDienstverleningVraag}, Me.aanvragenExportKentekenbewijsDienstverleningOperationCompleted, userState)
        End Sub
        
        Private Sub OnaanvragenExportKentekenbewijsDienstverleningOperationCompleted(ByVal arg As Object)
            If (Not (Me.aanvragenExportKentekenbewijsDienstverleningCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent aanvragenExportKentekenbewijsDienstverleningCompleted(Me, New aanvragenExportKentekenbewijsDienstverleningCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a DocumentVraag and returns a DocumentAntwoord, the same types as
        ''' opvragenVoorraadbewijs. Only the operation name, the parameter name that becomes the
        ''' request element, and the answer element name tell the two calls apart, so the compiler
        ''' accepts the same request object for either.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenVrijwaringsbewijs", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenVrijwaringsbewijs(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")> ByVal opvragenVrijwaringsbewijsVraag As DocumentVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document", ElementName:="opvragenVrijwaringsbewijsAntwoord")> DocumentAntwoord
            Dim results() As Object = Me.Invoke("opvragenVrijwaringsbewijs", New Object() {opvragenVrijwaringsbewijsVraag})
            ' The cast targets the shared DocumentAntwoord type, so the answer of either document
            ' operation arrives as the same class.
            Return CType(results(0),DocumentAntwoord)
        End Function
        
        Public Overloads Sub opvragenVrijwaringsbewijsAsync(ByVal opvragenVrijwaringsbewijsVraag As DocumentVraag)
            Me.opvragenVrijwaringsbewijsAsync(opvragenVrijwaringsbewijsVraag, Nothing)
        End Sub
        
        Public Overloads Sub opvragenVrijwaringsbewijsAsync(ByVal opvragenVrijwaringsbewijsVraag As DocumentVraag, ByVal userState As Object)
            If (Me.opvragenVrijwaringsbewijsOperationCompleted Is Nothing) Then
                Me.opvragenVrijwaringsbewijsOperationCompleted = AddressOf Me.OnopvragenVrijwaringsbewijsOperationCompleted
            End If
            Me.InvokeAsync("opvragenVrijwaringsbewijs", New Object() {opvragenVrijwaringsbewijsVraag}, Me.opvragenVrijwaringsbewijsOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenVrijwaringsbewijsOperationCompleted(ByVal arg As Object)
            ' The shared DocumentAntwoord still arrives through this operation's own
            ' event-arguments type, so handlers for the two document operations are not
            ' interchangeable.
            If (Not (Me.opvragenVrijwaringsbewijsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenVrijwaringsbewijsCompleted(Me, New opvragenVrijwaringsbewijsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its request type with opvragenVrijwaringsbewijs. The element on the wire is
        ''' opvragenVoorraadbewijsVraag because it comes from this parameter's name, not from the
        ''' DocumentVraag type name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenVoorraadbewijs", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenVoorraadbewijs(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")> ByVal opvragenVoorraadbewijsVraag As DocumentVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document", ElementName:="opvragenVoorraadbewijsAntwoord")> DocumentAntwoord
            Dim results() As Object = Me.Invoke("opvragenVoorraadbewijs", New Object() {opvragenVoorraadbewijsVraag})
            Return CType(results(0),DocumentAntwoord)
        End Function
        
        Public Overloads Sub opvragenVoorraadbewijsAsync(ByVal opvragenVoorraadbewijsVraag As DocumentVraag)
            Me.opvragenVoorraadbewijsAsync(opvragenVoorraadbewijsVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached delegate and event, separate from opvragenVrijwaringsbewijs, even
        ''' though both carry the same request type.
        ''' </summary>
        Public Overloads Sub opvragenVoorraadbewijsAsync(ByVal opvragenVoorraadbewijsVraag As DocumentVraag, ByVal userState As Object)
            If (Me.opvragenVoorraadbewijsOperationCompleted Is Nothing) Then
                Me.opvragenVoorraadbewijsOperationCompleted = AddressOf Me.OnopvragenVoorraadbewijsOperationCompleted
            End If
            Me.InvokeAsync("opvragenVoorraadbewijs", New Object() {opvragenVoorraadbewijsVraag}, Me.opvragenVoorraadbewijsOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenVoorraadbewijsOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenVoorraadbewijsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenVoorraadbewijsCompleted(Me, New opvragenVoorraadbewijsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document namespace again, with request and answer types that belong to this operation
        ''' alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("aanvragenDocumentTenaamstellingscodes", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function aanvragenDocumentTenaamstellingscodes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")> ByVal aanvragenDocumentTenaamstellingscodesVraag As aanvragenDocumentTenaamstellingscodesVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document", ElementName:="aanvragenDocumentTenaamstellingscodesAntwoord")> aanvragenDocumentTenaamstellingscodesAntwoord
            Dim results() As Object = Me.Invoke("aanvragenDocumentTenaamstellingscodes", New Object() {aanvragenDocumentTenaamstellingscodesVraag})
            Return CType(results(0),aanvragenDocumentTenaamstellingscodesAntwoord)
        End Function
        
        Public Overloads Sub aanvragenDocumentTenaamstellingscodesAsync(ByVal aanvragenDocumentTenaamstellingscodesVraag As aanvragenDocumentTenaamstellingscodesVraag)
            Me.aanvragenDocumentTenaamstellingscodesAsync(aanvragenDocumentTenaamstellingscodesVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like every Async overload here, this one does not wait for the response, so the request
        ''' object should not be changed until the Completed event reports back.
        ''' </summary>
        Public Overloads Sub aanvragenDocumentTenaamstellingscodesAsync(ByVal aanvragenDocumentTenaamstellingscodesVraag As aanvragenDocumentTenaamstellingscodesVraag, ByVal userState As Object)
            If (Me.aanvragenDocumentTenaamstellingscodesOperationCompleted Is Nothing) Then
                Me.aanvragenDocumentTenaamstellingscodesOperationCompleted = AddressOf Me.OnaanvragenDocumentTenaamstellingscodesOperationCompleted
            End If
            Me.InvokeAsync("aanvragenDocumentTenaamstellingscodes", New Object() {aanvragenDocumentTenaamstellingscodesVraag}, Me.aanvragenDocumentTenaamstellingscodesOperationCompleted, userState)
        End Sub
        
        Private Sub OnaanvragenDocumentTenaamstellingscodesOperationCompleted(ByVal arg As Object)
            If (Not (Me.aanvragenDocumentTenaamstellingscodesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent aanvragenDocumentTenaamstellingscodesCompleted(Me, New aanvragenDocumentTenaamstellingscodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Last operation in the document namespace. The answer element name
        ''' opvragenOpenstaandeDocumentnummersAntwoord is fixed by ElementName on the return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenOpenstaandeDocumentnummers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenOpenstaandeDocumentnummers(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")> ByVal opvragenOpenstaandeDocumentnummersVraag As opvragenOpenstaandeDocumentnummersVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document", ElementName:="opvragenOpenstaandeDocumentnummersAntwoord")> opvragenOpenstaandeDocumentnummersAntwoord
            Dim results() As Object = Me.Invoke("opvragenOpenstaandeDocumentnummers", New Object() {opvragenOpenstaandeDocumentnummersVraag})
            Return CType(results(0),opvragenOpenstaandeDocumentnummersAntwoord)
        End Function
        
        Public Overloads Sub opvragenOpenstaandeDocumentnummersAsync(ByVal opvragenOpenstaandeDocumentnummersVraag As opvragenOpenstaandeDocumentnummersVraag)
            Me.opvragenOpenstaandeDocumentnummersAsync(opvragenOpenstaandeDocumentnummersVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' The cache check keeps one delegate for all calls of this operation on the instance.
        ''' </summary>
        Public Overloads Sub opvragenOpenstaandeDocumentnummersAsync(ByVal opvragenOpenstaandeDocumentnummersVraag As opvragenOpenstaandeDocumentnummersVraag, ByVal userState As Object)
            If (Me.opvragenOpenstaandeDocumentnummersOperationCompleted Is Nothing) Then
                Me.opvragenOpenstaandeDocumentnummersOperationCompleted = AddressOf Me.OnopvragenOpenstaandeDocumentnummersOperationCompleted
            End If
            Me.InvokeAsync("opvragenOpenstaandeDocumentnummers", New Object() {opvragenOpenstaandeDocumentnummersVraag}, Me.opvragenOpenstaandeDocumentnummersOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenOpenstaandeDocumentnummersOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenOpenstaandeDocumentnummersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenOpenstaandeDocumentnummersCompleted(Me, New opvragenOpenstaandeDocumentnummersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation in the namespace ending in /vrw. Its type names, StatusVrwVraag and
        ''' StatusVrwAntwoord, differ from its element names, so the wire names come from the
        ''' parameter name and from ElementName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenStatusVrw", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenStatusVrw(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/vrw")> ByVal opvragenStatusVrwVraag As StatusVrwVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/vrw", ElementName:="opvragenStatusVrwAntwoord")> StatusVrwAntwoord
            ' The name passed here selects the SOAP action opvragenStatusVrw declared on this
            ' method.
            Dim results() As Object = Me.Invoke("opvragenStatusVrw", New Object() {opvragenStatusVrwVraag})
            Return CType(results(0),StatusVrwAntwoord)
        End Function
        
        Public Overloads Sub opvragenStatusVrwAsync(ByVal opvragenStatusVrwVraag As StatusVrwVraag)
            Me.opvragenStatusVrwAsync(opvragenStatusVrwVraag, Nothing)
        End Sub
        
        Public Overloads Sub opvragenStatusVrwAsync(ByVal opvragenStatusVrwVraag As StatusVrwVraag, ByVal userState As Object)
            If (Me.opvragenStatusVrwOperationCompleted Is Nothing) Then
                Me.opvragenStatusVrwOperationCompleted = AddressOf Me.OnopvragenStatusVrwOperationCompleted
            End If
            Me.InvokeAsync("opvragenStatusVrw", New Object() {opvragenStatusVrwVraag}, Me.opvragenStatusVrwOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenStatusVrwOperationCompleted(ByVal arg As Object)
            If (Not (Me.opvragenStatusVrwCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent opvragenStatusVrwCompleted(Me, New opvragenStatusVrwCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Back in the voorraad namespace and declared last, but identical in shape to the first
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("raadplegenVoorraadStatus", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function raadplegenVoorraadStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")> ByVal raadplegenVoorraadStatusVraag As raadplegenVoorraadStatusVraag) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad", ElementName:="raadplegenVoorraadStatusAntwoord")> raadplegenVoorraadStatusAntwoord
            Dim results() As Object = Me.Invoke("raadplegenVoorraadStatus", New Object() {raadplegenVoorraadStatusVraag})
            Return CType(results(0),raadplegenVoorraadStatusAntwoord)
        End Function
        
        Public Overloads Sub raadplegenVoorraadStatusAsync(ByVal raadplegenVoorraadStatusVraag As raadplegenVoorraadStatusVraag)
            Me.raadplegenVoorraadStatusAsync(raadplegenVoorraadStatusVraag, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion for this operation is reported only through
        ''' raadplegenVoorraadStatusCompleted.
        ''' </summary>
        Public Overloads Sub raadplegenVoorraadStatusAsync(ByVal raadplegenVoorraadStatusVraag As raadplegenVoorraadStatusVraag, ByVal userState As Object)
            If (Me.raadplegenVoorraadStatusOperationCompleted Is Nothing) Then
                Me.raadplegenVoorraadStatusOperationCompleted = AddressOf Me.OnraadplegenVoorraadStatusOperationCompleted
            End If
            Me.InvokeAsync("raadplegenVoorraadStatus", New Object() {raadplegenVoorraadStatusVraag}, Me.raadplegenVoorraadStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnraadplegenVoorraadStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.raadplegenVoorraadStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent raadplegenVoorraadStatusCompleted(Me, New raadplegenVoorraadStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base, which cancels the pending asynchronous call that was started with
        ''' this same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Counts an address as local only when its host is literally localhost, in any letter
        ''' case, and its port is 1024 or higher. A loopback IP address or a machine name does not
        ''' qualify.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False for a missing address before any parsing, so an unset base Url can be
            ' tested without building a Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address, so an
            ' invalid settings value makes the constructor or the Url setter fail here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port 1024 is the lowest port that passes. Examples: localhost on 8080 gives True;
            ' localhost with no port, which Uri reports as 80 for http, gives False; any other
            ' host on 8080 gives False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace

' Exposes nine remote operations of an XML web service as typed calls. Each operation comes as a
' blocking function plus an event-based asynchronous pair. A blocking call hands its single input
' object to the base class's Invoke, which serializes it as the wrapped request element, posts it
' to Url and returns the deserialized reply as the first array entry. An asynchronous call passes
' a cached completion delegate to InvokeAsync; that delegate raises the matching Completed event
' with the result, error, cancel flag and caller state. The endpoint comes from an application
' setting, and Url and UseDefaultCredentials share one flag so that credentials switched on
' automatically for a localhost endpoint are dropped when the endpoint moves elsewhere.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.ORV_B2B
    
    ''' <summary>
    ''' Client proxy bound to the service's SOAP binding; requests and replies are literal XML
    ''' serialization of the input and output classes. XmlInclude registers TransactieOutputBase
    ''' with the serializer so it can read replies typed as that class or as classes deriving from
    ''' it. DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsORV_B2BSoap", [Namespace]:="http://www.xmlMode.net/orvb2b/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieOutputBase))>  _
    Public Class wsORV_B2B
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation, created on that operation's first asynchronous
        ''' call and reused afterwards. Each is passed to InvokeAsync so the base class can call
        ''' back into the matching On...OperationCompleted handler when a reply, a failure or a
        ''' cancellation arrives.
        ''' </summary>
        Private VastleggenOverdrachtDoorErkendBedrijfOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IntrekkenOverdrachtDoorErkendBedrijfOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RaadplegenOverdrachtDoorErkendBedrijfOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AanmeldenVoorraadOpBasisVanOverdrachtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenOpenstaandeOverdrachtenVoorVerkoperOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenOpenstaandeOverdrachtenVoorKoperOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenOverdrachtVoorKoperOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenOverdrachtVoorVerkoperOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RaadplegenErkendBedrijfOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor switched credentials on automatically for a local
        ''' endpoint and no caller has set UseDefaultCredentials since. It becomes true once a
        ''' caller sets that property through this class, and it starts true for a non-local
        ''' endpoint. The Url setter reads it to decide whether the automatic credentials may be
        ''' dropped.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets Url first so the local-endpoint check sees the configured address, then picks the
        ''' credential default from it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below. The address is read from application
            ' settings, so each deployment can point elsewhere without changing this class.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_ORV_B2B_wsORV_B2B
            ' For an endpoint such as localhost:8080 the proxy sends the default credentials of
            ' the current security context. For any other endpoint it keeps the base default and
            ' marks the choice as settled.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Order matters: setting the property on the line above marks the flag true, so it
                ' must be reset here afterwards to record that the credentials were switched on
                ' automatically, not by a caller.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With the choice marked as explicit, a later change of Url never alters
                ' UseDefaultCredentials for a client built against a non-local endpoint.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base property, so the tracking below runs only when Url is set through a
        ''' reference typed as this class. A set through a SoapHttpClientProtocol reference goes
        ''' straight to the base and skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Drops the automatic credentials only when all three conditions hold: the current
                ' address is local, no caller set UseDefaultCredentials, and the new address is
                ' not local. Example: built with localhost:8080 and then pointed at a remote host,
                ' the default credentials are turned off. Pointed at localhost:9000 instead, they
                ' stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag keeps recording that no caller
                    ' made this choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above must run before this assignment, because it compares against the
                ' address the base still holds.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every set made through this class is recorded as explicit. From then on
        ''' the Url setter leaves the credential setting alone.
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
        ''' Each of these events is raised once per asynchronous call of its operation, from that
        ''' operation's On...OperationCompleted handler. A call made while no handler is attached
        ''' completes without notifying anyone.
        ''' </summary>
        Public Event VastleggenOverdrachtDoorErkendBedrijfCompleted As VastleggenOverdrachtDoorErkendBedrijfCompletedEventHandler
        
        Public Event IntrekkenOverdrachtDoorErkendBedrijfCompleted As IntrekkenOverdrachtDoorErkendBedrijfCompletedEventHandler
        
        Public Event RaadplegenOverdrachtDoorErkendBedrijfCompleted As RaadplegenOverdrachtDoorErkendBedrijfCompletedEventHandler
        
        Public Event AanmeldenVoorraadOpBasisVanOverdrachtCompleted As AanmeldenVoorraadOpBasisVanOverdrachtCompletedEventHandler
        
        Public Event OpvragenOpenstaandeOverdrachtenVoorVerkoperCompleted As OpvragenOpenstaandeOverdrachtenVoorVerkoperCompletedEventHandler
        
        Public Event OpvragenOpenstaandeOverdrachtenVoorKoperCompleted As OpvragenOpenstaandeOverdrachtenVoorKoperCompletedEventHandler
        
        Public Event OpvragenOverdrachtVoorKoperCompleted As OpvragenOverdrachtVoorKoperCompletedEventHandler
        
        Public Event OpvragenOverdrachtVoorVerkoperCompleted As OpvragenOverdrachtVoorVerkoperCompletedEventHandler
        
        Public Event RaadplegenErkendBedrijfCompleted As RaadplegenErkendBedrijfCompletedEventHandler
        
        ''' <summary>
        ''' Maps this method to the operation's SOAP action and to the request and response wrapper
        ''' elements in the service namespace, using literal serialization. IsNullable on the
        ''' parameter makes a Nothing input go out as an explicitly nil element instead of being
        ''' left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/vastleggenoverdrachtdoorerkendbedrijf", RequestElementName:="vastleggenoverdrachtdoorerkendbedrijf", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="vastleggenoverdrachtdoorerkendbedrijfResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VastleggenOverdrachtDoorErkendBedrijf(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal vastleggenoverdracht As VastleggenOverdrachtInput) As <System.Xml.Serialization.XmlElementAttribute("overdrachtgegevens", IsNullable:=true)> OverdrachtgegevensOutput
            ' The name string must equal this method's own name, because the base class finds the
            ' SOAP attributes by reflecting on the method with that name. Renaming one without the
            ' other breaks the call at run time. Invoke blocks until the reply arrives and throws
            ' on transport errors or an error response from the service.
            Dim results() As Object = Me.Invoke("VastleggenOverdrachtDoorErkendBedrijf", New Object() {vastleggenoverdracht})
            ' Element 0 holds the deserialized overdrachtgegevens reply; a nil reply comes back as
            ' Nothing.
            Return CType(results(0),OverdrachtgegevensOutput)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the caller state, for callers that do not need to tell concurrent
        ''' calls apart in the Completed event.
        ''' </summary>
        Public Overloads Sub VastleggenOverdrachtDoorErkendBedrijfAsync(ByVal vastleggenoverdracht As VastleggenOverdrachtInput)
            Me.VastleggenOverdrachtDoorErkendBedrijfAsync(vastleggenoverdracht, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call through the base class's asynchronous machinery and returns at once; the
        ''' result arrives later through VastleggenOverdrachtDoorErkendBedrijfCompleted. userState
        ''' comes back unchanged in the event arguments and is the key CancelAsync uses, so a
        ''' distinct value per concurrent call lets each one be matched and cancelled on its own.
        ''' </summary>
        Public Overloads Sub VastleggenOverdrachtDoorErkendBedrijfAsync(ByVal vastleggenoverdracht As VastleggenOverdrachtInput, ByVal userState As Object)
            ' Lazy creation keeps one delegate instance for all calls of this operation.
            If (Me.VastleggenOverdrachtDoorErkendBedrijfOperationCompleted Is Nothing) Then
                Me.VastleggenOverdrachtDoorErkendBedrijfOperationCompleted = AddressOf Me.OnVastleggenOverdrachtDoorErkendBedrijfOperationCompleted
            End If
            Me.InvokeAsync("VastleggenOverdrachtDoorErkendBedrijf", New Object() {vastleggenoverdracht}, Me.VastleggenOverdrachtDoorErkendBedrijfOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class when the call finishes, whether it succeeded, failed or was
        ''' cancelled. It runs in the synchronization context captured when InvokeAsync was called,
        ''' for example a UI thread.
        ''' </summary>
        Private Sub OnVastleggenOverdrachtDoorErkendBedrijfOperationCompleted(ByVal arg As Object)
            ' VastleggenOverdrachtDoorErkendBedrijfCompletedEvent is the backing delegate field
            ' that VB declares for the event. Checking it skips building event arguments when
            ' nobody listens.
            If (Not (Me.VastleggenOverdrachtDoorErkendBedrijfCompletedEvent) Is Nothing) Then
                ' The base class hands over InvokeCompletedEventArgs, and the cast exposes its
                ' Results array, Error, Cancelled flag and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded with the results, so handlers can tell a
                ' failed or cancelled call from a real reply.
                RaiseEvent VastleggenOverdrachtDoorErkendBedrijfCompleted(Me, New VastleggenOverdrachtDoorErkendBedrijfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same SOAP mapping pattern for intrekkenoverdrachtdoorerkendbedrijf, returning the same
        ''' overdrachtgegevens reply type as the operation above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/intrekkenoverdrachtdoorerkendbedrijf", RequestElementName:="intrekkenoverdrachtdoorerkendbedrijf", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="intrekkenoverdrachtdoorerkendbedrijfResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IntrekkenOverdrachtDoorErkendBedrijf(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal intrekkenoverdracht As IntrekkenOverdrachtInput) As <System.Xml.Serialization.XmlElementAttribute("overdrachtgegevens", IsNullable:=true)> OverdrachtgegevensOutput
            ' The name string must equal this method's name for the base class to find its SOAP
            ' attributes.
            Dim results() As Object = Me.Invoke("IntrekkenOverdrachtDoorErkendBedrijf", New Object() {intrekkenoverdracht})
            Return CType(results(0),OverdrachtgegevensOutput)
        End Function
        
        Public Overloads Sub IntrekkenOverdrachtDoorErkendBedrijfAsync(ByVal intrekkenoverdracht As IntrekkenOverdrachtInput)
            Me.IntrekkenOverdrachtDoorErkendBedrijfAsync(intrekkenoverdracht, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form: returns immediately and reports through
        ''' IntrekkenOverdrachtDoorErkendBedrijfCompleted, echoing userState.
        ''' </summary>
        Public Overloads Sub IntrekkenOverdrachtDoorErkendBedrijfAsync(ByVal intrekkenoverdracht As IntrekkenOverdrachtInput, ByVal userState As Object)
            If (Me.IntrekkenOverdrachtDoorErkendBedrijfOperationCompleted Is Nothing) Then
                Me.IntrekkenOverdrachtDoorErkendBedrijfOperationCompleted = AddressOf Me.OnIntrekkenOverdrachtDoorErkendBedrijfOperationCompleted
            End If
            Me.InvokeAsync("IntrekkenOverdrachtDoorErkendBedrijf", New Object() {intrekkenoverdracht}, Me.IntrekkenOverdrachtDoorErkendBedrijfOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base class's completion arguments into this operation's event; skipped when no
        ''' handler is attached.
        ''' </summary>
        Private Sub OnIntrekkenOverdrachtDoorErkendBedrijfOperationCompleted(ByVal arg As Object)
            If (Not (Me.IntrekkenOverdrachtDoorErkendBedrijfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IntrekkenOverdrachtDoorErkendBedrijfCompleted(Me, New IntrekkenOverdrachtDoorErkendBedrijfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mapped to raadplegenoverdrachtdoorerkendbedrijf. This and the two operations above all
        ''' return OverdrachtgegevensOutput, so a caller cannot tell them apart by result type
        ''' alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/raadplegenoverdrachtdoorerkendbedrijf", RequestElementName:="raadplegenoverdrachtdoorerkendbedrijf", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="raadplegenoverdrachtdoorerkendbedrijfResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RaadplegenOverdrachtDoorErkendBedrijf(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal raadplegenoverdracht As RaadplegenOverdrachtInput) As <System.Xml.Serialization.XmlElementAttribute("overdrachtgegevens", IsNullable:=true)> OverdrachtgegevensOutput
            ' Blocking call; the string must match the method name exactly.
            Dim results() As Object = Me.Invoke("RaadplegenOverdrachtDoorErkendBedrijf", New Object() {raadplegenoverdracht})
            Return CType(results(0),OverdrachtgegevensOutput)
        End Function
        
        Public Overloads Sub RaadplegenOverdrachtDoorErkendBedrijfAsync(ByVal raadplegenoverdracht As RaadplegenOverdrachtInput)
            Me.RaadplegenOverdrachtDoorErkendBedrijfAsync(raadplegenoverdracht, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reports through RaadplegenOverdrachtDoorErkendBedrijfCompleted; the delegate is created
        ''' once and reused.
        ''' </summary>
        Public Overloads Sub RaadplegenOverdrachtDoorErkendBedrijfAsync(ByVal raadplegenoverdracht As RaadplegenOverdrachtInput, ByVal userState As Object)
            If (Me.RaadplegenOverdrachtDoorErkendBedrijfOperationCompleted Is Nothing) Then
                Me.RaadplegenOverdrachtDoorErkendBedrijfOperationCompleted = AddressOf Me.OnRaadplegenOverdrachtDoorErkendBedrijfOperationCompleted
            End If
            Me.InvokeAsync("RaadplegenOverdrachtDoorErkendBedrijf", New Object() {raadplegenoverdracht}, Me.RaadplegenOverdrachtDoorErkendBedrijfOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the event only when a handler is attached.
        ''' </summary>
        Private Sub OnRaadplegenOverdrachtDoorErkendBedrijfOperationCompleted(ByVal arg As Object)
            If (Not (Me.RaadplegenOverdrachtDoorErkendBedrijfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RaadplegenOverdrachtDoorErkendBedrijfCompleted(Me, New RaadplegenOverdrachtDoorErkendBedrijfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the three operations above, this one replies with an orvgegevens element,
        ''' deserialized as OrvgegevensOutput.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/aanmeldenvoorraadopbasisvanoverdracht", RequestElementName:="aanmeldenvoorraadopbasisvanoverdracht", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="aanmeldenvoorraadopbasisvanoverdrachtResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AanmeldenVoorraadOpBasisVanOverdracht(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aanmeldenvoorraad As AanmeldenVoorraadInput) As <System.Xml.Serialization.XmlElementAttribute("orvgegevens", IsNullable:=true)> OrvgegevensOutput
            Dim results() As Object = Me.Invoke("AanmeldenVoorraadOpBasisVanOverdracht", New Object() {aanmeldenvoorraad})
            ' A nil orvgegevens reply yields Nothing.
            Return CType(results(0),OrvgegevensOutput)
        End Function
        
        Public Overloads Sub AanmeldenVoorraadOpBasisVanOverdrachtAsync(ByVal aanmeldenvoorraad As AanmeldenVoorraadInput)
            Me.AanmeldenVoorraadOpBasisVanOverdrachtAsync(aanmeldenvoorraad, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form, completing through AanmeldenVoorraadOpBasisVanOverdrachtCompleted
        ''' with the given userState.
        ''' </summary>
        Public Overloads Sub AanmeldenVoorraadOpBasisVanOverdrachtAsync(ByVal aanmeldenvoorraad As AanmeldenVoorraadInput, ByVal userState As Object)
            If (Me.AanmeldenVoorraadOpBasisVanOverdrachtOperationCompleted Is Nothing) Then
                Me.AanmeldenVoorraadOpBasisVanOverdrachtOperationCompleted = AddressOf Me.OnAanmeldenVoorraadOpBasisVanOverdrachtOperationCompleted
            End If
            Me.InvokeAsync("AanmeldenVoorraadOpBasisVanOverdracht", New Object() {aanmeldenvoorraad}, Me.AanmeldenVoorraadOpBasisVanOverdrachtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards results, error, cancel flag and state to the event's handlers.
        ''' </summary>
        Private Sub OnAanmeldenVoorraadOpBasisVanOverdrachtOperationCompleted(ByVal arg As Object)
            If (Not (Me.AanmeldenVoorraadOpBasisVanOverdrachtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AanmeldenVoorraadOpBasisVanOverdrachtCompleted(Me, New AanmeldenVoorraadOpBasisVanOverdrachtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' With the wrapped style and no element name on the parameter, the request's child element
        ''' is named after the parameter itself, spelling included. Renaming
        ''' opvragenopenstaandeoverdachtenverkoper therefore changes the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/opvragenopenstaandeoverdrachtenvoorverkoper", RequestElementName:="opvragenopenstaandeoverdrachtenvoorverkoper", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="opvragenopenstaandeoverdrachtenvoorverkoperResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenOpenstaandeOverdrachtenVoorVerkoper(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal opvragenopenstaandeoverdachtenverkoper As OpvragenOpenstaandeOverdrachtenVerkoperInput) As <System.Xml.Serialization.XmlElementAttribute("openstaandeoverdrachten", IsNullable:=true)> OpenstaandeOverdrachtenOutput
            ' Blocks until the openstaandeoverdrachten reply arrives.
            Dim results() As Object = Me.Invoke("OpvragenOpenstaandeOverdrachtenVoorVerkoper", New Object() {opvragenopenstaandeoverdachtenverkoper})
            ' Cast to OpenstaandeOverdrachtenOutput, the same type the koper variant below
            ' returns.
            Return CType(results(0),OpenstaandeOverdrachtenOutput)
        End Function
        
        Public Overloads Sub OpvragenOpenstaandeOverdrachtenVoorVerkoperAsync(ByVal opvragenopenstaandeoverdachtenverkoper As OpvragenOpenstaandeOverdrachtenVerkoperInput)
            Me.OpvragenOpenstaandeOverdrachtenVoorVerkoperAsync(opvragenopenstaandeoverdachtenverkoper, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form completing through
        ''' OpvragenOpenstaandeOverdrachtenVoorVerkoperCompleted.
        ''' </summary>
        Public Overloads Sub OpvragenOpenstaandeOverdrachtenVoorVerkoperAsync(ByVal opvragenopenstaandeoverdachtenverkoper As OpvragenOpenstaandeOverdrachtenVerkoperInput, ByVal userState As Object)
            If (Me.OpvragenOpenstaandeOverdrachtenVoorVerkoperOperationCompleted Is Nothing) Then
                Me.OpvragenOpenstaandeOverdrachtenVoorVerkoperOperationCompleted = AddressOf Me.OnOpvragenOpenstaandeOverdrachtenVoorVerkoperOperationCompleted
            End If
            Me.InvokeAsync("OpvragenOpenstaandeOverdrachtenVoorVerkoper", New Object() {opvragenopenstaandeoverdachtenverkoper}, Me.OpvragenOpenstaandeOverdrachtenVoorVerkoperOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips event construction when no handler is attached.
        ''' </summary>
        Private Sub OnOpvragenOpenstaandeOverdrachtenVoorVerkoperOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenOpenstaandeOverdrachtenVoorVerkoperCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenOpenstaandeOverdrachtenVoorVerkoperCompleted(Me, New OpvragenOpenstaandeOverdrachtenVoorVerkoperCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Counterpart of the operation above with its own request element and input class but the
        ''' same reply type. Here too the parameter name becomes the request's child element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/opvragenopenstaandeoverdrachtenvoorkoper", RequestElementName:="opvragenopenstaandeoverdrachtenvoorkoper", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="opvragenopenstaandeoverdrachtenvoorkoperResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenOpenstaandeOverdrachtenVoorKoper(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal opvragenopenstaandeoverdachtenkoper As OpvragenOpenstaandeOverdrachtenKoperInput) As <System.Xml.Serialization.XmlElementAttribute("openstaandeoverdrachten", IsNullable:=true)> OpenstaandeOverdrachtenOutput
            ' The string must equal the method name for the SOAP attributes to be found.
            Dim results() As Object = Me.Invoke("OpvragenOpenstaandeOverdrachtenVoorKoper", New Object() {opvragenopenstaandeoverdachtenkoper})
            Return CType(results(0),OpenstaandeOverdrachtenOutput)
        End Function
        
        Public Overloads Sub OpvragenOpenstaandeOverdrachtenVoorKoperAsync(ByVal opvragenopenstaandeoverdachtenkoper As OpvragenOpenstaandeOverdrachtenKoperInput)
            Me.OpvragenOpenstaandeOverdrachtenVoorKoperAsync(opvragenopenstaandeoverdachtenkoper, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form completing through OpvragenOpenstaandeOverdrachtenVoorKoperCompleted.
        ''' </summary>
        Public Overloads Sub OpvragenOpenstaandeOverdrachtenVoorKoperAsync(ByVal opvragenopenstaandeoverdachtenkoper As OpvragenOpenstaandeOverdrachtenKoperInput, ByVal userState As Object)
            If (Me.OpvragenOpenstaandeOverdrachtenVoorKoperOperationCompleted Is Nothing) Then
                Me.OpvragenOpenstaandeOverdrachtenVoorKoperOperationCompleted = AddressOf Me.OnOpvragenOpenstaandeOverdrachtenVoorKoperOperationCompleted
            End If
            Me.InvokeAsync("OpvragenOpenstaandeOverdrachtenVoorKoper", New Object() {opvragenopenstaandeoverdachtenkoper}, Me.OpvragenOpenstaandeOverdrachtenVoorKoperOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion data to the event's handlers.
        ''' </summary>
        Private Sub OnOpvragenOpenstaandeOverdrachtenVoorKoperOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenOpenstaandeOverdrachtenVoorKoperCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenOpenstaandeOverdrachtenVoorKoperCompleted(Me, New OpvragenOpenstaandeOverdrachtenVoorKoperCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mapped to opvragenoverdrachtvoorkoper; the reply element opvragenoverdracht is shared
        ''' with the verkoper variant below, and the parameter name again sets the request child
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/opvragenoverdrachtvoorkoper", RequestElementName:="opvragenoverdrachtvoorkoper", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="opvragenoverdrachtvoorkoperResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenOverdrachtVoorKoper(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal opvragenoverdachtkoper As OpvragenOverdrachtKoperInput) As <System.Xml.Serialization.XmlElementAttribute("opvragenoverdracht", IsNullable:=true)> OpvragenOverdrachtOutput
            Dim results() As Object = Me.Invoke("OpvragenOverdrachtVoorKoper", New Object() {opvragenoverdachtkoper})
            ' A nil opvragenoverdracht reply yields Nothing.
            Return CType(results(0),OpvragenOverdrachtOutput)
        End Function
        
        Public Overloads Sub OpvragenOverdrachtVoorKoperAsync(ByVal opvragenoverdachtkoper As OpvragenOverdrachtKoperInput)
            Me.OpvragenOverdrachtVoorKoperAsync(opvragenoverdachtkoper, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form completing through OpvragenOverdrachtVoorKoperCompleted.
        ''' </summary>
        Public Overloads Sub OpvragenOverdrachtVoorKoperAsync(ByVal opvragenoverdachtkoper As OpvragenOverdrachtKoperInput, ByVal userState As Object)
            If (Me.OpvragenOverdrachtVoorKoperOperationCompleted Is Nothing) Then
                Me.OpvragenOverdrachtVoorKoperOperationCompleted = AddressOf Me.OnOpvragenOverdrachtVoorKoperOperationCompleted
            End If
            Me.InvokeAsync("OpvragenOverdrachtVoorKoper", New Object() {opvragenoverdachtkoper}, Me.OpvragenOverdrachtVoorKoperOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the event only when a handler is attached.
        ''' </summary>
        Private Sub OnOpvragenOverdrachtVoorKoperOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenOverdrachtVoorKoperCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenOverdrachtVoorKoperCompleted(Me, New OpvragenOverdrachtVoorKoperCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same reply type as the koper variant above, reached through
        ''' opvragenoverdrachtvoorverkoper with its own input class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/opvragenoverdrachtvoorverkoper", RequestElementName:="opvragenoverdrachtvoorverkoper", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="opvragenoverdrachtvoorverkoperResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenOverdrachtVoorVerkoper(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal opvragenoverdachtverkoper As OpvragenOverdrachtVerkoperInput) As <System.Xml.Serialization.XmlElementAttribute("opvragenoverdracht", IsNullable:=true)> OpvragenOverdrachtOutput
            Dim results() As Object = Me.Invoke("OpvragenOverdrachtVoorVerkoper", New Object() {opvragenoverdachtverkoper})
            ' Cast to OpvragenOverdrachtOutput; Nothing when the reply element is nil.
            Return CType(results(0),OpvragenOverdrachtOutput)
        End Function
        
        Public Overloads Sub OpvragenOverdrachtVoorVerkoperAsync(ByVal opvragenoverdachtverkoper As OpvragenOverdrachtVerkoperInput)
            Me.OpvragenOverdrachtVoorVerkoperAsync(opvragenoverdachtverkoper, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form completing through OpvragenOverdrachtVoorVerkoperCompleted.
        ''' </summary>
        Public Overloads Sub OpvragenOverdrachtVoorVerkoperAsync(ByVal opvragenoverdachtverkoper As OpvragenOverdrachtVerkoperInput, ByVal userState As Object)
            If (Me.OpvragenOverdrachtVoorVerkoperOperationCompleted Is Nothing) Then
                Me.OpvragenOverdrachtVoorVerkoperOperationCompleted = AddressOf Me.OnOpvragenOverdrachtVoorVerkoperOperationCompleted
            End If
            Me.InvokeAsync("OpvragenOverdrachtVoorVerkoper", New Object() {opvragenoverdachtverkoper}, Me.OpvragenOverdrachtVoorVerkoperOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion data to the event's handlers.
        ''' </summary>
        Private Sub OnOpvragenOverdrachtVoorVerkoperOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenOverdrachtVoorVerkoperCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenOverdrachtVoorVerkoperCompleted(Me, New OpvragenOverdrachtVoorVerkoperCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElement attribute names the request child element explicitly, so the parameter
        ''' name, with its trailing 1, does not reach the XML and can be renamed freely.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/orvb2b/raadplegenerkendbedrijf", RequestElementName:="raadplegenerkendbedrijf", RequestNamespace:="http://www.xmlMode.net/orvb2b/", ResponseElementName:="raadplegenerkendbedrijfResponse", ResponseNamespace:="http://www.xmlMode.net/orvb2b/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RaadplegenErkendBedrijf(<System.Xml.Serialization.XmlElementAttribute("raadplegenerkendbedrijf", IsNullable:=true)> ByVal raadplegenerkendbedrijf1 As RaadplegenErkendBedrijfInput) As <System.Xml.Serialization.XmlElementAttribute("erkendbedrijf", IsNullable:=true)> ErkendBedrijfOutput
            Dim results() As Object = Me.Invoke("RaadplegenErkendBedrijf", New Object() {raadplegenerkendbedrijf1})
            ' The erkendbedrijf reply is deserialized as ErkendBedrijfOutput.
            Return CType(results(0),ErkendBedrijfOutput)
        End Function
        
        Public Overloads Sub RaadplegenErkendBedrijfAsync(ByVal raadplegenerkendbedrijf1 As RaadplegenErkendBedrijfInput)
            Me.RaadplegenErkendBedrijfAsync(raadplegenerkendbedrijf1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form completing through RaadplegenErkendBedrijfCompleted.
        ''' </summary>
        Public Overloads Sub RaadplegenErkendBedrijfAsync(ByVal raadplegenerkendbedrijf1 As RaadplegenErkendBedrijfInput, ByVal userState As Object)
            If (Me.RaadplegenErkendBedrijfOperationCompleted Is Nothing) Then
                Me.RaadplegenErkendBedrijfOperationCompleted = AddressOf Me.OnRaadplegenErkendBedrijfOperationCompleted
            End If
            Me.InvokeAsync("RaadplegenErkendBedrijf", New Object() {raadplegenerkendbedrijf1}, Me.RaadplegenErkendBedrijfOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion data to the event's handlers.
        ''' </summary>
        Private Sub OnRaadplegenErkendBedrijfOperationCompleted(ByVal arg As Object)
            If (Not (Me.RaadplegenErkendBedrijfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RaadplegenErkendBedrijfCompleted(Me, New RaadplegenErkendBedrijfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is protected; this Shadows declaration makes it public. It cancels
        ''' the pending asynchronous call started with the same userState, and that call's Completed
        ''' event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local when its host is localhost in any letter case and its port is
        ''' 1024 or above. Example: localhost:8080 gives True, localhost on the default port 80
        ''' gives False, and any other host gives False whatever its port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as not local, so the constructor and the Url setter do not
            ' build a Uri from Nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address, so such a
            ' value fails when it reaches the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace

' Client proxy for a SOAP service with three document/literal operations, together with the
' XML-serialized classes that form their request and response bodies. NAPFACADE passes each
' request object to the inherited Invoke or InvokeAsync. A synchronous call returns the first
' deserialized result, cast to the matching Antw class. An asynchronous call sends its completion
' through a cached SendOrPostCallback to a private handler, which raises the public Completed
' event. The endpoint comes from application settings, and the shadowed Url and
' UseDefaultCredentials properties share one flag that decides whether leaving a localhost
' endpoint switches default credentials back off. The data classes only hold values: XmlSerializer
' attributes decide what becomes an element, an attribute or text, and paired Specified flags
' decide whether optional Boolean, Date and enum values are written at all.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Microsoft.Web.Services3

Namespace RDC.NAP
    
    ''' <summary>
    ''' Proxy for the binding named in WebServiceBindingAttribute; the SOAP transport, serialization
    ''' and async plumbing all come from the inherited WebServicesClientProtocol, and this class
    ''' only adds typed wrappers per operation plus the credential/URL coupling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="napfacade", [Namespace]:="http://nsp.rdc.nl/RDC/diensten")>  _
    Public Class NAPFACADE
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Each of the three callback fields is created on the first async call of its own
        ''' operation and reused for every later call, so the delegate is allocated once per proxy
        ''' instance.
        ''' </summary>
        Private opvoerenKilometerstandOperationCompleted As System.Threading.SendOrPostCallback
        
        Private aanvragenWeblabelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private opvragenTellerRapportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint; while it stays False, the Url setter may switch default credentials
        ''' off again when the endpoint moves away from localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from settings, then decides whether default credentials were turned
        ''' on automatically (local endpoint) or must be left to the caller.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter; at this point the base URL is not yet a local
            ' endpoint, so the setter's credential reset cannot fire.
            Me.Url = Global.Prinevia.RDW.My.MySettings.Default.Prinevia_RDW_RDC_NAP_NAPFACADE
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property also sets the explicit flag to True,
                ' which is why the next line must run after it and put the flag back to False.
                Me.UseDefaultCredentials = true
                ' Marks the credentials as automatic, so a later move to a remote URL may undo
                ' them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the credential setting is treated as the caller's choice,
                ' so later Url changes never touch it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving from a local endpoint to a remote one can undo
        ''' automatically enabled default credentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False; going
                    ' through Me.UseDefaultCredentials would mark the setting as caller-chosen.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check must test the old URL held in
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller chose a value, which stops the
        ''' Url setter from overriding that choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once set, the flag is never cleared by any code shown here, so an explicit
                ' choice survives every later Url change.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each of the three Completed events is raised by its private On...OperationCompleted
        ''' handler after InvokeAsync finishes, including when the call failed or was cancelled.
        ''' </summary>
        Public Event opvoerenKilometerstandCompleted As opvoerenKilometerstandCompletedEventHandler
        
        Public Event aanvragenWeblabelCompleted As aanvragenWeblabelCompletedEventHandler
        
        Public Event opvragenTellerRapportCompleted As opvragenTellerRapportCompletedEventHandler
        
        ''' <summary>
        ''' Bare parameter style with literal use means the request object itself is the SOAP body
        ''' element, named by the XmlElementAttribute on the parameter, and the response body
        ''' element maps straight to the return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvoerenKilometerstand", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvoerenKilometerstand(<System.Xml.Serialization.XmlElementAttribute("opvoerenKilometerstand", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvoerenKilometerstand1 As opvoerenKilometerstand) As <System.Xml.Serialization.XmlElementAttribute("opvoerenKilometerstandAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvoerenKilometerstandAntw
            ' Invoke serializes the argument array by method name, sends it synchronously and
            ' returns the deserialized body parts; a SOAP fault surfaces as an exception thrown
            ' here rather than a return value.
            Dim results() As Object = Me.Invoke("opvoerenKilometerstand", New Object() {opvoerenKilometerstand1})
            ' Element 0 holds the single response body; CType passes Nothing through if the body
            ' was empty.
            Return CType(results(0),opvoerenKilometerstandAntw)
        End Function
        
        Public Overloads Sub opvoerenKilometerstandAsync(ByVal opvoerenKilometerstand1 As opvoerenKilometerstand)
            ' Passes Nothing as userState, so the Completed handler gets no caller-supplied state
            ' to tell overlapping calls apart.
            Me.opvoerenKilometerstandAsync(opvoerenKilometerstand1, Nothing)
        End Sub
        
        Public Overloads Sub opvoerenKilometerstandAsync(ByVal opvoerenKilometerstand1 As opvoerenKilometerstand, ByVal userState As Object)
            ' Lazily creates the shared callback so repeated async calls do not allocate a new
            ' delegate.
            If (Me.opvoerenKilometerstandOperationCompleted Is Nothing) Then
                Me.opvoerenKilometerstandOperationCompleted = AddressOf Me.OnopvoerenKilometerstandOperationCompleted
            End If
            ' userState is passed on to the base class, which keys the pending call by it for
            ' CancelAsync and hands it back in the completion arguments.
            Me.InvokeAsync("opvoerenKilometerstand", New Object() {opvoerenKilometerstand1}, Me.opvoerenKilometerstandOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target of InvokeAsync; it converts the base class's generic arguments into
        ''' the operation-specific event arguments.
        ''' </summary>
        Private Sub OnopvoerenKilometerstandOperationCompleted(ByVal arg As Object)
            ' opvoerenKilometerstandCompletedEvent is the implicit backing field of the event; the
            ' check skips the conversion when nobody has subscribed.
            If (Not (Me.opvoerenKilometerstandCompletedEvent) Is Nothing) Then
                ' The arg passed to a SendOrPostCallback from InvokeAsync is always an
                ' InvokeCompletedEventArgs, so the cast here does not fail for calls started by
                ' the method above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged; subscribers must
                ' check Error and Cancelled before reading a result, because Results holds no
                ' valid response in those cases.
                RaiseEvent opvoerenKilometerstandCompleted(Me, New opvoerenKilometerstandCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same document/literal bare mapping as opvoerenKilometerstand, with aanvragenWeblabel as
        ''' the request element and aanvragenWeblabelAntw as the response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("aanvragenWeblabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function aanvragenWeblabel(<System.Xml.Serialization.XmlElementAttribute("aanvragenWeblabel", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal aanvragenWeblabel1 As aanvragenWeblabel) As <System.Xml.Serialization.XmlElementAttribute("aanvragenWeblabelAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> aanvragenWeblabelAntw
            ' Blocking call; an HTTP or SOAP failure throws from Invoke, so the cast below is
            ' reached only after a reply was deserialized.
            Dim results() As Object = Me.Invoke("aanvragenWeblabel", New Object() {aanvragenWeblabel1})
            Return CType(results(0),aanvragenWeblabelAntw)
        End Function
        
        Public Overloads Sub aanvragenWeblabelAsync(ByVal aanvragenWeblabel1 As aanvragenWeblabel)
            ' Overload without state; it forwards Nothing as userState.
            Me.aanvragenWeblabelAsync(aanvragenWeblabel1, Nothing)
        End Sub
        
        Public Overloads Sub aanvragenWeblabelAsync(ByVal aanvragenWeblabel1 As aanvragenWeblabel, ByVal userState As Object)
            ' Delegate is created once per proxy instance and then reused.
            If (Me.aanvragenWeblabelOperationCompleted Is Nothing) Then
                Me.aanvragenWeblabelOperationCompleted = AddressOf Me.OnaanvragenWeblabelOperationCompleted
            End If
            ' The completion is delivered through the cached callback to
            ' OnaanvragenWeblabelOperationCompleted.
            Me.InvokeAsync("aanvragenWeblabel", New Object() {aanvragenWeblabel1}, Me.aanvragenWeblabelOperationCompleted, userState)
        End Sub
        
        Private Sub OnaanvragenWeblabelOperationCompleted(ByVal arg As Object)
            ' Nothing is raised, and the arguments are not converted, when no handler is attached.
            If (Not (Me.aanvragenWeblabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments wrap the same Results array that the synchronous
                ' method indexes at 0.
                RaiseEvent aanvragenWeblabelCompleted(Me, New aanvragenWeblabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Third operation on the same binding, with the same bare literal mapping, for the
        ''' opvragenTellerRapport request/response pair.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenTellerRapport", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenTellerRapport(<System.Xml.Serialization.XmlElementAttribute("opvragenTellerRapport", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenTellerRapport1 As opvragenTellerRapport) As <System.Xml.Serialization.XmlElementAttribute("opvragenTellerRapportAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenTellerRapportAntw
            ' The request object becomes the whole SOAP body; the response body is expected as
            ' element 0.
            Dim results() As Object = Me.Invoke("opvragenTellerRapport", New Object() {opvragenTellerRapport1})
            Return CType(results(0),opvragenTellerRapportAntw)
        End Function
        
        Public Overloads Sub opvragenTellerRapportAsync(ByVal opvragenTellerRapport1 As opvragenTellerRapport)
            ' Forwards with a Nothing userState.
            Me.opvragenTellerRapportAsync(opvragenTellerRapport1, Nothing)
        End Sub
        
        Public Overloads Sub opvragenTellerRapportAsync(ByVal opvragenTellerRapport1 As opvragenTellerRapport, ByVal userState As Object)
            ' Same lazy, once-per-instance callback creation as the other two operations.
            If (Me.opvragenTellerRapportOperationCompleted Is Nothing) Then
                Me.opvragenTellerRapportOperationCompleted = AddressOf Me.OnopvragenTellerRapportOperationCompleted
            End If
            ' Starts the call without blocking; the result arrives only through
            ' opvragenTellerRapportCompleted.
            Me.InvokeAsync("opvragenTellerRapport", New Object() {opvragenTellerRapport1}, Me.opvragenTellerRapportOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenTellerRapportOperationCompleted(ByVal arg As Object)
            ' Skips raising when the event has no subscribers.
            If (Not (Me.opvragenTellerRapportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards error and cancellation status unchanged, so a failed call still raises
                ' the event.
                RaiseEvent opvragenTellerRapportCompleted(Me, New opvragenTellerRapportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending async call started with the same
        ''' userState; that call then completes with Cancelled set in its event arguments.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL counts as a local development endpoint, which drives the automatic
        ''' default-credential behaviour.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False here before System.Uri is built, so the base class's
            ' initial Nothing URL never counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a string that is not an absolute URI, so a
            ' relative or malformed endpoint makes the constructor and the Url setter throw.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for opvoerenKilometerstand. AnonymousType means the schema type has no name of
    ''' its own, and the root element name comes from the proxy method's parameter attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvoerenKilometerstand
        
        Private rDCNummerField As String
        
        Private kentekenField As String
        
        Private kilometerstandField As String
        
        ''' <summary>
        ''' A Boolean with no Specified partner is always written, so leaving it unset sends False
        ''' rather than omitting the element.
        ''' </summary>
        Private aanvragenEPasField As Boolean
        
        Private ePasEmailAdresField As String
        
        Private rDWBedrijfsnummerField As String
        
        Private rijbewijsnummerField As String
        
        ''' <summary>
        ''' Complex value written as a nested element with an attribute and text content; left
        ''' Nothing, the element is omitted.
        ''' </summary>
        Private tellerstandField As TellerstandSpecificatie
        
        ''' <summary>
        ''' Declared with the base type empty, so any subclass, such as RDWResponseGegevens, can be
        ''' assigned and is written with an xsi:type marker.
        ''' </summary>
        Private rDWResponseField As empty
        
        Private referentieField As String
        
        ''' <summary>
        ''' Integer values are held as String so that arbitrarily long digit strings round-trip; the
        ''' nonNegativeInteger DataType makes XmlSerializer validate the text when it writes or
        ''' reads it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same String-held nonNegativeInteger mapping as RDCNummer, so the caller must supply
        ''' digit text, for example "123456", not a formatted number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Kilometerstand() As String
            Get
                Return Me.kilometerstandField
            End Get
            Set
                Me.kilometerstandField = value
            End Set
        End Property
        
        Public Property AanvragenEPas() As Boolean
            Get
                Return Me.aanvragenEPasField
            End Get
            Set
                Me.aanvragenEPasField = value
            End Set
        End Property
        
        Public Property EPasEmailAdres() As String
            Get
                Return Me.ePasEmailAdresField
            End Get
            Set
                Me.ePasEmailAdresField = value
            End Set
        End Property
        
        ''' <summary>
        ''' nonNegativeInteger held as String, with the same digit-text rule.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDWBedrijfsnummer() As String
            Get
                Return Me.rDWBedrijfsnummerField
            End Get
            Set
                Me.rDWBedrijfsnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Rijbewijsnummer() As String
            Get
                Return Me.rijbewijsnummerField
            End Get
            Set
                Me.rijbewijsnummerField = value
            End Set
        End Property
        
        Public Property Tellerstand() As TellerstandSpecificatie
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property
        
        Public Property RDWResponse() As empty
            Get
                Return Me.rDWResponseField
            End Get
            Set
                Me.rDWResponseField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute on the root request element instead of a child element; left
        ''' Nothing, the attribute is omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Maps to an element whose text is the number in Value and whose Eenheid is an attribute on
    ''' that same element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class TellerstandSpecificatie
        
        ''' <summary>
        ''' Enum with no Specified flag, so it is always written; an unset value serializes as the
        ''' enum member whose value is zero.
        ''' </summary>
        Private eenheidField As TellerstandEenheid
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Eenheid() As TellerstandEenheid
            Get
                Return Me.eenheidField
            End Get
            Set
                Me.eenheidField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlTextAttribute puts Value in the element content; with the nonNegativeInteger type,
        ''' the text must be digits.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' All three members map to attributes of one element; nothing is written as child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class VersturenTellerkaart
        
        Private emailadresField As String
        
        ''' <summary>
        ''' The EmailVerstuurd attribute is written only when EmailVerstuurdSpecified is True, and
        ''' on reading XmlSerializer sets that flag when the attribute was present.
        ''' </summary>
        Private emailVerstuurdField As Boolean
        
        Private emailVerstuurdFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Emailadres() As String
            Get
                Return Me.emailadresField
            End Get
            Set
                Me.emailadresField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property EmailVerstuurd() As Boolean
            Get
                Return Me.emailVerstuurdField
            End Get
            Set
                Me.emailVerstuurdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnoreAttribute keeps the flag out of the XML itself; XmlSerializer uses it only by
        ''' its name pairing with EmailVerstuurd.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EmailVerstuurdSpecified() As Boolean
            Get
                Return Me.emailVerstuurdFieldSpecified
            End Get
            Set
                Me.emailVerstuurdFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Vehicle data as a plain element sequence; only Tellersoort is optional, so the two Date
    ''' members are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class VoertuigNAP
        
        Private merkField As String
        
        Private modelField As String
        
        Private uitvoeringField As String
        
        ''' <summary>
        ''' Date with the date DataType serializes as a calendar date only, and any time part is
        ''' dropped; an unset value is written as 0001-01-01.
        ''' </summary>
        Private datumEersteInschrijvingField As Date
        
        Private bouwjaarField As String
        
        Private brandstofcodeField As Brandstofcode
        
        Private datumVervalAPKField As Date
        
        Private tellersoortField As Tellersoort
        
        ''' <summary>
        ''' Controls whether Tellersoort appears at all; after deserialization it is False when the
        ''' element was absent, and Tellersoort then holds its default value.
        ''' </summary>
        Private tellersoortFieldSpecified As Boolean
        
        Private wijzeInvoerField As String
        
        Public Property Merk() As String
            Get
                Return Me.merkField
            End Get
            Set
                Me.merkField = value
            End Set
        End Property
        
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
        
        Public Property Uitvoering() As String
            Get
                Return Me.uitvoeringField
            End Get
            Set
                Me.uitvoeringField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DatumEersteInschrijving() As Date
            Get
                Return Me.datumEersteInschrijvingField
            End Get
            Set
                Me.datumEersteInschrijvingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' gYear is kept as String, so the year text is passed through rather than parsed into a
        ''' Date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="gYear")>  _
        Public Property Bouwjaar() As String
            Get
                Return Me.bouwjaarField
            End Get
            Set
                Me.bouwjaarField = value
            End Set
        End Property
        
        Public Property Brandstofcode() As Brandstofcode
            Get
                Return Me.brandstofcodeField
            End Get
            Set
                Me.brandstofcodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, like DatumEersteInschrijving; there is no Specified flag to leave it
        ''' out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DatumVervalAPK() As Date
            Get
                Return Me.datumVervalAPKField
            End Get
            Set
                Me.datumVervalAPKField = value
            End Set
        End Property
        
        Public Property Tellersoort() As Tellersoort
            Get
                Return Me.tellersoortField
            End Get
            Set
                Me.tellersoortField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set to True when sending, or the Tellersoort value is silently left out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TellersoortSpecified() As Boolean
            Get
                Return Me.tellersoortFieldSpecified
            End Get
            Set
                Me.tellersoortFieldSpecified = value
            End Set
        End Property
        
        Public Property WijzeInvoer() As String
            Get
                Return Me.wijzeInvoerField
            End Get
            Set
                Me.wijzeInvoerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One mileage entry; used both as the single input registration and as an item in the returned
    ''' history array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class KilometerRegistratie
        
        Private kilometerStandField As String
        
        Private datumMutatieField As Date
        
        ''' <summary>
        ''' The two Booleans have no Specified flags, so a missing element reads back as False and
        ''' cannot be told apart from an explicit False.
        ''' </summary>
        Private tellervervangingField As Boolean
        
        Private eigenStandField As Boolean
        
        ''' <summary>
        ''' Digit text only; the value is kept as String and is never converted to a number here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property KilometerStand() As String
            Get
                Return Me.kilometerStandField
            End Get
            Set
                Me.kilometerStandField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An element missing from a reply leaves DateTime.MinValue, since no Specified flag
        ''' records whether it was present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DatumMutatie() As Date
            Get
                Return Me.datumMutatieField
            End Get
            Set
                Me.datumMutatieField = value
            End Set
        End Property
        
        Public Property Tellervervanging() As Boolean
            Get
                Return Me.tellervervangingField
            End Get
            Set
                Me.tellervervangingField = value
            End Set
        End Property
        
        Public Property EigenStand() As Boolean
            Get
                Return Me.eigenStandField
            End Get
            Set
                Me.eigenStandField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Code is an attribute and Value is the element text, so a message reads as one element
    ''' carrying both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class RDWFoutMelding
        
        Private codeField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlTextAttribute with no DataType accepts any text content.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has no members of its own; XmlIncludeAttribute registers RDWResponseGegevens so the
    ''' serializer accepts it wherever an empty is declared, reading and writing it by xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RDWResponseGegevens)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class empty
    End Class
    
    ''' <summary>
    ''' Derives from empty so it can be carried in the request's RDWResponse member; on the response
    ''' side it is declared directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class RDWResponseGegevens
        Inherits empty
        
        Private trendinfoCodeField As String
        
        Private oKRStatusField As String
        
        Private toelichtingTrendinfoField As String
        
        ''' <summary>
        ''' Each of the four fault members stays Nothing unless its element appears, so a caller
        ''' tests each one for Nothing to find which checks reported a fault.
        ''' </summary>
        Private tellerstandControleFoutField As RDWFoutMelding
        
        Private tellerstandFoutField As RDWFoutMelding
        
        Private tellerstandHistorieFoutField As RDWFoutMelding
        
        Private tellerRapportFoutField As RDWFoutMelding
        
        Public Property TrendinfoCode() As String
            Get
                Return Me.trendinfoCodeField
            End Get
            Set
                Me.trendinfoCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' integer, unlike the nonNegativeInteger members elsewhere, allows a leading minus sign in
        ''' the text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property OKRStatus() As String
            Get
                Return Me.oKRStatusField
            End Get
            Set
                Me.oKRStatusField = value
            End Set
        End Property
        
        Public Property ToelichtingTrendinfo() As String
            Get
                Return Me.toelichtingTrendinfoField
            End Get
            Set
                Me.toelichtingTrendinfoField = value
            End Set
        End Property
        
        Public Property TellerstandControleFout() As RDWFoutMelding
            Get
                Return Me.tellerstandControleFoutField
            End Get
            Set
                Me.tellerstandControleFoutField = value
            End Set
        End Property
        
        Public Property TellerstandFout() As RDWFoutMelding
            Get
                Return Me.tellerstandFoutField
            End Get
            Set
                Me.tellerstandFoutField = value
            End Set
        End Property
        
        Public Property TellerstandHistorieFout() As RDWFoutMelding
            Get
                Return Me.tellerstandHistorieFoutField
            End Get
            Set
                Me.tellerstandHistorieFoutField = value
            End Set
        End Property
        
        Public Property TellerRapportFout() As RDWFoutMelding
            Get
                Return Me.tellerRapportFoutField
            End Get
            Set
                Me.tellerRapportFoutField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body of opvoerenKilometerstand; it returns the request's identifying values along
    ''' with vehicle data, history and outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvoerenKilometerstandAntw
        
        Private rDCNummerField As String
        
        Private kentekenField As String
        
        Private invoerKilometerRegistratieField As KilometerRegistratie
        
        Private voertuigField As VoertuigNAP
        
        Private returnCodeField As String
        
        Private trendbreukField As Boolean
        
        Private ePasNummerField As String
        
        Private ePasEmailAdresField As String
        
        ''' <summary>
        ''' Stays Nothing when the wrapper element is absent; an empty wrapper gives a zero-length
        ''' array.
        ''' </summary>
        Private kilometerRegistratiesField() As KilometerRegistratie
        
        Private rDWBedrijfsnummerField As String
        
        Private rijbewijsnummerField As String
        
        Private tellerstandField As TellerstandSpecificatie
        
        ''' <summary>
        ''' Typed directly as RDWResponseGegevens here, whereas the request declares the base type
        ''' empty for the same element name.
        ''' </summary>
        Private rDWResponseField As RDWResponseGegevens
        
        Private referentieField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        Public Property InvoerKilometerRegistratie() As KilometerRegistratie
            Get
                Return Me.invoerKilometerRegistratieField
            End Get
            Set
                Me.invoerKilometerRegistratieField = value
            End Set
        End Property
        
        Public Property Voertuig() As VoertuigNAP
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
        
        Public Property ReturnCode() As String
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        Public Property Trendbreuk() As Boolean
            Get
                Return Me.trendbreukField
            End Get
            Set
                Me.trendbreukField = value
            End Set
        End Property
        
        Public Property EPasNummer() As String
            Get
                Return Me.ePasNummerField
            End Get
            Set
                Me.ePasNummerField = value
            End Set
        End Property
        
        Public Property EPasEmailAdres() As String
            Get
                Return Me.ePasEmailAdresField
            End Get
            Set
                Me.ePasEmailAdresField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a KilometerRegistraties wrapper holding one KilometerRegistratie element
        ''' per entry; IsNullable False means Nothing entries are skipped instead of written as nil
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property KilometerRegistraties() As KilometerRegistratie()
            Get
                Return Me.kilometerRegistratiesField
            End Get
            Set
                Me.kilometerRegistratiesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDWBedrijfsnummer() As String
            Get
                Return Me.rDWBedrijfsnummerField
            End Get
            Set
                Me.rDWBedrijfsnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Rijbewijsnummer() As String
            Get
                Return Me.rijbewijsnummerField
            End Get
            Set
                Me.rijbewijsnummerField = value
            End Set
        End Property
        
        Public Property Tellerstand() As TellerstandSpecificatie
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property
        
        Public Property RDWResponse() As RDWResponseGegevens
            Get
                Return Me.rDWResponseField
            End Get
            Set
                Me.rDWResponseField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read from an attribute on the response root element, mirroring the request's Referentie.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for aanvragenWeblabel; of its members, only DatumMutatie is optional.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class aanvragenWeblabel
        
        Private rDCNummerField As String
        
        Private kentekenField As String
        
        Private datumMutatieField As Date
        
        ''' <summary>
        ''' Must be True for DatumMutatie to be sent; otherwise the date element is left out
        ''' whatever value it holds.
        ''' </summary>
        Private datumMutatieFieldSpecified As Boolean
        
        Private kilometerstandField As String
        
        Private referentieField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a date only, without a time part, and only when DatumMutatieSpecified is
        ''' True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DatumMutatie() As Date
            Get
                Return Me.datumMutatieField
            End Get
            Set
                Me.datumMutatieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Not serialized itself; XmlSerializer pairs it with DatumMutatie by name.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DatumMutatieSpecified() As Boolean
            Get
                Return Me.datumMutatieFieldSpecified
            End Get
            Set
                Me.datumMutatieFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Digit text for a nonNegativeInteger, kept as String.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Kilometerstand() As String
            Get
                Return Me.kilometerstandField
            End Get
            Set
                Me.kilometerstandField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body of aanvragenWeblabel: identifiers, a return code and an optional Tellersoort.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1015"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class aanvragenWeblabelAntw
        
        Private rDCNummerField As String
        
        Private kentekenField As String
        
        Private returnCodeField As String
        
        Private tellersoortField As Tellersoort
        
        ''' <summary>
        ''' Set by XmlSerializer when Tellersoort was present in the reply; a caller should test it
        ''' before trusting Tellersoort, since an absent element leaves the enum at its zero value.
        ''' </summary>
        Private tellersoortFieldSpecified As Boolean
        
        Private referentieField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        Public Property ReturnCode() As String
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        Public Property Tellersoort() As Tellersoort
            Get
                Return Me.tellersoortField
            End Get
            Set
                Me.tellersoortField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TellersoortSpecified() As Boolean
            Get
                Return Me.tellersoortFieldSpecified
            End Get
            Set
                Me.tellersoortFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read from the response root element's attribute; Nothing when the reply carries no such
        ''' attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
End Namespace

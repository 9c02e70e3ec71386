' Provides a SOAP client for one remote operation, opvragenNAPBepaling, along with the
' XML-serialized header, request, response and completion-event classes it uses. A caller sets
' IdentificatieValue, which the SoapHeader attribute attaches to every call. The caller then calls
' opvragenNAPBepaling synchronously, or opvragenNAPBepalingAsync, whose completion passes through
' a cached callback into the opvragenNAPBepalingCompleted event. The endpoint is read from
' application settings at construction. The Url and UseDefaultCredentials properties share a flag,
' so default credentials that were turned on automatically for a localhost endpoint are turned off
' when the Url moves elsewhere, unless the caller chose them explicitly.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RDC.NAPCheck
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="napconsumentfacade", [Namespace]:="http://nsp.rdc.nl/RDC/diensten")>  _
    Public Class NAPCONSUMENTFACADE
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Backing store for the header object; the SoapHeader attribute on opvragenNAPBepaling
        ''' names IdentificatieValue, so the framework reads this member when building each request.
        ''' </summary>
        Private identificatieValueField As Identificatie
        
        ''' <summary>
        ''' Created on the first asynchronous call and reused by every later one.
        ''' </summary>
        Private opvragenNAPBepalingOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a localhost
        ''' endpoint; the Url setter reverts credentials only in that state.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter, so the endpoint is in place before the
            ' localhost credential rule below is decided.
            Me.Url = My.MySettings.Default.Prinevia_RDW_RDC_NAPCheck_NAPCONSUMENTFACADE
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowing UseDefaultCredentials setter also sets the flag to True, so the
                ' next line must follow it to record that this choice was automatic rather than
                ' the caller's.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set True, so later Url changes never alter
                ' the credentials setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Property IdentificatieValue() As Identificatie
            Get
                Return Me.identificatieValueField
            End Get
            Set
                Me.identificatieValueField = value
            End Set
        End Property
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. For example, if the current host is localhost on
                ' port 8080, the flag is False and the new host is elsewhere, credentials are
                ' turned off; if any condition fails they are left as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check must compare the old URL with
                ' the new one.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, True or False, stops the Url setter from changing
                ' credentials later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only for calls started through opvragenNAPBepalingAsync.
        ''' </summary>
        Public Event opvragenNAPBepalingCompleted As opvragenNAPBepalingCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("IdentificatieValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenNAPBepaling", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenNAPBepaling(<System.Xml.Serialization.XmlElementAttribute("opvragenNAPBepaling", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenNAPBepaling1 As opvragenNAPBepaling) As <System.Xml.Serialization.XmlElementAttribute("opvragenNAPBepalingAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenNAPBepalingAntw
            ' Invoke serializes the single argument as the bare body element and returns the
            ' decoded response parts; element 0 holds the response body.
            Dim results() As Object = Me.Invoke("opvragenNAPBepaling", New Object() {opvragenNAPBepaling1})
            Return CType(results(0),opvragenNAPBepalingAntw)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, which the completion event reports back unchanged.
        ''' </summary>
        Public Overloads Sub opvragenNAPBepalingAsync(ByVal opvragenNAPBepaling1 As opvragenNAPBepaling)
            Me.opvragenNAPBepalingAsync(opvragenNAPBepaling1, Nothing)
        End Sub
        
        Public Overloads Sub opvragenNAPBepalingAsync(ByVal opvragenNAPBepaling1 As opvragenNAPBepaling, ByVal userState As Object)
            If (Me.opvragenNAPBepalingOperationCompleted Is Nothing) Then
                Me.opvragenNAPBepalingOperationCompleted = AddressOf Me.OnopvragenNAPBepalingOperationCompleted
            End If
            ' Returns at once; when the call finishes, the cached callback receives
            ' InvokeCompletedEventArgs carrying the results, error, cancellation flag and user
            ' state.
            Me.InvokeAsync("opvragenNAPBepaling", New Object() {opvragenNAPBepaling1}, Me.opvragenNAPBepalingOperationCompleted, userState)
        End Sub
        
        Private Sub OnopvragenNAPBepalingOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome of the call, including any error, is
            ' discarded.
            If (Not (Me.opvragenNAPBepalingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results are handed over unread, so a failed call surfaces its error only
                ' when the handler reads Result.
                RaiseEvent opvragenNAPBepalingCompleted(Me, New opvragenNAPBepalingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels a pending asynchronous call that was started
        ''' with the same user state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for the host localhost, in any letter case, on port 1024 or above.
        ''' Localhost on port 80 gives False, as does any other host on any port; a string that is
        ''' not an absolute URI makes the Uri constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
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
    
    ''' <summary>
    ''' The SOAP header object sent with each call; its four properties serialize as child elements,
    ''' and IsNullable False means no nil root element is written for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://nsp.rdc.nl/RDC", IsNullable:=false)>  _
    Public Class Identificatie
        Inherits System.Web.Services.Protocols.SoapHeader
        
        Private gebruikersnummerField As String
        
        Private rolField As String
        
        Private routeField As Route
        
        Private transactieIDField As String
        
        Public Property Gebruikersnummer() As String
            Get
                Return Me.gebruikersnummerField
            End Get
            Set
                Me.gebruikersnummerField = value
            End Set
        End Property
        
        Public Property Rol() As String
            Get
                Return Me.rolField
            End Get
            Set
                Me.rolField = value
            End Set
        End Property
        
        Public Property Route() As Route
            Get
                Return Me.routeField
            End Get
            Set
                Me.routeField = value
            End Set
        End Property
        
        Public Property TransactieID() As String
            Get
                Return Me.transactieIDField
            End Get
            Set
                Me.transactieIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The request body; Kenteken and Kilometerstand serialize as child elements, while Referentie
    ''' is written as an attribute on the element itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenNAPBepaling
        
        Private kentekenField As String
        
        Private kilometerstandField As String
        
        Private referentieField As String
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as text, but the schema type is nonNegativeInteger, so a plain digit string such as
        ''' 123456 is expected rather than a formatted or negative value.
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
    ''' The response body returned by opvragenNAPBepaling; Referentie is read from an attribute and
    ''' the other properties from child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenNAPBepalingAntw
        
        Private kentekenField As String
        
        Private kilometerstandField As String
        
        Private tellersoortField As Tellersoort
        
        ''' <summary>
        ''' Backs TellersoortSpecified, which by the XmlSerializer convention records whether the
        ''' Tellersoort element was present.
        ''' </summary>
        Private tellersoortFieldSpecified As Boolean
        
        Private merkField As String
        
        Private modelField As String
        
        Private uitvoeringField As String
        
        Private bouwjaarField As String
        
        Private nAPStatusField As NAPStatus
        
        Private referentieField As String
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Kilometerstand() As String
            Get
                Return Me.kilometerstandField
            End Get
            Set
                Me.kilometerstandField = value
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
        ''' Excluded from the XML itself; when False after deserialization, the Tellersoort element
        ''' was absent and Tellersoort holds its type's default value, so check it before trusting
        ''' Tellersoort.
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
        
        ''' <summary>
        ''' Schema type gYear, so the text holds a year only, for example 2004, not a full date.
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
        
        Public Property NAPStatus() As NAPStatus
            Get
                Return Me.nAPStatusField
            End Get
            Set
                Me.nAPStatusField = value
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
    ''' Carries the outcome of one asynchronous opvragenNAPBepaling call to event handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenNAPBepalingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws if the call failed or was cancelled, before the results
        ''' array is indexed, so handlers should check Error and Cancelled before reading Result.
        ''' </summary>
        Public ReadOnly Property Result() As opvragenNAPBepalingAntw
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),opvragenNAPBepalingAntw)
            End Get
        End Property
    End Class
    
End Namespace

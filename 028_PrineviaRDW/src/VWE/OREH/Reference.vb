' Wraps a SOAP web service in a client proxy class and defines the XML-serializable request and
' response types its operations exchange. Each of the five operations has a blocking method and a
' pair of Async overloads. The blocking method calls Invoke and casts the first result. The Async
' overloads call InvokeAsync and report back through a completion event for that operation. The
' Url and UseDefaultCredentials properties shadow the base ones, so default credentials that were
' switched on for a localhost endpoint are switched off again when the client moves to another
' host, unless a caller set them explicitly. The data classes are plain field-backed properties,
' and their XmlType, XmlElement and XmlInclude attributes decide element names, namespaces,
' nullability and which derived types the serializer accepts in place of a base type.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.OREH
    
    ''' <summary>
    ''' Client proxy: one instance holds the endpoint, the credential state and the cached
    ''' completion delegates. Every operation uses literal, wrapped SOAP messages in the service
    ''' namespace. The XmlInclude attributes register the two base output types so their derived
    ''' instances can be read back from responses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="xmlMode_OREHSoap", [Namespace]:="http://www.xmlMode.net/oreh/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieOutputBase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageOutputBase))>  _
    Public Class xmlMode_OREH
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegates, one per operation. Each is created on the first Async call for
        ''' that operation and reused afterwards, and it forwards to the matching
        ''' On…OperationCompleted method.
        ''' </summary>
        Private VersturenV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersturenV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpvragenV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTransactieMetWOKStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials through this class. While it is
        ''' False, the Url setter may switch default credentials off again when the endpoint leaves
        ''' localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Loads the endpoint from application settings through the shadowed Url setter. For a
        ''' local endpoint it enables default credentials but leaves the explicit flag False, so a
        ''' later move to a remote host undoes that choice. For any other endpoint it sets the flag
        ''' True, so the Url setter will never change credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_OREH_xmlMode_OREH
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property sets the explicit flag to True. The next
                ' line therefore has to run after this one to put the flag back to False.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Reads the current base URL before replacing it. Default credentials are cleared only
        ''' when all of these hold: the client moves from a local endpoint to a non-local one, and
        ''' no one set credentials explicitly. For example, after the constructor loads a localhost
        ''' URL on port 8080, setting a URL for another host makes all three tests true, and
        ''' UseDefaultCredentials becomes False.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to MyBase directly rather than through the shadowed property, so the
                    ' explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here counts as an explicit choice, even one that repeats the current
        ''' value. After it, the Url setter no longer changes credentials.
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
        ''' Each event is raised only on the completion path of the matching Async call. It carries
        ''' the results, error, cancel flag and user state. The blocking methods never raise these
        ''' events.
        ''' </summary>
        Public Event VersturenV2Completed As VersturenV2CompletedEventHandler
        
        Public Event OpvragenV2Completed As OpvragenV2CompletedEventHandler
        
        Public Event VersturenV3Completed As VersturenV3CompletedEventHandler
        
        Public Event OpvragenV3Completed As OpvragenV3CompletedEventHandler
        
        Public Event UpdateTransactieMetWOKStatusCompleted As UpdateTransactieMetWOKStatusCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. Invoke wraps the argument in a versturenv2 element, sends it and returns
        ''' the deserialized response parts, and index 0 holds the xml_out_versturen element.
        ''' Because of IsNullable, a Nothing argument is sent as a nil element and a nil response
        ''' comes back as Nothing. A SOAP fault or a transport error surfaces as an exception from
        ''' Invoke, not as a return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/oreh/versturenv2", RequestElementName:="versturenv2", RequestNamespace:="http://www.xmlMode.net/oreh/", ResponseElementName:="versturenv2Response", ResponseNamespace:="http://www.xmlMode.net/oreh/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersturenV2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_versturen As cOREH_XMLInVersturenV2) As <System.Xml.Serialization.XmlElementAttribute("xml_out_versturen", IsNullable:=true)> cOREH_XMLOutVersturenV2
            Dim results() As Object = Me.Invoke("VersturenV2", New Object() {xml_in_versturen})
            Return CType(results(0),cOREH_XMLOutVersturenV2)
        End Function
        
        ''' <summary>
        ''' Overload without user state. When several calls run at once, use the other overload so
        ''' that completions can be told apart or a single call can be cancelled.
        ''' </summary>
        Public Overloads Sub VersturenV2Async(ByVal xml_in_versturen As cOREH_XMLInVersturenV2)
            Me.VersturenV2Async(xml_in_versturen, Nothing)
        End Sub
        
        Public Overloads Sub VersturenV2Async(ByVal xml_in_versturen As cOREH_XMLInVersturenV2, ByVal userState As Object)
            ' Creates the callback once per instance; later calls reuse the same delegate.
            If (Me.VersturenV2OperationCompleted Is Nothing) Then
                Me.VersturenV2OperationCompleted = AddressOf Me.OnVersturenV2OperationCompleted
            End If
            ' Returns at once. The result arrives later through OnVersturenV2OperationCompleted,
            ' which InvokeAsync posts to the synchronization context it captured when the call
            ' started.
            Me.InvokeAsync("VersturenV2", New Object() {xml_in_versturen}, Me.VersturenV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs boxed as Object. VersturenV2CompletedEvent is the
        ''' backing field VB creates for the event. If no handler is attached, the outcome is
        ''' dropped without notice, and that includes any error.
        ''' </summary>
        Private Sub OnVersturenV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.VersturenV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersturenV2Completed(Me, New VersturenV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as VersturenV2, with the opvragenv2 wrapper. The input type is
        ''' shared with OpvragenV3, and only the response type differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/oreh/opvragenv2", RequestElementName:="opvragenv2", RequestNamespace:="http://www.xmlMode.net/oreh/", ResponseElementName:="opvragenv2Response", ResponseNamespace:="http://www.xmlMode.net/oreh/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenV2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_opvragen As cOREH_XMLInOpvragen) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragen", IsNullable:=true)> cOREH_XMLOutOpvragenV2
            Dim results() As Object = Me.Invoke("OpvragenV2", New Object() {xml_in_opvragen})
            Return CType(results(0),cOREH_XMLOutOpvragenV2)
        End Function
        
        Public Overloads Sub OpvragenV2Async(ByVal xml_in_opvragen As cOREH_XMLInOpvragen)
            Me.OpvragenV2Async(xml_in_opvragen, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates and caches its delegate, then starts the call without waiting, as
        ''' VersturenV2Async does.
        ''' </summary>
        Public Overloads Sub OpvragenV2Async(ByVal xml_in_opvragen As cOREH_XMLInOpvragen, ByVal userState As Object)
            If (Me.OpvragenV2OperationCompleted Is Nothing) Then
                Me.OpvragenV2OperationCompleted = AddressOf Me.OnOpvragenV2OperationCompleted
            End If
            Me.InvokeAsync("OpvragenV2", New Object() {xml_in_opvragen}, Me.OpvragenV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OpvragenV2Completed only when a handler is attached, so an unhandled error goes
        ''' unnoticed.
        ''' </summary>
        Private Sub OnOpvragenV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenV2Completed(Me, New OpvragenV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a VersturenInputV3 request and casts the xml_out_versturen part to
        ''' VersturenOutputV3. That type is one of the types MessageOutputBase registers through
        ''' XmlInclude.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/oreh/versturenv3", RequestElementName:="versturenv3", RequestNamespace:="http://www.xmlMode.net/oreh/", ResponseElementName:="versturenv3Response", ResponseNamespace:="http://www.xmlMode.net/oreh/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersturenV3(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_versturen As VersturenInputV3) As <System.Xml.Serialization.XmlElementAttribute("xml_out_versturen", IsNullable:=true)> VersturenOutputV3
            Dim results() As Object = Me.Invoke("VersturenV3", New Object() {xml_in_versturen})
            Return CType(results(0),VersturenOutputV3)
        End Function
        
        Public Overloads Sub VersturenV3Async(ByVal xml_in_versturen As VersturenInputV3)
            Me.VersturenV3Async(xml_in_versturen, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate caching as the V2 overloads. Each operation keeps its own delegate,
        ''' so completions never cross between operations.
        ''' </summary>
        Public Overloads Sub VersturenV3Async(ByVal xml_in_versturen As VersturenInputV3, ByVal userState As Object)
            If (Me.VersturenV3OperationCompleted Is Nothing) Then
                Me.VersturenV3OperationCompleted = AddressOf Me.OnVersturenV3OperationCompleted
            End If
            Me.InvokeAsync("VersturenV3", New Object() {xml_in_versturen}, Me.VersturenV3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the raw results in VersturenV3CompletedEventArgs before raising the event.
        ''' Handlers read the typed result from those args.
        ''' </summary>
        Private Sub OnVersturenV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.VersturenV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersturenV3Completed(Me, New VersturenV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same input type as OpvragenV2, but the response deserializes into
        ''' OpvragenOutputV3, the other type registered through XmlInclude on MessageOutputBase.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/oreh/opvragenv3", RequestElementName:="opvragenv3", RequestNamespace:="http://www.xmlMode.net/oreh/", ResponseElementName:="opvragenv3Response", ResponseNamespace:="http://www.xmlMode.net/oreh/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpvragenV3(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_opvragen As cOREH_XMLInOpvragen) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragen", IsNullable:=true)> OpvragenOutputV3
            Dim results() As Object = Me.Invoke("OpvragenV3", New Object() {xml_in_opvragen})
            Return CType(results(0),OpvragenOutputV3)
        End Function
        
        Public Overloads Sub OpvragenV3Async(ByVal xml_in_opvragen As cOREH_XMLInOpvragen)
            Me.OpvragenV3Async(xml_in_opvragen, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the opvragenv3 call without waiting. The userState passed here is the value a
        ''' later CancelAsync call must match.
        ''' </summary>
        Public Overloads Sub OpvragenV3Async(ByVal xml_in_opvragen As cOREH_XMLInOpvragen, ByVal userState As Object)
            If (Me.OpvragenV3OperationCompleted Is Nothing) Then
                Me.OpvragenV3OperationCompleted = AddressOf Me.OnOpvragenV3OperationCompleted
            End If
            Me.InvokeAsync("OpvragenV3", New Object() {xml_in_opvragen}, Me.OpvragenV3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OpvragenV3Completed only when a handler is attached, with the user state from the
        ''' original call.
        ''' </summary>
        Private Sub OnOpvragenV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenV3Completed(Me, New OpvragenV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other operations, this parameter has no IsNullable setting, so a Nothing
        ''' argument is left out of the request instead of being sent as nil. The result is read
        ''' from an element named xml_out_opvragen.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/oreh/updatetransactiemetwokstatus", RequestElementName:="updatetransactiemetwokstatus", RequestNamespace:="http://www.xmlMode.net/oreh/", ResponseElementName:="updatetransactiemetwokstatusResponse", ResponseNamespace:="http://www.xmlMode.net/oreh/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateTransactieMetWOKStatus(ByVal xml_in As cTransactieInputBijWOKStatus) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragen", IsNullable:=true)> cTransactieOuputBijWOKStatus
            Dim results() As Object = Me.Invoke("UpdateTransactieMetWOKStatus", New Object() {xml_in})
            Return CType(results(0),cTransactieOuputBijWOKStatus)
        End Function
        
        Public Overloads Sub UpdateTransactieMetWOKStatusAsync(ByVal xml_in As cTransactieInputBijWOKStatus)
            Me.UpdateTransactieMetWOKStatusAsync(xml_in, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its own delegate like the other operations, then starts the
        ''' updatetransactiemetwokstatus call without waiting.
        ''' </summary>
        Public Overloads Sub UpdateTransactieMetWOKStatusAsync(ByVal xml_in As cTransactieInputBijWOKStatus, ByVal userState As Object)
            If (Me.UpdateTransactieMetWOKStatusOperationCompleted Is Nothing) Then
                Me.UpdateTransactieMetWOKStatusOperationCompleted = AddressOf Me.OnUpdateTransactieMetWOKStatusOperationCompleted
            End If
            Me.InvokeAsync("UpdateTransactieMetWOKStatus", New Object() {xml_in}, Me.UpdateTransactieMetWOKStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the completion event only when a handler is attached; otherwise the result and
        ''' any error are dropped.
        ''' </summary>
        Private Sub OnUpdateTransactieMetWOKStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateTransactieMetWOKStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateTransactieMetWOKStatusCompleted(Me, New UpdateTransactieMetWOKStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes straight to the base class. The userState must be the same object that was given
        ''' to an Async overload, and a cancelled call reports Cancelled in its completion event
        ''' instead of results.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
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
    ''' Request body for VersturenV2. Each property becomes a child element in the service
    ''' namespace, and a property left as Nothing is omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class cOREH_XMLInVersturenV2
        
        Private clientField As cClient
        
        Private voertuigField As cVoertuigInputV2
        
        Private koperField As cKoper
        
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        Public Property voertuig() As cVoertuigInputV2
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
        
        Public Property koper() As cKoper
            Get
                Return Me.koperField
            End Get
            Set
                Me.koperField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Client block used in the requests and in the response types below. It groups three parts:
    ''' authenticatie, sessie and referentie. Any part left as Nothing is not written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class cClient
        
        Private authenticatieField As cAuthenticatie
        
        Private sessieField As cSessie
        
        Private referentieField As cClientReferentie
        
        Public Property authenticatie() As cAuthenticatie
            Get
                Return Me.authenticatieField
            End Get
            Set
                Me.authenticatieField = value
            End Set
        End Property
        
        Public Property sessie() As cSessie
            Get
                Return Me.sessieField
            End Get
            Set
                Me.sessieField = value
            End Set
        End Property
        
        Public Property referentie() As cClientReferentie
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the reseller and eindgebruiker parts as child elements of authenticatie.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class cAuthenticatie
        
        Private resellerField As cReseller
        
        Private eindgebruikerField As cEindgebruiker
        
        Public Property reseller() As cReseller
            Get
                Return Me.resellerField
            End Get
            Set
                Me.resellerField = value
            End Set
        End Property
        
        Public Property eindgebruiker() As cEindgebruiker
            Get
                Return Me.eindgebruikerField
            End Get
            Set
                Me.eindgebruikerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Three string elements inside reseller. A Nothing value produces no element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class cReseller
        
        Private klantnummerField As String
        
        Private inlognaamField As String
        
        Private wachtwoordField As String
        
        Public Property klantnummer() As String
            Get
                Return Me.klantnummerField
            End Get
            Set
                Me.klantnummerField = value
            End Set
        End Property
        
        Public Property inlognaam() As String
            Get
                Return Me.inlognaamField
            End Get
            Set
                Me.inlognaamField = value
            End Set
        End Property
        
        Public Property wachtwoord() As String
            Get
                Return Me.wachtwoordField
            End Get
            Set
                Me.wachtwoordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response of UpdateTransactieMetWOKStatus, holding the client block, the login result and a
    ''' Boolean outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class cTransactieOuputBijWOKStatus
        
        Private clientField As cClient
        
        Private loginresultField As cLoginResult
        
        Private resultaatField As Boolean
        
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set
                Me.loginresultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Boolean cannot be Nothing. If a response lacks this element, the value stays False, so
        ''' a missing element reads the same as a negative result.
        ''' </summary>
        Public Property resultaat() As Boolean
            Get
                Return Me.resultaatField
            End Get
            Set
                Me.resultaatField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Login outcome returned inside responses, made of a numeric code and a text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class cLoginResult
        
        Private codeField As Short
        
        Private meldingField As String
        
        ''' <summary>
        ''' Limited to the Short range, -32768 to 32767; a larger number in the XML makes
        ''' deserialization fail.
        ''' </summary>
        Public Property code() As Short
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request of UpdateTransactieMetWOKStatus.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class cTransactieInputBijWOKStatus
        
        Private clientField As cClient
        
        Private referentieidhenField As String
        
        Private datumtijdregistratierdwField As Date
        
        Private transactiecoderdwField As String
        
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        Public Property referentieidhen() As String
            Get
                Return Me.referentieidhenField
            End Get
            Set
                Me.referentieidhenField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date is a value type, so this element is always written. Left unset, it goes out as
        ''' 0001-01-01T00:00:00.
        ''' </summary>
        Public Property datumtijdregistratierdw() As Date
            Get
                Return Me.datumtijdregistratierdwField
            End Get
            Set
                Me.datumtijdregistratierdwField = value
            End Set
        End Property
        
        Public Property transactiecoderdw() As String
            Get
                Return Me.transactiecoderdwField
            End Get
            Set
                Me.transactiecoderdwField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Cannot be created directly. The serializer builds it only as TransactieOutputV3, the derived
    ''' type registered through XmlInclude. It holds the status and message fields that the derived
    ''' transaction output inherits.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieOutputV3))>  _
    Public MustInherit Class TransactieOutputBase
        
        Private statuscodeField As String
        
        Private kortemeldingField As String
        
        Private extrameldingField As String
        
        Private referentieidhenField As String
        
        Public Property statuscode() As String
            Get
                Return Me.statuscodeField
            End Get
            Set
                Me.statuscodeField = value
            End Set
        End Property
        
        Public Property kortemelding() As String
            Get
                Return Me.kortemeldingField
            End Get
            Set
                Me.kortemeldingField = value
            End Set
        End Property
        
        Public Property extramelding() As String
            Get
                Return Me.extrameldingField
            End Get
            Set
                Me.extrameldingField = value
            End Set
        End Property
        
        Public Property referentieidhen() As String
            Get
                Return Me.referentieidhenField
            End Get
            Set
                Me.referentieidhenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Transaction details returned by the V3 operations. It adds registration dates, a transaction
    ''' code and export document fields to the inherited status fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/")>  _
    Public Class TransactieOutputV3
        Inherits TransactieOutputBase
        
        Private datumtijdregistratierdwField As Date
        
        Private datumtijdeerstetoelatingField As Date
        
        Private transactiecoderdwField As String
        
        Private exportkentekenbewijsdeel2documentField As String
        
        Private vervaldatumexportkentekenField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A plain dateTime element, so the time of day is kept, unlike the date-only element that
        ''' follows.
        ''' </summary>
        Public Property datumtijdregistratierdw() As Date
            Get
                Return Me.datumtijdregistratierdwField
            End Get
            Set
                Me.datumtijdregistratierdwField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date writes only the calendar part (xs:date). Any time of day is dropped on
        ''' sending and reads back as midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property datumtijdeerstetoelating() As Date
            Get
                Return Me.datumtijdeerstetoelatingField
            End Get
            Set
                Me.datumtijdeerstetoelatingField = value
            End Set
        End Property
        
        Public Property transactiecoderdw() As String
            Get
                Return Me.transactiecoderdwField
            End Get
            Set
                Me.transactiecoderdwField = value
            End Set
        End Property
        
        Public Property exportkentekenbewijsdeel2document() As String
            Get
                Return Me.exportkentekenbewijsdeel2documentField
            End Get
            Set
                Me.exportkentekenbewijsdeel2documentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable with IsNullable: Nothing is written as an element marked xsi:nil, and such an
        ''' element reads back as Nothing rather than as a default date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=true)>  _
        Public Property vervaldatumexportkenteken() As System.Nullable(Of Date)
            Get
                Return Me.vervaldatumexportkentekenField
            End Get
            Set
                Me.vervaldatumexportkentekenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Shared response shape for the V3 operations. VersturenOutputV3 and OpvragenOutputV3 are
    ''' registered through XmlInclude so the serializer accepts them where this type is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/oreh/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OpvragenOutputV3)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VersturenOutputV3))>  _
    Public Class MessageOutputBase
        
        Private clientField As cClient
        
        Private loginresultField As cLoginResult
        
        Private nieuwsberichtenField() As CNieuwsBericht
        
        Private voertuigField As VoertuigOutputV3
        
        Private transactieField As TransactieOutputV3
        
        Private koperField As cKoper
        
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set
                Me.loginresultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a nieuwsberichten wrapper with one nieuwsbericht child per entry. With
        ''' IsNullable set to False, entries that are Nothing are not written as nil items.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=false)>  _
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                Return Me.nieuwsberichtenField
            End Get
            Set
                Me.nieuwsberichtenField = value
            End Set
        End Property
        
        Public Property voertuig() As VoertuigOutputV3
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared as TransactieOutputV3, so only that derived transaction type can be stored
        ''' here.
        ''' </summary>
        Public Property transactie() As TransactieOutputV3
            Get
                Return Me.transactieField
            End Get
            Set
                Me.transactieField = value
            End Set
        End Property
        
        Public Property koper() As cKoper
            Get
                Return Me.koperField
            End Get
            Set
                Me.koperField = value
            End Set
        End Property
    End Class
    
End Namespace

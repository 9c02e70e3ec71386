' Wraps three SOAP operations, getIsBPMTeruggaafMogelijk, getBPMDoorverkoopComplete and
' getBPMDoorverkoop, behind the wsBPM client, and defines the classes that XmlSerializer turns
' into their request and response bodies. Each operation can be called blocking, which returns the
' typed response, or started with an Async method that later raises a matching Completed event
' through a lazily created callback. Every request object pairs a cClient, which holds the
' authentication, session and reference parts, with one input specific to its operation. Both
' Doorverkoop responses echo the client and add a login result, a news list and a Doorverkoop
' result. The endpoint comes from the application settings. The Url and UseDefaultCredentials
' overrides share one flag, which decides whether moving away from a localhost address may switch
' default credentials off again.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace VWE.BPM
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsBPMSoap", [Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class wsBPM
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one cached completion delegate. It stays Nothing until the first
        ''' Async call for that operation and is then reused for every later call, pointing at the
        ''' matching OperationCompleted method.
        ''' </summary>
        Private getIsBPMTeruggaafMogelijkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getBPMDoorverkoopCompleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getBPMDoorverkoopOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is False only while the constructor switched default credentials on for a localhost
        ''' endpoint. Only in that state may the Url setter undo that automatic choice, and any
        ''' assignment through UseDefaultCredentials sets it to True permanently.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' This uses Me.Url rather than MyBase.Url, so the assignment passes through the
            ' shadowing setter below. The address comes from the application's settings default
            ' and can be replaced after construction.
            Me.Url = Global.Prinevia.RDW.My.MySettings.Default.Prinevia_RDW_VWE_BPM_wsBPM
            ' A localhost address on port 1024 or higher gets default credentials automatically.
            ' The flag is cleared after the assignment because the UseDefaultCredentials setter
            ' itself sets it to True, so swapping these two lines would block the later reset in
            ' Url.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other address marks the credential setting as fixed, so later Url changes
                ' never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the address can undo the constructor's automatic
        ''' credential choice. For example, a client built with a localhost:8080 address has
        ''' UseDefaultCredentials True and the flag False. Assigning a remote host then turns
        ''' default credentials off before storing the address, while moving to another localhost
        ''' address leaves them on.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, no caller has
                ' chosen the setting, and the new address is not local. A caller who assigned
                ' UseDefaultCredentials keeps that value through any change of address.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase so that this automatic reset does not count as an
                    ' explicit choice and the flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the value already in place, counts as an explicit choice and
        ''' stops the Url setter from changing this setting afterwards.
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
        
        '''<remarks/>
        Public Event getIsBPMTeruggaafMogelijkCompleted As getIsBPMTeruggaafMogelijkCompletedEventHandler
        
        '''<remarks/>
        Public Event getBPMDoorverkoopCompleteCompleted As getBPMDoorverkoopCompleteCompletedEventHandler
        
        '''<remarks/>
        Public Event getBPMDoorverkoopCompleted As getBPMDoorverkoopCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/bpm/getIsBPMTeruggaafMogelijk", RequestNamespace:="http://www.xmlMode.net/bpm/", ResponseNamespace:="http://www.xmlMode.net/bpm/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getIsBPMTeruggaafMogelijk(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_teruggaaf_is_mogelijk As cBPM_XMLInBPMTeruggaafMogelijk) As <System.Xml.Serialization.XmlElementAttribute("xml_out_BPMTeruggaafMogelijk", IsNullable:=true)> cBPMTeruggaafMogelijk_XMLOut
            ' Invoke sends the request and blocks until the response arrives. The name must match
            ' this method, whose SoapDocumentMethod attribute supplies the action and namespaces,
            ' and the array holds the arguments in parameter order. SOAP faults and transport
            ' errors come out of this call as exceptions.
            Dim results() As Object = Me.Invoke("getIsBPMTeruggaafMogelijk", New Object() {xml_in_teruggaaf_is_mogelijk})
            ' Element 0 is the deserialized return value. Because the response element is
            ' nillable, it can be Nothing, and the cast then passes Nothing through.
            Return CType(results(0),cBPMTeruggaafMogelijk_XMLOut)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getIsBPMTeruggaafMogelijkAsync(ByVal xml_in_teruggaaf_is_mogelijk As cBPM_XMLInBPMTeruggaafMogelijk)
            ' Starts the call with no userState, so the completion event reports Nothing as its
            ' UserState.
            Me.getIsBPMTeruggaafMogelijkAsync(xml_in_teruggaaf_is_mogelijk, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getIsBPMTeruggaafMogelijkAsync(ByVal xml_in_teruggaaf_is_mogelijk As cBPM_XMLInBPMTeruggaafMogelijk, ByVal userState As Object)
            ' Creates the delegate only once, so repeated Async calls reuse the cached instance.
            If (Me.getIsBPMTeruggaafMogelijkOperationCompleted Is Nothing) Then
                Me.getIsBPMTeruggaafMogelijkOperationCompleted = AddressOf Me.OngetIsBPMTeruggaafMogelijkOperationCompleted
            End If
            ' Returns at once while the base class runs the request in the background. When the
            ' request finishes, the cached callback is posted to the synchronization context that
            ' was current at this call, and userState is carried along so overlapping calls can be
            ' told apart or cancelled.
            Me.InvokeAsync("getIsBPMTeruggaafMogelijk", New Object() {xml_in_teruggaaf_is_mogelijk}, Me.getIsBPMTeruggaafMogelijkOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives an InvokeCompletedEventArgs. getIsBPMTeruggaafMogelijkCompletedEvent is the
        ''' hidden field behind the event declared above, so when no handler is attached the result
        ''' is dropped and no event is raised.
        ''' </summary>
        Private Sub OngetIsBPMTeruggaafMogelijkOperationCompleted(ByVal arg As Object)
            If (Not (Me.getIsBPMTeruggaafMogelijkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes on the whole Results array with the error, the cancellation flag and
                ' userState. A failed or cancelled call still raises the event, so the handler has
                ' to check those before reading the result.
                RaiseEvent getIsBPMTeruggaafMogelijkCompleted(Me, New getIsBPMTeruggaafMogelijkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/bpm/getBPMDoorverkoopComplete", RequestNamespace:="http://www.xmlMode.net/bpm/", ResponseNamespace:="http://www.xmlMode.net/bpm/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getBPMDoorverkoopComplete(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_doorverkoop_complete As cBPM_XMLInBPMDoorverkoopComplete) As <System.Xml.Serialization.XmlElementAttribute("xml_out_BPMDoorverkoopComplete", IsNullable:=true)> cBPMDoorverkoopComplete_XMLOut
            ' Same blocking pattern as getIsBPMTeruggaafMogelijk, sending a
            ' cBPM_XMLInBPMDoorverkoopComplete body under its own SOAP action.
            Dim results() As Object = Me.Invoke("getBPMDoorverkoopComplete", New Object() {xml_in_doorverkoop_complete})
            Return CType(results(0),cBPMDoorverkoopComplete_XMLOut)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getBPMDoorverkoopCompleteAsync(ByVal xml_in_doorverkoop_complete As cBPM_XMLInBPMDoorverkoopComplete)
            Me.getBPMDoorverkoopCompleteAsync(xml_in_doorverkoop_complete, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getBPMDoorverkoopCompleteAsync(ByVal xml_in_doorverkoop_complete As cBPM_XMLInBPMDoorverkoopComplete, ByVal userState As Object)
            ' Has its own cached delegate, separate from the other two operations.
            If (Me.getBPMDoorverkoopCompleteOperationCompleted Is Nothing) Then
                Me.getBPMDoorverkoopCompleteOperationCompleted = AddressOf Me.OngetBPMDoorverkoopCompleteOperationCompleted
            End If
            Me.InvokeAsync("getBPMDoorverkoopComplete", New Object() {xml_in_doorverkoop_complete}, Me.getBPMDoorverkoopCompleteOperationCompleted, userState)
        End Sub
        
        Private Sub OngetBPMDoorverkoopCompleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.getBPMDoorverkoopCompleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only for getBPMDoorverkoopComplete calls, so its handlers never see
                ' results of the other operations.
                RaiseEvent getBPMDoorverkoopCompleteCompleted(Me, New getBPMDoorverkoopCompleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/bpm/getBPMDoorverkoop", RequestNamespace:="http://www.xmlMode.net/bpm/", ResponseNamespace:="http://www.xmlMode.net/bpm/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getBPMDoorverkoop(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal xml_in_doorverkoop As cBPM_XMLInBPMDoorverkoop) As <System.Xml.Serialization.XmlElementAttribute("xml_out_BPMDoorverkoop", IsNullable:=true)> cBPMDoorverkoop_XMLOut
            ' Blocking call for getBPMDoorverkoop. The result element name differs from the other
            ' two operations, and element 0 is read as cBPMDoorverkoop_XMLOut.
            Dim results() As Object = Me.Invoke("getBPMDoorverkoop", New Object() {xml_in_doorverkoop})
            Return CType(results(0),cBPMDoorverkoop_XMLOut)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getBPMDoorverkoopAsync(ByVal xml_in_doorverkoop As cBPM_XMLInBPMDoorverkoop)
            Me.getBPMDoorverkoopAsync(xml_in_doorverkoop, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getBPMDoorverkoopAsync(ByVal xml_in_doorverkoop As cBPM_XMLInBPMDoorverkoop, ByVal userState As Object)
            If (Me.getBPMDoorverkoopOperationCompleted Is Nothing) Then
                Me.getBPMDoorverkoopOperationCompleted = AddressOf Me.OngetBPMDoorverkoopOperationCompleted
            End If
            ' Follows the same pattern as the other Async methods but keeps its own callback field
            ' and event, so completions of different operations stay apart.
            Me.InvokeAsync("getBPMDoorverkoop", New Object() {xml_in_doorverkoop}, Me.getBPMDoorverkoopOperationCompleted, userState)
        End Sub
        
        Private Sub OngetBPMDoorverkoopOperationCompleted(ByVal arg As Object)
            If (Not (Me.getBPMDoorverkoopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getBPMDoorverkoopCompleted(Me, New getBPMDoorverkoopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Aborts the pending asynchronous call that was started with the same userState
            ' object. Shadows republishes the base method, which is protected, as a public member.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as not local and never reaches the Uri
            ' constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' which surfaces from the wsBPM constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cBPM_XMLInBPMTeruggaafMogelijk
        
        ''' <summary>
        ''' Request body for getIsBPMTeruggaafMogelijk. XmlSerializer writes each public property as
        ''' a child element named after the property in the bpm namespace, so renaming a property
        ''' changes what the service receives. A part left Nothing is left out of the XML.
        ''' </summary>
        Private clientField As cClient
        
        Private voertuigField As cVoertuigInput
        
        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property voertuig() As cVoertuigInput
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cClient
        
        ''' <summary>
        ''' Client block sent in every request and echoed by both Doorverkoop responses. It groups
        ''' the authenticatie, sessie and referentie parts, and each is written as a nested element.
        ''' </summary>
        Private authenticatieField As cAuthenticatie
        
        Private sessieField As cSessie
        
        Private referentieField As cClientReferentie
        
        '''<remarks/>
        Public Property authenticatie() As cAuthenticatie
            Get
                Return Me.authenticatieField
            End Get
            Set
                Me.authenticatieField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sessie() As cSessie
            Get
                Return Me.sessieField
            End Get
            Set
                Me.sessieField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property referentie() As cClientReferentie
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cAuthenticatie
        
        ''' <summary>
        ''' Holds the reseller and eindgebruiker parts, each serialized as its own element under
        ''' authenticatie.
        ''' </summary>
        Private resellerField As cReseller
        
        Private eindgebruikerField As cEindgebruiker
        
        '''<remarks/>
        Public Property reseller() As cReseller
            Get
                Return Me.resellerField
            End Get
            Set
                Me.resellerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property eindgebruiker() As cEindgebruiker
            Get
                Return Me.eindgebruikerField
            End Get
            Set
                Me.eindgebruikerField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cReseller
        
        ''' <summary>
        ''' Three plain string elements. Nothing checks their format or length on this side, and a
        ''' property left Nothing is left out of the request.
        ''' </summary>
        Private klantnummerField As String
        
        Private inlognaamField As String
        
        Private wachtwoordField As String
        
        '''<remarks/>
        Public Property klantnummer() As String
            Get
                Return Me.klantnummerField
            End Get
            Set
                Me.klantnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property inlognaam() As String
            Get
                Return Me.inlognaamField
            End Get
            Set
                Me.inlognaamField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property wachtwoord() As String
            Get
                Return Me.wachtwoordField
            End Get
            Set
                Me.wachtwoordField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cBPMDoorverkoop_XMLOut
        
        ''' <summary>
        ''' Response of getBPMDoorverkoop, returned by the blocking call or read in the completion
        ''' handler. Besides the echoed client it carries a login result, an optional news list, a
        ''' voertuig block typed as cDoorverkoopCompleteInput and the Doorverkoop result under
        ''' doorverkoop_output.
        ''' </summary>
        Private clientField As cClient
        
        Private loginresultField As cLoginResult
        
        ''' <summary>
        ''' Read from a nieuwsberichten wrapper element whose children are named nieuwsbericht. The
        ''' array is Nothing when the wrapper is absent and empty when the wrapper has no children.
        ''' </summary>
        Private nieuwsberichtenField() As CNieuwsBericht
        
        Private voertuigField As cDoorverkoopCompleteInput
        
        Private doorverkoop_outputField As Doorverkoop
        
        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set
                Me.loginresultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=false)>  _
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                Return Me.nieuwsberichtenField
            End Get
            Set
                Me.nieuwsberichtenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property voertuig() As cDoorverkoopCompleteInput
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property doorverkoop_output() As Doorverkoop
            Get
                Return Me.doorverkoop_outputField
            End Get
            Set
                Me.doorverkoop_outputField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cLoginResult
        
        ''' <summary>
        ''' code is a Short, so a missing element leaves 0 rather than Nothing, while melding stays
        ''' Nothing when absent.
        ''' </summary>
        Private codeField As Short
        
        Private meldingField As String
        
        '''<remarks/>
        Public Property code() As Short
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class CNieuwsBericht
        
        ''' <summary>
        ''' One news item, filled with its kop and bericht strings from a nieuwsbericht element.
        ''' </summary>
        Private kopField As String
        
        Private berichtField As String
        
        '''<remarks/>
        Public Property kop() As String
            Get
                Return Me.kopField
            End Get
            Set
                Me.kopField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property bericht() As String
            Get
                Return Me.berichtField
            End Get
            Set
                Me.berichtField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cDoorverkoopCompleteInput
        
        ''' <summary>
        ''' Vehicle block used as the input of getBPMDoorverkoopComplete and returned as voertuig by
        ''' both responses. The Integer, Date and Boolean members are value types and are always
        ''' written: an unset amount goes out as 0, an unset date as DateTime.MinValue and the flag
        ''' as False.
        ''' </summary>
        Private kentekenField As String
        
        ''' <summary>
        ''' faktuurbedrag and btwpercentage are whole numbers here, while the Doorverkoop result
        ''' returns both as Double, so fractional parts can only appear in the response.
        ''' </summary>
        Private faktuurbedragField As Integer
        
        Private datumopvragenField As Date
        
        Private btwpercentageField As Integer
        
        Private restbpmopgenomeninfaktuurbedragField As Boolean
        
        '''<remarks/>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property faktuurbedrag() As Integer
            Get
                Return Me.faktuurbedragField
            End Get
            Set
                Me.faktuurbedragField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property datumopvragen() As Date
            Get
                Return Me.datumopvragenField
            End Get
            Set
                Me.datumopvragenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property btwpercentage() As Integer
            Get
                Return Me.btwpercentageField
            End Get
            Set
                Me.btwpercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property restbpmopgenomeninfaktuurbedrag() As Boolean
            Get
                Return Me.restbpmopgenomeninfaktuurbedragField
            End Get
            Set
                Me.restbpmopgenomeninfaktuurbedragField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class Doorverkoop
        
        ''' <summary>
        ''' Result of both Doorverkoop operations. Its element names come from these Pascal-case
        ''' property names, unlike the lower-case names of the input classes, so the two sides
        ''' cannot share one class without changing the XML. Among the numeric members only BrutoBPM
        ''' is an Integer; the others are Double.
        ''' </summary>
        Private resultaatField As Resultaat
        
        Private brutoBPMField As Integer
        
        Private datumEersteToelatingField As Date
        
        Private restBPMOpgenomenInFactuurbedragField As Boolean
        
        Private bTWPercentageField As Double
        
        Private datumOpvragenField As Date
        
        Private faktuurbedragField As Double
        
        Private faktuurExclBPMField As Double
        
        Private faktuurExclBPM_BTWField As Double
        
        Private bTWField As Double
        
        Private restBPMField As Double
        
        Private afschrijvingsPercentageField As Double
        
        ''' <summary>
        ''' Bestelauto and BPMVanToepassing are plain Booleans. A response without these elements
        ''' therefore reads as False, which cannot be told apart from an explicit False.
        ''' </summary>
        Private bestelautoField As Boolean
        
        Private bPMVanToepassingField As Boolean
        
        '''<remarks/>
        Public Property Resultaat() As Resultaat
            Get
                ' Nothing when the response has no Resultaat element, so callers must check it
                ' before reading Code.
                Return Me.resultaatField
            End Get
            Set
                Me.resultaatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BrutoBPM() As Integer
            Get
                Return Me.brutoBPMField
            End Get
            Set
                Me.brutoBPMField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumEersteToelating() As Date
            Get
                Return Me.datumEersteToelatingField
            End Get
            Set
                Me.datumEersteToelatingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RestBPMOpgenomenInFactuurbedrag() As Boolean
            Get
                Return Me.restBPMOpgenomenInFactuurbedragField
            End Get
            Set
                Me.restBPMOpgenomenInFactuurbedragField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BTWPercentage() As Double
            Get
                Return Me.bTWPercentageField
            End Get
            Set
                Me.bTWPercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumOpvragen() As Date
            Get
                Return Me.datumOpvragenField
            End Get
            Set
                Me.datumOpvragenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Faktuurbedrag() As Double
            Get
                Return Me.faktuurbedragField
            End Get
            Set
                Me.faktuurbedragField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FaktuurExclBPM() As Double
            Get
                Return Me.faktuurExclBPMField
            End Get
            Set
                Me.faktuurExclBPMField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FaktuurExclBPM_BTW() As Double
            Get
                Return Me.faktuurExclBPM_BTWField
            End Get
            Set
                Me.faktuurExclBPM_BTWField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BTW() As Double
            Get
                Return Me.bTWField
            End Get
            Set
                Me.bTWField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RestBPM() As Double
            Get
                Return Me.restBPMField
            End Get
            Set
                Me.restBPMField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AfschrijvingsPercentage() As Double
            Get
                Return Me.afschrijvingsPercentageField
            End Get
            Set
                Me.afschrijvingsPercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Bestelauto() As Boolean
            Get
                Return Me.bestelautoField
            End Get
            Set
                Me.bestelautoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BPMVanToepassing() As Boolean
            Get
                Return Me.bPMVanToepassingField
            End Get
            Set
                Me.bPMVanToepassingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class Resultaat
        
        ''' <summary>
        ''' Status of a Doorverkoop result, made of an enumerated Code, a separate integer
        ''' CodeNumber and the text Omschrijving. A code text that ResultaatCode does not define
        ''' makes deserialization of the whole response fail.
        ''' </summary>
        Private codeField As ResultaatCode
        
        Private codeNumberField As Integer
        
        Private omschrijvingField As String
        
        '''<remarks/>
        Public Property Code() As ResultaatCode
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodeNumber() As Integer
            Get
                Return Me.codeNumberField
            End Get
            Set
                Me.codeNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set
                Me.omschrijvingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cDoorverkoopInput
        
        ''' <summary>
        ''' Input of getBPMDoorverkoop. Unlike cDoorverkoopCompleteInput, it has no kenteken and
        ''' takes brutobpm and datumeerstetoelating from the caller. All six members are value
        ''' types, so each one is sent even if it was never assigned.
        ''' </summary>
        Private brutobpmField As Integer
        
        Private datumeerstetoelatingField As Date
        
        Private datumopvragenField As Date
        
        Private btwpercentageField As Integer
        
        Private restbpmopgenomeninfaktuurbedragField As Boolean
        
        Private faktuurbedragField As Integer
        
        '''<remarks/>
        Public Property brutobpm() As Integer
            Get
                Return Me.brutobpmField
            End Get
            Set
                Me.brutobpmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property datumeerstetoelating() As Date
            Get
                Return Me.datumeerstetoelatingField
            End Get
            Set
                Me.datumeerstetoelatingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property datumopvragen() As Date
            Get
                Return Me.datumopvragenField
            End Get
            Set
                Me.datumopvragenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property btwpercentage() As Integer
            Get
                Return Me.btwpercentageField
            End Get
            Set
                Me.btwpercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property restbpmopgenomeninfaktuurbedrag() As Boolean
            Get
                Return Me.restbpmopgenomeninfaktuurbedragField
            End Get
            Set
                Me.restbpmopgenomeninfaktuurbedragField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property faktuurbedrag() As Integer
            Get
                Return Me.faktuurbedragField
            End Get
            Set
                Me.faktuurbedragField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cBPM_XMLInBPMDoorverkoop
        
        ''' <summary>
        ''' Request body for getBPMDoorverkoop, pairing the client block with the doorverkoop_input
        ''' element.
        ''' </summary>
        Private clientField As cClient
        
        Private doorverkoop_inputField As cDoorverkoopInput
        
        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property doorverkoop_input() As cDoorverkoopInput
            Get
                Return Me.doorverkoop_inputField
            End Get
            Set
                Me.doorverkoop_inputField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cBPMDoorverkoopComplete_XMLOut
        
        ''' <summary>
        ''' Response of getBPMDoorverkoopComplete. It has the same shape as cBPMDoorverkoop_XMLOut,
        ''' except that the result is read from doorverkoop_complete_output, so code handling both
        ''' responses must pick the property according to the operation.
        ''' </summary>
        Private clientField As cClient
        
        Private loginresultField As cLoginResult
        
        Private nieuwsberichtenField() As CNieuwsBericht
        
        Private voertuigField As cDoorverkoopCompleteInput
        
        Private doorverkoop_complete_outputField As Doorverkoop
        
        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set
                Me.loginresultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=false)>  _
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                Return Me.nieuwsberichtenField
            End Get
            Set
                Me.nieuwsberichtenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property voertuig() As cDoorverkoopCompleteInput
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property doorverkoop_complete_output() As Doorverkoop
            Get
                Return Me.doorverkoop_complete_outputField
            End Get
            Set
                Me.doorverkoop_complete_outputField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>  _
    Partial Public Class cBPM_XMLInBPMDoorverkoopComplete
        
        ''' <summary>
        ''' Request body for getBPMDoorverkoopComplete. The vehicle data goes in
        ''' doorverkoop_complete_input, which has the same type that both responses return as
        ''' voertuig.
        ''' </summary>
        Private clientField As cClient
        
        Private doorverkoop_complete_inputField As cDoorverkoopCompleteInput
        
        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property doorverkoop_complete_input() As cDoorverkoopCompleteInput
            Get
                Return Me.doorverkoop_complete_inputField
            End Get
            Set
                Me.doorverkoop_complete_inputField = value
            End Set
        End Property
    End Class
    
End Namespace

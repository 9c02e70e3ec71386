' Acts as a client proxy for the EDD SOAP web service. Each remote operation has a blocking method
' that calls Invoke and casts the first result. A pair of Async overloads starts InvokeAsync and
' later raises a typed Completed event. The async path runs from the request through a lazily
' created SendOrPostCallback to the matching On…OperationCompleted handler, which raises the event
' only when a handler is attached. The endpoint comes from application settings. The shadowed Url
' and UseDefaultCredentials properties share one flag so that default credentials are switched on
' for a local endpoint and off again when the client is pointed elsewhere, unless the caller chose
' them.
Option Strict Off
Option Explicit On

Namespace VWE.EDD

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Web.Services.WebServiceBindingAttribute(Name:="xmlMode_EDDSoap", [Namespace]:="http://www.xmlMode.net/edd/"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieOutputBase)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageOutputBase))>
    Partial Public Class xmlMode_EDD
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One cached callback per operation; each starts Nothing, is created on the first async
        ''' call of that operation and is reused by later calls on this instance.
        ''' </summary>
        Private VersturenV2OperationCompleted As System.Threading.SendOrPostCallback

        Private OpvragenV2OperationCompleted As System.Threading.SendOrPostCallback

        Private VersturenV3OperationCompleted As System.Threading.SendOrPostCallback

        Private OpvragenV3OperationCompleted As System.Threading.SendOrPostCallback

        Private OpvragenVrijwaringsbewijsOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateTransactieMetWOKStatusOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once credentials count as decided, either by a caller or by the constructor for a
        ''' non-local endpoint; the Url setter only switches default credentials off while this is
        ''' False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        '''<remarks/>
        Public Sub New()
            MyBase.New()
            ' Endpoint comes from the application setting; the assignment runs through the
            ' shadowed Url setter below.
            Me.Url = My.MySettings.Default.Prinevia_RDW_VWE_EDD_xmlMode_EDD
            ' For a local endpoint, default credentials are switched on automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = True) Then
                Me.UseDefaultCredentials = True
                ' Reset after the shadowed setter above marked the flag True, so these automatic
                ' credentials are dropped again when Url later moves to a remote host; swapping
                ' the two lines would keep them.
                Me.useDefaultCredentialsSetExplicitly = False
            Else
                ' For any other endpoint credentials are left as they are, and the flag stops
                ' later Url changes from touching them.
                Me.useDefaultCredentialsSetExplicitly = True
            End If
        End Sub

        ''' <summary>
        ''' Shadows, so this logic runs only when Url is reached through a reference typed as this
        ''' class; a reference typed as the base class goes straight to the base property.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set(value As String)
                ' Tests the old URL before it is replaced. Moving from localhost on port 8080 to a
                ' remote host while the flag is False turns default credentials off. Moving
                ' between two local endpoints, or any move after the caller set credentials,
                ' leaves them unchanged.
                If (Me.IsLocalFileSystemWebService(MyBase.Url) = True _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = False) _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = False)) Then
                    ' Writes the base property directly so the flag stays False.
                    MyBase.UseDefaultCredentials = False
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadowed so that any caller assignment, True or False, is recorded as an explicit
        ''' choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set(value As Boolean)
                MyBase.UseDefaultCredentials = value
                ' From here on the Url setter leaves credentials alone.
                Me.useDefaultCredentialsSetExplicitly = True
            End Set
        End Property

        '''<remarks/>
        Public Event VersturenV2Completed As VersturenV2CompletedEventHandler

        '''<remarks/>
        Public Event OpvragenV2Completed As OpvragenV2CompletedEventHandler

        '''<remarks/>
        Public Event VersturenV3Completed As VersturenV3CompletedEventHandler

        '''<remarks/>
        Public Event OpvragenV3Completed As OpvragenV3CompletedEventHandler

        '''<remarks/>
        Public Event OpvragenVrijwaringsbewijsCompleted As OpvragenVrijwaringsbewijsCompletedEventHandler

        '''<remarks/>
        Public Event UpdateTransactieMetWOKStatusCompleted As UpdateTransactieMetWOKStatusCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/edd/versturenv2", RequestElementName:="versturenv2", RequestNamespace:="http://www.xmlMode.net/edd/", ResponseElementName:="versturenv2Response", ResponseNamespace:="http://www.xmlMode.net/edd/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function VersturenV2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal xml_in_versturen As cED_XMLInVersturenV2) As <System.Xml.Serialization.XmlElementAttribute("xml_out_versturen", IsNullable:=True)> cED_XMLOutVersturenV2
            ' Invoke finds the operation's SOAP settings by this method name through reflection,
            ' so the string must match the method's own name. Arguments go in an array in
            ' parameter order. With IsNullable on the parameter, a Nothing input is sent as a nil
            ' element.
            Dim results() As Object = Me.Invoke("VersturenV2", New Object() {xml_in_versturen})
            ' Entry 0 of the returned array is the deserialized reply; a nil reply element gives
            ' Nothing.
            Return CType(results(0), cED_XMLOutVersturenV2)
        End Function

        '''<remarks/>
        Public Overloads Sub VersturenV2Async(ByVal xml_in_versturen As cED_XMLInVersturenV2)
            ' Nothing as user state; the overload below does the work.
            Me.VersturenV2Async(xml_in_versturen, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub VersturenV2Async(ByVal xml_in_versturen As cED_XMLInVersturenV2, ByVal userState As Object)
            ' Delegate is created once and reused, so repeated async calls do not allocate a new
            ' callback each time.
            If (Me.VersturenV2OperationCompleted Is Nothing) Then
                Me.VersturenV2OperationCompleted = AddressOf Me.OnVersturenV2OperationCompleted
            End If
            ' Returns at once; when the call finishes, the base class invokes the cached callback
            ' with an InvokeCompletedEventArgs.
            Me.InvokeAsync("VersturenV2", New Object() {xml_in_versturen}, Me.VersturenV2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs once per finished async VersturenV2 call, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnVersturenV2OperationCompleted(ByVal arg As Object)
            ' VersturenV2CompletedEvent is the hidden field VB creates for the event and is
            ' Nothing when no handler is attached; in that case the outcome is dropped without
            ' building an args object.
            If (Not (Me.VersturenV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, error, cancel flag and user state are passed on unchanged, leaving the
                ' check for failure to whoever reads the event args.
                RaiseEvent VersturenV2Completed(Me, New VersturenV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/edd/opvragenv2", RequestElementName:="opvragenv2", RequestNamespace:="http://www.xmlMode.net/edd/", ResponseElementName:="opvragenv2Response", ResponseNamespace:="http://www.xmlMode.net/edd/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function OpvragenV2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal xml_in_opvragen As cED_XMLInOpvragen) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragen", IsNullable:=True)> cED_XMLOutOpvragenV2
            ' Uses the cED_XMLInOpvragen input that OpvragenV3 and OpvragenVrijwaringsbewijs also
            ' take, but casts entry 0 to its own reply type.
            Dim results() As Object = Me.Invoke("OpvragenV2", New Object() {xml_in_opvragen})
            Return CType(results(0), cED_XMLOutOpvragenV2)
        End Function

        '''<remarks/>
        Public Overloads Sub OpvragenV2Async(ByVal xml_in_opvragen As cED_XMLInOpvragen)
            Me.OpvragenV2Async(xml_in_opvragen, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub OpvragenV2Async(ByVal xml_in_opvragen As cED_XMLInOpvragen, ByVal userState As Object)
            ' Lazy creation as for the other operations.
            If (Me.OpvragenV2OperationCompleted Is Nothing) Then
                Me.OpvragenV2OperationCompleted = AddressOf Me.OnOpvragenV2OperationCompleted
            End If
            Me.InvokeAsync("OpvragenV2", New Object() {xml_in_opvragen}, Me.OpvragenV2OperationCompleted, userState)
        End Sub

        Private Sub OnOpvragenV2OperationCompleted(ByVal arg As Object)
            ' Skips raising when nobody listens to OpvragenV2Completed.
            If (Not (Me.OpvragenV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenV2Completed(Me, New OpvragenV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/edd/versturenv3", RequestElementName:="versturenv3", RequestNamespace:="http://www.xmlMode.net/edd/", ResponseElementName:="versturenv3Response", ResponseNamespace:="http://www.xmlMode.net/edd/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function VersturenV3(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal xml_in_versturen As VersturenInputV3) As <System.Xml.Serialization.XmlElementAttribute("xml_out_versturen", IsNullable:=True)> VersturenOutputV3
            ' V3 has its own input and output types, while keeping the xml_in_versturen and
            ' xml_out_versturen element names of V2.
            Dim results() As Object = Me.Invoke("VersturenV3", New Object() {xml_in_versturen})
            Return CType(results(0), VersturenOutputV3)
        End Function

        '''<remarks/>
        Public Overloads Sub VersturenV3Async(ByVal xml_in_versturen As VersturenInputV3)
            Me.VersturenV3Async(xml_in_versturen, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub VersturenV3Async(ByVal xml_in_versturen As VersturenInputV3, ByVal userState As Object)
            If (Me.VersturenV3OperationCompleted Is Nothing) Then
                Me.VersturenV3OperationCompleted = AddressOf Me.OnVersturenV3OperationCompleted
            End If
            ' Completion comes back through OnVersturenV3OperationCompleted.
            Me.InvokeAsync("VersturenV3", New Object() {xml_in_versturen}, Me.VersturenV3OperationCompleted, userState)
        End Sub

        Private Sub OnVersturenV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.VersturenV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersturenV3Completed(Me, New VersturenV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/edd/opvragenv3", RequestElementName:="opvragenv3", RequestNamespace:="http://www.xmlMode.net/edd/", ResponseElementName:="opvragenv3Response", ResponseNamespace:="http://www.xmlMode.net/edd/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function OpvragenV3(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal xml_in_opvragen As cED_XMLInOpvragen) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragen", IsNullable:=True)> OpvragenOutputV3
            ' Same input as OpvragenV2 and the same xml_out_opvragen reply element, but the reply
            ' is deserialized as OpvragenOutputV3.
            Dim results() As Object = Me.Invoke("OpvragenV3", New Object() {xml_in_opvragen})
            Return CType(results(0), OpvragenOutputV3)
        End Function

        '''<remarks/>
        Public Overloads Sub OpvragenV3Async(ByVal xml_in_opvragen As cED_XMLInOpvragen)
            Me.OpvragenV3Async(xml_in_opvragen, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub OpvragenV3Async(ByVal xml_in_opvragen As cED_XMLInOpvragen, ByVal userState As Object)
            If (Me.OpvragenV3OperationCompleted Is Nothing) Then
                Me.OpvragenV3OperationCompleted = AddressOf Me.OnOpvragenV3OperationCompleted
            End If
            Me.InvokeAsync("OpvragenV3", New Object() {xml_in_opvragen}, Me.OpvragenV3OperationCompleted, userState)
        End Sub

        Private Sub OnOpvragenV3OperationCompleted(ByVal arg As Object)
            ' Raises OpvragenV3Completed only when a handler is attached.
            If (Not (Me.OpvragenV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenV3Completed(Me, New OpvragenV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/edd/opvragenvrijwaringsbewijs", RequestElementName:="opvragenvrijwaringsbewijs", RequestNamespace:="http://www.xmlMode.net/edd/", ResponseElementName:="opvragenvrijwaringsbewijsResponse", ResponseNamespace:="http://www.xmlMode.net/edd/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function OpvragenVrijwaringsbewijs(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal xml_in_opvragen As cED_XMLInOpvragen) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragendocumentdata", IsNullable:=True)> OpvragenDocumentDataOutput
            ' The reply element here is xml_out_opvragendocumentdata, unlike the xml_out_opvragen
            ' of the other query operations; the cast to OpvragenDocumentDataOutput depends on
            ' that mapping.
            Dim results() As Object = Me.Invoke("OpvragenVrijwaringsbewijs", New Object() {xml_in_opvragen})
            Return CType(results(0), OpvragenDocumentDataOutput)
        End Function

        '''<remarks/>
        Public Overloads Sub OpvragenVrijwaringsbewijsAsync(ByVal xml_in_opvragen As cED_XMLInOpvragen)
            Me.OpvragenVrijwaringsbewijsAsync(xml_in_opvragen, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub OpvragenVrijwaringsbewijsAsync(ByVal xml_in_opvragen As cED_XMLInOpvragen, ByVal userState As Object)
            If (Me.OpvragenVrijwaringsbewijsOperationCompleted Is Nothing) Then
                Me.OpvragenVrijwaringsbewijsOperationCompleted = AddressOf Me.OnOpvragenVrijwaringsbewijsOperationCompleted
            End If
            ' The operation name passed here must equal the method name above, as with the
            ' blocking call.
            Me.InvokeAsync("OpvragenVrijwaringsbewijs", New Object() {xml_in_opvragen}, Me.OpvragenVrijwaringsbewijsOperationCompleted, userState)
        End Sub

        Private Sub OnOpvragenVrijwaringsbewijsOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpvragenVrijwaringsbewijsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpvragenVrijwaringsbewijsCompleted(Me, New OpvragenVrijwaringsbewijsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.xmlMode.net/edd/updatetransactiemetwokstatus", RequestElementName:="updatetransactiemetwokstatus", RequestNamespace:="http://www.xmlMode.net/edd/", ResponseElementName:="updatetransactiemetwokstatusResponse", ResponseNamespace:="http://www.xmlMode.net/edd/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function UpdateTransactieMetWOKStatus(ByVal xml_in As cTransactieInputBijWOKStatus) As <System.Xml.Serialization.XmlElementAttribute("xml_out_opvragen", IsNullable:=True)> cTransactieOuputBijWOKStatus
            ' Unlike the other operations, the input parameter has no IsNullable setting, so
            ' passing Nothing omits the element from the request instead of sending a nil one.
            Dim results() As Object = Me.Invoke("UpdateTransactieMetWOKStatus", New Object() {xml_in})
            Return CType(results(0), cTransactieOuputBijWOKStatus)
        End Function

        '''<remarks/>
        Public Overloads Sub UpdateTransactieMetWOKStatusAsync(ByVal xml_in As cTransactieInputBijWOKStatus)
            Me.UpdateTransactieMetWOKStatusAsync(xml_in, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub UpdateTransactieMetWOKStatusAsync(ByVal xml_in As cTransactieInputBijWOKStatus, ByVal userState As Object)
            ' Lazy creation as for the other operations.
            If (Me.UpdateTransactieMetWOKStatusOperationCompleted Is Nothing) Then
                Me.UpdateTransactieMetWOKStatusOperationCompleted = AddressOf Me.OnUpdateTransactieMetWOKStatusOperationCompleted
            End If
            Me.InvokeAsync("UpdateTransactieMetWOKStatus", New Object() {xml_in}, Me.UpdateTransactieMetWOKStatusOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateTransactieMetWOKStatusOperationCompleted(ByVal arg As Object)
            ' Raises UpdateTransactieMetWOKStatusCompleted only when a handler is attached.
            If (Not (Me.UpdateTransactieMetWOKStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateTransactieMetWOKStatusCompleted(Me, New UpdateTransactieMetWOKStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Stops the pending async call that was started with the same userState object.
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or empty input gives False before any parsing.
            If ((url Is Nothing) _
                        OrElse (url Is String.Empty)) Then
                Return False
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, so a bad
            ' setting value fails here, during construction or Url assignment.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold; a localhost URL without an explicit port uses its
            ' scheme's default port, which is below 1024 for http and https.
            If ((wsUri.Port >= 1024) _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return True
            End If
            Return False
        End Function

    End Class

End Namespace

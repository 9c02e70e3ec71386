' Calls the opvragenBpmGegevens SOAP operation and defines the XML-serializable request, response
' and vehicle types it exchanges. The BPM client reads its endpoint from application settings. Its
' shadowed Url and UseDefaultCredentials properties share one flag: default credentials are turned
' on for a localhost endpoint at port 1024 or above, and withdrawn when the constructor, not a
' caller, chose them and the URL later moves off localhost. A synchronous call returns the first
' Invoke result cast to opvragenBpmGegevensAntw. An asynchronous call goes through InvokeAsync and
' a lazily cached callback that raises opvragenBpmGegevensCompleted, whose Result property
' rethrows a stored error or cancellation when read.
Option Strict On
Option Explicit On


Namespace RDC.BPM
    
    ''' <summary>
    ''' Client for the binding named bpm; Invoke and InvokeAsync come from the WSE 3
    ''' WebServicesClientProtocol base, which performs the HTTP SOAP exchange against Url.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="bpm", [Namespace]:="http://nsp.rdc.nl/RDC/diensten")>  _
    Public Class BPM
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Completion delegate, created on the first asynchronous call and then reused by every
        ''' later one on this instance.
        ''' </summary>
        Private opvragenBpmGegevensOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only after the constructor itself enabled default credentials for a local URL; the
        ''' UseDefaultCredentials setter and a non-local starting URL make it True. The Url setter
        ''' reads it to decide whether it may clear those credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment runs through the shadowed Url setter while the flag still holds its
            ' default False, so whether that setter clears credentials here depends only on the
            ' previous base URL and the settings value.
            Me.Url = My.MySettings.Default.Prinevia_RDW_RDC_BPM_BPM
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowed setter, which also sets the flag to True.
                Me.UseDefaultCredentials = true
                ' Has to follow the line above: resetting the flag marks the credentials as the
                ' constructor's choice, so a later move to a non-local URL withdraws them.
                ' Swapping the two lines would leave the flag True and the credentials on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote starting URL the flag is True, so later Url changes never touch the
                ' credential setting automatically.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that a URL change can undo default credentials that were switched
        ''' on only because the old endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: old URL local, credentials not chosen by a caller,
                ' new URL not local. Example: built with a localhost URL on port 8080, then set to
                ' a URL on another host gives True, True, True, so default credentials are turned
                ' off before the new URL is stored. Because AndAlso short-circuits, the new value
                ' is parsed only when the first two tests pass; a malformed value throws from here
                ' in that case and is otherwise stored without being parsed here.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly; going through the shadowed setter would
                    ' set the flag True and mark the change as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property to record that the value was set deliberately, whether True or
        ''' False, so the Url setter stops managing it.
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
        ''' Raised when an asynchronous call ends, whether it succeeded, failed or was cancelled;
        ''' the outcome is read from the event arguments.
        ''' </summary>
        Public Event opvragenBpmGegevensCompleted As opvragenBpmGegevensCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with bare parameters: the request object itself becomes the SOAP body
        ''' element opvragenBpmGegevens in the RDC namespace, and the reply is read from the
        ''' opvragenBpmGegevensAntw element, so both element names must match the service contract.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("opvragenBpmGegevens", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function opvragenBpmGegevens(<System.Xml.Serialization.XmlElementAttribute("opvragenBpmGegevens", [Namespace]:="http://nsp.rdc.nl/RDC")> ByVal opvragenBpmGegevens1 As opvragenBpmGegevens) As <System.Xml.Serialization.XmlElementAttribute("opvragenBpmGegevensAntw", [Namespace]:="http://nsp.rdc.nl/RDC")> opvragenBpmGegevensAntw
            ' Blocks until the reply arrives; a SOAP fault or transport failure surfaces as an
            ' exception from Invoke instead of a result. The first array entry holds the
            ' deserialized return value.
            Dim results() As Object = Me.Invoke("opvragenBpmGegevens", New Object() {opvragenBpmGegevens1})
            Return CType(results(0),opvragenBpmGegevensAntw)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state, which then comes back as the UserState of the completed
        ''' event.
        ''' </summary>
        Public Overloads Sub opvragenBpmGegevensAsync(ByVal opvragenBpmGegevens1 As opvragenBpmGegevens)
            Me.opvragenBpmGegevensAsync(opvragenBpmGegevens1, Nothing)
        End Sub
        
        Public Overloads Sub opvragenBpmGegevensAsync(ByVal opvragenBpmGegevens1 As opvragenBpmGegevens, ByVal userState As Object)
            ' Creates the delegate once per instance; later calls reuse it.
            If (Me.opvragenBpmGegevensOperationCompleted Is Nothing) Then
                Me.opvragenBpmGegevensOperationCompleted = AddressOf Me.OnopvragenBpmGegevensOperationCompleted
            End If
            ' Returns without waiting; userState travels with the call so CancelAsync can target
            ' it and the handler can tell calls apart.
            Me.InvokeAsync("opvragenBpmGegevens", New Object() {opvragenBpmGegevens1}, Me.opvragenBpmGegevensOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback handed to InvokeAsync; its argument is the base class's
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnopvragenBpmGegevensOperationCompleted(ByVal arg As Object)
            ' opvragenBpmGegevensCompletedEvent is the backing delegate Visual Basic creates for
            ' the event; it is Nothing when no handler is attached, and then the result is
            ' dropped.
            If (Not (Me.opvragenBpmGegevensCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results array unconverted; the typed cast happens only when a
                ' handler reads Result.
                RaiseEvent opvragenBpmGegevensCompleted(Me, New opvragenBpmGegevensCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call started with the same userState by forwarding to
        ''' the base class.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for relative or malformed text, so such a URL
            ' makes the constructor or Url setter throw rather than return False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for opvragenBpmGegevens; as an anonymous XML type it has no type name of its
    ''' own in the schema and is written under the element name set on the operation parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenBpmGegevens
        
        Private rDCNummerField As String
        
        Private kentekenField As String
        
        Private meldcodeField As String
        
        Private inruildatumField As Date
        
        Private referentieField As String
        
        ''' <summary>
        ''' Kept as a String though typed in the schema as nonNegativeInteger, so values beyond the
        ''' range of Long still fit.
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
        
        Public Property Meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date makes the serializer write only the calendar date, dropping any time of
        ''' day; as Date is a value type with no Specified flag, an unset value is still sent, as
        ''' 0001-01-01.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Inruildatum() As Date
            Get
                Return Me.inruildatumField
            End Get
            Set
                Me.inruildatumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an attribute on the request element rather than as a child element; the
        ''' serializer leaves the attribute out when it is Nothing.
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
    ''' Holds eleven status values, each paired with a Specified flag. XmlSerializer writes a status
    ''' element only when its flag is True and sets the flag when it reads that element, so a False
    ''' flag means the status was absent from the reply, not that it has its default value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class VoertuigStatussen
        
        Private statusBedrijfsvoorraadField As VoertuigStatus
        
        Private statusBedrijfsvoorraadFieldSpecified As Boolean
        
        Private statusBijzonderhedenField As VoertuigStatus
        
        Private statusBijzonderhedenFieldSpecified As Boolean
        
        Private statusExportField As VoertuigStatus
        
        Private statusExportFieldSpecified As Boolean
        
        Private statusGestolenField As VoertuigStatus
        
        Private statusGestolenFieldSpecified As Boolean
        
        Private statusKeuringField As VoertuigStatus
        
        Private statusKeuringFieldSpecified As Boolean
        
        Private statusOngeldigField As VoertuigStatus
        
        Private statusOngeldigFieldSpecified As Boolean
        
        Private statusRTLField As VoertuigStatus
        
        Private statusRTLFieldSpecified As Boolean
        
        Private statusSloopField As VoertuigStatus
        
        Private statusSloopFieldSpecified As Boolean
        
        Private statusVervallenField As VoertuigStatus
        
        Private statusVervallenFieldSpecified As Boolean
        
        Private statusVervangingField As VoertuigStatus
        
        Private statusVervangingFieldSpecified As Boolean
        
        Private statusVerkoopField As VoertuigStatus
        
        Private statusVerkoopFieldSpecified As Boolean
        
        Public Property StatusBedrijfsvoorraad() As VoertuigStatus
            Get
                Return Me.statusBedrijfsvoorraadField
            End Get
            Set
                Me.statusBedrijfsvoorraadField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag out of the XML; the serializer links it to
        ''' StatusBedrijfsvoorraad by the Specified name suffix, so renaming either side breaks the
        ''' link.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusBedrijfsvoorraadSpecified() As Boolean
            Get
                Return Me.statusBedrijfsvoorraadFieldSpecified
            End Get
            Set
                Me.statusBedrijfsvoorraadFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusBijzonderheden() As VoertuigStatus
            Get
                Return Me.statusBijzonderhedenField
            End Get
            Set
                Me.statusBijzonderhedenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusBijzonderhedenSpecified() As Boolean
            Get
                Return Me.statusBijzonderhedenFieldSpecified
            End Get
            Set
                Me.statusBijzonderhedenFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusExport() As VoertuigStatus
            Get
                Return Me.statusExportField
            End Get
            Set
                Me.statusExportField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusExportSpecified() As Boolean
            Get
                Return Me.statusExportFieldSpecified
            End Get
            Set
                Me.statusExportFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusGestolen() As VoertuigStatus
            Get
                Return Me.statusGestolenField
            End Get
            Set
                Me.statusGestolenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusGestolenSpecified() As Boolean
            Get
                Return Me.statusGestolenFieldSpecified
            End Get
            Set
                Me.statusGestolenFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusKeuring() As VoertuigStatus
            Get
                Return Me.statusKeuringField
            End Get
            Set
                Me.statusKeuringField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusKeuringSpecified() As Boolean
            Get
                Return Me.statusKeuringFieldSpecified
            End Get
            Set
                Me.statusKeuringFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusOngeldig() As VoertuigStatus
            Get
                Return Me.statusOngeldigField
            End Get
            Set
                Me.statusOngeldigField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusOngeldigSpecified() As Boolean
            Get
                Return Me.statusOngeldigFieldSpecified
            End Get
            Set
                Me.statusOngeldigFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusRTL() As VoertuigStatus
            Get
                Return Me.statusRTLField
            End Get
            Set
                Me.statusRTLField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusRTLSpecified() As Boolean
            Get
                Return Me.statusRTLFieldSpecified
            End Get
            Set
                Me.statusRTLFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusSloop() As VoertuigStatus
            Get
                Return Me.statusSloopField
            End Get
            Set
                Me.statusSloopField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusSloopSpecified() As Boolean
            Get
                Return Me.statusSloopFieldSpecified
            End Get
            Set
                Me.statusSloopFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusVervallen() As VoertuigStatus
            Get
                Return Me.statusVervallenField
            End Get
            Set
                Me.statusVervallenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusVervallenSpecified() As Boolean
            Get
                Return Me.statusVervallenFieldSpecified
            End Get
            Set
                Me.statusVervallenFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusVervanging() As VoertuigStatus
            Get
                Return Me.statusVervangingField
            End Get
            Set
                Me.statusVervangingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusVervangingSpecified() As Boolean
            Get
                Return Me.statusVervangingFieldSpecified
            End Get
            Set
                Me.statusVervangingFieldSpecified = value
            End Set
        End Property
        
        Public Property StatusVerkoop() As VoertuigStatus
            Get
                Return Me.statusVerkoopField
            End Get
            Set
                Me.statusVerkoopField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When adding a status, add both the value property and a Specified twin named the same
        ''' way, or the serializer has no flag to consult for it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusVerkoopSpecified() As Boolean
            Get
                Return Me.statusVerkoopFieldSpecified
            End Get
            Set
                Me.statusVerkoopFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Vehicle record nested in the reply as VoertuigGegevens, holding the BPM amount and the set
    ''' of statuses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class VoertuigBpm
        
        Private merkField As String
        
        Private modelField As String
        
        Private uitvoeringField As String
        
        Private datumEersteInschrijvingField As Date
        
        Private bouwjaarField As String
        
        Private brandstofcodeField As Brandstofcode
        
        Private bPMBedragField As Decimal
        
        Private kentekenbewijsDuplicatenField As String
        
        Private codeFiscaleAfschrijvingField As String
        
        Private voertuigStatusField As VoertuigStatussen
        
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
        ''' Serialized as a date without time; Date cannot be Nothing, so a missing element reads
        ''' back as 0001-01-01.
        ''' </summary>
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
        ''' Kept as a String holding an XSD gYear value, because XmlSerializer maps gYear only to
        ''' String; no conversion to a number takes place.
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
        ''' No Specified flag, so an absent element leaves 0, which cannot be told apart from a real
        ''' zero amount.
        ''' </summary>
        Public Property BPMBedrag() As Decimal
            Get
                Return Me.bPMBedragField
            End Get
            Set
                Me.bPMBedragField = value
            End Set
        End Property
        
        ''' <summary>
        ''' String with XSD nonNegativeInteger type, handled like RDCNummer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property KentekenbewijsDuplicaten() As String
            Get
                Return Me.kentekenbewijsDuplicatenField
            End Get
            Set
                Me.kentekenbewijsDuplicatenField = value
            End Set
        End Property
        
        Public Property CodeFiscaleAfschrijving() As String
            Get
                Return Me.codeFiscaleAfschrijvingField
            End Get
            Set
                Me.codeFiscaleAfschrijvingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element is named VoertuigStatus while its type is the plural VoertuigStatussen; the
        ''' property is Nothing when the reply has no such element.
        ''' </summary>
        Public Property VoertuigStatus() As VoertuigStatussen
            Get
                Return Me.voertuigStatusField
            End Get
            Set
                Me.voertuigStatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply to opvragenBpmGegevens: the request's fields plus the open BPM amount and the vehicle
    ''' record, all read by XmlSerializer from the opvragenBpmGegevensAntw element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenBpmGegevensAntw
        
        Private rDCNummerField As String
        
        Private kentekenField As String
        
        Private meldcodeField As String
        
        Private inruildatumField As Date
        
        ''' <summary>
        ''' Decimal with no Specified flag: a reply without this element yields 0.
        ''' </summary>
        Private openstaandBPMBedragField As Decimal
        
        ''' <summary>
        ''' Nothing when the element is absent, so check it before reading its members.
        ''' </summary>
        Private voertuigGegevensField As VoertuigBpm
        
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
        
        Public Property Meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Inruildatum() As Date
            Get
                Return Me.inruildatumField
            End Get
            Set
                Me.inruildatumField = value
            End Set
        End Property
        
        Public Property OpenstaandBPMBedrag() As Decimal
            Get
                Return Me.openstaandBPMBedragField
            End Get
            Set
                Me.openstaandBPMBedragField = value
            End Set
        End Property
        
        Public Property VoertuigGegevens() As VoertuigBpm
            Get
                Return Me.voertuigGegevensField
            End Get
            Set
                Me.voertuigGegevensField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read from an attribute on the reply element, mirroring the request's Referentie.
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
    ''' Typed completion arguments for the asynchronous call, built by
    ''' OnopvragenBpmGegevensOperationCompleted from the base InvokeCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenBpmGegevensCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept as the raw array; conversion waits until Result is read.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As opvragenBpmGegevensAntw
            Get
                ' Throws before any cast when the call failed or was cancelled: the base class
                ' raises InvalidOperationException on cancellation and wraps the stored error in a
                ' TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' The first entry is the deserialized reply, as in the synchronous call.
                Return CType(Me.results(0),opvragenBpmGegevensAntw)
            End Get
        End Property
    End Class
End Namespace

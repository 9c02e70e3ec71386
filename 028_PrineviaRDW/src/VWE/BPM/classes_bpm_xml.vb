' Defines the XML-serializable shapes exchanged with the BPM web service, plus event-argument
' types that deliver the results of its asynchronous calls. The data classes are plain property
' bags. XmlSerializer writes each public property as a child element in the service's XML
' namespace and reads it back the same way. cBPMTeruggaafMogelijk_XMLOut nests a client, a login
' result, a list of news items and a vehicle under one reply. Each completed-event-args class
' keeps the raw results array handed over by the SOAP layer and exposes its first entry, typed,
' through Result only after checking for failure or cancellation.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.BPM

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>
    Partial Public Class cBPMTeruggaafMogelijk_XMLOut

        ''' <summary>
        ''' Client part of the reply; when the element is absent on deserialization this stays
        ''' Nothing, so callers must check before reading its members.
        ''' </summary>
        Private clientField As cClient

        ''' <summary>
        ''' Outcome of the login nested in the reply as its own element; like the client it stays
        ''' Nothing when the element is missing.
        ''' </summary>
        Private loginresultField As cLoginResult

        ''' <summary>
        ''' News items, serialized as a wrapper element holding one "nieuwsbericht" element per
        ''' entry, as set by the attribute on the property; because IsNullable is False, Nothing
        ''' entries are skipped rather than written as nil elements, and a missing wrapper leaves
        ''' this field Nothing.
        ''' </summary>
        Private nieuwsberichtenField() As CNieuwsBericht

        ''' <summary>
        ''' Vehicle data of the reply, typed as cVoertuigInput, which carries only the kenteken
        ''' string.
        ''' </summary>
        Private voertuigField As cVoertuigInput

        ''' <summary>
        ''' Answer flag of the reply; being a value type it reads False when the element is absent,
        ''' so a missing answer cannot be told apart from an explicit False.
        ''' </summary>
        Private bpmteruggaafmogeljikField As Boolean

        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set(ByVal value As cClient)
                Me.clientField = value
            End Set
        End Property

        '''<remarks/>
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set(ByVal value As cLoginResult)
                Me.loginresultField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=False)>
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                Return Me.nieuwsberichtenField
            End Get
            Set(ByVal value As CNieuwsBericht())
                ' Stores the array reference as given, so later changes to the caller's array show
                ' up in this object.
                Me.nieuwsberichtenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voertuig() As cVoertuigInput
            Get
                Return Me.voertuigField
            End Get
            Set(ByVal value As cVoertuigInput)
                Me.voertuigField = value
            End Set
        End Property

        '''<remarks/>
        Public Property bpmteruggaafmogeljik() As Boolean
            Get
                Return Me.bpmteruggaafmogeljikField
            End Get
            Set(ByVal value As Boolean)
                Me.bpmteruggaafmogeljikField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>
    Partial Public Class cVoertuigInput

        ''' <summary>
        ''' Sole member of the vehicle element, serialized as a kenteken child element and left
        ''' Nothing when that element is absent.
        ''' </summary>
        Private kentekenField As String

        '''<remarks/>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>
    Partial Public Class cClientReferentie

        ''' <summary>
        ''' Free-text value of a client reference, serialized as a single info element; no length or
        ''' format is enforced here.
        ''' </summary>
        Private infoField As String

        '''<remarks/>
        Public Property info() As String
            Get
                Return Me.infoField
            End Get
            Set(ByVal value As String)
                Me.infoField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>
    Partial Public Class cSessie

        ''' <summary>
        ''' Session key carried in a session element; the type does no validation or expiry handling
        ''' of its own.
        ''' </summary>
        Private sessionkeyField As String

        '''<remarks/>
        Public Property sessionkey() As String
            Get
                Return Me.sessionkeyField
            End Get
            Set(ByVal value As String)
                Me.sessionkeyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/bpm/")>
    Partial Public Class cEindgebruiker

        ''' <summary>
        ''' Customer number kept as a string, so leading zeros and non-digit characters pass through
        ''' unchanged.
        ''' </summary>
        Private klantnummerField As String

        ''' <summary>
        ''' Login name, password and easykeycode below are stored as given and serialized as
        ''' separate text elements; nothing in this class checks or transforms them.
        ''' </summary>
        Private inlognaamField As String

        Private wachtwoordField As String

        Private easykeycodeField As String

        '''<remarks/>
        Public Property klantnummer() As String
            Get
                Return Me.klantnummerField
            End Get
            Set(ByVal value As String)
                Me.klantnummerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property inlognaam() As String
            Get
                Return Me.inlognaamField
            End Get
            Set(ByVal value As String)
                Me.inlognaamField = value
            End Set
        End Property

        '''<remarks/>
        Public Property wachtwoord() As String
            Get
                Return Me.wachtwoordField
            End Get
            Set(ByVal value As String)
                Me.wachtwoordField = value
            End Set
        End Property

        '''<remarks/>
        Public Property easykeycode() As String
            Get
                Return Me.easykeycodeField
            End Get
            Set(ByVal value As String)
                Me.easykeycodeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class getIsBPMTeruggaafMogelijkCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw results array from the SOAP layer; entry 0 holds the deserialized return value of
        ''' the call.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in the same assembly can build these args; exception, cancel flag
        ''' and user state go to the base class, which keeps them for the Result check.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As cBPMTeruggaafMogelijk_XMLOut
            Get
                ' Throws when the stored error is set or the call was cancelled, so results is
                ' indexed only for a call that succeeded and a failure is never mistaken for a
                ' Nothing reply.
                Me.RaiseExceptionIfNecessary()
                ' Late-bound cast under Option Strict Off; a Nothing entry comes back as Nothing,
                ' while an entry of another type throws InvalidCastException.
                Return CType(Me.results(0), cBPMTeruggaafMogelijk_XMLOut)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class getBPMDoorverkoopCompleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As cBPMDoorverkoopComplete_XMLOut
            Get
                ' Same guard as in the other args classes: reading Result after a failed or
                ' cancelled call throws instead of returning Nothing.
                Me.RaiseExceptionIfNecessary()
                ' Entry 0 is cast to cBPMDoorverkoopComplete_XMLOut; the object placed there must
                ' be of that type or the cast throws.
                Return CType(Me.results(0), cBPMDoorverkoopComplete_XMLOut)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class getBPMDoorverkoopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As cBPMDoorverkoop_XMLOut
            Get
                ' Guard against reading a reply from a failed or cancelled call.
                Me.RaiseExceptionIfNecessary()
                ' Entry 0 is cast to cBPMDoorverkoop_XMLOut, the reply type of this operation.
                Return CType(Me.results(0), cBPMDoorverkoop_XMLOut)
            End Get
        End Property
    End Class
End Namespace

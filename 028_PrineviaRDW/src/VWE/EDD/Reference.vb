' Defines the data shapes that are exchanged as XML with a SOAP web service, and the argument
' objects handed to handlers when its asynchronous calls finish. The four c-prefixed input classes
' are plain property bags: each public property reads and writes one private field, and
' XmlSerializer turns them into elements in the namespace named by XmlType. The CompletedEventArgs
' classes are built inside this assembly from an object array of returned values plus any error or
' cancellation flag. A handler then reads Result, which first rethrows any failure and only then
' casts the first array entry to the operation's output type.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.EDD
    
    ''' <summary>
    ''' XmlSerializer takes element names from the property names by default, so renaming a property
    ''' here changes the XML the service receives. The namespace in XmlType must match the service's
    ''' schema for the type to be recognised.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")>  _
    Public Class cVoertuigInputV2
        
        ''' <summary>
        ''' String fields stay Nothing until set, and XmlSerializer leaves out elements whose value
        ''' is Nothing, so an unset string is simply absent from the request.
        ''' </summary>
        Private kentekenField As String
        
        Private meldcodeField As String
        
        Private duplicaatcodeField As String
        
        Private controleletterField As String
        
        Private merkField As String
        
        Private modeltypeField As String
        
        ''' <summary>
        ''' Value-type fields cannot be Nothing and have no matching Specified flag, so they are
        ''' always serialized: an unset massaledig is sent as 0, which the receiver cannot tell
        ''' apart from a real 0.
        ''' </summary>
        Private massaledigField As Integer
        
        ''' <summary>
        ''' Same rule as massaledig: brutobpm defaults to 0.0 and is written even if never assigned.
        ''' </summary>
        Private brutobpmField As Double
        
        ''' <summary>
        ''' Defaults to False and is always emitted, so leaving it unset sends an explicit false.
        ''' </summary>
        Private inclusiefuitvoerkentekenField As Boolean
        
        Private statuscodetellerstandField As String
        
        ''' <summary>
        ''' Always emitted like massaledig; it has no link in code to statuscodetellerstand or
        ''' afstandseenheidtellerstand, so keeping those three consistent is up to the caller.
        ''' </summary>
        Private tellerstandField As Integer
        
        Private afstandseenheidtellerstandField As String
        
        Private gaiknr1Field As String
        
        Private gaiknr2Field As String
        
        ''' <summary>
        ''' Each property is a direct pass-through with no trimming or validation. An empty string
        ''' is kept as is and serialized as an empty element, unlike Nothing, which omits the
        ''' element.
        ''' </summary>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set
                Me.duplicaatcodeField = value
            End Set
        End Property
        
        Public Property controleletter() As String
            Get
                Return Me.controleletterField
            End Get
            Set
                Me.controleletterField = value
            End Set
        End Property
        
        Public Property merk() As String
            Get
                Return Me.merkField
            End Get
            Set
                Me.merkField = value
            End Set
        End Property
        
        Public Property modeltype() As String
            Get
                Return Me.modeltypeField
            End Get
            Set
                Me.modeltypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer range only; negative values are accepted and sent unchanged.
        ''' </summary>
        Public Property massaledig() As Integer
            Get
                Return Me.massaledigField
            End Get
            Set
                Me.massaledigField = value
            End Set
        End Property
        
        Public Property brutobpm() As Double
            Get
                Return Me.brutobpmField
            End Get
            Set
                Me.brutobpmField = value
            End Set
        End Property
        
        Public Property inclusiefuitvoerkenteken() As Boolean
            Get
                Return Me.inclusiefuitvoerkentekenField
            End Get
            Set
                Me.inclusiefuitvoerkentekenField = value
            End Set
        End Property
        
        Public Property statuscodetellerstand() As String
            Get
                Return Me.statuscodetellerstandField
            End Get
            Set
                Me.statuscodetellerstandField = value
            End Set
        End Property
        
        Public Property tellerstand() As Integer
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property
        
        Public Property afstandseenheidtellerstand() As String
            Get
                Return Me.afstandseenheidtellerstandField
            End Get
            Set
                Me.afstandseenheidtellerstandField = value
            End Set
        End Property
        
        Public Property gaiknr1() As String
            Get
                Return Me.gaiknr1Field
            End Get
            Set
                Me.gaiknr1Field = value
            End Set
        End Property
        
        Public Property gaiknr2() As String
            Get
                Return Me.gaiknr2Field
            End Get
            Set
                Me.gaiknr2Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single string so it serializes as its own typed element with one child, info.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")>  _
    Public Class cClientReferentie
        
        Private infoField As String
        
        Public Property info() As String
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries one sessionkey string in a typed element; nothing here creates or checks the key.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")>  _
    Public Class cSessie
        
        Private sessionkeyField As String
        
        Public Property sessionkey() As String
            Get
                Return Me.sessionkeyField
            End Get
            Set
                Me.sessionkeyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Four independent string properties; none is required by this class, and any left as Nothing
    ''' is dropped from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")>  _
    Public Class cEindgebruiker
        
        Private klantnummerField As String
        
        Private inlognaamField As String
        
        Private wachtwoordField As String
        
        Private easykeycodeField As String
        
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
        
        Public Property easykeycode() As String
            Get
                Return Me.easykeycodeField
            End Get
            Set
                Me.easykeycodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result data for the VersturenV2 operation. It is the first of six near-identical
    ''' event-argument classes, which differ only in the type that Result casts to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersturenV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values decoded from the response. Only element 0 is ever read, and the array
        ''' is not copied, so it is shared with whoever passed it in.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend restricts creation to this assembly. The base class stores the exception, the
        ''' cancelled flag and the caller's userState for Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cED_XMLOutVersturenV2
            Get
                ' AsyncCompletedEventArgs throws TargetInvocationException wrapping Error if the
                ' call failed, or InvalidOperationException if it was cancelled. The array is
                ' therefore never indexed for a failed call, even when results is Nothing.
                Me.RaiseExceptionIfNecessary
                ' An empty array throws IndexOutOfRangeException and an entry of another type
                ' throws InvalidCastException. A Nothing entry comes back as Nothing rather than
                ' failing.
                Return CType(Me.results(0),cED_XMLOutVersturenV2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for OpvragenV2, casting element 0 to cED_XMLOutOpvragenV2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OpvragenV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cED_XMLOutOpvragenV2
            Get
                ' Reading Result after a cancelled or failed call throws here; check Error or
                ' Cancelled first to avoid the exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cED_XMLOutOpvragenV2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for VersturenV3, with Result typed as VersturenOutputV3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersturenV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VersturenOutputV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),VersturenOutputV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for OpvragenV3, with Result typed as OpvragenOutputV3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OpvragenV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OpvragenOutputV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),OpvragenOutputV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for OpvragenVrijwaringsbewijs, whose Result is an OpvragenDocumentDataOutput.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OpvragenVrijwaringsbewijsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OpvragenDocumentDataOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),OpvragenDocumentDataOutput)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for UpdateTransactieMetWOKStatus, casting to cTransactieOuputBijWOKStatus. The
    ''' type name is used exactly as declared elsewhere, so it must not be respelled here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateTransactieMetWOKStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cTransactieOuputBijWOKStatus
            Get
                Me.RaiseExceptionIfNecessary
                ' As in the other classes, only results(0) matters; any further entries in the
                ' array are ignored.
                Return CType(Me.results(0),cTransactieOuputBijWOKStatus)
            End Get
        End Property
    End Class
    
End Namespace

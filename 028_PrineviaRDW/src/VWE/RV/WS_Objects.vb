' Defines the XML-serializable request and response classes for a web service whose elements sit
' in the rv namespace, plus the event-argument classes that deliver the results of asynchronous
' calls. Request objects derive from the abstract cRV_XMLIn, so every request carries a client,
' and each subclass adds its own payload. The V5 response classes derive from cRV_XMLOut and share
' cTransactieOutput and cTechnischeGegevensV5 parts. No class holds logic beyond storing values,
' so what goes over the wire depends only on which properties are set.
Option Strict Off
Option Explicit On

Imports Prinevia.RDW.VWE.RV
Imports Prinevia.RDW.VWE



Namespace VWE.RV


    ''' <summary>
    ''' Wraps one sessionkey string; the XmlType namespace puts its element in the same rv namespace
    ''' as the other types, so changing it on one class alone would break matching against the
    ''' service schema.
    ''' </summary>
    <DebuggerStepThrough()> _
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/rv/")> _
    Public Class cSessie

        ''' <summary>
        ''' Stays Nothing until assigned, and XmlSerializer leaves out a null string element instead
        ''' of writing an empty one.
        ''' </summary>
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

    <DebuggerStepThrough()> _
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/rv/")> _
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
    ''' The query response: XmlSerializer writes the members inherited from cRV_XMLOut before
    ''' transactie and technischegegevens.
    ''' </summary>
    <DebuggerStepThrough()> _
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/rv/")> _
    Public Class cRV_XMLOutOpvragenV5
        Inherits cRV_XMLOut

        Private transactieField As cTransactieOutput

        Private technischegegevensField As cTechnischeGegevensV5

        Public Property transactie() As cTransactieOutput
            Get
                Return Me.transactieField
            End Get
            Set
                Me.transactieField = value
            End Set
        End Property

        Public Property technischegegevens() As cTechnischeGegevensV5
            Get
                Return Me.technischegegevensField
            End Get
            Set
                Me.technischegegevensField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The send response carries the same transactie and technischegegevens parts as the query
    ''' response, and also returns a voertuig typed as cVoertuigInput.
    ''' </summary>
    <DebuggerStepThrough()> _
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/rv/")> _
    Public Class cRV_XMLOutVersturenV5
        Inherits cRV_XMLOut

        Private voertuigField As cVoertuigInput

        Private transactieField As cTransactieOutput

        Private technischegegevensField As cTechnischeGegevensV5

        Public Property voertuig() As cVoertuigInput
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property

        Public Property transactie() As cTransactieOutput
            Get
                Return Me.transactieField
            End Get
            Set
                Me.transactieField = value
            End Set
        End Property

        Public Property technischegegevens() As cTechnischeGegevensV5
            Get
                Return Me.technischegegevensField
            End Get
            Set
                Me.technischegegevensField = value
            End Set
        End Property
    End Class

    <DebuggerStepThrough()> _
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/rv/")> _
    Public Class cTransOpvraging


        ''' <summary>
        ''' Plain string kept as given; no format or length is checked here, so any checks must
        ''' happen before the object is serialized.
        ''' </summary>
        Private referentieidhenField As String

        Private kentekenField As String

        Public Property referentieidhen() As String
            Get
                Return Me.referentieidhenField
            End Get
            Set
                Me.referentieidhenField = value
            End Set
        End Property

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' MustInherit, so a request is always one of the listed subclasses. The XmlInclude attributes
    ''' let a member typed cRV_XMLIn hold either subclass, which is then written with an xsi:type
    ''' attribute. A subclass left off this list makes XmlSerializer throw InvalidOperationException
    ''' when it meets one.
    ''' </summary>
    <DebuggerStepThrough()> _
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/rv/")> _
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cRV_XMLInOpvragen)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cRV_XMLInVersturen))> _
    Public MustInherit Class cRV_XMLIn

        ''' <summary>
        ''' The only member in the base class, so each request type sends a client ahead of its own
        ''' fields.
        ''' </summary>
        Private clientField As cClient

        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
    End Class

    <DebuggerStepThrough()> _
    <Serializable()> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/rv/")> _
    Public Class cRV_XMLInOpvragen
        Inherits cRV_XMLIn


        ''' <summary>
        ''' The query payload: a cTransOpvraging holding the referentieidhen and kenteken strings.
        ''' </summary>
        Private transactieopvragingField As cTransOpvraging

        Public Property transactieopvraging() As cTransOpvraging
            Get
                Return Me.transactieopvragingField
            End Get
            Set
                Me.transactieopvragingField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class VersturenV5CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Filled by the caller that finishes the async call, with the decoded response at index 0.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can create these arguments. The error, cancel flag
        ''' and user state go to the base class, where RaiseExceptionIfNecessary reads them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As cRV_XMLOutVersturenV5
            Get
                ' On a failed call this throws TargetInvocationException wrapping the error, and
                ' on a cancelled call InvalidOperationException, so Result never hands back a
                ' half-filled object.
                Me.RaiseExceptionIfNecessary()
                ' Unboxes the first result; when the service returned no body, element 0 is
                ' Nothing and so is Result.
                Return CType(Me.results(0), cRV_XMLOutVersturenV5)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class OpvragenV5CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Same contract as VersturenV5CompletedEventArgs: the error and cancel state are stored in
        ''' the base class before the results array is kept.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As cRV_XMLOutOpvragenV5
            Get
                Me.RaiseExceptionIfNecessary()
                ' Reached only when the call succeeded; the cast to cRV_XMLOutOpvragenV5 throws
                ' InvalidCastException if index 0 holds any other type.
                Return CType(Me.results(0), cRV_XMLOutOpvragenV5)
            End Get
        End Property
    End Class

End Namespace

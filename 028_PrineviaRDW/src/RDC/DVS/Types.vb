' Defines XML-serializable data classes in the urn:dvsserver namespace and the event arguments
' that deliver an asynchronous call's result. AlgemeneGegevens holds four strings.
' DOCUMENTVERIFICATIESYSTEEMANTWOORD is the root of a response tree that nests
' AlgemeneGegevensAntwoord and MeldingtextAntwoord beside its own string fields. Every property
' only reads or writes its backing field, with no validation or conversion.
' documentVerificatieSysteemCompletedEventArgs wraps a results array and exposes its first entry
' typed as DOCUMENTVERIFICATIESYSTEEMANTWOORD, after first surfacing any stored error or
' cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RDC.DVS
    
    ''' <summary>
    ''' XmlTypeAttribute puts the type in the urn:dvsserver namespace, so the serialized XML carries
    ''' that namespace. DebuggerStepThrough makes the debugger skip over these plain accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:dvsserver")>  _
    Public Class AlgemeneGegevens
        
        ''' <summary>
        ''' XmlSerializer maps each public property to a child element named after the property. A
        ''' field left as Nothing is written as no element at all, because no property here sets
        ''' IsNullable.
        ''' </summary>
        Private rDCNUMMERField As String
        
        Private wACHTWOORD1Field As String
        
        Private wACHTWOORD2Field As String
        
        Private rEFERENTIEField As String
        
        Public Property RDCNUMMER() As String
            Get
                Return Me.rDCNUMMERField
            End Get
            Set
                Me.rDCNUMMERField = value
            End Set
        End Property
        
        Public Property WACHTWOORD1() As String
            Get
                Return Me.wACHTWOORD1Field
            End Get
            Set
                Me.wACHTWOORD1Field = value
            End Set
        End Property
        
        Public Property WACHTWOORD2() As String
            Get
                Return Me.wACHTWOORD2Field
            End Get
            Set
                Me.wACHTWOORD2Field = value
            End Set
        End Property
        
        Public Property REFERENTIE() As String
            Get
                Return Me.rEFERENTIEField
            End Get
            Set
                Me.rEFERENTIEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A one-field wrapper, so its text is serialized as an element nested under the parent's
    ''' MELDING element rather than as a direct string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:dvsserver")>  _
    Public Class MeldingtextAntwoord
        
        Private mELDINGTEXTField As String
        
        Public Property MELDINGTEXT() As String
            Get
                Return Me.mELDINGTEXTField
            End Get
            Set
                Me.mELDINGTEXTField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries only RDCNUMMER and REFERENTIE. Code that maps between this type and AlgemeneGegevens
    ''' has no counterpart here for the two WACHTWOORD fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:dvsserver")>  _
    Public Class AlgemeneGegevensAntwoord
        
        Private rDCNUMMERField As String
        
        Private rEFERENTIEField As String
        
        Public Property RDCNUMMER() As String
            Get
                Return Me.rDCNUMMERField
            End Get
            Set
                Me.rDCNUMMERField = value
            End Set
        End Property
        
        Public Property REFERENTIE() As String
            Get
                Return Me.rEFERENTIEField
            End Get
            Set
                Me.rEFERENTIEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' On deserialization, ALGEMENEGEGEVENS and MELDING stay Nothing when their elements are absent
    ''' from the XML. Callers must check them before reading nested properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:dvsserver")>  _
    Public Class DOCUMENTVERIFICATIESYSTEEMANTWOORD
        
        Private aLGEMENEGEGEVENSField As AlgemeneGegevensAntwoord
        
        Private mELDINGField As MeldingtextAntwoord
        
        Private rIJBEWIJSNUMMERField As String
        
        Private gEBOORTEDATUMField As String
        
        Private rIJBEWIJSGELDIGField As String
        
        Private kORTEMELDINGRDWField As String
        
        Public Property ALGEMENEGEGEVENS() As AlgemeneGegevensAntwoord
            Get
                Return Me.aLGEMENEGEGEVENSField
            End Get
            Set
                Me.aLGEMENEGEGEVENSField = value
            End Set
        End Property
        
        Public Property MELDING() As MeldingtextAntwoord
            Get
                Return Me.mELDINGField
            End Get
            Set
                Me.mELDINGField = value
            End Set
        End Property
        
        Public Property RIJBEWIJSNUMMER() As String
            Get
                Return Me.rIJBEWIJSNUMMERField
            End Get
            Set
                Me.rIJBEWIJSNUMMERField = value
            End Set
        End Property
        
        ''' <summary>
        ''' GEBOORTEDATUM and RIJBEWIJSGELDIG are plain strings, so no date or boolean parsing
        ''' happens here. Any such interpretation, and any error from it, falls to the code that
        ''' reads them.
        ''' </summary>
        Public Property GEBOORTEDATUM() As String
            Get
                Return Me.gEBOORTEDATUMField
            End Get
            Set
                Me.gEBOORTEDATUMField = value
            End Set
        End Property
        
        Public Property RIJBEWIJSGELDIG() As String
            Get
                Return Me.rIJBEWIJSGELDIGField
            End Get
            Set
                Me.rIJBEWIJSGELDIGField = value
            End Set
        End Property
        
        Public Property KORTEMELDINGRDW() As String
            Get
                Return Me.kORTEMELDINGRDWField
            End Get
            Set
                Me.kORTEMELDINGRDWField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Passed to the completion handler of the asynchronous call. The base class supplies Error,
    ''' Cancelled and UserState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class documentVerificatieSysteemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values produced by the call. Only index 0 is read by this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DOCUMENTVERIFICATIESYSTEEMANTWOORD
            Get
                ' Throws before touching results. If Error is set it raises a
                ' TargetInvocationException wrapping that error. If the call was cancelled it
                ' raises an InvalidOperationException. A handler must therefore check Error and
                ' Cancelled first, or catch these exceptions.
                Me.RaiseExceptionIfNecessary
                ' For example, a results array of one element holding a response object returns
                ' that object. A Nothing entry returns Nothing. An entry of another type raises
                ' InvalidCastException. An empty array raises IndexOutOfRangeException.
                Return CType(Me.results(0),DOCUMENTVERIFICATIESYSTEEMANTWOORD)
            End Get
        End Property
    End Class
    
End Namespace

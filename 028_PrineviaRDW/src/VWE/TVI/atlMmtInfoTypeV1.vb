' Holds a vehicle's kenteken, merk and model together with a list of uitvoering entries, in the
' shape XmlSerializer reads and writes for the atl namespace. atlMmtInfoTypeV1 is the outer record
' and owns an array of ArrayOfUitvoeringItemUitvoeringItem. Each item is written as an
' uitvoeringItem child inside an uitvoeringen wrapper element. Both classes only store values; all
' parsing and writing happens in the serializer through the public properties.
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.TVI
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
XmlType(Namespace:="http://www.xmlmode.nl/interdata/atl"), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
Public Class atlMmtInfoTypeV1

    Private kentekenField As String

    Private merkField As String

    Private modelField As String

    ''' <summary>
    ''' Nothing here leaves the uitvoeringen element out of the output, while an empty array writes
    ''' an empty wrapper element.
    ''' </summary>
    Private uitvoeringenField() As ArrayOfUitvoeringItemUitvoeringItem

    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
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

    Public Property model() As String
        Get
            Return Me.modelField
        End Get
        Set
            Me.modelField = value
        End Set
    End Property

    ''' <summary>
    ''' With IsNullable False, Nothing entries in the array are skipped instead of being written as
    ''' nil items.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("uitvoeringItem", IsNullable:=False)> _
    Public Property uitvoeringen() As ArrayOfUitvoeringItemUitvoeringItem()
        Get
            Return Me.uitvoeringenField
        End Get
        Set
            Me.uitvoeringenField = value
        End Set
    End Property
End Class

<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/atl")> _
Public Class ArrayOfUitvoeringItemUitvoeringItem

    ''' <summary>
    ''' A plain Integer, so atlCode is always written and an absent element reads back as 0.
    ''' </summary>
    Private atlCodeField As Integer

    Private uitvoeringField As String

    Private rankingField As Integer

    Public Property atlCode() As Integer
        Get
            Return Me.atlCodeField
        End Get
        Set
            Me.atlCodeField = value
        End Set
    End Property

    Public Property uitvoering() As String
        Get
            Return Me.uitvoeringField
        End Get
        Set
            Me.uitvoeringField = value
        End Set
    End Property

    ''' <summary>
    ''' ranking goes out as an attribute of uitvoeringItem rather than as a child element, and as 0
    ''' when never set.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ranking() As Integer
        Get
            Return Me.rankingField
        End Get
        Set
            Me.rankingField = value
        End Set
    End Property
End Class
End Namespace

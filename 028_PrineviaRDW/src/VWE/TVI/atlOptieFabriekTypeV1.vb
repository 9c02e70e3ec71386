' Holds the optiesfabriek record for XmlSerializer in the atl namespace: a kenteken, an atlCode
' and a list of options. atlOptieFabriekTypeV1 owns an array of ArrayOfOptieOptie, the option
' class that the pakket and standaard records also use. Each option keeps id, verkort and an
' optional bedrag as attributes, and its text content in Value.
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.TVI
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
XmlType(Namespace:="http://www.xmlmode.nl/interdata/atl"), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
Public Class atlOptieFabriekTypeV1

    Private kentekenField As String

    Private atlCodeField As Integer

    Private optiesField() As ArrayOfOptieOptie

    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property

    Public Property atlCode() As Integer
        Get
            Return Me.atlCodeField
        End Get
        Set
            Me.atlCodeField = value
        End Set
    End Property

    ''' <summary>
    ''' Options are written as optie children inside an opties wrapper, and Nothing entries are
    ''' skipped.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("optie", IsNullable:=False)> _
    Public Property opties() As ArrayOfOptieOptie()
        Get
            Return Me.optiesField
        End Get
        Set
            Me.optiesField = value
        End Set
    End Property
End Class

<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/atl")> _
Public Class ArrayOfOptieOptie

    Private idField As Integer

    Private verkortField As String

    Private bedragField As Integer

    ''' <summary>
    ''' Presence flag for bedrag under the serializer's Specified naming rule; XmlIgnore on its
    ''' property keeps the flag itself out of the XML.
    ''' </summary>
    Private bedragFieldSpecified As Boolean

    Private valueField As String

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property id() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property verkort() As String
        Get
            Return Me.verkortField
        End Get
        Set
            Me.verkortField = value
        End Set
    End Property

    ''' <summary>
    ''' bedrag is written only when bedragSpecified is True, so setting bedrag alone emits nothing.
    ''' After reading, bedragSpecified tells an absent attribute apart from a real 0.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property bedrag() As Integer
        Get
            Return Me.bedragField
        End Get
        Set
            Me.bedragField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property bedragSpecified() As Boolean
        Get
            Return Me.bedragFieldSpecified
        End Get
        Set
            Me.bedragFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' XmlText makes Value the text of the optie element, next to the attributes above.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            ' Here value is the setter's implicit parameter, not the Value property, because the
            ' parameter is nearer in scope and VB names ignore case.
            Me.valueField = value
        End Set
    End Property
End Class
End Namespace

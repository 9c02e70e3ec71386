' Holds the optiespakket record for XmlSerializer: a kenteken and an atlCode plus a list of
' packages. Each package has a naam, its own options, an id and an optional bedrag. Data nests
' from atlOptiePakketTypeV1 through ArrayOfPakketPakket down to ArrayOfOptieOptie, the same option
' class the other option records use. Within a pakket only naam and opties become child elements;
' id and bedrag are attributes.
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.TVI
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
XmlType(Namespace:="http://www.xmlmode.nl/interdata/atl"), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
Public Class atlOptiePakketTypeV1

    Private kentekenField As String

    Private atlCodeField As Integer

    Private pakkettenField() As ArrayOfPakketPakket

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
    ''' Packages are written as pakket children under a pakketten wrapper, and Nothing entries are
    ''' dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("pakket", IsNullable:=False)> _
    Public Property pakketten() As ArrayOfPakketPakket()
        Get
            Return Me.pakkettenField
        End Get
        Set
            Me.pakkettenField = value
        End Set
    End Property
End Class

<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/atl")> _
Public Class ArrayOfPakketPakket

    Private naamField As String

    Private optiesField() As ArrayOfOptieOptie

    Private idField As Integer

    Private bedragField As Integer

    ''' <summary>
    ''' When False, the bedrag attribute is left out even if bedragField holds a number. The
    ''' serializer sets this flag to True when it reads a bedrag attribute.
    ''' </summary>
    Private bedragFieldSpecified As Boolean

    Public Property naam() As String
        Get
            Return Me.naamField
        End Get
        Set
            Me.naamField = value
        End Set
    End Property

    ''' <summary>
    ''' Each pakket carries its own opties wrapper, so options sit one level deeper than in the
    ''' fabriek and standaard records.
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

    ''' <summary>
    ''' id is not optional: it is always written, as 0 if never set.
    ''' </summary>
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
End Class
End Namespace

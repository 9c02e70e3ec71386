' Extends the rdw base record with further vehicle details for XmlSerializer, most kept as
' Nullable values so that a field can hold no value at all. Base-class members are serialized
' first, so the XML lists the base elements and then this class's additions. Every member here
' carries IsNullable True. A member left as Nothing is therefore written as an element with
' xsi:nil rather than dropped, and a nil element reads back as Nothing.
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.TVI
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
XmlType(Namespace:="http://www.xmlmode.nl/interdata/rdw"), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
Public Class rdwInfoAdvancedTypeV1
    Inherits Prinevia.RDW.VWE.TVI.rdwInfoBaseType

    ''' <summary>
    ''' Nullable(Of Boolean) gives three states: True, False and no value, and the last goes out as
    ''' nil.
    ''' </summary>
    Private parallelImportField As Nullable(Of Boolean)
    ''' <summary>
    ''' UInteger accepts 0 through 4294967295. A negative number in the XML cannot be stored and
    ''' makes deserialization fail.
    ''' </summary>
    Private uitvoeringsVolgnummerField As Nullable(Of UInteger)
    Private aantalDeurenField As Nullable(Of UInteger)
    Private inrichtingField As rdwInfoAdvancedTypeV1Inrichting
    Private voertuigClassificatieField As rdwInfoAdvancedTypeV1VoertuigClassificatie
    Private aantalWielenField As Nullable(Of UInteger)
    Private vermogenKwField As Nullable(Of UInteger)
    ''' <summary>
    ''' Decimal, unlike the UInteger of vermogenKw, so this value can carry a fractional part such
    ''' as 1.5.
    ''' </summary>
    Private vermogenBromfietsField As Nullable(Of Decimal)
    Private maximaleConstructiesnelheidField As Nullable(Of UInteger)
    ''' <summary>
    ''' A String needs no Nullable wrapper; Nothing is written as a nil element and read back the
    ''' same way.
    ''' </summary>
    Private emissieCodeField As String
    Private g3InstallatieField As Nullable(Of Boolean)
    ''' <summary>
    ''' bpm is a UInteger, so a fractional amount in the XML is rejected on reading rather than
    ''' rounded.
    ''' </summary>
    Private bpmField As Nullable(Of UInteger)

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property parallelImport() As Nullable(Of Boolean)
        Get
            Return Me.parallelImportField
        End Get
        Set
            Me.parallelImportField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property uitvoeringsVolgnummer() As Nullable(Of UInteger)
        Get
            Return Me.uitvoeringsVolgnummerField
        End Get
        Set
            Me.uitvoeringsVolgnummerField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property aantalDeuren() As Nullable(Of UInteger)
        Get
            Return Me.aantalDeurenField
        End Get
        Set
            Me.aantalDeurenField = value
        End Set
    End Property

    ''' <summary>
    ''' Like the scalar members, this element is nillable, so Nothing is sent as xsi:nil.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property inrichting() As rdwInfoAdvancedTypeV1Inrichting
        Get
            Return Me.inrichtingField
        End Get
        Set
            Me.inrichtingField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property voertuigClassificatie() As rdwInfoAdvancedTypeV1VoertuigClassificatie
        Get
            Return Me.voertuigClassificatieField
        End Get
        Set
            Me.voertuigClassificatieField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property aantalWielen() As Nullable(Of UInteger)
        Get
            Return Me.aantalWielenField
        End Get
        Set
            Me.aantalWielenField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property vermogenKw() As Nullable(Of UInteger)
        Get
            Return Me.vermogenKwField
        End Get
        Set
            Me.vermogenKwField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property vermogenBromfiets() As Nullable(Of Decimal)
        Get
            Return Me.vermogenBromfietsField
        End Get
        Set
            Me.vermogenBromfietsField = value
        End Set
    End Property

    ''' <summary>
    ''' When the element is absent or nil, HasValue is False and reading .Value throws, so check
    ''' HasValue first.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property maximaleConstructiesnelheid() As Nullable(Of UInteger)
        Get
            Return Me.maximaleConstructiesnelheidField
        End Get
        Set
            Me.maximaleConstructiesnelheidField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property emissieCode() As String
        Get
            Return Me.emissieCodeField
        End Get
        Set
            Me.emissieCodeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property g3Installatie() As Nullable(Of Boolean)
        Get
            Return Me.g3InstallatieField
        End Get
        Set
            Me.g3InstallatieField = value
        End Set
    End Property

    ''' <summary>
    ''' The last member declared, so bpm is the final element this class adds after the base
    ''' elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property bpm() As Nullable(Of UInteger)
        Get
            Return Me.bpmField
        End Get
        Set
            Me.bpmField = value
        End Set
    End Property
End Class
End Namespace

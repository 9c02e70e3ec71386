' Groups the sections of one extended vehicle result into a single object that XmlSerializer maps
' to the tvi namespace. Each property holds one section and pins its element to that section's own
' namespace (rdw, atl, mrb or milieu). As a result, one document mixes several namespaces, while
' the section types keep their own XmlType settings. The class adds these members on top of
' CVoertuigBase and does no work beyond storing the references.
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.TVI
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
XmlType(Namespace:="http://www.xmlMode.net/tvi/"), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
Public Class cVoertuigTVIExtendedV2Output
    Inherits Prinevia.RDW.VWE.TVI.CVoertuigBase

    ''' <summary>
    ''' Each field is one optional section; Nothing leaves its element out of the output entirely.
    ''' </summary>
    Private rdwinfoField As rdwInfoAdvancedTypeV1
    Private atlinfoField As atlMmtInfoTypeV1
    Private optiesfabriekField As atlOptieFabriekTypeV1
    Private optiespakketField As atlOptiePakketTypeV1
    Private optiesstandaardField As atlOptieStandaardTypeV1
    ''' <summary>
    ''' An array, unlike the other sections, so several wegenbelastinginfo entries can be held at
    ''' once.
    ''' </summary>
    Private wegenbelastinginfoField() As wegenbelastinginfo
    Private milieuinfoField As milieuInfoBasicTypeV2
    Private rdwhistorieinfoField As rdwHistInfoAdvancedTypeV1
    Private atlprijsinfoField As atlPriceInfoBasicTypeV1

    ''' <summary>
    ''' Declared as rdwInfoAdvancedTypeV1, so the serializer writes and expects that type here. An
    ''' incoming element in a different namespace does not bind to this property and is ignored on
    ''' reading.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/rdw")> _
    Public Property rdwinfo() As rdwInfoAdvancedTypeV1
        Get
            Return Me.rdwinfoField
        End Get
        Set
            Me.rdwinfoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/atl")> _
    Public Property atlinfo() As atlMmtInfoTypeV1
        Get
            Return Me.atlinfoField
        End Get
        Set
            Me.atlinfoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/atl")> _
    Public Property optiesfabriek() As atlOptieFabriekTypeV1
        Get
            Return Me.optiesfabriekField
        End Get
        Set
            Me.optiesfabriekField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/atl")> _
    Public Property optiespakket() As atlOptiePakketTypeV1
        Get
            Return Me.optiespakketField
        End Get
        Set
            Me.optiespakketField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/atl")> _
    Public Property optiesstandaard() As atlOptieStandaardTypeV1
        Get
            Return Me.optiesstandaardField
        End Get
        Set
            Me.optiesstandaardField = value
        End Set
    End Property

    ''' <summary>
    ''' There is no wrapper element here: with XmlElement on an array, each entry is written as its
    ''' own repeated wegenbelastinginfo element directly under this object. A Nothing array writes
    ''' none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("wegenbelastinginfo", Namespace:="http://www.xmlmode.nl/interdata/mrb")> _
    Public Property wegenbelastinginfo() As wegenbelastinginfo()
        Get
            Return Me.wegenbelastinginfoField
        End Get
        Set
            Me.wegenbelastinginfoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/milieu")> _
    Public Property milieuinfo() As milieuInfoBasicTypeV2
        Get
            Return Me.milieuinfoField
        End Get
        Set
            Me.milieuinfoField = value
        End Set
    End Property

    ''' <summary>
    ''' rdwhistorieinfo shares the rdw namespace with rdwinfo but is a separate element with a
    ''' separate type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/rdw")> _
    Public Property rdwhistorieinfo() As rdwHistInfoAdvancedTypeV1
        Get
            Return Me.rdwhistorieinfoField
        End Get
        Set
            Me.rdwhistorieinfoField = value
        End Set
    End Property

    ''' <summary>
    ''' Although it sits in the atl namespace, atlprijsinfo is written after the rdw history
    ''' section, following declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.xmlmode.nl/interdata/atl")> _
    Public Property atlprijsinfo() As atlPriceInfoBasicTypeV1
        Get
            Return Me.atlprijsinfoField
        End Get
        Set
            Me.atlprijsinfoField = value
        End Set
    End Property
End Class
End Namespace

' Describes one entry that XmlSerializer reads from or writes to XML: a set of VoertuigsoortRDW
' items, several identifying strings, a list of action strings and a sort key. The arrays are
' plain references, so a caller holding a returned array changes this object's contents without
' going through the setter. SorteersleutelGebrek is carried as text, and nothing here sorts by it.
#Disable Warning BC42105, BC42505 ' Functie verlaat de sub zonder waarde te retourneren., Functie verlaat met een waarde, maar alle code-paden retourneren niet een waarde
Imports System.Web.Services.Protocols
Imports System.Diagnostics.CodeAnalysis
Imports System.Web.Services
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Microsoft.Web.Services3
Imports Prinevia.QuickORM

Namespace RDC.EKIAPK
#Disable Warning IDE1006 ' Benamingstijlen

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class Controlepunt

        ''' <summary>
        ''' Without an element attribute, this array is written as a VoertuigSoorten wrapper with
        ''' one child per item, each named after the item type.
        ''' </summary>
        Private voertuigSoortenField() As VoertuigsoortRDW

        Private artikelnummerField As String

        Private gebrekOmschrijvingField As String

        Private gebrekIdentificatieField As String

        Private gebrekActiesField() As String

        Private sorteersleutelGebrekField As String

        Public Property VoertuigSoorten() As VoertuigsoortRDW()
            Get
                Return Me.voertuigSoortenField
            End Get
            Set(ByVal value As VoertuigsoortRDW())
                Me.voertuigSoortenField = value
            End Set
        End Property

        Public Property Artikelnummer() As String
            Get
                Return Me.artikelnummerField
            End Get
            Set(ByVal value As String)
                Me.artikelnummerField = value
            End Set
        End Property

        Public Property GebrekOmschrijving() As String
            Get
                Return Me.gebrekOmschrijvingField
            End Get
            Set(ByVal value As String)
                Me.gebrekOmschrijvingField = value
            End Set
        End Property

        Public Property GebrekIdentificatie() As String
            Get
                Return Me.gebrekIdentificatieField
            End Get
            Set(ByVal value As String)
                Me.gebrekIdentificatieField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a GebrekActies wrapper holding one GebrekActie element per string. IsNullable
        ''' False means Nothing entries are skipped rather than written with xsi:nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("GebrekActie", IsNullable:=False)>
        Public Property GebrekActies() As String()
            Get
                Return Me.gebrekActiesField
            End Get
            Set(ByVal value As String())
                Me.gebrekActiesField = value
            End Set
        End Property

        Public Property SorteersleutelGebrek() As String
            Get
                Return Me.sorteersleutelGebrekField
            End Get
            Set(ByVal value As String)
                Me.sorteersleutelGebrekField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

' Groups three SorteersleutelInfo values and a list of Controlepunt entries into one element for
' XmlSerializer. The three info slots are fixed, separately named properties rather than an array,
' so each is written as its own element and any left as Nothing is simply omitted. The
' Controlepunt items are written flat, without a wrapper element.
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
    Public Class TechnischeControlepunten

        Private sorteersleutelInfo0Field As SorteersleutelInfo

        Private sorteersleutelInfo1Field As SorteersleutelInfo

        Private sorteersleutelInfo2Field As SorteersleutelInfo

        ''' <summary>
        ''' If this is Nothing or an empty array, no Controlepunt elements are written at all.
        ''' </summary>
        Private controlepuntField() As Controlepunt

        Public Property SorteersleutelInfo0() As SorteersleutelInfo
            Get
                Return Me.sorteersleutelInfo0Field
            End Get
            Set(ByVal value As SorteersleutelInfo)
                Me.sorteersleutelInfo0Field = value
            End Set
        End Property

        Public Property SorteersleutelInfo1() As SorteersleutelInfo
            Get
                Return Me.sorteersleutelInfo1Field
            End Get
            Set(ByVal value As SorteersleutelInfo)
                Me.sorteersleutelInfo1Field = value
            End Set
        End Property

        Public Property SorteersleutelInfo2() As SorteersleutelInfo
            Get
                Return Me.sorteersleutelInfo2Field
            End Get
            Set(ByVal value As SorteersleutelInfo)
                Me.sorteersleutelInfo2Field = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array drops the wrapper, so each item becomes a sibling Controlepunt
        ''' element directly inside this type's element, repeated once per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Controlepunt")>
        Public Property Controlepunt() As Controlepunt()
            Get
                Return Me.controlepuntField
            End Get
            Set(ByVal value As Controlepunt())
                Me.controlepuntField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

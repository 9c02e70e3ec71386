' Holds one entry with an identifier, an action, a count, an explanation and a description for
' XmlSerializer. VoertuigGebrek derives from it without adding members. The XmlInclude lets
' VoertuigGebrekenRaadplegen's array, declared with this base type, hold VoertuigGebrek instances,
' which are then written with an xsi:type naming the subtype.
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

    ''' <summary>
    ''' If VoertuigGebrek is removed from this XmlInclude, serializing an array that contains one
    ''' makes XmlSerializer throw, because the subtype would not be expected.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VoertuigGebrek)),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class VoertuigGebrekRaadplegen

        Private gebrekIdentificatieField As String

        Private gebrekActieField As String

        Private gebrekAantalField As String

        Private gebrekToelichtingField As String

        Private gebrekOmschrijvingField As String

        Public Property GebrekIdentificatie() As String
            Get
                Return Me.gebrekIdentificatieField
            End Get
            Set(ByVal value As String)
                Me.gebrekIdentificatieField = value
            End Set
        End Property

        Public Property GebrekActie() As String
            Get
                Return Me.gebrekActieField
            End Get
            Set(ByVal value As String)
                Me.gebrekActieField = value
            End Set
        End Property

        ''' <summary>
        ''' The count is a String under the nonNegativeInteger DataType. A value like "3" is written
        ''' unchanged, and nothing here rejects text that is not a number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property GebrekAantal() As String
            Get
                Return Me.gebrekAantalField
            End Get
            Set(ByVal value As String)
                Me.gebrekAantalField = value
            End Set
        End Property

        Public Property GebrekToelichting() As String
            Get
                Return Me.gebrekToelichtingField
            End Get
            Set(ByVal value As String)
                Me.gebrekToelichtingField = value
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
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

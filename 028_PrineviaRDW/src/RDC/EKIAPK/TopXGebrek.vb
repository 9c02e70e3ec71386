' Holds an identifier and its description as two child elements for XmlSerializer. It shares
' property names with VoertuigGebrekRaadplegen and Controlepunt but not a base type, so values
' must be copied property by property between them.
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
    Public Class TopXGebrek

        ''' <summary>
        ''' Stored as text, and the format of the identifier is not checked here.
        ''' </summary>
        Private gebrekIdentificatieField As String

        Private gebrekOmschrijvingField As String

        Public Property GebrekIdentificatie() As String
            Get
                Return Me.gebrekIdentificatieField
            End Get
            Set(ByVal value As String)
                Me.gebrekIdentificatieField = value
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

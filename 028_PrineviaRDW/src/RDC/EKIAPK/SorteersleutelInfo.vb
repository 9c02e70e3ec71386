' Pairs a level string and a description string as child elements for XmlSerializer;
' TechnischeControlepunten holds up to three of these in separate properties.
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
    Public Class SorteersleutelInfo

        ''' <summary>
        ''' Both values are free text. The level is not parsed or compared here, so any numbering of
        ''' levels comes from the data itself, and an unset value is omitted from the XML.
        ''' </summary>
        Private sorteerSleutelNiveauField As String

        Private sorteersleutelOmschrijvingField As String

        Public Property SorteerSleutelNiveau() As String
            Get
                Return Me.sorteerSleutelNiveauField
            End Get
            Set(ByVal value As String)
                Me.sorteerSleutelNiveauField = value
            End Set
        End Property

        Public Property SorteersleutelOmschrijving() As String
            Get
                Return Me.sorteersleutelOmschrijvingField
            End Get
            Set(ByVal value As String)
                Me.sorteersleutelOmschrijvingField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

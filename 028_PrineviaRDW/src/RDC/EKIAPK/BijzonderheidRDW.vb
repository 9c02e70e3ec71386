' Holds one numbered text entry for XmlSerializer: a sequence number kept as a string of schema
' type nonNegativeInteger, plus free text. Nothing here enforces ordering or uniqueness of the
' numbers, so callers supply them.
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
    Public Class BijzonderheidRDW

        Private bijzonderheidvolgnummerField As String

        Private bijzonderheidField As String

        ''' <summary>
        ''' This is a String rather than an integer type, so the schema's unbounded
        ''' nonNegativeInteger maps through unchanged. No range or digit check is done on set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property Bijzonderheidvolgnummer() As String
            Get
                Return Me.bijzonderheidvolgnummerField
            End Get
            Set(ByVal value As String)
                Me.bijzonderheidvolgnummerField = value
            End Set
        End Property

        Public Property Bijzonderheid() As String
            Get
                Return Me.bijzonderheidField
            End Get
            Set(ByVal value As String)
                Me.bijzonderheidField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

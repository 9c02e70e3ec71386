' Represents one reading as a single XML element whose unit sits in an attribute and whose number
' is the element's text. For example, an Eenheid value and Value "123456" serialize as an element
' carrying an Eenheid attribute with text 123456.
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
    Public Class TellerstandSpecificatie

        Private eenheidField As TellerstandEenheid

        Private valueField As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property Eenheid() As TellerstandEenheid
            Get
                Return Me.eenheidField
            End Get
            Set(ByVal value As TellerstandEenheid)
                Me.eenheidField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText makes this the element content rather than a child element. The
        ''' nonNegativeInteger DataType keeps it a String, so no numeric check happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="nonNegativeInteger")>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

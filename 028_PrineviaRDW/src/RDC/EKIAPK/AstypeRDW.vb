' Pairs two numeric values as XML elements for XmlSerializer; both are kept as strings because the
' nonNegativeInteger schema type maps to String, and neither setter checks that the text is a
' number.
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
    Public Class AstypeRDW

        Private asvolgnummerField As String

        Private maximumLastAsField As String

        ''' <summary>
        ''' DataType nonNegativeInteger makes XmlSerializer treat the string as that schema type. A
        ''' value such as "2" is written as it stands, and leaving it Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property Asvolgnummer() As String
            Get
                Return Me.asvolgnummerField
            End Get
            Set(ByVal value As String)
                Me.asvolgnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property MaximumLastAs() As String
            Get
                Return Me.maximumLastAsField
            End Get
            Set(ByVal value As String)
                Me.maximumLastAsField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

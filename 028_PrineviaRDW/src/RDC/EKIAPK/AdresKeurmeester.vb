' Extends Adres with four more string properties, each a bare pass-through to its field with no
' formatting or checks. Inherited members are serialized first and these follow, and an instance
' can be placed wherever an Adres is declared because Adres lists this type in its XmlInclude.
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
    Public Class AdresKeurmeester
        Inherits Adres

        Private locatieAdresKeurmeesterField As String

        ''' <summary>
        ''' The three PresentatieAdresRegel properties are separate, independently optional
        ''' elements. None is derived from the inherited members, so the caller fills each one
        ''' itself.
        ''' </summary>
        Private presentatieAdresRegel1Field As String

        Private presentatieAdresRegel2Field As String

        Private presentatieAdresRegel3Field As String

        Public Property LocatieAdresKeurmeester() As String
            Get
                Return Me.locatieAdresKeurmeesterField
            End Get
            Set(ByVal value As String)
                Me.locatieAdresKeurmeesterField = value
            End Set
        End Property

        Public Property PresentatieAdresRegel1() As String
            Get
                Return Me.presentatieAdresRegel1Field
            End Get
            Set(ByVal value As String)
                Me.presentatieAdresRegel1Field = value
            End Set
        End Property

        Public Property PresentatieAdresRegel2() As String
            Get
                Return Me.presentatieAdresRegel2Field
            End Get
            Set(ByVal value As String)
                Me.presentatieAdresRegel2Field = value
            End Set
        End Property

        Public Property PresentatieAdresRegel3() As String
            Get
                Return Me.presentatieAdresRegel3Field
            End Get
            Set(ByVal value As String)
                Me.presentatieAdresRegel3Field = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

' Wraps an array of VoertuigGebrekRaadplegen entries. VoertuigGebreken derives from it and is
' listed in XmlInclude, so it can appear wherever this type is declared.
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
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VoertuigGebreken)),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class VoertuigGebrekenRaadplegen

        Private voertuigGebrekField() As VoertuigGebrekRaadplegen

        ''' <summary>
        ''' Each array item is written as a repeated VoertuigGebrek element with no wrapper, whether
        ''' the item is the base type or the VoertuigGebrek subtype.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VoertuigGebrek")>
        Public Property VoertuigGebrek() As VoertuigGebrekRaadplegen()
            Get
                Return Me.voertuigGebrekField
            End Get
            Set(ByVal value As VoertuigGebrekRaadplegen())
                Me.voertuigGebrekField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

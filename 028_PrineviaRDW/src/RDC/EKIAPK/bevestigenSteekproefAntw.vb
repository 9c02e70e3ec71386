' Anonymous-type message for XmlSerializer holding four strings and one Boolean. Referentie goes
' into an attribute and the rest into child elements. It repeats RDCNummer, KINummerMelding,
' TransactiecodeErkenning and Referentie from bevestigenSteekproef and adds SteekproefBevestigd.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class bevestigenSteekproefAntw

        Private rDCNummerField As String

        Private kINummerMeldingField As String

        Private transactiecodeErkenningField As String

        ''' <summary>
        ''' A Boolean without a Specified flag, so it is always written. A new instance reports
        ''' False until set, and input lacking the element leaves it False on read.
        ''' </summary>
        Private steekproefBevestigdField As Boolean

        Private referentieField As String

        ''' <summary>
        ''' String under the nonNegativeInteger schema type; no numeric check is made when it is
        ''' set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set(ByVal value As String)
                Me.rDCNummerField = value
            End Set
        End Property

        Public Property KINummerMelding() As String
            Get
                Return Me.kINummerMeldingField
            End Get
            Set(ByVal value As String)
                Me.kINummerMeldingField = value
            End Set
        End Property

        Public Property TransactiecodeErkenning() As String
            Get
                Return Me.transactiecodeErkenningField
            End Get
            Set(ByVal value As String)
                Me.transactiecodeErkenningField = value
            End Set
        End Property

        Public Property SteekproefBevestigd() As Boolean
            Get
                Return Me.steekproefBevestigdField
            End Get
            Set(ByVal value As Boolean)
                Me.steekproefBevestigdField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an XML attribute, and Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property Referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set(ByVal value As String)
                Me.referentieField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

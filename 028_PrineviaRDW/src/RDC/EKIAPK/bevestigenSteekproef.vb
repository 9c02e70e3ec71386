' Message class for XmlSerializer, marked as an anonymous schema type. It carries identifying
' strings, plus a date and a time that are each optional through a Specified flag. Referentie goes
' into an attribute of the element rather than a child. RDCNummer, KINummerMelding,
' TransactiecodeErkenning and Referentie also appear on bevestigenSteekproefAntw under the same
' names.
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
    ''' AnonymousType True means XmlSerializer does not tie this class to a named schema type; it
    ''' describes only the content of the element it is used for.
    ''' </summary>
    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class bevestigenSteekproef

        Private rDCNummerField As String

        Private kINummerMeldingField As String

        Private kentekenField As String

        Private chassisnummerField As String

        Private transactiecodeErkenningField As String

        ''' <summary>
        ''' Bevestigingsdatum and Bevestigingstijd are separate Dates. The first writes only its
        ''' date part and the second only its time part, so one moment must be set into both.
        ''' </summary>
        Private bevestigingsdatumField As Date

        ''' <summary>
        ''' Defaults to False, so a new instance omits the date element entirely. Set it to True
        ''' once Bevestigingsdatum is assigned, or the value is not written.
        ''' </summary>
        Private bevestigingsdatumFieldSpecified As Boolean

        Private bevestigingstijdField As Date

        ''' <summary>
        ''' The same rule applies to the time element: while this is False, Bevestigingstijd is not
        ''' written even if set. After reading XML, this reports whether the element was present.
        ''' </summary>
        Private bevestigingstijdFieldSpecified As Boolean

        Private referentieField As String

        ''' <summary>
        ''' A String under the nonNegativeInteger DataType, so the text is passed through as given.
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

        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        Public Property Chassisnummer() As String
            Get
                Return Me.chassisnummerField
            End Get
            Set(ByVal value As String)
                Me.chassisnummerField = value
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

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property Bevestigingsdatum() As Date
            Get
                Return Me.bevestigingsdatumField
            End Get
            Set(ByVal value As Date)
                Me.bevestigingsdatumField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property BevestigingsdatumSpecified() As Boolean
            Get
                Return Me.bevestigingsdatumFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.bevestigingsdatumFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>
        Public Property Bevestigingstijd() As Date
            Get
                Return Me.bevestigingstijdField
            End Get
            Set(ByVal value As Date)
                Me.bevestigingstijdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property BevestigingstijdSpecified() As Boolean
            Get
                Return Me.bevestigingstijdFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.bevestigingstijdFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute of the element, not as a child, and leaving it Nothing omits the
        ''' attribute.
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

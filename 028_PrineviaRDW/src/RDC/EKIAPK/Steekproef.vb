' Carries three identifying strings and three Date values for XmlSerializer. Each Date is marked
' as either a date-only or a time-only schema value, so only that part is written. None of the
' Date members has a Specified flag, so all three are always serialized. An instance whose dates
' were never set writes the default Date, whose date part is 0001-01-01 and whose time part is
' 00:00:00.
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
    Public Class Steekproef

        Private kentekenField As String

        Private transactiecodeErkenningField As String

        Private chassisnummerField As String

        ''' <summary>
        ''' Because of the time DataType, only the time-of-day portion goes to XML, and the date
        ''' part of this value is dropped on write.
        ''' </summary>
        Private eindeQuarantaineTijdField As Date

        ''' <summary>
        ''' This field keeps only the day (date DataType), while the next keeps only the time of
        ''' day, so one full moment is split across both and the caller must set each.
        ''' </summary>
        Private meldingsdatumKeuringsinstantieField As Date

        Private meldingstijdKeuringsinstantieField As Date

        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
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

        Public Property Chassisnummer() As String
            Get
                Return Me.chassisnummerField
            End Get
            Set(ByVal value As String)
                Me.chassisnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>
        Public Property EindeQuarantaineTijd() As Date
            Get
                Return Me.eindeQuarantaineTijdField
            End Get
            Set(ByVal value As Date)
                Me.eindeQuarantaineTijdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property MeldingsdatumKeuringsinstantie() As Date
            Get
                Return Me.meldingsdatumKeuringsinstantieField
            End Get
            Set(ByVal value As Date)
                Me.meldingsdatumKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>
        Public Property MeldingstijdKeuringsinstantie() As Date
            Get
                Return Me.meldingstijdKeuringsinstantieField
            End Get
            Set(ByVal value As Date)
                Me.meldingstijdKeuringsinstantieField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

' Plain data record that XmlSerializer writes to and reads from XML elements; every property only
' stores and returns its backing field, with no checks or conversion, so whatever a caller sets is
' what gets written. AdresKeurmeester derives from it, and the XmlInclude on the class lets a
' member declared as Adres carry that subtype, which is then written with an xsi:type marker. The
' WoonwagenAanBoordVerwijzing member is paired with a Specified flag, and that flag alone decides
' whether the member appears in the output.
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
    ''' XmlInclude must name every subtype that may stand in for Adres; an instance of a derived
    ''' class not listed here makes XmlSerializer throw because the type is not expected.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AdresKeurmeester)),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class Adres

        ''' <summary>
        ''' Like every String member here, a value left as Nothing makes XmlSerializer skip the
        ''' element, while an empty string writes an empty element.
        ''' </summary>
        Private straatField As String

        Private huisnummerField As String

        Private huisnummerToevoegingField As String

        Private postcodeField As String

        Private woonplaatsField As String

        ''' <summary>
        ''' Holds the value, but unless the Specified flag below is True it is never written,
        ''' whatever it contains.
        ''' </summary>
        Private woonwagenAanBoordVerwijzingField As WoonwagenAanBoordVerwijzing

        Private woonwagenAanBoordVerwijzingFieldSpecified As Boolean

        Private landcodeField As String

        Public Property Straat() As String
            Get
                Return Me.straatField
            End Get
            Set(ByVal value As String)
                Me.straatField = value
            End Set
        End Property

        Public Property Huisnummer() As String
            Get
                Return Me.huisnummerField
            End Get
            Set(ByVal value As String)
                Me.huisnummerField = value
            End Set
        End Property

        Public Property HuisnummerToevoeging() As String
            Get
                Return Me.huisnummerToevoegingField
            End Get
            Set(ByVal value As String)
                Me.huisnummerToevoegingField = value
            End Set
        End Property

        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(ByVal value As String)
                Me.postcodeField = value
            End Set
        End Property

        Public Property Woonplaats() As String
            Get
                Return Me.woonplaatsField
            End Get
            Set(ByVal value As String)
                Me.woonplaatsField = value
            End Set
        End Property

        Public Property WoonwagenAanBoordVerwijzing() As WoonwagenAanBoordVerwijzing
            Get
                Return Me.woonwagenAanBoordVerwijzingField
            End Get
            Set(ByVal value As WoonwagenAanBoordVerwijzing)
                Me.woonwagenAanBoordVerwijzingField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer finds this by naming convention. On write the element is emitted only when
        ''' this is True, and on read it is set to True when the element was present, so callers
        ''' must set it along with the value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property WoonwagenAanBoordVerwijzingSpecified() As Boolean
            Get
                Return Me.woonwagenAanBoordVerwijzingFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.woonwagenAanBoordVerwijzingFieldSpecified = value
            End Set
        End Property

        Public Property Landcode() As String
            Get
                Return Me.landcodeField
            End Get
            Set(ByVal value As String)
                Me.landcodeField = value
            End Set
        End Property
    End Class

#Enable Warning IDE1006 ' Benamingstijlen

End Namespace

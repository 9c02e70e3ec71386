' Builds one anonymous-type XML message for XmlSerializer from identifying strings, two typed
' choices, a reading, a list of entries and the PasnummerKeurmeester and PincodeKeurmeester
' strings. Three members come with Specified flags that decide whether they are written.
' IndicatieLichtZwaar and Referentie go into attributes of the element. Tellerstand holds a
' TellerstandSpecificatie, while GeenTeller holds an instance of the empty class void whose
' presence alone is written. Whichever of these reference members are non-Nothing are serialized;
' the class itself ties none of them together.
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
    Public Class opvoerenMeldingAfkeuringAPK

        ''' <summary>
        ''' Kenteken and the other String members are omitted from the XML when Nothing and written
        ''' empty when set to an empty string.
        ''' </summary>
        Private kentekenField As String

        Private meldcodeField As String

        Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie

        ''' <summary>
        ''' Specified flags default to False, so SoortErkenningKeuringsinstantie is dropped from the
        ''' XML unless this is set to True along with the value.
        ''' </summary>
        Private soortErkenningKeuringsinstantieFieldSpecified As Boolean

        Private soortMeldingKeuringsinstantieField As SoortMeldingKeuringsinstantie

        ''' <summary>
        ''' Works like the flag above, but for SoortMeldingKeuringsinstantie. After deserializing,
        ''' True means the element was in the input.
        ''' </summary>
        Private soortMeldingKeuringsinstantieFieldSpecified As Boolean

        Private kINummerMeldingField As String

        Private rDCNummerField As String

        ''' <summary>
        ''' A TellerstandSpecificatie puts its unit in an attribute and the reading in element text,
        ''' and Nothing omits the whole element.
        ''' </summary>
        Private tellerstandField As TellerstandSpecificatie

        ''' <summary>
        ''' void has no members, so setting this to New void writes an empty GeenTeller element and
        ''' Nothing leaves it out. Reading XML that contains the element yields a non-Nothing
        ''' instance, which is the only information it carries.
        ''' </summary>
        Private geenTellerField As void

        ''' <summary>
        ''' Typed as the derived VoertuigGebreken, so an instance of exactly that class needs no
        ''' xsi:type. Its array items may still be VoertuigGebrek instances through the base entry
        ''' type's XmlInclude.
        ''' </summary>
        Private voertuigGebrekenField As VoertuigGebreken

        Private redenNietUitlezenVerbruikField As RedenNietUitlezenVerbruik

        ''' <summary>
        ''' Without True here, RedenNietUitlezenVerbruik is omitted. The flag is not tied to
        ''' Tellerstand or GeenTeller, and each member's presence is decided on its own.
        ''' </summary>
        Private redenNietUitlezenVerbruikFieldSpecified As Boolean

        Private pasnummerKeurmeesterField As String

        ''' <summary>
        ''' Stored and written exactly as set, like the other String members.
        ''' </summary>
        Private pincodeKeurmeesterField As String

        Private kINummerInrichtingField As String

        ''' <summary>
        ''' Written as an attribute, and with no Specified flag it is always present in the output,
        ''' using the field's default value when never set.
        ''' </summary>
        Private indicatieLichtZwaarField As IndicatieLichtZwaar

        ''' <summary>
        ''' Also an attribute, but unlike IndicatieLichtZwaar it is left out when Nothing.
        ''' </summary>
        Private referentieField As String

        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(ByVal value As String)
                Me.meldcodeField = value
            End Set
        End Property

        Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
            Get
                Return Me.soortErkenningKeuringsinstantieField
            End Get
            Set(ByVal value As SoortErkenningKeuringsinstantie)
                Me.soortErkenningKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property SoortErkenningKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.soortErkenningKeuringsinstantieFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.soortErkenningKeuringsinstantieFieldSpecified = value
            End Set
        End Property

        Public Property SoortMeldingKeuringsinstantie() As SoortMeldingKeuringsinstantie
            Get
                Return Me.soortMeldingKeuringsinstantieField
            End Get
            Set(ByVal value As SoortMeldingKeuringsinstantie)
                Me.soortMeldingKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property SoortMeldingKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.soortMeldingKeuringsinstantieFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.soortMeldingKeuringsinstantieFieldSpecified = value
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

        ''' <summary>
        ''' A String under the nonNegativeInteger DataType, so it passes through unchecked.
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

        Public Property Tellerstand() As TellerstandSpecificatie
            Get
                Return Me.tellerstandField
            End Get
            Set(ByVal value As TellerstandSpecificatie)
                Me.tellerstandField = value
            End Set
        End Property

        Public Property GeenTeller() As void
            Get
                Return Me.geenTellerField
            End Get
            Set(ByVal value As void)
                Me.geenTellerField = value
            End Set
        End Property

        Public Property VoertuigGebreken() As VoertuigGebreken
            Get
                Return Me.voertuigGebrekenField
            End Get
            Set(ByVal value As VoertuigGebreken)
                Me.voertuigGebrekenField = value
            End Set
        End Property

        Public Property RedenNietUitlezenVerbruik() As RedenNietUitlezenVerbruik
            Get
                Return Me.redenNietUitlezenVerbruikField
            End Get
            Set(ByVal value As RedenNietUitlezenVerbruik)
                Me.redenNietUitlezenVerbruikField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property RedenNietUitlezenVerbruikSpecified() As Boolean
            Get
                Return Me.redenNietUitlezenVerbruikFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.redenNietUitlezenVerbruikFieldSpecified = value
            End Set
        End Property

        Public Property PasnummerKeurmeester() As String
            Get
                Return Me.pasnummerKeurmeesterField
            End Get
            Set(ByVal value As String)
                Me.pasnummerKeurmeesterField = value
            End Set
        End Property

        Public Property PincodeKeurmeester() As String
            Get
                Return Me.pincodeKeurmeesterField
            End Get
            Set(ByVal value As String)
                Me.pincodeKeurmeesterField = value
            End Set
        End Property

        Public Property KINummerInrichting() As String
            Get
                Return Me.kINummerInrichtingField
            End Get
            Set(ByVal value As String)
                Me.kINummerInrichtingField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property IndicatieLichtZwaar() As IndicatieLichtZwaar
            Get
                Return Me.indicatieLichtZwaarField
            End Get
            Set(ByVal value As IndicatieLichtZwaar)
                Me.indicatieLichtZwaarField = value
            End Set
        End Property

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

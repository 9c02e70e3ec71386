' Plain data classes that XmlSerializer maps to and from XML spread over several related XML
' namespaces; none of them holds logic beyond storing what the serializer reads or writes. Each
' class names its schema namespace through XmlTypeAttribute, and member attributes decide whether
' a value becomes a child element, an XML attribute or element text. Optional value-type members
' are paired with an XmlIgnore'd Specified flag that the serializer checks before writing and sets
' after reading. InmotivAntwoord heads a MustInherit chain whose XmlInclude lists let the
' serializer recognise derived classes, and opnemenInVoorraadVraag gathers several of the other
' classes into one payload.
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace RDC.ORX
    ''' <summary>
    ''' AnonymousType:=True gives this class no named schema type of its own, so it only has meaning
    ''' as the content of the element that holds it; its XML members are written after those it
    ''' inherits from OrxVraag, since XmlSerializer emits base-class members first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>
    Public Class opnemenInVoorraadVraag
        Inherits OrxVraag

        ''' <summary>
        ''' Written as a tellerstand element in the namespace set on the property below, not in this
        ''' class's own namespace; Nothing leaves the element out entirely.
        ''' </summary>
        Private tellerstandField As Tellerstand

        ''' <summary>
        ''' An empty marker: when non-null, an empty geenTeller element is written, and its presence
        ''' is all it carries. Nothing in this class stops it being set together with
        ''' tellerstandField, in which case both elements are written.
        ''' </summary>
        Private geenTellerField As GeenTeller

        ''' <summary>
        ''' Holds one of four types; its runtime type picks the element name, as listed on the Item
        ''' property.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' A Boolean can never be Nothing, so each of these flags has a companion Specified field
        ''' that tells the serializer whether the element exists at all.
        ''' </summary>
        Private negeerVrwEnOkrStatusField As Boolean

        ''' <summary>
        ''' False by default, so a freshly built object omits negeerVrwEnOkrStatus even when its
        ''' value is True; this must be set to True for the value to be sent.
        ''' </summary>
        Private negeerVrwEnOkrStatusFieldSpecified As Boolean

        Private nieuweKentekenkaartAanvragenField As Boolean

        Private nieuweKentekenkaartAanvragenFieldSpecified As Boolean

        Private voertuigrapportAanvragenField As Boolean

        Private voertuigrapportAanvragenFieldSpecified As Boolean

        ''' <summary>
        ''' The explicit Namespace overrides this class's namespace, so the element is qualified
        ''' with the same namespace that Tellerstand and GeenTeller are declared in.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>
        Public Property tellerstand() As Tellerstand
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property

        ''' <summary>
        ''' Same namespace override as tellerstand; on reading, a non-null result here means an
        ''' empty geenTeller element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>
        Public Property geenTeller() As GeenTeller
            Get
                Return Me.geenTellerField
            End Get
            Set
                Me.geenTellerField = value
            End Set
        End Property

        ''' <summary>
        ''' Four element names map to four types: on reading, an inVoorraadGegevens element yields
        ''' an InVoorraadGegevens instance, kentekenbewijs a Kentekenbewijs, and so on; on writing,
        ''' the element name comes from Item's runtime type. A null Item writes nothing, and an
        ''' object of any other type cannot be serialized. Readers should test the type with TypeOf
        ''' before casting.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("inVoorraadGegevens", GetType(InVoorraadGegevens)),
         System.Xml.Serialization.XmlElementAttribute("inVoorraadIdentificatie", GetType(InVoorraadIdentificatie)),
         System.Xml.Serialization.XmlElementAttribute("kentekenbewijs", GetType(Kentekenbewijs)),
         System.Xml.Serialization.XmlElementAttribute("kentekencard", GetType(Kentekencard))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized only when negeerVrwEnOkrStatusSpecified is True; after reading, False here
        ''' with the flag also False means the element was absent, not that false was sent.
        ''' </summary>
        Public Property negeerVrwEnOkrStatus() As Boolean
            Get
                Return Me.negeerVrwEnOkrStatusField
            End Get
            Set
                Me.negeerVrwEnOkrStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself; the serializer pairs it with its value
        ''' purely by the Specified naming pattern, so renaming either property breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property negeerVrwEnOkrStatusSpecified() As Boolean
            Get
                Return Me.negeerVrwEnOkrStatusFieldSpecified
            End Get
            Set
                Me.negeerVrwEnOkrStatusFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as negeerVrwEnOkrStatus: setting this to True and
        ''' nieuweKentekenkaartAanvragenSpecified to True writes the element with value true, while
        ''' leaving the flag False writes nothing at all.
        ''' </summary>
        Public Property nieuweKentekenkaartAanvragen() As Boolean
            Get
                Return Me.nieuweKentekenkaartAanvragenField
            End Get
            Set
                Me.nieuweKentekenkaartAanvragenField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property nieuweKentekenkaartAanvragenSpecified() As Boolean
            Get
                Return Me.nieuweKentekenkaartAanvragenFieldSpecified
            End Get
            Set
                Me.nieuweKentekenkaartAanvragenFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same Specified pairing as the two Booleans above; the three flags are
        ''' independent, so any mix of them can be sent.
        ''' </summary>
        Public Property voertuigrapportAanvragen() As Boolean
            Get
                Return Me.voertuigrapportAanvragenField
            End Get
            Set
                Me.voertuigrapportAanvragenField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property voertuigrapportAanvragenSpecified() As Boolean
            Get
                Return Me.voertuigrapportAanvragenFieldSpecified
            End Get
            Set
                Me.voertuigrapportAanvragenFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Serializes as one element whose text is the counter value and whose optional eenheid
    ''' attribute carries the unit, for example an element with text 12345 plus an eenheid attribute
    ''' when eenheidSpecified is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>
    Public Class Tellerstand

        Private eenheidField As TellerstandEenheid

        ''' <summary>
        ''' When False, the eenheid attribute is left off and whatever enum value sits in
        ''' eenheidField is ignored on writing.
        ''' </summary>
        Private eenheidFieldSpecified As Boolean

        Private valueField As String

        ''' <summary>
        ''' XmlAttributeAttribute writes the enum as an attribute on the tellerstand element, using
        ''' the enum member's XML name, rather than as a child element.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property eenheid() As TellerstandEenheid
            Get
                Return Me.eenheidField
            End Get
            Set
                Me.eenheidField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property eenheidSpecified() As Boolean
            Get
                Return Me.eenheidFieldSpecified
            End Get
            Set
                Me.eenheidFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText makes this string the element's text content. The schema type is
        ''' nonNegativeInteger but the property is a String, so text such as 12345 passes through
        ''' unchanged and the property itself checks neither range nor digits.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="nonNegativeInteger")>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs an enum code, written as the Code attribute, with free text written as the element's
    ''' content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>
    Public Class VoorraadOptie

        Private codeField As VoorraadOptieCodes

        Private valueField As String

        ''' <summary>
        ''' Code has no Specified flag, so the attribute is always written, carrying the enum's
        ''' default value when it was never assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property Code() As VoorraadOptieCodes
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property

        ''' <summary>
        ''' The element content is exactly this string; a null value writes the element with only
        ''' its Code attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' All members are reference types without Specified flags, so each is written when non-null
    ''' and skipped when null; the elements come out in declaration order, verkoper first and
    ''' tenaamstellingscode2 last.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>
    Public Class OpenstaandeDocumentnummerTenaamstellingscode

        Private verkoperField As BedrijfUitgebreid

        Private kentekenField As String

        Private koperField As BedrijfUitgebreid

        ''' <summary>
        ''' The documentnummer and the two tenaamstellingscode strings form the same trio that
        ''' TijdelijkeNummers, KentekencardExportHandelaar and InVoorraadGegevens also carry, each
        ''' under its own XML namespace.
        ''' </summary>
        Private documentnummerField As String

        Private tenaamstellingscode1Field As String

        Private tenaamstellingscode2Field As String

        Public Property verkoper() As BedrijfUitgebreid
            Get
                Return Me.verkoperField
            End Get
            Set
                Me.verkoperField = value
            End Set
        End Property

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property koper() As BedrijfUitgebreid
            Get
                Return Me.koperField
            End Get
            Set
                Me.koperField = value
            End Set
        End Property

        Public Property documentnummer() As String
            Get
                Return Me.documentnummerField
            End Get
            Set
                Me.documentnummerField = value
            End Set
        End Property

        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set
                Me.tenaamstellingscode1Field = value
            End Set
        End Property

        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the fields of Bedrijf plus emailadres but does not inherit from it, so one cannot be
    ''' passed where the other is expected; copying between the two has to be done field by field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Class BedrijfUitgebreid

        Private rdwBedrijfsnummerField As String

        Private bedrijfsnaamField As String

        Private emailadresField As String

        ''' <summary>
        ''' Kept as a String although its schema type is nonNegativeInteger, which keeps leading
        ''' zeros intact and leaves any numeric checking to the callers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property

        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property

        Public Property emailadres() As String
            Get
                Return Me.emailadresField
            End Get
            Set
                Me.emailadresField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same three values as the tail of OpenstaandeDocumentnummerTenaamstellingscode, but with
    ''' capitalised property names; XmlSerializer uses the property name as the element name, so
    ''' these are written as Documentnummer, Tenaamstellingscode1 and Tenaamstellingscode2 with a
    ''' capital letter, and renaming them changes the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>
    Public Class TijdelijkeNummers

        Private documentnummerField As String

        Private tenaamstellingscode1Field As String

        Private tenaamstellingscode2Field As String

        Public Property Documentnummer() As String
            Get
                Return Me.documentnummerField
            End Get
            Set
                Me.documentnummerField = value
            End Set
        End Property

        Public Property Tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set
                Me.tenaamstellingscode1Field = value
            End Set
        End Property

        Public Property Tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries just kenteken and meldcode, both written as child elements in the document namespace
    ''' when non-null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>
    Public Class DocumentnummerTenaamstellingscodesIdentificatie

        Private kentekenField As String

        Private meldcodeField As String

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps a single number so it can appear as its own complex element; like the other
    ''' rdwBedrijfsnummer members it is text typed as nonNegativeInteger.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Class VerkoperRdwBedrijfsnummer

        Private rdwBedrijfsnummerField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The XmlInclude of KentekencardExportHandelaar lets a property typed as this class carry the
    ''' subclass: the serializer then adds an xsi:type attribute naming the derived type, and
    ''' reading such an element produces the subclass instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(KentekencardExportHandelaar))>
    Public Class KentekenbewijsExportHandelaar

        Private kentekenField As String

        Private meldcodeField As String

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Inherits kenteken and meldcode; in the XML the inherited elements come first, followed by
    ''' tenaamstellingscode1 and tenaamstellingscode2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>
    Public Class KentekencardExportHandelaar
        Inherits KentekenbewijsExportHandelaar

        Private tenaamstellingscode1Field As String

        Private tenaamstellingscode2Field As String

        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set
                Me.tenaamstellingscode1Field = value
            End Set
        End Property

        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Both members are value types with Specified flags, so an instance with neither flag set
    ''' serializes as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>
    Public Class InVoorraadStatus

        Private codeField As InVoorraadStatusCode

        Private codeFieldSpecified As Boolean

        ''' <summary>
        ''' Written as an xs:dateTime; the Kind of the Date decides whether a time zone designator
        ''' is added to the text.
        ''' </summary>
        Private statusdatumtijdField As Date

        Private statusdatumtijdFieldSpecified As Boolean

        Public Property code() As InVoorraadStatusCode
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property codeSpecified() As Boolean
            Get
                Return Me.codeFieldSpecified
            End Get
            Set
                Me.codeFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Filled only when the statusdatumtijd element is present; otherwise it keeps Date's
        ''' default and statusdatumtijdSpecified stays False, which is the value to test.
        ''' </summary>
        Public Property statusdatumtijd() As Date
            Get
                Return Me.statusdatumtijdField
            End Get
            Set
                Me.statusdatumtijdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property statusdatumtijdSpecified() As Boolean
            Get
                Return Me.statusdatumtijdFieldSpecified
            End Get
            Set
                Me.statusdatumtijdFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Mixes unconditional members with optional ones: kenteken, rdwMelding, inVoorraadStatus and
    ''' koper appear when non-null, while registratiedatumtijd and doelSoortVoorraad depend on their
    ''' Specified flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>
    Public Class OpenstaandeVerkoop

        Private kentekenField As String

        Private rdwMeldingField As String

        Private registratiedatumtijdField As Date

        Private registratiedatumtijdFieldSpecified As Boolean

        Private inVoorraadStatusField As InVoorraadStatus

        ''' <summary>
        ''' Uses the shorter Bedrijf, without emailadres, unlike the koper of
        ''' OpenstaandeDocumentnummerTenaamstellingscode.
        ''' </summary>
        Private koperField As Bedrijf

        Private doelSoortVoorraadField As SoortVoorraad

        Private doelSoortVoorraadFieldSpecified As Boolean

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property rdwMelding() As String
            Get
                Return Me.rdwMeldingField
            End Get
            Set
                Me.rdwMeldingField = value
            End Set
        End Property

        Public Property registratiedatumtijd() As Date
            Get
                Return Me.registratiedatumtijdField
            End Get
            Set
                Me.registratiedatumtijdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property registratiedatumtijdSpecified() As Boolean
            Get
                Return Me.registratiedatumtijdFieldSpecified
            End Get
            Set
                Me.registratiedatumtijdFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Nests an InVoorraadStatus element with its own optional code and statusdatumtijd; check
        ''' inVoorraadStatus for Nothing before reading its flags.
        ''' </summary>
        Public Property inVoorraadStatus() As InVoorraadStatus
            Get
                Return Me.inVoorraadStatusField
            End Get
            Set
                Me.inVoorraadStatusField = value
            End Set
        End Property

        Public Property koper() As Bedrijf
            Get
                Return Me.koperField
            End Get
            Set
                Me.koperField = value
            End Set
        End Property

        Public Property doelSoortVoorraad() As SoortVoorraad
            Get
                Return Me.doelSoortVoorraadField
            End Get
            Set
                Me.doelSoortVoorraadField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property doelSoortVoorraadSpecified() As Boolean
            Get
                Return Me.doelSoortVoorraadFieldSpecified
            End Get
            Set
                Me.doelSoortVoorraadFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Two text members only; used as koper in OpenstaandeVerkoop and as verkoper in
    ''' OpenstaandeInkoop.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Class Bedrijf

        Private rdwBedrijfsnummerField As String

        Private bedrijfsnaamField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property

        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Unlike OpenstaandeVerkoop, registratiedatumtijd here has no Specified flag, so it is always
    ''' written; an unset value goes out as Date.MinValue rather than being left off.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>
    Public Class OpenstaandeInkoop

        Private kentekenField As String

        Private registratiedatumtijdField As Date

        Private verkoperField As Bedrijf

        ''' <summary>
        ''' tellerstand and geenTeller mirror the same pair in opnemenInVoorraadVraag, including the
        ''' namespace override on their properties.
        ''' </summary>
        Private tellerstandField As Tellerstand

        Private geenTellerField As GeenTeller

        Private trendinfoOmschrijvingField As String

        Private doelSoortVoorraadField As SoortVoorraad

        Private doelSoortVoorraadFieldSpecified As Boolean

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property registratiedatumtijd() As Date
            Get
                Return Me.registratiedatumtijdField
            End Get
            Set
                Me.registratiedatumtijdField = value
            End Set
        End Property

        Public Property verkoper() As Bedrijf
            Get
                Return Me.verkoperField
            End Get
            Set
                Me.verkoperField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>
        Public Property tellerstand() As Tellerstand
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>
        Public Property geenTeller() As GeenTeller
            Get
                Return Me.geenTellerField
            End Get
            Set
                Me.geenTellerField = value
            End Set
        End Property

        Public Property trendinfoOmschrijving() As String
            Get
                Return Me.trendinfoOmschrijvingField
            End Get
            Set
                Me.trendinfoOmschrijvingField = value
            End Set
        End Property

        ''' <summary>
        ''' Written only when doelSoortVoorraadSpecified is True; the enum value by itself does not
        ''' decide.
        ''' </summary>
        Public Property doelSoortVoorraad() As SoortVoorraad
            Get
                Return Me.doelSoortVoorraadField
            End Get
            Set
                Me.doelSoortVoorraadField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property doelSoortVoorraadSpecified() As Boolean
            Get
                Return Me.doelSoortVoorraadFieldSpecified
            End Get
            Set
                Me.doelSoortVoorraadFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has no members, so an instance serializes as an empty element; the only thing it conveys is
    ''' whether the element is there, which after reading shows as the holding property being
    ''' non-null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>
    Public Class GeenTeller
    End Class

    ''' <summary>
    ''' Four text fields written as child elements in declaration order; the same four open
    ''' InVoorraadGegevens, which adds documentnummer and the tenaamstellingscodes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Class KentekenbewijsAutodemontage

        Private kentekenField As String

        Private meldcodeField As String

        Private duplicaatcodeField As String

        Private controleletterField As String

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property

        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set
                Me.duplicaatcodeField = value
            End Set
        End Property

        Public Property controleletter() As String
            Get
                Return Me.controleletterField
            End Get
            Set
                Me.controleletterField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Both members are plain strings written as elements when non-null; status is free text, so no
    ''' set of allowed values is enforced here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Class Terugroepinformatie

        Private statusField As String

        Private defectOnderdeelField As String

        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property

        Public Property defectOnderdeel() As String
            Get
                Return Me.defectOnderdeelField
            End Get
            Set
                Me.defectOnderdeelField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' registratiedatumtijd is always written, while soortVoorraad is written only when
    ''' soortVoorraadSpecified is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>
    Public Class Aansprakelijkheid

        Private registratiedatumtijdField As Date

        Private transactiecodeField As String

        Private soortVoorraadField As SoortVoorraad

        Private soortVoorraadFieldSpecified As Boolean

        Public Property registratiedatumtijd() As Date
            Get
                Return Me.registratiedatumtijdField
            End Get
            Set
                Me.registratiedatumtijdField = value
            End Set
        End Property

        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set
                Me.transactiecodeField = value
            End Set
        End Property

        Public Property soortVoorraad() As SoortVoorraad
            Get
                Return Me.soortVoorraadField
            End Get
            Set
                Me.soortVoorraadField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property soortVoorraadSpecified() As Boolean
            Get
                Return Me.soortVoorraadFieldSpecified
            End Get
            Set
                Me.soortVoorraadFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' None of its value-type members has a Specified flag, so datumEersteToelating,
    ''' registratiedatumtijd and soortMeldendeInstantie are always written, with their defaults when
    ''' never assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>
    Public Class Voertuig

        Private chassisnummerField As String

        Private datumEersteToelatingField As Date

        Private registratiedatumtijdField As Date

        Private voertuigstatusField As String

        Private soortMeldendeInstantieField As SoortMeldendeInstantie

        Private meldendeInstantieField As String

        Private transactiecodeField As String

        Public Property chassisnummer() As String
            Get
                Return Me.chassisnummerField
            End Get
            Set
                Me.chassisnummerField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType date writes only the calendar part, so any time of day on the Date is dropped;
        ''' a value read back has midnight as its time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property datumEersteToelating() As Date
            Get
                Return Me.datumEersteToelatingField
            End Get
            Set
                Me.datumEersteToelatingField = value
            End Set
        End Property

        Public Property registratiedatumtijd() As Date
            Get
                Return Me.registratiedatumtijdField
            End Get
            Set
                Me.registratiedatumtijdField = value
            End Set
        End Property

        ''' <summary>
        ''' A String typed as nonNegativeInteger, not an enum, so the status is held as text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property voertuigstatus() As String
            Get
                Return Me.voertuigstatusField
            End Get
            Set
                Me.voertuigstatusField = value
            End Set
        End Property

        Public Property soortMeldendeInstantie() As SoortMeldendeInstantie
            Get
                Return Me.soortMeldendeInstantieField
            End Get
            Set
                Me.soortMeldendeInstantieField = value
            End Set
        End Property

        Public Property meldendeInstantie() As String
            Get
                Return Me.meldendeInstantieField
            End Get
            Set
                Me.meldendeInstantieField = value
            End Set
        End Property

        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set
                Me.transactiecodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' MustInherit with no members: XML for this type can only be read when an xsi:type attribute
    ''' names one of the included subclasses that can be created. The XmlInclude list must name
    ''' every derived type the serializer should recognise through a reference of this base type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.inmotiv.nl"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RdwAntwoord)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrxAntwoord)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportKentekenbewijsAntwoord)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentAntwoord)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StatusVrwAntwoord))>
    Public MustInherit Class InmotivAntwoord
    End Class

    ''' <summary>
    ''' Adds rdwMelding, which every subclass inherits; as a base member it is written before the
    ''' members of OrxAntwoord, ExportKentekenbewijsAntwoord or DocumentAntwoord.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrxAntwoord)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportKentekenbewijsAntwoord)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentAntwoord))>
    Public MustInherit Class RdwAntwoord
        Inherits InmotivAntwoord

        ''' <summary>
        ''' Text member with no Specified flag; a null value simply leaves rdwMelding out.
        ''' </summary>
        Private rdwMeldingField As String

        Public Property rdwMelding() As String
            Get
                Return Me.rdwMeldingField
            End Get
            Set
                Me.rdwMeldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds no members; it only places ExportKentekenbewijsAntwoord in the hierarchy and sets its
    ''' own namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportKentekenbewijsAntwoord))>
    Public MustInherit Class OrxAntwoord
        Inherits RdwAntwoord
    End Class

    ''' <summary>
    ''' Also MustInherit, so it cannot be created directly; its members follow the inherited
    ''' rdwMelding in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>
    Public MustInherit Class ExportKentekenbewijsAntwoord
        Inherits OrxAntwoord

        Private voertuigField As Voertuig

        ''' <summary>
        ''' Without a Specified flag this date is always written, and with DataType date only the
        ''' day reaches the XML.
        ''' </summary>
        Private vervaldatumExportKentekenField As Date

        Private exportkentekenbewijsField As Byte()

        Private lamineerCodesField As LamineerCodes

        Public Property voertuig() As Voertuig
            Get
                Return Me.voertuigField
            End Get
            Set
                Me.voertuigField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property vervaldatumExportKenteken() As Date
            Get
                Return Me.vervaldatumExportKentekenField
            End Get
            Set
                Me.vervaldatumExportKentekenField = value
            End Set
        End Property

        ''' <summary>
        ''' base64Binary makes the serializer encode the byte array as base64 text on writing and
        ''' decode it on reading; a null array omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property exportkentekenbewijs() As Byte()
            Get
                Return Me.exportkentekenbewijsField
            End Get
            Set
                Me.exportkentekenbewijsField = value
            End Set
        End Property

        ''' <summary>
        ''' A wrapper element holding the repeated lamineerCode entries; null omits the wrapper
        ''' entirely.
        ''' </summary>
        Public Property lamineerCodes() As LamineerCodes
            Get
                Return Me.lamineerCodesField
            End Get
            Set
                Me.lamineerCodesField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>
    Public Class LamineerCodes

        ''' <summary>
        ''' The single XmlElementAttribute on an array makes each entry its own lamineerCode element
        ''' directly inside lamineerCodes, with no extra array wrapper; for example, three strings
        ''' produce three sibling lamineerCode elements, and a null array writes none.
        ''' </summary>
        Private lamineerCodeField() As String

        <System.Xml.Serialization.XmlElementAttribute("lamineerCode")>
        Public Property lamineerCode() As String()
            Get
                Return Me.lamineerCodeField
            End Get
            Set
                Me.lamineerCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Derives straight from RdwAntwoord and not from OrxAntwoord, so it is not an OrxAntwoord; it
    ''' adds only the document bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>
    Public Class DocumentAntwoord
        Inherits RdwAntwoord

        Private documentField() As Byte

        ''' <summary>
        ''' Encoded as base64 text in the document element, and decoded back to bytes when read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public Property document() As Byte()
            Get
                Return Me.documentField
            End Get
            Set
                Me.documentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Derives from InmotivAntwoord directly, so it has no rdwMelding; its only member is a Boolean
    ''' that is always written, false when never assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/vrw")>
    Public Class StatusVrwAntwoord
        Inherits InmotivAntwoord

        Private statusVrwField As Boolean

        Public Property statusVrw() As Boolean
            Get
                Return Me.statusVrwField
            End Get
            Set
                Me.statusVrwField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One of the four payload types for opnemenInVoorraadVraag.Item; when chosen, it is written as
    ''' an inVoorraadGegevens element with these seven strings as children, each skipped when null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Class InVoorraadGegevens

        Private kentekenField As String

        Private meldcodeField As String

        Private duplicaatcodeField As String

        Private controleletterField As String

        Private documentnummerField As String

        Private tenaamstellingscode1Field As String

        Private tenaamstellingscode2Field As String

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property

        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set
                Me.duplicaatcodeField = value
            End Set
        End Property

        Public Property controleletter() As String
            Get
                Return Me.controleletterField
            End Get
            Set
                Me.controleletterField = value
            End Set
        End Property

        Public Property documentnummer() As String
            Get
                Return Me.documentnummerField
            End Get
            Set
                Me.documentnummerField = value
            End Set
        End Property

        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set
                Me.tenaamstellingscode1Field = value
            End Set
        End Property

        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The smaller alternative for Item, written as an inVoorraadIdentificatie element carrying
    ''' only kenteken and meldcode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Class InVoorraadIdentificatie

        Private kentekenField As String

        Private meldcodeField As String

        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
    End Class
End Namespace

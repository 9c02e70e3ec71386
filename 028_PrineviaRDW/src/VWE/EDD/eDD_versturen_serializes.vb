' Defines XmlSerializer data contracts for request and response messages. Each class only keeps
' values in private backing fields behind public read/write properties, so XmlSerializer writes
' every property as a child element named exactly like the property, all under one shared XML
' namespace. Request envelopes combine a cClient block with voertuig, koper or transactieopvraging
' blocks, and response envelopes add cLoginResult, CNieuwsBericht arrays and transaction status.
' There are two families: flat classes ending in V2, and V3 classes that use inheritance with
' XmlInclude so derived types can sit in base-typed slots. No member validates or converts
' anything, so callers must fill and check every value before serializing.
Imports System.Xml.Serialization
Namespace VWE.EDD
''' <summary>
''' Request envelope with three blocks, written as the elements client, voertuig and koper in
''' declaration order. A property left Nothing produces no element, and when that XML is read back
''' the property stays Nothing.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cED_XMLInVersturenV2
    ''' <summary>
    ''' These private fields are the only state. The Serializable attribute makes the fields the
    ''' payload for runtime formatters, while XmlSerializer ignores private fields and works only
    ''' through the public properties.
    ''' </summary>
    Private clientField As cClient
    Private voertuigField As cVoertuigInputV2
    Private koperField As cKoper
    ''' <summary>
    ''' Property names are the XML element names, so renaming a property in this file changes the
    ''' wire format the other side reads. The setter stores the reference it is given, so two
    ''' envelopes assigned the same cClient share one object.
    ''' </summary>
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    Public Property voertuig() As cVoertuigInputV2
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    Public Property koper() As cKoper
        Get
            Return Me.koperField
        End Get
        Set
            Me.koperField = value
        End Set
    End Property
End Class
''' <summary>
''' Credential and session block reused by every request and response envelope in this file. Because
''' envelopes store references, assigning a received client to an outgoing response reuses that same
''' instance.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cClient
    ''' <summary>
    ''' Three nested reference-typed blocks. Each is omitted from the XML when Nothing, and no check
    ''' here requires any of them to be present.
    ''' </summary>
    Private authenticatieField As cAuthenticatie
    Private sessieField As cSessie
    Private referentieField As cClientReferentie
    Public Property authenticatie() As cAuthenticatie
        Get
            Return Me.authenticatieField
        End Get
        Set
            Me.authenticatieField = value
        End Set
    End Property
    ''' <summary>
    ''' Sits between authenticatie and referentie in the output, because XmlSerializer follows
    ''' property declaration order when writing.
    ''' </summary>
    Public Property sessie() As cSessie
        Get
            Return Me.sessieField
        End Get
        Set
            Me.sessieField = value
        End Set
    End Property
    Public Property referentie() As cClientReferentie
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class
''' <summary>
''' Holds two nested credential objects, reseller and eindgebruiker. Either can be Nothing, in which
''' case its element is left out entirely, and the receiver sees it as absent rather than empty.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cAuthenticatie
    Private resellerField As cReseller
    Private eindgebruikerField As cEindgebruiker
    ''' <summary>
    ''' Typed as the concrete cReseller, so it is serialized without an xsi:type marker.
    ''' </summary>
    Public Property reseller() As cReseller
        Get
            Return Me.resellerField
        End Get
        Set
            Me.resellerField = value
        End Set
    End Property
    Public Property eindgebruiker() As cEindgebruiker
        Get
            Return Me.eindgebruikerField
        End Get
        Set
            Me.eindgebruikerField = value
        End Set
    End Property
End Class
''' <summary>
''' Three string credentials, each written as element text. A Nothing string emits no element, while
''' an empty string emits an empty element, and the receiver can read those two cases differently.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cReseller
    Private klantnummerField As String
    Private inlognaamField As String
    ''' <summary>
    ''' Serialized exactly like the other two strings, as element text, with no transformation in
    ''' this class.
    ''' </summary>
    Private wachtwoordField As String
    Public Property klantnummer() As String
        Get
            Return Me.klantnummerField
        End Get
        Set
            Me.klantnummerField = value
        End Set
    End Property
    Public Property inlognaam() As String
        Get
            Return Me.inlognaamField
        End Get
        Set
            Me.inlognaamField = value
        End Set
    End Property
    Public Property wachtwoord() As String
        Get
            Return Me.wachtwoordField
        End Get
        Set
            Me.wachtwoordField = value
        End Set
    End Property
End Class
''' <summary>
''' Response that echoes the client block and adds a login result and one Boolean.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cTransactieOuputBijWOKStatus
    Private clientField As cClient
    Private loginresultField As cLoginResult
    ''' <summary>
    ''' Value type, so it is always written as true or false. A message read without this element
    ''' leaves it False, which cannot be told apart from an explicit false.
    ''' </summary>
    Private resultaatField As Boolean
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    ''' <summary>
    ''' Reference to the shared cLoginResult shape, the same type used by the V2 and V3 response
    ''' envelopes below.
    ''' </summary>
    Public Property loginresult() As cLoginResult
        Get
            Return Me.loginresultField
        End Get
        Set
            Me.loginresultField = value
        End Set
    End Property
    Public Property resultaat() As Boolean
        Get
            Return Me.resultaatField
        End Get
        Set
            Me.resultaatField = value
        End Set
    End Property
End Class
''' <summary>
''' Pairs a numeric code with free-text melding. code is a Short, so deserialization accepts only
''' integer text from -32768 to 32767. Text such as 40000 or 12.5 makes XmlSerializer throw instead
''' of truncating, and a missing element leaves code at 0.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cLoginResult
    Private codeField As Short
    Private meldingField As String
    Public Property code() As Short
        Get
            Return Me.codeField
        End Get
        Set
            Me.codeField = value
        End Set
    End Property
    Public Property melding() As String
        Get
            Return Me.meldingField
        End Get
        Set
            Me.meldingField = value
        End Set
    End Property
End Class
''' <summary>
''' Request that identifies one transaction through the client block, a referentieidhen string, a
''' DateTime and a transactiecoderdw string.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cTransactieInputBijWOKStatus
    Private clientField As cClient
    Private referentieidhenField As String
    ''' <summary>
    ''' A plain DateTime without a DataType setting, so it is written as xs:dateTime including the
    ''' time. The suffix depends on Kind: Utc values end in Z, Local values carry the machine's
    ''' offset, and Unspecified values carry no zone.
    ''' </summary>
    Private datumtijdregistratierdwField As DateTime
    Private transactiecoderdwField As String
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same element name as the status classes and cTransOpvraging, so one identifier
    ''' string can travel unchanged between request and response.
    ''' </summary>
    Public Property referentieidhen() As String
        Get
            Return Me.referentieidhenField
        End Get
        Set
            Me.referentieidhenField = value
        End Set
    End Property
    Public Property datumtijdregistratierdw() As DateTime
        Get
            Return Me.datumtijdregistratierdwField
        End Get
        Set
            Me.datumtijdregistratierdwField = value
        End Set
    End Property
    Public Property transactiecoderdw() As String
        Get
            Return Me.transactiecoderdwField
        End Get
        Set
            Me.transactiecoderdwField = value
        End Set
    End Property
End Class
''' <summary>
''' Result block for the document-data query: a Boolean, a status text and the payload as one string
''' element. This class performs no encoding or decoding of documentdata, so whatever the string
''' holds goes out as element text.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class OpvragenDocumentDataResultaat
    ''' <summary>
    ''' Always written because it is a value type. A response missing it reads back as False, the
    ''' same as a failure.
    ''' </summary>
    Private succesField As Boolean
    Private statusmeldingField As String
    Private documentdataField As String
    Public Property succes() As Boolean
        Get
            Return Me.succesField
        End Get
        Set
            Me.succesField = value
        End Set
    End Property
    Public Property statusmelding() As String
        Get
            Return Me.statusmeldingField
        End Get
        Set
            Me.statusmeldingField = value
        End Set
    End Property
    ''' <summary>
    ''' A Nothing value emits no element, and an empty string emits an empty element.
    ''' </summary>
    Public Property documentdata() As String
        Get
            Return Me.documentdataField
        End Get
        Set
            Me.documentdataField = value
        End Set
    End Property
End Class
''' <summary>
''' Abstract base holding four status strings. Being MustInherit, it cannot be created, so XML
''' declared with this type needs an xsi:type naming TransactieOutputV3, which the XmlInclude
''' registers. If another subclass is added without its own XmlInclude here, XmlSerializer rejects
''' it when serializing.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieOutputV3))> _
Public MustInherit Class TransactieOutputBase
    ''' <summary>
    ''' These four elements are written before any subclass members, because XmlSerializer emits
    ''' inherited properties first.
    ''' </summary>
    Private statuscodeField As String
    Private kortemeldingField As String
    Private extrameldingField As String
    Private referentieidhenField As String
    Public Property statuscode() As String
        Get
            Return Me.statuscodeField
        End Get
        Set
            Me.statuscodeField = value
        End Set
    End Property
    Public Property kortemelding() As String
        Get
            Return Me.kortemeldingField
        End Get
        Set
            Me.kortemeldingField = value
        End Set
    End Property
    Public Property extramelding() As String
        Get
            Return Me.extrameldingField
        End Get
        Set
            Me.extrameldingField = value
        End Set
    End Property
    ''' <summary>
    ''' Same element name as the input classes' referentieidhen, so a response can carry back the
    ''' identifier it was asked about.
    ''' </summary>
    Public Property referentieidhen() As String
        Get
            Return Me.referentieidhenField
        End Get
        Set
            Me.referentieidhenField = value
        End Set
    End Property
End Class
''' <summary>
''' Adds six properties to the inherited four. The output order is statuscode, kortemelding,
''' extramelding and referentieidhen, followed by these in declaration order.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class TransactieOutputV3
    Inherits TransactieOutputBase
    ''' <summary>
    ''' A plain DateTime, written with its time part, unlike datumtijdeerstetoelating below, which
    ''' is written as a date only.
    ''' </summary>
    Private datumtijdregistratierdwField As DateTime
    Private datumtijdeerstetoelatingField As DateTime
    Private transactiecoderdwField As String
    Private exportkentekenbewijsdeel2documentField As String
    Private toelichtingvrijwaringsbewijsField As String
    ''' <summary>
    ''' Nullable, so "no value" is kept distinct from DateTime.MinValue both in memory and in the
    ''' XML.
    ''' </summary>
    Private vervaldatumexportkentekenField As Nullable(Of DateTime)
    Public Property datumtijdregistratierdw() As DateTime
        Get
            Return Me.datumtijdregistratierdwField
        End Get
        Set
            Me.datumtijdregistratierdwField = value
        End Set
    End Property
    ''' <summary>
    ''' DataType date writes only the year, month and day. Any time of day is dropped on output, and
    ''' a value read back has midnight as its time.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
    Public Property datumtijdeerstetoelating() As DateTime
        Get
            Return Me.datumtijdeerstetoelatingField
        End Get
        Set
            Me.datumtijdeerstetoelatingField = value
        End Set
    End Property
    Public Property transactiecoderdw() As String
        Get
            Return Me.transactiecoderdwField
        End Get
        Set
            Me.transactiecoderdwField = value
        End Set
    End Property
    ''' <summary>
    ''' Plain string element. This class does not check its content or format.
    ''' </summary>
    Public Property exportkentekenbewijsdeel2document() As String
        Get
            Return Me.exportkentekenbewijsdeel2documentField
        End Get
        Set
            Me.exportkentekenbewijsdeel2documentField = value
        End Set
    End Property
    Public Property toelichtingvrijwaringsbewijs() As String
        Get
            Return Me.toelichtingvrijwaringsbewijsField
        End Get
        Set
            Me.toelichtingvrijwaringsbewijsField = value
        End Set
    End Property
    ''' <summary>
    ''' Because IsNullable is True, Nothing still produces the element, empty and marked
    ''' xsi:nil="true", instead of omitting it. An element marked nil reads back as Nothing, and one
    ''' with a value is parsed as a date only.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=True)>
    Public Property vervaldatumexportkenteken() As Nullable(Of DateTime)
        Get
            Return Me.vervaldatumexportkentekenField
        End Get
        Set
            Me.vervaldatumexportkentekenField = value
        End Set
    End Property
End Class
''' <summary>
''' Concrete common shape for the V3 responses. XmlInclude lists three subclasses, so a serializer
''' built for this type can write or read any of them, with xsi:type identifying which one. A new
''' subclass needs its own XmlInclude here, otherwise serializing it through this base fails.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(OpvragenOutputV3)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(OpvragenDocumentDataOutput)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(VersturenOutputV3))> _
Public Class MessageOutputBase
    Private clientField As cClient
    Private loginresultField As cLoginResult
    ''' <summary>
    ''' Array field. The property hands out this same array rather than a copy, so changing an
    ''' element changes the message.
    ''' </summary>
    Private nieuwsberichtenField() As CNieuwsBericht
    Private voertuigField As VoertuigOutputV3
    ''' <summary>
    ''' Declared as the concrete TransactieOutputV3 rather than the abstract base, so it is written
    ''' without xsi:type.
    ''' </summary>
    Private transactieField As TransactieOutputV3
    Private koperField As cKoper
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    Public Property loginresult() As cLoginResult
        Get
            Return Me.loginresultField
        End Get
        Set
            Me.loginresultField = value
        End Set
    End Property
    ''' <summary>
    ''' The array becomes a wrapper element nieuwsberichten with one nieuwsbericht child per entry;
    ''' for example, three entries give three children. An array left Nothing emits no wrapper, and
    ''' an empty array emits an empty wrapper. IsNullable False skips Nothing entries instead of
    ''' writing nil items.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=False)>
    Public Property nieuwsberichten() As CNieuwsBericht()
        Get
            Return Me.nieuwsberichtenField
        End Get
        Set
            Me.nieuwsberichtenField = value
        End Set
    End Property
    ''' <summary>
    ''' Typed as VoertuigOutputV3, so the twelve input fields and the four output fields all appear
    ''' inside this element.
    ''' </summary>
    Public Property voertuig() As VoertuigOutputV3
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    Public Property transactie() As TransactieOutputV3
        Get
            Return Me.transactieField
        End Get
        Set
            Me.transactieField = value
        End Set
    End Property
    Public Property koper() As cKoper
        Get
            Return Me.koperField
        End Get
        Set
            Me.koperField = value
        End Set
    End Property
End Class
''' <summary>
''' Two-string item (kop and bericht). Within this file it is only serialized inside a
''' nieuwsberichten wrapper, where its element name is nieuwsbericht rather than the class name.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class CNieuwsBericht
    Private kopField As String
    Private berichtField As String
    Public Property kop() As String
        Get
            Return Me.kopField
        End Get
        Set
            Me.kopField = value
        End Set
    End Property
    Public Property bericht() As String
        Get
            Return Me.berichtField
        End Get
        Set
            Me.berichtField = value
        End Set
    End Property
End Class
''' <summary>
''' Extends VoertuigInputV3, so every one of the twelve input properties is written first, followed
''' by these four strings. Because VoertuigInputV3 registers this type with XmlInclude, an instance
''' can also sit in a VoertuigInputV3 slot, where it is written with xsi:type and its extra four
''' elements.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class VoertuigOutputV3
    Inherits VoertuigInputV3
    ''' <summary>
    ''' Plain strings with no link to kenteken or meldcode. Nothing here checks that they match the
    ''' inherited fields.
    ''' </summary>
    Private chassisnummerField As String
    Private merkField As String
    Private modeltypeField As String
    Private uitvoerkentekenField As String
    Public Property chassisnummer() As String
        Get
            Return Me.chassisnummerField
        End Get
        Set
            Me.chassisnummerField = value
        End Set
    End Property
    Public Property merk() As String
        Get
            Return Me.merkField
        End Get
        Set
            Me.merkField = value
        End Set
    End Property
    Public Property modeltype() As String
        Get
            Return Me.modeltypeField
        End Get
        Set
            Me.modeltypeField = value
        End Set
    End Property
    Public Property uitvoerkenteken() As String
        Get
            Return Me.uitvoerkentekenField
        End Get
        Set
            Me.uitvoerkentekenField = value
        End Set
    End Property
End Class
''' <summary>
''' Base voertuig block for V3 requests, and parent of VoertuigOutputV3. XmlInclude on this class is
''' what allows a VoertuigOutputV3 to replace it inside VersturenInputV3.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(VoertuigOutputV3))> _
Public Class VoertuigInputV3
    Private kentekenField As String
    Private meldcodeField As String
    Private duplicaatcodeField As String
    Private controleletterField As String
    ''' <summary>
    ''' A separate string from the numeric tellerstand and from afstandseenheidtellerstand. This
    ''' class never ties the three together, so the caller must keep them consistent.
    ''' </summary>
    Private statuscodetellerstandField As String
    ''' <summary>
    ''' Value type, so it is always written and defaults to 0. A missing element also reads back as
    ''' 0, so zero cannot be told apart from absent. The element text must be an Int32: 1234567
    ''' parses, while 12.5 or an empty element throws.
    ''' </summary>
    Private tellerstandField As Integer
    Private afstandseenheidtellerstandField As String
    ''' <summary>
    ''' The two parts are kept as separate strings and written as two elements. They are never
    ''' combined or checked against each other here.
    ''' </summary>
    Private tenaamstellingscodedeel1Field As String
    Private tenaamstellingscodedeel2Field As String
    Private kentekendocumentnummerField As String
    ''' <summary>
    ''' gaiknr1 and gaiknr2 are independent strings. Either can be Nothing without affecting the
    ''' other.
    ''' </summary>
    Private gaiknr1Field As String
    Private gaiknr2Field As String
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
    Public Property statuscodetellerstand() As String
        Get
            Return Me.statuscodetellerstandField
        End Get
        Set
            Me.statuscodetellerstandField = value
        End Set
    End Property
    Public Property tellerstand() As Integer
        Get
            Return Me.tellerstandField
        End Get
        Set
            Me.tellerstandField = value
        End Set
    End Property
    Public Property afstandseenheidtellerstand() As String
        Get
            Return Me.afstandseenheidtellerstandField
        End Get
        Set
            Me.afstandseenheidtellerstandField = value
        End Set
    End Property
    Public Property tenaamstellingscodedeel1() As String
        Get
            Return Me.tenaamstellingscodedeel1Field
        End Get
        Set
            Me.tenaamstellingscodedeel1Field = value
        End Set
    End Property
    Public Property tenaamstellingscodedeel2() As String
        Get
            Return Me.tenaamstellingscodedeel2Field
        End Get
        Set
            Me.tenaamstellingscodedeel2Field = value
        End Set
    End Property
    Public Property kentekendocumentnummer() As String
        Get
            Return Me.kentekendocumentnummerField
        End Get
        Set
            Me.kentekendocumentnummerField = value
        End Set
    End Property
    Public Property gaiknr1() As String
        Get
            Return Me.gaiknr1Field
        End Get
        Set
            Me.gaiknr1Field = value
        End Set
    End Property
    Public Property gaiknr2() As String
        Get
            Return Me.gaiknr2Field
        End Get
        Set
            Me.gaiknr2Field = value
        End Set
    End Property
End Class
''' <summary>
''' Flat block of nineteen properties shared by V2 and V3 request and response envelopes. String
''' properties are omitted when Nothing, but the two DateTime properties and the one Integer are
''' always written, even when never set.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cKoper
    Private landcodeField As String
    Private legitimatiesoortcodeField As String
    Private legitimatielandcodeField As String
    Private legitimatienummerField As String
    ''' <summary>
    ''' A full DateTime without a DataType setting, so it is written with its time and a
    ''' Kind-dependent zone. When unset, DateTime.MinValue is written as a real timestamp rather
    ''' than left out.
    ''' </summary>
    Private legitimatiedatumField As DateTime
    Private legitimatieplaatsField As String
    Private voorlettersField As String
    Private voornaamField As String
    Private tussenvoegselsField As String
    Private achternaamField As String
    ''' <summary>
    ''' Same rules as legitimatiedatum: always present in the XML, with a time part, and MinValue
    ''' when never assigned.
    ''' </summary>
    Private geboortedatumField As DateTime
    Private straatField As String
    ''' <summary>
    ''' Integer, so only whole-number text deserializes, and any other text throws. When unset, 0 is
    ''' written.
    ''' </summary>
    Private huisnummerField As Integer
    Private huisnummertoevoegingField As String
    ''' <summary>
    ''' Kept as a plain string with no format check in this class.
    ''' </summary>
    Private postcodeField As String
    Private woonplaatsField As String
    Private bedrijfsnaamField As String
    Private telefoonnummerField As String
    Private emailadresField As String
    Public Property landcode() As String
        Get
            Return Me.landcodeField
        End Get
        Set
            Me.landcodeField = value
        End Set
    End Property
    Public Property legitimatiesoortcode() As String
        Get
            Return Me.legitimatiesoortcodeField
        End Get
        Set
            Me.legitimatiesoortcodeField = value
        End Set
    End Property
    Public Property legitimatielandcode() As String
        Get
            Return Me.legitimatielandcodeField
        End Get
        Set
            Me.legitimatielandcodeField = value
        End Set
    End Property
    Public Property legitimatienummer() As String
        Get
            Return Me.legitimatienummerField
        End Get
        Set
            Me.legitimatienummerField = value
        End Set
    End Property
    Public Property legitimatiedatum() As DateTime
        Get
            Return Me.legitimatiedatumField
        End Get
        Set
            Me.legitimatiedatumField = value
        End Set
    End Property
    Public Property legitimatieplaats() As String
        Get
            Return Me.legitimatieplaatsField
        End Get
        Set
            Me.legitimatieplaatsField = value
        End Set
    End Property
    Public Property voorletters() As String
        Get
            Return Me.voorlettersField
        End Get
        Set
            Me.voorlettersField = value
        End Set
    End Property
    Public Property voornaam() As String
        Get
            Return Me.voornaamField
        End Get
        Set
            Me.voornaamField = value
        End Set
    End Property
    Public Property tussenvoegsels() As String
        Get
            Return Me.tussenvoegselsField
        End Get
        Set
            Me.tussenvoegselsField = value
        End Set
    End Property
    Public Property achternaam() As String
        Get
            Return Me.achternaamField
        End Get
        Set
            Me.achternaamField = value
        End Set
    End Property
    Public Property geboortedatum() As DateTime
        Get
            Return Me.geboortedatumField
        End Get
        Set
            Me.geboortedatumField = value
        End Set
    End Property
    Public Property straat() As String
        Get
            Return Me.straatField
        End Get
        Set
            Me.straatField = value
        End Set
    End Property
    Public Property huisnummer() As Integer
        Get
            Return Me.huisnummerField
        End Get
        Set
            Me.huisnummerField = value
        End Set
    End Property
    Public Property huisnummertoevoeging() As String
        Get
            Return Me.huisnummertoevoegingField
        End Get
        Set
            Me.huisnummertoevoegingField = value
        End Set
    End Property
    Public Property postcode() As String
        Get
            Return Me.postcodeField
        End Get
        Set
            Me.postcodeField = value
        End Set
    End Property
    Public Property woonplaats() As String
        Get
            Return Me.woonplaatsField
        End Get
        Set
            Me.woonplaatsField = value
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
    Public Property telefoonnummer() As String
        Get
            Return Me.telefoonnummerField
        End Get
        Set
            Me.telefoonnummerField = value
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
''' Adds no members, so its elements are exactly those of MessageOutputBase. It differs from
''' VersturenOutputV3 only by its type name, which XmlSerializer uses as the default root element
''' name and in xsi:type. Its XmlInclude lets OpvragenDocumentDataOutput appear where this type is
''' declared.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(OpvragenDocumentDataOutput))> _
Public Class OpvragenOutputV3
    Inherits MessageOutputBase
End Class
''' <summary>
''' Third inheritance level. All six MessageOutputBase elements are written first, and
''' opvragendocumentdataresultaat comes last.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class OpvragenDocumentDataOutput
    Inherits OpvragenOutputV3
    ''' <summary>
    ''' Omitted from the XML when Nothing, so the receiver must treat its absence separately from a
    ''' result whose succes is False.
    ''' </summary>
    Private opvragendocumentdataresultaatField As OpvragenDocumentDataResultaat
    Public Property opvragendocumentdataresultaat() As OpvragenDocumentDataResultaat
        Get
            Return Me.opvragendocumentdataresultaatField
        End Get
        Set
            Me.opvragendocumentdataresultaatField = value
        End Set
    End Property
End Class
''' <summary>
''' Empty subclass, distinguished from OpvragenOutputV3 only by its type name. A serializer created
''' for one of them rejects a root element carrying the other name.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class VersturenOutputV3
    Inherits MessageOutputBase
End Class
''' <summary>
''' V3 request with client, voertuig and koper. voertuig is typed VoertuigInputV3, so through that
''' type's XmlInclude it may also hold a VoertuigOutputV3, which is then written with xsi:type and
''' four extra elements.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class VersturenInputV3
    Private clientField As cClient
    Private voertuigField As VoertuigInputV3
    Private koperField As cKoper
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    Public Property voertuig() As VoertuigInputV3
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    Public Property koper() As cKoper
        Get
            Return Me.koperField
        End Get
        Set
            Me.koperField = value
        End Set
    End Property
End Class
''' <summary>
''' Flat V2 response with the same six property names as MessageOutputBase but typed with
''' cVoertuigOutputV2 and cTransactieOutput. There is no inheritance link, so an instance cannot be
''' assigned where MessageOutputBase is expected, even though most element names match.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cED_XMLOutOpvragenV2
    Private clientField As cClient
    Private loginresultField As cLoginResult
    Private nieuwsberichtenField() As CNieuwsBericht
    Private voertuigField As cVoertuigOutputV2
    Private transactieField As cTransactieOutput
    Private koperField As cKoper
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    Public Property loginresult() As cLoginResult
        Get
            Return Me.loginresultField
        End Get
        Set
            Me.loginresultField = value
        End Set
    End Property
    ''' <summary>
    ''' Same wrapper and item rules as the V3 nieuwsberichten: wrapper omitted when Nothing, one
    ''' nieuwsbericht child per non-Nothing entry.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=False)>
    Public Property nieuwsberichten() As CNieuwsBericht()
        Get
            Return Me.nieuwsberichtenField
        End Get
        Set
            Me.nieuwsberichtenField = value
        End Set
    End Property
    Public Property voertuig() As cVoertuigOutputV2
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    Public Property transactie() As cTransactieOutput
        Get
            Return Me.transactieField
        End Get
        Set
            Me.transactieField = value
        End Set
    End Property
    Public Property koper() As cKoper
        Get
            Return Me.koperField
        End Get
        Set
            Me.koperField = value
        End Set
    End Property
End Class
''' <summary>
''' Standalone flat voertuig block that repeats many VoertuigInputV3 names without inheriting from
''' it. It adds massaledig, brutobpm and inclusiefuitvoerkenteken, and has no tenaamstellingscode or
''' kentekendocumentnummer properties. Its element order also differs: merk comes before
''' chassisnummer, and both come before the tellerstand fields.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cVoertuigOutputV2
    Private kentekenField As String
    Private meldcodeField As String
    Private duplicaatcodeField As String
    Private controleletterField As String
    Private merkField As String
    Private chassisnummerField As String
    Private modeltypeField As String
    ''' <summary>
    ''' Integer, always written and 0 when unset. It reads back as 0 when missing.
    ''' </summary>
    Private massaledigField As Integer
    ''' <summary>
    ''' XmlSerializer formats Double with invariant culture, so 1234.5 is written as 1234.5 with a
    ''' dot whatever the machine locale. Reading 1234,5 throws.
    ''' </summary>
    Private brutobpmField As Double
    ''' <summary>
    ''' Written as true or false. When reading, 1 and 0 are accepted as well, and a missing element
    ''' gives False.
    ''' </summary>
    Private inclusiefuitvoerkentekenField As Boolean
    Private statuscodetellerstandField As String
    Private tellerstandField As Integer
    Private afstandseenheidtellerstandField As String
    Private uitvoerkentekenField As String
    Private gaiknr1Field As String
    Private gaiknr2Field As String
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
    Public Property merk() As String
        Get
            Return Me.merkField
        End Get
        Set
            Me.merkField = value
        End Set
    End Property
    Public Property chassisnummer() As String
        Get
            Return Me.chassisnummerField
        End Get
        Set
            Me.chassisnummerField = value
        End Set
    End Property
    Public Property modeltype() As String
        Get
            Return Me.modeltypeField
        End Get
        Set
            Me.modeltypeField = value
        End Set
    End Property
    Public Property massaledig() As Integer
        Get
            Return Me.massaledigField
        End Get
        Set
            Me.massaledigField = value
        End Set
    End Property
    Public Property brutobpm() As Double
        Get
            Return Me.brutobpmField
        End Get
        Set
            Me.brutobpmField = value
        End Set
    End Property
    Public Property inclusiefuitvoerkenteken() As Boolean
        Get
            Return Me.inclusiefuitvoerkentekenField
        End Get
        Set
            Me.inclusiefuitvoerkentekenField = value
        End Set
    End Property
    Public Property statuscodetellerstand() As String
        Get
            Return Me.statuscodetellerstandField
        End Get
        Set
            Me.statuscodetellerstandField = value
        End Set
    End Property
    Public Property tellerstand() As Integer
        Get
            Return Me.tellerstandField
        End Get
        Set
            Me.tellerstandField = value
        End Set
    End Property
    Public Property afstandseenheidtellerstand() As String
        Get
            Return Me.afstandseenheidtellerstandField
        End Get
        Set
            Me.afstandseenheidtellerstandField = value
        End Set
    End Property
    Public Property uitvoerkenteken() As String
        Get
            Return Me.uitvoerkentekenField
        End Get
        Set
            Me.uitvoerkentekenField = value
        End Set
    End Property
    Public Property gaiknr1() As String
        Get
            Return Me.gaiknr1Field
        End Get
        Set
            Me.gaiknr1Field = value
        End Set
    End Property
    Public Property gaiknr2() As String
        Get
            Return Me.gaiknr2Field
        End Get
        Set
            Me.gaiknr2Field = value
        End Set
    End Property
End Class
''' <summary>
''' Flat status block for the V2 responses. It has the same four leading strings in the same order
''' as TransactieOutputBase, then the Boolean isteruggemeldrdw, two DateTimes and transactiecoderdw.
''' Neither date has a date-only setting, so both are written with time and zone.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cTransactieOutput
    Private statuscodeField As String
    Private kortemeldingField As String
    Private extrameldingField As String
    Private referentieidhenField As String
    ''' <summary>
    ''' Value type, always present in the output. An absent element reads back as False.
    ''' </summary>
    Private isteruggemeldrdwField As Boolean
    Private datumtijdregistratierdwField As DateTime
    ''' <summary>
    ''' Written here as a full xs:dateTime, while TransactieOutputV3 writes the same name as a date
    ''' only. A value copied from this class to the V3 one therefore loses its time part on output.
    ''' </summary>
    Private datumtijdeerstetoelatingField As DateTime
    Private transactiecoderdwField As String
    Public Property statuscode() As String
        Get
            Return Me.statuscodeField
        End Get
        Set
            Me.statuscodeField = value
        End Set
    End Property
    Public Property kortemelding() As String
        Get
            Return Me.kortemeldingField
        End Get
        Set
            Me.kortemeldingField = value
        End Set
    End Property
    Public Property extramelding() As String
        Get
            Return Me.extrameldingField
        End Get
        Set
            Me.extrameldingField = value
        End Set
    End Property
    Public Property referentieidhen() As String
        Get
            Return Me.referentieidhenField
        End Get
        Set
            Me.referentieidhenField = value
        End Set
    End Property
    Public Property isteruggemeldrdw() As Boolean
        Get
            Return Me.isteruggemeldrdwField
        End Get
        Set
            Me.isteruggemeldrdwField = value
        End Set
    End Property
    Public Property datumtijdregistratierdw() As DateTime
        Get
            Return Me.datumtijdregistratierdwField
        End Get
        Set
            Me.datumtijdregistratierdwField = value
        End Set
    End Property
    Public Property datumtijdeerstetoelating() As DateTime
        Get
            Return Me.datumtijdeerstetoelatingField
        End Get
        Set
            Me.datumtijdeerstetoelatingField = value
        End Set
    End Property
    Public Property transactiecoderdw() As String
        Get
            Return Me.transactiecoderdwField
        End Get
        Set
            Me.transactiecoderdwField = value
        End Set
    End Property
End Class
''' <summary>
''' Two strings identifying a transaction. Either may be Nothing, and nothing here requires at least
''' one of them to be filled.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cTransOpvraging
    Private referentieidhenField As String
    Private kentekenField As String
    Public Property referentieidhen() As String
        Get
            Return Me.referentieidhenField
        End Get
        Set
            Me.referentieidhenField = value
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
End Class
''' <summary>
''' Query request holding only the client block and one cTransOpvraging. Both are omitted when
''' Nothing.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cED_XMLInOpvragen
    Private clientField As cClient
    Private transactieopvragingField As cTransOpvraging
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    Public Property transactieopvraging() As cTransOpvraging
        Get
            Return Me.transactieopvragingField
        End Get
        Set
            Me.transactieopvragingField = value
        End Set
    End Property
End Class
''' <summary>
''' Same member names and types as cED_XMLOutOpvragenV2, so the two differ on the wire only by root
''' element name. A serializer created for one of them throws on XML whose root carries the other
''' name.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/edd/")> _
Public Class cED_XMLOutVersturenV2
    Private clientField As cClient
    Private loginresultField As cLoginResult
    Private nieuwsberichtenField() As CNieuwsBericht
    Private voertuigField As cVoertuigOutputV2
    Private transactieField As cTransactieOutput
    Private koperField As cKoper
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    Public Property loginresult() As cLoginResult
        Get
            Return Me.loginresultField
        End Get
        Set
            Me.loginresultField = value
        End Set
    End Property
    ''' <summary>
    ''' Same wrapper rules as the other nieuwsberichten properties: no wrapper when Nothing, empty
    ''' wrapper when the array is empty, and Nothing items skipped.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=False)>
    Public Property nieuwsberichten() As CNieuwsBericht()
        Get
            Return Me.nieuwsberichtenField
        End Get
        Set
            Me.nieuwsberichtenField = value
        End Set
    End Property
    Public Property voertuig() As cVoertuigOutputV2
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    ''' <summary>
    ''' Typed as the flat cTransactieOutput, so its content follows that class's full-dateTime
    ''' handling for both dates.
    ''' </summary>
    Public Property transactie() As cTransactieOutput
        Get
            Return Me.transactieField
        End Get
        Set
            Me.transactieField = value
        End Set
    End Property
    Public Property koper() As cKoper
        Get
            Return Me.koperField
        End Get
        Set
            Me.koperField = value
        End Set
    End Property
End Class
End Namespace

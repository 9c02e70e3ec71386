' Defines the request and response message types that XmlSerializer maps to and from XML for the
' ORV_B2B service, all under one shared XML namespace. Each request root pairs a cClient with the
' data for its operation. Each response root echoes a cClient, then adds a cLoginResult, a news
' array, a TransactieResultaatOutput and the operation's own payload. Every value passes through
' public properties that wrap private backing fields, with no checks or conversions, so what a
' caller assigns is exactly what is serialized. XmlSerializer names elements after these
' properties and writes them in declaration order, so renaming or reordering a property changes
' the XML on the wire.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Namespace VWE.ORV_B2B
''' <summary>
''' Request root holding cClient plus three payload members: voertuig, tellerstandgegevens and
''' koopintentiegegevens. All four are reference types, so any member left as Nothing is left out of
''' the XML rather than written as an empty element. Nothing in this class requires any of them to
''' be set; the caller decides which ones to fill.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class VastleggenOverdrachtInput
    
    ''' <summary>
    ''' The same cClient type also appears in the other request roots and in all three response
    ''' roots below, so changing its shape changes every one of those messages at once.
    ''' </summary>
    Private clientField As cClient
    
    Private voertuigField As VoertuiggegevensAanmakenOverdrachtInput
    
    Private tellerstandgegevensField As TellerstandgegevensInput
    
    Private koopintentiegegevensField As KoopintentiegegevensAanmakenOverdrachtInput
    
    ''' <summary>
    ''' Serialized first among this class's children because it is declared first; moving it changes
    ''' the element order.
    ''' </summary>
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    
    Public Property voertuig() As VoertuiggegevensAanmakenOverdrachtInput
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    
    Public Property tellerstandgegevens() As TellerstandgegevensInput
        Get
            Return Me.tellerstandgegevensField
        End Get
        Set
            Me.tellerstandgegevensField = value
        End Set
    End Property
    
    Public Property koopintentiegegevens() As KoopintentiegegevensAanmakenOverdrachtInput
        Get
            Return Me.koopintentiegegevensField
        End Get
        Set
            Me.koopintentiegegevensField = value
        End Set
    End Property
End Class

''' <summary>
''' Holds the three parts of the caller's identity block: authenticatie, sessie and referentie,
''' written as child elements in that order. The response roots carry a cClient member as well, so
''' this one type is both written on requests and read back from responses.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class cClient
    
    ''' <summary>
    ''' Nested two levels deep: authenticatie holds reseller and eindgebruiker, and reseller holds
    ''' the login strings. This gives an element path of client, authenticatie, reseller and then
    ''' klantnummer, inlognaam and wachtwoord.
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
    ''' A Nothing value here drops the sessie element entirely. Deserialization likewise leaves this
    ''' property Nothing when the element is missing, so readers must check for it before using it.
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
''' Two separate identities, each serialized as its own child element. Either one can be set or left
''' as Nothing independently of the other, because nothing here links them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class cAuthenticatie
    
    Private resellerField As cReseller
    
    Private eindgebruikerField As cEindgebruiker
    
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
''' Three plain strings, written in the order klantnummer, inlognaam, wachtwoord. A Nothing string
''' is omitted, while an empty string is written as an empty element, so on the wire the two are not
''' the same.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class cReseller
    
    Private klantnummerField As String
    
    Private inlognaamField As String
    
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
    
    ''' <summary>
    ''' Stored and serialized exactly as assigned. No accessor here trims, encodes or masks it, so
    ''' the value the caller sets is the text that appears in the XML.
    ''' </summary>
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
''' Payload of ErkendBedrijfOutput.erkendbedrijfgegevens. ErkendBedrijfgegevensInput carries
''' rdwbedrijfsnummer on the request side, while this class returns a single string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class ErkendBedrijfgegevensOutput
    
    ''' <summary>
    ''' Spelled naamnietnatuurlijkpersoonkort, without the e that KoopintentiegegevensOutput uses
    ''' for its similar property. The element names therefore differ, and a value must be copied
    ''' between the two classes by hand.
    ''' </summary>
    Private naamnietnatuurlijkpersoonkortField As String
    
    Public Property naamnietnatuurlijkpersoonkort() As String
        Get
            Return Me.naamnietnatuurlijkpersoonkortField
        End Get
        Set
            Me.naamnietnatuurlijkpersoonkortField = value
        End Set
    End Property
End Class

''' <summary>
''' Response root. It opens with the four members that all three response roots share: client,
''' loginresult, nieuwsberichten and transactieresultaat, in that order. Its own payload,
''' erkendbedrijfgegevens, follows them. OpvragenOverdrachtOutput and OpenstaandeOverdrachtenOutput
''' repeat the same four without a common base class, so any shared handling has to be written once
''' per type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class ErkendBedrijfOutput
    
    Private clientField As cClient
    
    Private loginresultField As cLoginResult
    
    Private nieuwsberichtenField() As CNieuwsBericht
    
    Private transactieresultaatField As TransactieResultaatOutput
    
    Private erkendbedrijfgegevensField As ErkendBedrijfgegevensOutput
    
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Login status travels separately from transactieresultaat, so a reply can carry a login
    ''' outcome and a transaction outcome side by side. A reader has to inspect both.
    ''' </summary>
    Public Property loginresult() As cLoginResult
        Get
            Return Me.loginresultField
        End Get
        Set
            Me.loginresultField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlArrayItem makes this array serialize as a wrapper element named nieuwsberichten, holding
    ''' one nieuwsbericht element per entry. With IsNullable false, an entry that is Nothing is not
    ''' written as an xsi:nil element. If the property itself is Nothing, the wrapper is left out,
    ''' and reading that XML leaves the property Nothing, so check before looping.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=false)>  _
    Public Property nieuwsberichten() As CNieuwsBericht()
        Get
            Return Me.nieuwsberichtenField
        End Get
        Set
            Me.nieuwsberichtenField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Typed as the concrete TransactieResultaatOutput rather than the base class, so XmlSerializer
    ''' expects that exact type here.
    ''' </summary>
    Public Property transactieresultaat() As TransactieResultaatOutput
        Get
            Return Me.transactieresultaatField
        End Get
        Set
            Me.transactieresultaatField = value
        End Set
    End Property
    
    Public Property erkendbedrijfgegevens() As ErkendBedrijfgegevensOutput
        Get
            Return Me.erkendbedrijfgegevensField
        End Get
        Set
            Me.erkendbedrijfgegevensField = value
        End Set
    End Property
End Class

''' <summary>
''' code is a Short, a value type. It is always written, and it reads back as 0 when the element is
''' missing, so a received 0 cannot be told apart from an absent code. melding is a string and is
''' left out when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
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
''' One entry of a nieuwsberichten array. The element name comes from the owning property's
''' XmlArrayItem, so it is nieuwsbericht rather than this class name. kop and bericht are
''' independent optional strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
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
''' Adds no members; all four of its elements come from TransactieOutputBase. It is the type of
''' every transactieresultaat property in this file, because XmlSerializer cannot create an instance
''' of the MustInherit base when reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class TransactieResultaatOutput
    Inherits TransactieOutputBase
End Class

''' <summary>
''' MustInherit base for transaction results. The two XmlInclude attributes register both derived
''' classes with XmlSerializer, so a member typed as TransactieOutputBase can hold either one. The
''' actual class is then written as xsi:type and used to pick the class on reading. A new subclass
''' needs its own XmlInclude here, or serializing it through the base type raises an
''' InvalidOperationException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieResultaatOrvOutput)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactieResultaatOutput)),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public MustInherit Class TransactieOutputBase
    
    ''' <summary>
    ''' All four result fields are strings, so nothing here parses them. A statuscode of 0 and one
    ''' of 00 stay distinct values, and any numeric meaning is left to the caller.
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
    ''' Inherited by both derived classes and written after statuscode, kortemelding and
    ''' extramelding, in declaration order.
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
''' Extends the base result with a Date and a string. XmlSerializer writes the four inherited
''' elements first and then datumtijdregistratierdw and transactiecoderdw, so the derived fields
''' always follow the base fields in the XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class TransactieResultaatOrvOutput
    Inherits TransactieOutputBase
    
    ''' <summary>
    ''' Date is a value type, so this element is always written. An instance built without setting
    ''' it carries Date.MinValue, which is serialized as 0001-01-01T00:00:00 rather than left out.
    ''' Compare registratiedatumtijdoverdracht below, which is Nullable and can be nil.
    ''' </summary>
    Private datumtijdregistratierdwField As Date
    
    Private transactiecoderdwField As String
    
    Public Property datumtijdregistratierdw() As Date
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
''' Payload of RaadplegenErkendBedrijfInput. Apart from cClient, its single rdwbedrijfsnummer string
''' is the only data that request carries.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class ErkendBedrijfgegevensInput
    
    Private rdwbedrijfsnummerField As String
    
    Public Property rdwbedrijfsnummer() As String
        Get
            Return Me.rdwbedrijfsnummerField
        End Get
        Set
            Me.rdwbedrijfsnummerField = value
        End Set
    End Property
End Class

''' <summary>
''' Request root with two children: client first, then erkendbedrijfgegevens. If
''' erkendbedrijfgegevens is Nothing, the request goes out with only the client block.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class RaadplegenErkendBedrijfInput
    
    Private clientField As cClient
    
    Private erkendbedrijfgegevensField As ErkendBedrijfgegevensInput
    
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    
    Public Property erkendbedrijfgegevens() As ErkendBedrijfgegevensInput
        Get
            Return Me.erkendbedrijfgegevensField
        End Get
        Set
            Me.erkendbedrijfgegevensField = value
        End Set
    End Property
End Class

''' <summary>
''' Has the same members in the same order as OpvragenOverdrachtKoperInput, so both produce
''' identical child elements. Only the type itself tells them apart, which means choosing the wrong
''' class still produces well-formed XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpvragenOverdrachtVerkoperInput
    
    Private clientField As cClient
    
    Private voertuigField As VoertuiggegevensOpvragenOverdrachtInput
    
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    
    Public Property voertuig() As VoertuiggegevensOpvragenOverdrachtInput
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
End Class

''' <summary>
''' Shared by the Verkoper and Koper request roots. kenteken is the only lookup value and is passed
''' through as text with no normalization, so whatever spacing or case the caller applies is sent
''' unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class VoertuiggegevensOpvragenOverdrachtInput
    
    Private kentekenField As String
    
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
''' Payload held in OpvragenOverdrachtOutput.overdracht. It carries its own transactieresultaat
''' besides the one on the response root, so a reply contains two result blocks at different levels.
''' Its member list matches OpenstaandeOverdrachtgegevensOutput's, but the two types are separate
''' and one cannot be assigned to the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpvragenOverdrachtgegevensOutput
    
    Private transactieresultaatField As TransactieResultaatOutput
    
    Private voertuigField As VoertuiggegevensOverdrachtOutput
    
    Private koopintentiegegevensField As KoopintentiegegevensOutput
    
    Private tellerstandgegevensField As TellerstandgegevensOutput
    
    Private overdrachtstatuslijstField() As OverdrachtStatusOutput
    
    Private laatsteoverdrachtstatusField As OverdrachtStatusOutput
    
    Private voorraadField As VoorraadOutput
    
    Public Property transactieresultaat() As TransactieResultaatOutput
        Get
            Return Me.transactieresultaatField
        End Get
        Set
            Me.transactieresultaatField = value
        End Set
    End Property
    
    Public Property voertuig() As VoertuiggegevensOverdrachtOutput
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    
    Public Property koopintentiegegevens() As KoopintentiegegevensOutput
        Get
            Return Me.koopintentiegegevensField
        End Get
        Set
            Me.koopintentiegegevensField = value
        End Set
    End Property
    
    Public Property tellerstandgegevens() As TellerstandgegevensOutput
        Get
            Return Me.tellerstandgegevensField
        End Get
        Set
            Me.tellerstandgegevensField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElement on an array makes the list flat: each entry is a repeated overdrachtstatuslijst
    ''' element directly inside this parent, with no wrapper. Nothing and an empty array both write
    ''' no elements at all, so after a round trip an empty list can come back as Nothing. Check for
    ''' Nothing before looping.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("overdrachtstatuslijst")>  _
    Public Property overdrachtstatuslijst() As OverdrachtStatusOutput()
        Get
            Return Me.overdrachtstatuslijstField
        End Get
        Set
            Me.overdrachtstatuslijstField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A single status held apart from the list. No code here keeps it equal to any entry of
    ''' overdrachtstatuslijst; it holds whatever the XML supplies.
    ''' </summary>
    Public Property laatsteoverdrachtstatus() As OverdrachtStatusOutput
        Get
            Return Me.laatsteoverdrachtstatusField
        End Get
        Set
            Me.laatsteoverdrachtstatusField = value
        End Set
    End Property
    
    Public Property voorraad() As VoorraadOutput
        Get
            Return Me.voorraadField
        End Get
        Set
            Me.voorraadField = value
        End Set
    End Property
End Class

''' <summary>
''' Four independent strings. The request side sends only kenteken, whereas this type returns
''' kenteken together with meldcode, merk and model, each of which may be Nothing when its element
''' is absent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class VoertuiggegevensOverdrachtOutput
    
    Private kentekenField As String
    
    Private meldcodeField As String
    
    Private merkField As String
    
    Private modelField As String
    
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
    
    Public Property merk() As String
        Get
            Return Me.merkField
        End Get
        Set
            Me.merkField = value
        End Set
    End Property
    
    Public Property model() As String
        Get
            Return Me.modelField
        End Get
        Set
            Me.modelField = value
        End Set
    End Property
End Class

''' <summary>
''' Five strings and one Nullable(Of Date). Any of the strings can be Nothing when its element is
''' absent, and the date is the only member that distinguishes "not sent" from "sent as nil".
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class KoopintentiegegevensOutput
    
    Private rdwbedrijfsnummerkoperField As String
    
    Private rdwbedrijfsnummerverkoperField As String
    
    Private technischeeisafhandelingField As String
    
    ''' <summary>
    ''' Spelled with an e, unlike ErkendBedrijfgegevensOutput.naamnietnatuurlijkpersoonkort. The XML
    ''' element names differ accordingly.
    ''' </summary>
    Private naamnietnatuurlijkepersoonkortField As String
    
    Private transactiecodebedrijfsvoorraadField As String
    
    Private registratiedatumtijdoverdrachtField As System.Nullable(Of Date)
    
    Public Property rdwbedrijfsnummerkoper() As String
        Get
            Return Me.rdwbedrijfsnummerkoperField
        End Get
        Set
            Me.rdwbedrijfsnummerkoperField = value
        End Set
    End Property
    
    Public Property rdwbedrijfsnummerverkoper() As String
        Get
            Return Me.rdwbedrijfsnummerverkoperField
        End Get
        Set
            Me.rdwbedrijfsnummerverkoperField = value
        End Set
    End Property
    
    Public Property technischeeisafhandeling() As String
        Get
            Return Me.technischeeisafhandelingField
        End Get
        Set
            Me.technischeeisafhandelingField = value
        End Set
    End Property
    
    Public Property naamnietnatuurlijkepersoonkort() As String
        Get
            Return Me.naamnietnatuurlijkepersoonkortField
        End Get
        Set
            Me.naamnietnatuurlijkepersoonkortField = value
        End Set
    End Property
    
    Public Property transactiecodebedrijfsvoorraad() As String
        Get
            Return Me.transactiecodebedrijfsvoorraadField
        End Get
        Set
            Me.transactiecodebedrijfsvoorraadField = value
        End Set
    End Property
    
    ''' <summary>
    ''' With IsNullable true, a Nothing value is written as an element carrying xsi:nil="true"
    ''' instead of being left out, and an xsi:nil element reads back as Nothing. Test HasValue
    ''' before reading Value: a nil element gives HasValue False, and calling Value then throws
    ''' InvalidOperationException.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public Property registratiedatumtijdoverdracht() As System.Nullable(Of Date)
        Get
            Return Me.registratiedatumtijdoverdrachtField
        End Get
        Set
            Me.registratiedatumtijdoverdrachtField = value
        End Set
    End Property
End Class

''' <summary>
''' tellerstand is an Integer, always written and 0 when unset, so 0 cannot signal a missing
''' reading. The unit sits in afstandseenheidtellerstand as text, so the number has to be read
''' together with that string; 1000 means nothing on its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class TellerstandgegevensOutput
    
    Private tellerstandField As Integer
    
    Private afstandseenheidtellerstandField As String
    
    Private statuscodetellerstandField As String
    
    ''' <summary>
    ''' Held only as text. No accessor here decodes or checks it, and OrvVrijwaringgegevensOutput
    ''' has a property of the same name that is likewise unchecked.
    ''' </summary>
    Private tellerrapportdocumentField As String
    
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
    
    Public Property statuscodetellerstand() As String
        Get
            Return Me.statuscodetellerstandField
        End Get
        Set
            Me.statuscodetellerstandField = value
        End Set
    End Property
    
    Public Property tellerrapportdocument() As String
        Get
            Return Me.tellerrapportdocumentField
        End Get
        Set
            Me.tellerrapportdocumentField = value
        End Set
    End Property
End Class

''' <summary>
''' Used both as the item type of overdrachtstatuslijst and as laatsteoverdrachtstatus in two
''' payload classes. Because statusregistratiedatumtijd is a non-nullable Date, every status written
''' carries a timestamp, which is Date.MinValue if it was never set.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OverdrachtStatusOutput
    
    Private statusverkortcodeField As String
    
    Private statusomschrijvingField As String
    
    Private statusregistratiedatumtijdField As Date
    
    Public Property statusverkortcode() As String
        Get
            Return Me.statusverkortcodeField
        End Get
        Set
            Me.statusverkortcodeField = value
        End Set
    End Property
    
    Public Property statusomschrijving() As String
        Get
            Return Me.statusomschrijvingField
        End Get
        Set
            Me.statusomschrijvingField = value
        End Set
    End Property
    
    Public Property statusregistratiedatumtijd() As Date
        Get
            Return Me.statusregistratiedatumtijdField
        End Get
        Set
            Me.statusregistratiedatumtijdField = value
        End Set
    End Property
End Class

''' <summary>
''' One optional string. If voorraad is Nothing in the parent, the whole voorraad element is absent,
''' which differs from an element present with an empty doelsoortvoorraad.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class VoorraadOutput
    
    Private doelsoortvoorraadField As String
    
    Public Property doelsoortvoorraad() As String
        Get
            Return Me.doelsoortvoorraadField
        End Get
        Set
            Me.doelsoortvoorraadField = value
        End Set
    End Property
End Class

''' <summary>
''' Response root: the four shared response members, then overdracht, which holds a single
''' OpvragenOverdrachtgegevensOutput rather than a list.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpvragenOverdrachtOutput
    
    Private clientField As cClient
    
    Private loginresultField As cLoginResult
    
    Private nieuwsberichtenField() As CNieuwsBericht
    
    Private transactieresultaatField As TransactieResultaatOutput
    
    Private overdrachtField As OpvragenOverdrachtgegevensOutput
    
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
    
    <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=false)>  _
    Public Property nieuwsberichten() As CNieuwsBericht()
        Get
            Return Me.nieuwsberichtenField
        End Get
        Set
            Me.nieuwsberichtenField = value
        End Set
    End Property
    
    Public Property transactieresultaat() As TransactieResultaatOutput
        Get
            Return Me.transactieresultaatField
        End Get
        Set
            Me.transactieresultaatField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Deserialization leaves this Nothing when the element is absent, for example when only
    ''' loginresult and transactieresultaat come back, so check before reading nested members.
    ''' </summary>
    Public Property overdracht() As OpvragenOverdrachtgegevensOutput
        Get
            Return Me.overdrachtField
        End Get
        Set
            Me.overdrachtField = value
        End Set
    End Property
End Class

''' <summary>
''' Same shape as OpvragenOverdrachtVerkoperInput: client, then a voertuig holding only kenteken.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpvragenOverdrachtKoperInput
    
    Private clientField As cClient
    
    Private voertuigField As VoertuiggegevensOpvragenOverdrachtInput
    
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
    
    Public Property voertuig() As VoertuiggegevensOpvragenOverdrachtInput
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
End Class

''' <summary>
''' Carries only cClient, so the request adds no selection data of its own beyond the identity
''' block.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpvragenOpenstaandeOverdrachtenKoperInput
    
    Private clientField As cClient
    
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
End Class

''' <summary>
''' One item in either list of OpenstaandeOverdrachtenOutput. Each item has its own
''' transactieresultaat, so an item's result can differ from the one on the response root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpenstaandeOverdrachtgegevensOutput
    
    Private transactieresultaatField As TransactieResultaatOutput
    
    Private voertuigField As VoertuiggegevensOverdrachtOutput
    
    Private koopintentiegegevensField As KoopintentiegegevensOutput
    
    Private tellerstandgegevensField As TellerstandgegevensOutput
    
    Private overdrachtstatuslijstField() As OverdrachtStatusOutput
    
    Private laatsteoverdrachtstatusField As OverdrachtStatusOutput
    
    Private voorraadField As VoorraadOutput
    
    Public Property transactieresultaat() As TransactieResultaatOutput
        Get
            Return Me.transactieresultaatField
        End Get
        Set
            Me.transactieresultaatField = value
        End Set
    End Property
    
    Public Property voertuig() As VoertuiggegevensOverdrachtOutput
        Get
            Return Me.voertuigField
        End Get
        Set
            Me.voertuigField = value
        End Set
    End Property
    
    Public Property koopintentiegegevens() As KoopintentiegegevensOutput
        Get
            Return Me.koopintentiegegevensField
        End Get
        Set
            Me.koopintentiegegevensField = value
        End Set
    End Property
    
    Public Property tellerstandgegevens() As TellerstandgegevensOutput
        Get
            Return Me.tellerstandgegevensField
        End Get
        Set
            Me.tellerstandgegevensField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("overdrachtstatuslijst")>  _
    Public Property overdrachtstatuslijst() As OverdrachtStatusOutput()
        Get
            Return Me.overdrachtstatuslijstField
        End Get
        Set
            Me.overdrachtstatuslijstField = value
        End Set
    End Property
    
    Public Property laatsteoverdrachtstatus() As OverdrachtStatusOutput
        Get
            Return Me.laatsteoverdrachtstatusField
        End Get
        Set
            Me.laatsteoverdrachtstatusField = value
        End Set
    End Property
    
    Public Property voorraad() As VoorraadOutput
        Get
            Return Me.voorraadField
        End Get
        Set
            Me.voorraadField = value
        End Set
    End Property
End Class

''' <summary>
''' Response root whose payload is two flat arrays of the same item type. Both use XmlElement, so
''' their entries appear as repeated openstaandeoverdrachtlijst and mislukteoverdrachtlijst elements
''' next to each other. When reading, the element name alone decides which array an entry lands in.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpenstaandeOverdrachtenOutput
    
    Private clientField As cClient
    
    Private loginresultField As cLoginResult
    
    Private nieuwsberichtenField() As CNieuwsBericht
    
    Private transactieresultaatField As TransactieResultaatOutput
    
    Private openstaandeoverdrachtlijstField() As OpenstaandeOverdrachtgegevensOutput
    
    Private mislukteoverdrachtlijstField() As OpenstaandeOverdrachtgegevensOutput
    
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
    
    <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=false)>  _
    Public Property nieuwsberichten() As CNieuwsBericht()
        Get
            Return Me.nieuwsberichtenField
        End Get
        Set
            Me.nieuwsberichtenField = value
        End Set
    End Property
    
    Public Property transactieresultaat() As TransactieResultaatOutput
        Get
            Return Me.transactieresultaatField
        End Get
        Set
            Me.transactieresultaatField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("openstaandeoverdrachtlijst")>  _
    Public Property openstaandeoverdrachtlijst() As OpenstaandeOverdrachtgegevensOutput()
        Get
            Return Me.openstaandeoverdrachtlijstField
        End Get
        Set
            Me.openstaandeoverdrachtlijstField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Any further list of this item type needs its own element name. XmlSerializer rejects a class
    ''' in which two members map to the same element name in the same namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("mislukteoverdrachtlijst")>  _
    Public Property mislukteoverdrachtlijst() As OpenstaandeOverdrachtgegevensOutput()
        Get
            Return Me.mislukteoverdrachtlijstField
        End Get
        Set
            Me.mislukteoverdrachtlijstField = value
        End Set
    End Property
End Class

''' <summary>
''' Same single-member shape as OpvragenOpenstaandeOverdrachtenKoperInput; only the type differs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OpvragenOpenstaandeOverdrachtenVerkoperInput
    
    Private clientField As cClient
    
    Public Property client() As cClient
        Get
            Return Me.clientField
        End Get
        Set
            Me.clientField = value
        End Set
    End Property
End Class

''' <summary>
''' Flat block of seven strings and one Boolean, with no nested types. Every string is optional and
''' is left out when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.Serializable(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/orvb2b/")>  _
Public Class OrvVrijwaringgegevensOutput
    
    Private rdwbedrijfsnummerField As String
    
    Private bedrijfsnaamField As String
    
    Private vestigingsplaatsbedrijfField As String
    
    Private toelichtingvrijwaringsbewijsField As String
    
    Private opmerkingverslagopnamebedrijfsvoorraadField As String
    
    Private toelichtingverslagopnamebedrijfsvoorraadField As String
    
    ''' <summary>
    ''' A Boolean value type, so it is always written and is False when unset; an absent element and
    ''' an explicit false look the same after reading. Nothing here ties it to
    ''' tellerrapportdocument, so the document string can be set or Nothing whatever this flag says.
    ''' </summary>
    Private tellerrapportopvragenField As Boolean
    
    Private tellerrapportdocumentField As String
    
    Public Property rdwbedrijfsnummer() As String
        Get
            Return Me.rdwbedrijfsnummerField
        End Get
        Set
            Me.rdwbedrijfsnummerField = value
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
    
    Public Property vestigingsplaatsbedrijf() As String
        Get
            Return Me.vestigingsplaatsbedrijfField
        End Get
        Set
            Me.vestigingsplaatsbedrijfField = value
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
    
    Public Property opmerkingverslagopnamebedrijfsvoorraad() As String
        Get
            Return Me.opmerkingverslagopnamebedrijfsvoorraadField
        End Get
        Set
            Me.opmerkingverslagopnamebedrijfsvoorraadField = value
        End Set
    End Property
    
    Public Property toelichtingverslagopnamebedrijfsvoorraad() As String
        Get
            Return Me.toelichtingverslagopnamebedrijfsvoorraadField
        End Get
        Set
            Me.toelichtingverslagopnamebedrijfsvoorraadField = value
        End Set
    End Property
    
    Public Property tellerrapportopvragen() As Boolean
        Get
            Return Me.tellerrapportopvragenField
        End Get
        Set
            Me.tellerrapportopvragenField = value
        End Set
    End Property
    
    Public Property tellerrapportdocument() As String
        Get
            Return Me.tellerrapportdocumentField
        End Get
        Set
            Me.tellerrapportdocumentField = value
        End Set
    End Property
End Class
End Namespace

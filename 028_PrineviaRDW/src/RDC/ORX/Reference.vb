' Declares classes that System.Xml.Serialization maps to and from XML elements: types built on the
' MustInherit chain InmotivVraag, RdwVraag, OrxVraag, ExportKentekenbewijsVraag; types deriving
' from OrxAntwoord, RdwAntwoord or ExportKentekenbewijsAntwoord; and nested records such as
' Kentekencard, Adres and Exporteur. Each property shown just reads or writes one private field.
' The serializer writes non-Nothing properties as child elements in declaration order, base-class
' members first, under the namespace set on the type or member. XmlInclude lists let a derived
' instance stand where a base type is declared, tagged with xsi:type. Optional value types use the
' Specified convention, and Item members take their element name from their value's runtime type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RDC.ORX
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>  _
    Partial Public Class Kentekencard
        
        ''' <summary>
        ''' Holds three strings that the serializer writes as documentnummer, tenaamstellingscode1
        ''' and tenaamstellingscode2 child elements, in that order. aanvragenAutodemontageVraag and
        ''' aanvragenExportKentekenbewijsDienstverleningVraag store an instance in their Item member
        ''' and name its element kentekencard. A field left at Nothing produces no element at all,
        ''' so an unset code is absent from the XML rather than sent as an empty element.
        ''' </summary>
        Private documentnummerField As String
        
        Private tenaamstellingscode1Field As String
        
        Private tenaamstellingscode2Field As String
        
        ''' <summary>
        ''' No length or format check is done here. Any string is accepted, and XML special
        ''' characters are escaped by the serializer, not by this class.
        ''' </summary>
        Public Property documentnummer() As String
            Get
                Return Me.documentnummerField
            End Get
            Set
                Me.documentnummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Property order decides element order. Keep tenaamstellingscode1 declared before
        ''' tenaamstellingscode2, or the two elements swap places in every message that contains a
        ''' Kentekencard.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>  _
    Partial Public Class Kentekenbewijs
        
        ''' <summary>
        ''' Four strings written as kenteken, meldcode, duplicaatcode and controleletter, in
        ''' declaration order. aanvragenExportKentekenbewijsDienstverleningVraag accepts an instance
        ''' in Item and names its element kentekenbewijs. Each value is a String, so a
        ''' multi-character controleletter or a kenteken with spaces is not rejected at this level.
        ''' </summary>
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
        
        ''' <summary>
        ''' Reading after deserialization returns Nothing when the incoming element was missing,
        ''' because the field is never given a default.
        ''' </summary>
        Public Property controleletter() As String
            Get
                Return Me.controleletterField
            End Get
            Set
                Me.controleletterField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>  _
    Partial Public Class Adres
        
        ''' <summary>
        ''' Its XmlType namespace differs from the one on Kentekencard and Kentekenbewijs, so
        ''' straat, woonplaats and landcode are qualified with this type's own namespace wherever an
        ''' Adres appears. Exporteur holds one in adresExporteur.
        ''' </summary>
        Private straatField As String
        
        Private woonplaatsField As String
        
        Private landcodeField As String
        
        Public Property straat() As String
            Get
                Return Me.straatField
            End Get
            Set
                Me.straatField = value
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
        
        ''' <summary>
        ''' Kept as a plain String with no length or code-list check, so any value passes through
        ''' unchanged apart from XML escaping.
        ''' </summary>
        Public Property landcode() As String
            Get
                Return Me.landcodeField
            End Get
            Set
                Me.landcodeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>  _
    Partial Public Class Exporteur
        
        ''' <summary>
        ''' Groups a name string, an Adres, a Legitimatiesoort value and two further strings. They
        ''' are written in that declaration order inside the exporteur element of any
        ''' ExportKentekenbewijsVraag subclass.
        ''' </summary>
        Private naamExporteurField As String
        
        Private adresExporteurField As Adres
        
        Private legitimatiesoortField As Legitimatiesoort
        
        Private legitimatienummerField As String
        
        Private legitimatieLandVanHerkomstField As String
        
        Public Property naamExporteur() As String
            Get
                Return Me.naamExporteurField
            End Get
            Set
                Me.naamExporteurField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Adres is created by default. Setting this to Nothing drops the whole address element,
        ''' so code reading adresExporteur.straat must check adresExporteur for Nothing first.
        ''' </summary>
        Public Property adresExporteur() As Adres
            Get
                Return Me.adresExporteurField
            End Get
            Set
                Me.adresExporteurField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Legitimatiesoort type is declared elsewhere in this namespace. Whatever XML form it
        ''' has is nested here under the legitimatiesoort element name.
        ''' </summary>
        Public Property legitimatiesoort() As Legitimatiesoort
            Get
                Return Me.legitimatiesoortField
            End Get
            Set
                Me.legitimatiesoortField = value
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
        
        Public Property legitimatieLandVanHerkomst() As String
            Get
                Return Me.legitimatieLandVanHerkomstField
            End Get
            Set
                Me.legitimatieLandVanHerkomstField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RdwVraag)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrxVraag)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportKentekenbewijsVraag)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentVraag)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StatusVrwVraag)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.inmotiv.nl")>  _
    Partial Public MustInherit Class InmotivVraag
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrxVraag)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportKentekenbewijsVraag)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentVraag)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>  _
    Partial Public MustInherit Class RdwVraag
        Inherits InmotivVraag
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportKentekenbewijsVraag)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx")>  _
    Partial Public MustInherit Class OrxVraag
        Inherits RdwVraag
        
        ''' <summary>
        ''' OrxVraag is MustInherit, so only subclasses such as ExportKentekenbewijsVraag,
        ''' aanvragenAutodemontageVraag, invoerenVerkoopVraag and raadplegenVoorraadStatusVraag are
        ''' ever serialized. Because base-class members are written first, rdwBedrijfsnummer always
        ''' precedes every member those subclasses add.
        ''' </summary>
        Private rdwBedrijfsnummerField As String
        
        ''' <summary>
        ''' The schema type is nonNegativeInteger, yet the value is held as a String. This class
        ''' therefore performs no numeric conversion or range check, and validating the digits is
        ''' left to whoever sets it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>  _
    Partial Public MustInherit Class ExportKentekenbewijsVraag
        Inherits OrxVraag
        
        ''' <summary>
        ''' MustInherit base of the two export requests. After the inherited rdwBedrijfsnummer it
        ''' writes tellerstand, geenTeller, exporteur and lamineerCodes in that order, and the
        ''' concrete subclass then appends its Item and any further members.
        ''' </summary>
        Private tellerstandField As Tellerstand
        
        Private geenTellerField As GeenTeller
        
        Private exporteurField As Exporteur
        
        Private lamineerCodesField As LamineerCodes
        
        ''' <summary>
        ''' The element is qualified with a namespace other than this class's own. Deserialization
        ''' matches elements by name and namespace, so altering the Namespace argument would stop an
        ''' incoming tellerstand element from being read into this property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>  _
        Public Property tellerstand() As Tellerstand
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same namespace override as tellerstand. The two are independent members, so nothing in
        ''' this class stops a caller from setting both or neither; each non-Nothing one is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>  _
        Public Property geenTeller() As GeenTeller
            Get
                Return Me.geenTellerField
            End Get
            Set
                Me.geenTellerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An Exporteur whose adresExporteur is Nothing is still written, just without the address
        ''' child element.
        ''' </summary>
        Public Property exporteur() As Exporteur
            Get
                Return Me.exporteurField
            End Get
            Set
                Me.exporteurField = value
            End Set
        End Property
        
        ''' <summary>
        ''' LamineerCodes is declared elsewhere. When left at Nothing its element is omitted from
        ''' the export request.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>  _
    Partial Public Class DocumentVraag
        Inherits RdwVraag
        
        ''' <summary>
        ''' Derives from RdwVraag directly, not from OrxVraag, so it declares its own
        ''' rdwBedrijfsnummer. That member shares only its name with the OrxVraag one, and a
        ''' DocumentVraag cannot be passed where an OrxVraag is required.
        ''' </summary>
        Private rdwBedrijfsnummerField As String
        
        Private kentekenField As String
        
        ''' <summary>
        ''' Same nonNegativeInteger-on-String mapping as in OrxVraag, with the same absence of any
        ''' numeric check in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rdwservices.inmotiv.nl/orx/vrw")>  _
    Partial Public Class StatusVrwVraag
        Inherits InmotivVraag
        
        ''' <summary>
        ''' Inherits InmotivVraag directly, skipping RdwVraag. It therefore carries kenteken alone,
        ''' lives in a separate XML namespace, and is not assignable to RdwVraag or OrxVraag.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>  _
    Partial Public Class opnemenInVoorraadAntwoord
        Inherits OrxAntwoord
        
        ''' <summary>
        ''' AnonymousType:=True maps this class to an element whose complex type is declared inline,
        ''' not to a named schema type. On read, its members fill in declaration order from kenteken
        ''' through voertuigrapport, and any element the incoming XML lacks leaves its field at
        ''' Nothing.
        ''' </summary>
        Private kentekenField As String
        
        Private meldcodeField As String
        
        ''' <summary>
        ''' Aansprakelijkheid is declared elsewhere. It is used again by
        ''' aanvragenAutodemontageAntwoord under the same element name.
        ''' </summary>
        Private aansprakelijkheidField As Aansprakelijkheid
        
        Private voertuigstatusTekstField As String
        
        Private bedrijfsnaamField As String
        
        Private vestigingsplaatsBedrijfField As String
        
        ''' <summary>
        ''' Holds the nested Terugroepinformatie element when present; Nothing otherwise.
        ''' </summary>
        Private terugroepinformatieField As Terugroepinformatie
        
        Private toelichtingVrijwaringsbewijsField As String
        
        Private toelichtingVoorraadbewijsField As String
        
        Private voertuigrapportField As Byte()
        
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
        
        Public Property aansprakelijkheid() As Aansprakelijkheid
            Get
                Return Me.aansprakelijkheidField
            End Get
            Set
                Me.aansprakelijkheidField = value
            End Set
        End Property
        
        Public Property voertuigstatusTekst() As String
            Get
                Return Me.voertuigstatusTekstField
            End Get
            Set
                Me.voertuigstatusTekstField = value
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
        
        Public Property vestigingsplaatsBedrijf() As String
            Get
                Return Me.vestigingsplaatsBedrijfField
            End Get
            Set
                Me.vestigingsplaatsBedrijfField = value
            End Set
        End Property
        
        Public Property terugroepinformatie() As Terugroepinformatie
            Get
                Return Me.terugroepinformatieField
            End Get
            Set
                Me.terugroepinformatieField = value
            End Set
        End Property
        
        Public Property toelichtingVrijwaringsbewijs() As String
            Get
                Return Me.toelichtingVrijwaringsbewijsField
            End Get
            Set
                Me.toelichtingVrijwaringsbewijsField = value
            End Set
        End Property
        
        Public Property toelichtingVoorraadbewijs() As String
            Get
                Return Me.toelichtingVoorraadbewijsField
            End Get
            Set
                Me.toelichtingVoorraadbewijsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The bytes travel as base64 text and are decoded back into a Byte array on read. For
        ''' example, the three bytes 1, 2, 3 become AQID, and 1000 bytes become 4 × ceil(1000 / 3) =
        ''' 1336 characters. An absent element leaves Nothing, not an empty array, so check for
        ''' Nothing before using Length.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property voertuigrapport() As Byte()
            Get
                Return Me.voertuigrapportField
            End Get
            Set
                Me.voertuigrapportField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>  _
    Partial Public Class aanvragenAutodemontageVraag
        Inherits OrxVraag
        
        ''' <summary>
        ''' Inherits OrxVraag, so the element order is rdwBedrijfsnummer, tellerstand, geenTeller,
        ''' then the kentekenbewijs or kentekencard choice, then aantalIngeleverdeKentekenplaten.
        ''' </summary>
        Private tellerstandField As Tellerstand
        
        Private geenTellerField As GeenTeller
        
        ''' <summary>
        ''' Typed Object so it can hold either choice. Under Option Strict Off, member access on it
        ''' is late-bound, so using a member of the wrong type fails only at run time.
        ''' </summary>
        Private itemField As Object
        
        Private aantalIngeleverdeKentekenplatenField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>  _
        Public Property tellerstand() As Tellerstand
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>  _
        Public Property geenTeller() As GeenTeller
            Get
                Return Me.geenTellerField
            End Get
            Set
                Me.geenTellerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer picks the element name from the runtime type: a
        ''' KentekenbewijsAutodemontage is written as kentekenbewijs and a Kentekencard as
        ''' kentekencard, and on read each name creates the matching type. Assigning any other type,
        ''' even a plain Kentekenbewijs, makes serialization throw InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("kentekenbewijs", GetType(KentekenbewijsAutodemontage)),  _
         System.Xml.Serialization.XmlElementAttribute("kentekencard", GetType(Kentekencard))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This Integer has no Specified companion, so the element is always written. If it is
        ''' never set it goes out as 0, which the XML cannot distinguish from an explicit zero.
        ''' </summary>
        Public Property aantalIngeleverdeKentekenplaten() As Integer
            Get
                Return Me.aantalIngeleverdeKentekenplatenField
            End Get
            Set
                Me.aantalIngeleverdeKentekenplatenField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>  _
    Partial Public Class aanvragenAutodemontageAntwoord
        Inherits OrxAntwoord
        
        ''' <summary>
        ''' A second anonymous type from the same namespace as the opnemenInVoorraadAntwoord class.
        ''' It reads kenteken, aansprakelijkheid, toelichtingVrijwaringsbewijs and
        ''' opgenomenInVoorraad in that order after whatever OrxAntwoord contributes.
        ''' </summary>
        Private kentekenField As String
        
        Private aansprakelijkheidField As Aansprakelijkheid
        
        Private toelichtingVrijwaringsbewijsField As String
        
        Private opgenomenInVoorraadField As Boolean
        
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        Public Property aansprakelijkheid() As Aansprakelijkheid
            Get
                Return Me.aansprakelijkheidField
            End Get
            Set
                Me.aansprakelijkheidField = value
            End Set
        End Property
        
        Public Property toelichtingVrijwaringsbewijs() As String
            Get
                Return Me.toelichtingVrijwaringsbewijsField
            End Get
            Set
                Me.toelichtingVrijwaringsbewijsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Boolean without a Specified companion. If the incoming XML lacks the element, it reads
        ''' as False, the same as an explicit false.
        ''' </summary>
        Public Property opgenomenInVoorraad() As Boolean
            Get
                Return Me.opgenomenInVoorraadField
            End Get
            Set
                Me.opgenomenInVoorraadField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>  _
    Partial Public Class raadplegenOpenstaandeInkopenVraag
        Inherits RdwVraag
        
        ''' <summary>
        ''' Inherits RdwVraag rather than OrxVraag, so this rdwBedrijfsnummer is its own member, not
        ''' the inherited one. The class sits in the same namespace as the other stock types despite
        ''' that different base.
        ''' </summary>
        Private rdwBedrijfsnummerField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>  _
    Partial Public Class raadplegenOpenstaandeInkopenAntwoord
        Inherits RdwAntwoord
        
        ''' <summary>
        ''' XmlElementAttribute on an array flattens it: each entry becomes a sibling
        ''' openstaandeInkoop element with no wrapping element around the group. Two entries write
        ''' two consecutive openstaandeInkoop elements, and a Nothing array writes none.
        ''' </summary>
        Private openstaandeInkoopField() As OpenstaandeInkoop
        
        <System.Xml.Serialization.XmlElementAttribute("openstaandeInkoop")>  _
        Public Property openstaandeInkoop() As OpenstaandeInkoop()
            Get
                Return Me.openstaandeInkoopField
            End Get
            Set
                Me.openstaandeInkoopField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>  _
    Partial Public Class invoerenVerkoopVraag
        Inherits OrxVraag
        
        ''' <summary>
        ''' Inherits OrxVraag, so rdwBedrijfsnummer comes first, then tellerstand, geenTeller,
        ''' inVoorraadIdentificatie, koper and, only when flagged, negeerVrwEnOkrStatus.
        ''' </summary>
        Private tellerstandField As Tellerstand
        
        Private geenTellerField As GeenTeller
        
        Private inVoorraadIdentificatieField As InVoorraadIdentificatie
        
        ''' <summary>
        ''' Bedrijf is declared elsewhere. This field is written as the koper element.
        ''' </summary>
        Private koperField As Bedrijf
        
        ''' <summary>
        ''' Paired with negeerVrwEnOkrStatusFieldSpecified below. The value alone does not decide
        ''' whether the element is sent.
        ''' </summary>
        Private negeerVrwEnOkrStatusField As Boolean
        
        Private negeerVrwEnOkrStatusFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>  _
        Public Property tellerstand() As Tellerstand
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rdwservices.inmotiv.nl")>  _
        Public Property geenTeller() As GeenTeller
            Get
                Return Me.geenTellerField
            End Get
            Set
                Me.geenTellerField = value
            End Set
        End Property
        
        Public Property inVoorraadIdentificatie() As InVoorraadIdentificatie
            Get
                Return Me.inVoorraadIdentificatieField
            End Get
            Set
                Me.inVoorraadIdentificatieField = value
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
        
        ''' <summary>
        ''' Written only when negeerVrwEnOkrStatusSpecified is True. Setting this property to True
        ''' while Specified stays False writes no element, so the XML carries no flag at all. Set
        ''' both properties to send it.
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
        ''' XmlIgnore keeps this companion out of the XML. The serializer finds it by its name, the
        ''' property name plus Specified, and uses it to decide whether to write
        ''' negeerVrwEnOkrStatus. On read it sets this to True when that element is present, so
        ''' renaming either property silently breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property negeerVrwEnOkrStatusSpecified() As Boolean
            Get
                Return Me.negeerVrwEnOkrStatusFieldSpecified
            End Get
            Set
                Me.negeerVrwEnOkrStatusFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>  _
    Partial Public Class invoerenVerkoopAntwoord
        Inherits OrxAntwoord
        
        ''' <summary>
        ''' Response payload carried as base64 text. A missing element leaves this Nothing, and a
        ''' present one decodes into a new Byte array.
        ''' </summary>
        Private tellerrapportField As Byte()
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property tellerrapport() As Byte()
            Get
                Return Me.tellerrapportField
            End Get
            Set
                Me.tellerrapportField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>  _
    Partial Public Class raadplegenOpenstaandeVerkopenVraag
        Inherits RdwVraag
        
        Private rdwBedrijfsnummerField As String
        
        ''' <summary>
        ''' Same nonNegativeInteger-on-String mapping as the other rdwBedrijfsnummer members; no
        ''' digit check happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>  _
    Partial Public Class raadplegenOpenstaandeVerkopenAntwoord
        Inherits RdwAntwoord
        
        Private openstaandeVerkoopField() As OpenstaandeVerkoop
        
        ''' <summary>
        ''' Flattened like openstaandeInkoop: entries appear as repeated openstaandeVerkoop sibling
        ''' elements without a wrapper. A Nothing array emits no elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("openstaandeVerkoop")>  _
        Public Property openstaandeVerkoop() As OpenstaandeVerkoop()
            Get
                Return Me.openstaandeVerkoopField
            End Get
            Set
                Me.openstaandeVerkoopField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>  _
    Partial Public Class intrekkenOpenstaandeVerkoopVraag
        Inherits RdwVraag
        
        ''' <summary>
        ''' Inherits RdwVraag, so its two members are the whole of its own content.
        ''' rdwBedrijfsnummer is written before inVoorraadIdentificatie.
        ''' </summary>
        Private rdwBedrijfsnummerField As String
        
        Private inVoorraadIdentificatieField As InVoorraadIdentificatie
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same InVoorraadIdentificatie type as invoerenVerkoopVraag, so a value read from
        ''' one request shape can be assigned to the other.
        ''' </summary>
        Public Property inVoorraadIdentificatie() As InVoorraadIdentificatie
            Get
                Return Me.inVoorraadIdentificatieField
            End Get
            Set
                Me.inVoorraadIdentificatieField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>  _
    Partial Public Class intrekkenOpenstaandeVerkoopAntwoord
        Inherits RdwAntwoord
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>  _
    Partial Public Class aanvragenExportKentekenbewijsHandelaarVraag
        Inherits ExportKentekenbewijsVraag
        
        ''' <summary>
        ''' The property type is KentekenbewijsExportHandelaar, so only values of that type, or of
        ''' types derived from it, can be stored here.
        ''' </summary>
        Private itemField As KentekenbewijsExportHandelaar
        
        Private nieuweKentekenkaartAanvragenField As Boolean
        
        Private nieuweKentekenkaartAanvragenFieldSpecified As Boolean
        
        ''' <summary>
        ''' The element name follows the runtime type of the stored value: a
        ''' KentekencardExportHandelaar instance is written as kentekencard, a
        ''' KentekenbewijsExportHandelaar as kentekenbewijs. On read, the incoming element name
        ''' decides which type is created.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("kentekenbewijs", GetType(KentekenbewijsExportHandelaar)),  _
         System.Xml.Serialization.XmlElementAttribute("kentekencard", GetType(KentekencardExportHandelaar))>  _
        Public Property Item() As KentekenbewijsExportHandelaar
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when nieuweKentekenkaartAanvragenSpecified is True. With Specified left
        ''' False, the element is left out whatever this holds.
        ''' </summary>
        Public Property nieuweKentekenkaartAanvragen() As Boolean
            Get
                Return Me.nieuweKentekenkaartAanvragenField
            End Get
            Set
                Me.nieuweKentekenkaartAanvragenField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Companion flag hidden from the XML by XmlIgnore. The serializer pairs it with
        ''' nieuweKentekenkaartAanvragen by name and sets it to True when that element is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nieuweKentekenkaartAanvragenSpecified() As Boolean
            Get
                Return Me.nieuweKentekenkaartAanvragenFieldSpecified
            End Get
            Set
                Me.nieuweKentekenkaartAanvragenFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>  _
    Partial Public Class aanvragenExportKentekenbewijsHandelaarAntwoord
        Inherits ExportKentekenbewijsAntwoord
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>  _
    Partial Public Class aanvragenExportKentekenbewijsDienstverleningVraag
        Inherits ExportKentekenbewijsVraag
        
        ''' <summary>
        ''' Typed Object so it can hold either choice type. Any type other than Kentekenbewijs or
        ''' Kentekencard makes serialization throw InvalidOperationException.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Unlike the Handelaar request, this maps kentekenbewijs to the plain Kentekenbewijs type
        ''' and kentekencard to the plain Kentekencard type. The element name written follows which
        ''' of the two is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("kentekenbewijs", GetType(Kentekenbewijs)),  _
         System.Xml.Serialization.XmlElementAttribute("kentekencard", GetType(Kentekencard))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/export")>  _
    Partial Public Class aanvragenExportKentekenbewijsDienstverleningAntwoord
        Inherits ExportKentekenbewijsAntwoord
        
        ''' <summary>
        ''' Members are read after those of ExportKentekenbewijsAntwoord, because base-class members
        ''' come first. Missing kenteken or toelichtingVrijwaringsbewijs elements leave Nothing.
        ''' </summary>
        Private kentekenField As String
        
        Private toelichtingVrijwaringsbewijsField As String
        
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        Public Property toelichtingVrijwaringsbewijs() As String
            Get
                Return Me.toelichtingVrijwaringsbewijsField
            End Get
            Set
                Me.toelichtingVrijwaringsbewijsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>  _
    Partial Public Class aanvragenDocumentTenaamstellingscodesVraag
        Inherits RdwVraag
        
        ''' <summary>
        ''' Inherits RdwVraag, so there is no rdwBedrijfsnummer here. The elements are written as
        ''' verkoper, documentnummerTenaamstellingscodesIdentificatie, then koper.
        ''' </summary>
        Private verkoperField As VerkoperRdwBedrijfsnummer
        
        Private documentnummerTenaamstellingscodesIdentificatieField As DocumentnummerTenaamstellingscodesIdentificatie
        
        ''' <summary>
        ''' BedrijfUitgebreid is the same type the matching response returns in its koper member. A
        ''' value read from the response can therefore be passed back without conversion.
        ''' </summary>
        Private koperField As BedrijfUitgebreid
        
        Public Property verkoper() As VerkoperRdwBedrijfsnummer
            Get
                Return Me.verkoperField
            End Get
            Set
                Me.verkoperField = value
            End Set
        End Property
        
        Public Property documentnummerTenaamstellingscodesIdentificatie() As DocumentnummerTenaamstellingscodesIdentificatie
            Get
                Return Me.documentnummerTenaamstellingscodesIdentificatieField
            End Get
            Set
                Me.documentnummerTenaamstellingscodesIdentificatieField = value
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>  _
    Partial Public Class aanvragenDocumentTenaamstellingscodesAntwoord
        Inherits RdwAntwoord
        
        ''' <summary>
        ''' Reads kenteken, koper and tijdelijkeNummers in that order. Each stays Nothing when the
        ''' incoming XML omits it.
        ''' </summary>
        Private kentekenField As String
        
        Private koperField As BedrijfUitgebreid
        
        Private tijdelijkeNummersField As TijdelijkeNummers
        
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
        
        Public Property tijdelijkeNummers() As TijdelijkeNummers
            Get
                Return Me.tijdelijkeNummersField
            End Get
            Set
                Me.tijdelijkeNummersField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>  _
    Partial Public Class opvragenOpenstaandeDocumentnummersVraag
        Inherits RdwVraag
        
        ''' <summary>
        ''' Same string-held nonNegativeInteger mapping as the other rdwBedrijfsnummer members.
        ''' </summary>
        Private rdwBedrijfsnummerField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property rdwBedrijfsnummer() As String
            Get
                Return Me.rdwBedrijfsnummerField
            End Get
            Set
                Me.rdwBedrijfsnummerField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/document")>  _
    Partial Public Class opvragenOpenstaandeDocumentnummersAntwoord
        Inherits RdwAntwoord
        
        Private openstaandeDocumentnummerTenaamstellingscodesField() As OpenstaandeDocumentnummerTenaamstellingscode
        
        ''' <summary>
        ''' Unlike the flattened arrays elsewhere, this one is wrapped: one
        ''' openstaandeDocumentnummerTenaamstellingscodes element holds an item element per entry,
        ''' named after the item type. IsNullable:=False skips Nothing entries instead of writing
        ''' xsi:nil, so an array of three with one Nothing writes two items and reads back as two.
        ''' An empty array writes an empty wrapper, while Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property openstaandeDocumentnummerTenaamstellingscodes() As OpenstaandeDocumentnummerTenaamstellingscode()
            Get
                Return Me.openstaandeDocumentnummerTenaamstellingscodesField
            End Get
            Set
                Me.openstaandeDocumentnummerTenaamstellingscodesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>  _
    Partial Public Class raadplegenVoorraadStatusVraag
        Inherits OrxVraag
        
        ''' <summary>
        ''' Inherits OrxVraag, so the inherited rdwBedrijfsnummer is written before kenteken. Both
        ''' are plain strings with no check in this class.
        ''' </summary>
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
End Namespace

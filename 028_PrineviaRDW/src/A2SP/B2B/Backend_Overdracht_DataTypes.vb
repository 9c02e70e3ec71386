Imports System.ComponentModel
Imports System.Xml.Serialization
Namespace A2SP.B2B
''' <summary>
''' SoapType puts this type in the namespace given here. With no TypeName, the class name itself
''' becomes the encoded type name, so renaming the class or editing the namespace changes every
''' message that carries it.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Cls_Backend_DataTypes_Rdw_RequestHeader
    
    ''' <summary>
    ''' Each accessor only reads or writes its backing field. No accessor in this file validates,
    ''' trims or converts, so values pass through exactly as set or as read from a reply.
    ''' </summary>
    Private gebruikerField As String
    
    ''' <summary>
    ''' Holds whatever string the setter last received, including Nothing. The serializer reads it
    ''' back through the wachtwoord property and writes it as the element text without any change.
    ''' </summary>
    Private wachtwoordField As String
    
    ''' <summary>
    ''' certificaatId is typed as String, so an identifier made only of digits keeps its leading
    ''' zeros: 00123 stays 00123, where an Integer member would read it back as 123.
    ''' </summary>
    Private certificaatIdField As String
    
    ''' <summary>
    ''' No ElementName is given, so the property name is the element name. XML names are
    ''' case-sensitive, so gebruiker must keep this exact spelling and lower case, as must every
    ''' property in this file.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property gebruiker() As String
        Get
            ' Reading has no side effects, so callers may read the header any number of times and
            ' in any order relative to the other accessors.
            Return Me.gebruikerField
        End Get
        Set
            ' Last write wins. Setting gebruiker twice keeps only the second string, and setting
            ' it to Nothing makes the next serialization emit a nil gebruiker element instead of
            ' the earlier value.
            Me.gebruikerField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer writes properties in the order reflection returns them. That order is not
    ''' guaranteed but normally follows declaration order, so keep the properties in each class in
    ''' their present order.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property wachtwoord() As String
        Get
            Return Me.wachtwoordField
        End Get
        Set
            ' The string is stored as given, so leading or trailing spaces become part of the
            ' element text. Nothing here trims or compares it.
            Me.wachtwoordField = value
        End Set
    End Property
    
    ''' <summary>
    ''' With IsNullable True, a Nothing certificaatId is written as an element flagged xsi:nil. When
    ''' such an element is read back, the property is Nothing again, so the absence of a value
    ''' survives a round trip.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property certificaatId() As String
        Get
            Return Me.certificaatIdField
        End Get
        Set
            ' Assigning only stores the reference. The header keeps no history of earlier values,
            ' and nothing leaves the process from this setter alone.
            Me.certificaatIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Every member is a String or Nullable(Of Integer), so any of them can be absent in a reply and
''' must be checked before use.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs
    
    ''' <summary>
    ''' The status arrives as free text with no enumeration behind it. An unexpected value is stored
    ''' without error, and any check against expected values is left to the code that reads it.
    ''' </summary>
    Private statusKoopintentieField As String
    
    ''' <summary>
    ''' kenteken is kept exactly as the reply spells it. Separators and letter case are not
    ''' normalized, so two spellings of the same registration compare unequal as strings.
    ''' </summary>
    Private kentekenField As String
    
    ''' <summary>
    ''' meldcode is stored next to kenteken, but nothing in this class ties the two together or
    ''' checks that both are present.
    ''' </summary>
    Private meldcodeField As String
    
    ''' <summary>
    ''' If the reply leaves transactiecode out entirely, the setter is never called and the field
    ''' keeps its default Nothing.
    ''' </summary>
    Private transactiecodeField As String
    
    ''' <summary>
    ''' datum and tijd are separate strings and nothing here parses them. A malformed value passes
    ''' through unchanged and only fails where a caller turns it into a date.
    ''' </summary>
    Private datumField As String
    
    ''' <summary>
    ''' datum and tijd are paired only by their names. Combining them into one moment is left to the
    ''' reader, which must cope with one being Nothing while the other is set.
    ''' </summary>
    Private tijdField As String
    
    ''' <summary>
    ''' bedrijfsnaam is display text from the reply. Nothing here limits its length or character
    ''' set.
    ''' </summary>
    Private bedrijfsnaamField As String
    
    ''' <summary>
    ''' plaats is independent of bedrijfsnaam, so either may be Nothing without the other.
    ''' </summary>
    Private plaatsField As String
    
    ''' <summary>
    ''' Nullable(Of Integer) keeps a missing number apart from 0. Reading .Value when HasValue is
    ''' False throws InvalidOperationException, so use HasValue or GetValueOrDefault.
    ''' </summary>
    Private bedrijfsnummerField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' overigeInformatie has no length cap in this class, so anything that stores or displays it
    ''' has to set its own limit.
    ''' </summary>
    Private overigeInformatieField As String
    
    ''' <summary>
    ''' The document travels as text in this string. This class does no decoding, so any conversion
    ''' to bytes happens where pdf is read.
    ''' </summary>
    Private pdfField As String
    
    ''' <summary>
    ''' meldingSoort, meldingNummer and melding recur with these names and types in every Output
    ''' type in this file except Output_Koopintentie.
    ''' </summary>
    Private meldingSoortField As String
    
    ''' <summary>
    ''' A number outside the Int32 range cannot be read into this field. XmlSerializer then fails
    ''' the whole reply, not just this member.
    ''' </summary>
    Private meldingNummerField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' melding is held apart from meldingNummer and meldingSoort. The class does not check that the
    ''' three are filled together, so a number can arrive without text, and text can arrive without
    ''' a number.
    ''' </summary>
    Private meldingField As String
    
    ''' <summary>
    ''' Each public property here mirrors one private field. A field added without a matching public
    ''' property stays out of the SOAP message, because XmlSerializer reads and writes only public
    ''' members.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statusKoopintentie() As String
        Get
            Return Me.statusKoopintentieField
        End Get
        Set
            Me.statusKoopintentieField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldcode() As String
        Get
            Return Me.meldcodeField
        End Get
        Set
            Me.meldcodeField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiecode() As String
        Get
            Return Me.transactiecodeField
        End Get
        Set
            Me.transactiecodeField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property datum() As String
        Get
            Return Me.datumField
        End Get
        Set
            Me.datumField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property tijd() As String
        Get
            Return Me.tijdField
        End Get
        Set
            Me.tijdField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnaam() As String
        Get
            Return Me.bedrijfsnaamField
        End Get
        Set
            Me.bedrijfsnaamField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property plaats() As String
        Get
            Return Me.plaatsField
        End Get
        Set
            Me.plaatsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A reply with bedrijfsnummer 4711 gives HasValue True and Value 4711. A nil element gives
    ''' HasValue False, and GetValueOrDefault then returns 0, which looks the same as a real 0.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummer() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerField
        End Get
        Set
            Me.bedrijfsnummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property overigeInformatie() As String
        Get
            Return Me.overigeInformatieField
        End Get
        Set
            Me.overigeInformatieField = value
        End Set
    End Property
    
    ''' <summary>
    ''' pdf is typed as String. Changing the property to Byte() would change its encoded type on the
    ''' wire, and replies that carry it as a plain string would no longer read.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property pdf() As String
        Get
            ' Returns the stored reference each time, with no copying or decoding. Repeated reads
            ' are cheap, but every caller that converts the text repeats that conversion.
            Return Me.pdfField
        End Get
        Set
            Me.pdfField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingSoort() As String
        Get
            Return Me.meldingSoortField
        End Get
        Set
            Me.meldingSoortField = value
        End Set
    End Property
    
    ''' <summary>
    ''' meldingNummer is Integer? here and in all six Output types that have it. Changing one to
    ''' Long would change its encoded type away from xsd:int for that reply only.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingNummer() As System.Nullable(Of Integer)
        Get
            Return Me.meldingNummerField
        End Get
        Set
            Me.meldingNummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property melding() As String
        Get
            ' Apart from statusKoopintentie and the melding members, this class has no status or
            ' Boolean member, so any outcome check must be built from those.
            Return Me.meldingField
        End Get
        Set
            Me.meldingField = value
        End Set
    End Property
End Class

''' <summary>
''' Same two fields as Backend_Overdracht_Datatype_DetailsOpvragen, but it is a distinct encoded
''' type, so an instance of one cannot stand in for the other.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_VrijwaringsbewijsOpvragen
    
    ''' <summary>
    ''' Nothing here requires overdrachtId or referentie to be set. If both are Nothing, the request
    ''' carries two nil elements.
    ''' </summary>
    Private overdrachtIdField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Because the class is marked Serializable, formatters that use that attribute store these
    ''' private fields by name. Renaming a field matters to them even though the SOAP message uses
    ''' only property names.
    ''' </summary>
    Private referentieField As String
    
    ''' <summary>
    ''' Setting overdrachtId to 0 sends an element holding 0, while leaving it Nothing sends a nil
    ''' element, so 0 does not mean unset.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property overdrachtId() As System.Nullable(Of Integer)
        Get
            Return Me.overdrachtIdField
        End Get
        Set
            ' Assigning Nothing after a number returns the member to the nil state. An instance
            ' can be reused for another request by resetting both properties.
            Me.overdrachtIdField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            ' The getter returns exactly what was stored, so code can read back the referentie it
            ' is about to send without any formatting applied.
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' Holds the fields of Backend_Overdracht_Datatype_Output_RaadplegenOverdracht plus overdrachtId at
''' the front. The two classes share no base type, so code that fills or reads both lists the fields
''' twice.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_Output_Detail
    
    ''' <summary>
    ''' overdrachtId is the only member this class has beyond Output_RaadplegenOverdracht. It is
    ''' Nothing when the reply leaves it out, even if every other member is filled.
    ''' </summary>
    Private overdrachtIdField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' bedrijfsnummerAankoper and bedrijfsnummerVerkoper are separate Integer? members. A reply can
    ''' carry one without the other, so each needs its own HasValue check.
    ''' </summary>
    Private bedrijfsnummerAankoperField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' registratiedatum and registratietijd, like statusdatumKoopintentie and
    ''' statustijdKoopintentie, are separate strings. Nothing here joins or parses them.
    ''' </summary>
    Private registratiedatumField As String
    
    Private registratietijdField As String
    
    ''' <summary>
    ''' statusKoopintentie and statusKoopintentieOmschrijving are independent strings. Nothing keeps
    ''' the description in step with the status, so one may be set while the other is Nothing.
    ''' </summary>
    Private statusKoopintentieField As String
    
    Private statusKoopintentieOmschrijvingField As String
    
    Private statusdatumKoopintentieField As String
    
    Private statustijdKoopintentieField As String
    
    Private naamRechtspersoonField As String
    
    ''' <summary>
    ''' transactiecodeBedrijfsvoorraad has a different element name from transactiecode in
    ''' Output_Vrijwaringsbewijs, so code that reads both replies cannot share one property name for
    ''' them.
    ''' </summary>
    Private transactiecodeBedrijfsvoorraadField As String
    
    ''' <summary>
    ''' transactiedatum stays text. Switching it to Date would make the serializer expect an
    ''' xsd:dateTime value and fail the whole reply on any other format.
    ''' </summary>
    Private transactiedatumField As String
    
    ''' <summary>
    ''' Here meldingNummer comes before meldingSoort, the reverse of Output_Vrijwaringsbewijs, so
    ''' the two replies do not list these elements in the same order.
    ''' </summary>
    Private meldingNummerField As System.Nullable(Of Integer)
    
    Private meldingSoortField As String
    
    Private meldingField As String
    
    ''' <summary>
    ''' kenteken sits after the melding members here, late in the element order. Moving the property
    ''' would move the element.
    ''' </summary>
    Private kentekenField As String
    
    Private bedrijfsnummerVerkoperField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' referentie is free text with no length or format check here.
    ''' </summary>
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property overdrachtId() As System.Nullable(Of Integer)
        Get
            Return Me.overdrachtIdField
        End Get
        Set
            Me.overdrachtIdField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerAankoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerAankoperField
        End Get
        Set
            Me.bedrijfsnummerAankoperField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like every date member in this file, registratiedatum is a String. It can hold whatever
    ''' format the reply uses without failing deserialization.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property registratiedatum() As String
        Get
            Return Me.registratiedatumField
        End Get
        Set
            Me.registratiedatumField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property registratietijd() As String
        Get
            Return Me.registratietijdField
        End Get
        Set
            Me.registratietijdField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statusKoopintentie() As String
        Get
            Return Me.statusKoopintentieField
        End Get
        Set
            Me.statusKoopintentieField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statusKoopintentieOmschrijving() As String
        Get
            Return Me.statusKoopintentieOmschrijvingField
        End Get
        Set
            Me.statusKoopintentieOmschrijvingField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statusdatumKoopintentie() As String
        Get
            Return Me.statusdatumKoopintentieField
        End Get
        Set
            Me.statusdatumKoopintentieField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statustijdKoopintentie() As String
        Get
            Return Me.statustijdKoopintentieField
        End Get
        Set
            Me.statustijdKoopintentieField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property naamRechtspersoon() As String
        Get
            Return Me.naamRechtspersoonField
        End Get
        Set
            Me.naamRechtspersoonField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiecodeBedrijfsvoorraad() As String
        Get
            Return Me.transactiecodeBedrijfsvoorraadField
        End Get
        Set
            Me.transactiecodeBedrijfsvoorraadField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiedatum() As String
        Get
            Return Me.transactiedatumField
        End Get
        Set
            Me.transactiedatumField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Because meldingNummer is Integer?, a non-numeric value in the reply fails the whole
    ''' deserialization rather than leaving only this member empty.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingNummer() As System.Nullable(Of Integer)
        Get
            Return Me.meldingNummerField
        End Get
        Set
            Me.meldingNummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingSoort() As String
        Get
            Return Me.meldingSoortField
        End Get
        Set
            Me.meldingSoortField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property melding() As String
        Get
            Return Me.meldingField
        End Get
        Set
            Me.meldingField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerVerkoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerVerkoperField
        End Get
        Set
            Me.bedrijfsnummerVerkoperField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The reply's referentie is stored as received. Comparing it with the referentie sent in a
    ''' request is up to the caller and follows exact string rules.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' Same shape as Backend_Overdracht_Datatype_VrijwaringsbewijsOpvragen, kept as a separate type
''' with its own encoded name.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_DetailsOpvragen
    
    ''' <summary>
    ''' No constructor is declared, so VB supplies the public parameterless one that XmlSerializer
    ''' needs. Adding a constructor with parameters would mean also declaring an empty Sub New.
    ''' </summary>
    Private overdrachtIdField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' referentie is sent exactly as set. A trailing space, for example, travels with the value.
    ''' </summary>
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property overdrachtId() As System.Nullable(Of Integer)
        Get
            Return Me.overdrachtIdField
        End Get
        Set
            Me.overdrachtIdField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Declared second, so its element follows overdrachtId in the request. Swapping the two
    ''' properties would swap the element order.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' kenteken and referentie are free strings. They get no case, spacing or length check here, so
''' each is sent exactly as given.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_OverdrachtZoeken
    
    ''' <summary>
    ''' kenteken comes first in the request because its property is declared first. Reordering the
    ''' properties changes the order of the elements sent.
    ''' </summary>
    Private kentekenField As String
    
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            ' The setter keeps the caller's string reference. .NET strings are immutable, so later
            ' work on that string elsewhere cannot change what is stored here.
            Me.kentekenField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' A mutable pair of strings, unrelated to System.Collections.Generic.KeyValuePair despite the
''' similar name. Either member can be Nothing, and nothing here stops two pairs from sharing a key.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Cls_Backend_DataTypes_KeyValuePair
    
    ''' <summary>
    ''' Where a caller compares keys, ordinary String rules apply, so keys that differ only in case
    ''' count as different keys.
    ''' </summary>
    Private keyField As String
    
    ''' <summary>
    ''' valueField is always a String. Numbers or dates placed here must be formatted to text by the
    ''' caller and parsed back on read.
    ''' </summary>
    Private valueField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property key() As String
        Get
            Return Me.keyField
        End Get
        Set
            Me.keyField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The property name is the element name on the wire, so it stays value even though it matches
    ''' the setter's implicit argument.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property value() As String
        Get
            Return Me.valueField
        End Get
        Set
            ' In this setter, value names the implicit setter argument, which hides the property
            ' of the same name. The line therefore stores the incoming string instead of reading
            ' the property back into itself.
            Me.valueField = value
        End Set
    End Property
End Class

''' <summary>
''' Here bedrijfsnummer and referentie follow the melding fields, while in
''' Output_RaadplegenOverdracht referentie follows kenteken and bedrijfsnummerVerkoper.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_Output_RaadplegenBedrijfsnaam
    
    ''' <summary>
    ''' naamRechtspersoon is the only name member in this reply. It is Nothing when the reply leaves
    ''' it out, which callers must handle before showing it.
    ''' </summary>
    Private naamRechtspersoonField As String
    
    Private transactiedatumField As String
    
    Private meldingNummerField As System.Nullable(Of Integer)
    
    Private meldingSoortField As String
    
    Private meldingField As String
    
    ''' <summary>
    ''' bedrijfsnummer shares its name and Integer? type with the member of
    ''' Backend_Overdracht_Datatype_RaadplegenBedrijfsnaam, but nothing in this file copies one into
    ''' the other.
    ''' </summary>
    Private bedrijfsnummerField As System.Nullable(Of Integer)
    
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property naamRechtspersoon() As String
        Get
            Return Me.naamRechtspersoonField
        End Get
        Set
            Me.naamRechtspersoonField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiedatum() As String
        Get
            Return Me.transactiedatumField
        End Get
        Set
            Me.transactiedatumField = value
        End Set
    End Property
    
    ''' <summary>
    ''' meldingNummer comes before meldingSoort here, as in Output_Detail, so this reply lists them
    ''' in that order.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingNummer() As System.Nullable(Of Integer)
        Get
            Return Me.meldingNummerField
        End Get
        Set
            Me.meldingNummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingSoort() As String
        Get
            Return Me.meldingSoortField
        End Get
        Set
            Me.meldingSoortField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property melding() As String
        Get
            Return Me.meldingField
        End Get
        Set
            Me.meldingField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Declared after melding, bedrijfsnummer is the sixth element of this reply:
    ''' naamRechtspersoon, transactiedatum, meldingNummer, meldingSoort, melding, then
    ''' bedrijfsnummer.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummer() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerField
        End Get
        Set
            Me.bedrijfsnummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' If bedrijfsnummer is left empty, the element goes out as nil, not as 0.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_RaadplegenBedrijfsnaam
    
    ''' <summary>
    ''' A number such as 12345 goes out as 12345. A value above 2147483647 cannot be stored here at
    ''' all, because converting it to Integer raises an overflow in the caller before this field is
    ''' reached.
    ''' </summary>
    Private bedrijfsnummerField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' referentie is optional here too. Nothing makes it required alongside bedrijfsnummer.
    ''' </summary>
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummer() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerField
        End Get
        Set
            Me.bedrijfsnummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' The element type of koopintentieLijst in Output_RaadplegenOpenstaande. Unlike the other Output
''' types, it carries no melding fields of its own.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_Output_Koopintentie
    
    ''' <summary>
    ''' Each array entry carries its own kenteken. Entries in one list are told apart by their
    ''' members, not by any index or key held in this class.
    ''' </summary>
    Private kentekenField As String
    
    ''' <summary>
    ''' An absent tellerstand stays apart from a reading of 0. tellereenheid is a separate string,
    ''' and nothing here converts between units.
    ''' </summary>
    Private tellerstandField As System.Nullable(Of Integer)
    
    Private tellereenheidField As String
    
    ''' <summary>
    ''' Only a description string is held, with no separate code member, so any comparison has to
    ''' use this text.
    ''' </summary>
    Private tellerKleurcodeOmschrijvingField As String
    
    ''' <summary>
    ''' Seller and buyer numbers are separate Integer? members. The same value in both is not
    ''' rejected here.
    ''' </summary>
    Private bedrijfsnummerVerkoperField As System.Nullable(Of Integer)
    
    Private bedrijfsnummerAankoperField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' registratiedatum and registratietijd are separate strings here, as in Output_Detail. Sorting
    ''' entries by registration moment means combining and parsing both.
    ''' </summary>
    Private registratiedatumField As String
    
    Private registratietijdField As String
    
    Private naamRechtspersoonField As String
    
    ''' <summary>
    ''' einddatum is not parsed. Comparing it with another date as text gives the right order only
    ''' if both use the same fixed-width format.
    ''' </summary>
    Private einddatumField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A reading of 123456 fits easily in Integer. A value above 2147483647 would make the
    ''' serializer fail the whole reply, including every other entry in the list.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property tellerstand() As System.Nullable(Of Integer)
        Get
            Return Me.tellerstandField
        End Get
        Set
            Me.tellerstandField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property tellereenheid() As String
        Get
            Return Me.tellereenheidField
        End Get
        Set
            Me.tellereenheidField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property tellerKleurcodeOmschrijving() As String
        Get
            Return Me.tellerKleurcodeOmschrijvingField
        End Get
        Set
            Me.tellerKleurcodeOmschrijvingField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerVerkoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerVerkoperField
        End Get
        Set
            Me.bedrijfsnummerVerkoperField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerAankoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerAankoperField
        End Get
        Set
            Me.bedrijfsnummerAankoperField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property registratiedatum() As String
        Get
            Return Me.registratiedatumField
        End Get
        Set
            Me.registratiedatumField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property registratietijd() As String
        Get
            Return Me.registratietijdField
        End Get
        Set
            Me.registratietijdField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property naamRechtspersoon() As String
        Get
            Return Me.naamRechtspersoonField
        End Get
        Set
            Me.naamRechtspersoonField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property einddatum() As String
        Get
            Return Me.einddatumField
        End Get
        Set
            Me.einddatumField = value
        End Set
    End Property
End Class

''' <summary>
''' A reply type that carries an array of Output_Koopintentie entries next to transactiedatum, the
''' three melding members, bedrijfsnummer and referentie. It is the only type in this file with a
''' member whose type is another type from this file.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande
    
    ''' <summary>
    ''' koopintentieLijst holds an array of Backend_Overdracht_Datatype_Output_Koopintentie.
    ''' Changing its element type changes the encoded item type on the wire.
    ''' </summary>
    Private koopintentieLijstField As Backend_Overdracht_Datatype_Output_Koopintentie()
    
    ''' <summary>
    ''' transactiedatum sits on the list wrapper, not on each entry, so there is one value per reply
    ''' rather than one per entry.
    ''' </summary>
    Private transactiedatumField As String
    
    Private meldingNummerField As System.Nullable(Of Integer)
    
    Private meldingSoortField As String
    
    Private meldingField As String
    
    ''' <summary>
    ''' bedrijfsnummer appears once per reply here, while each entry has its own
    ''' bedrijfsnummerVerkoper and bedrijfsnummerAankoper.
    ''' </summary>
    Private bedrijfsnummerField As System.Nullable(Of Integer)
    
    Private referentieField As String
    
    ''' <summary>
    ''' The list can be Nothing as well as empty. A For Each over Nothing throws
    ''' NullReferenceException, so check for Nothing before looping.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property koopintentieLijst() As Backend_Overdracht_Datatype_Output_Koopintentie()
        Get
            ' Returns the array itself, not a copy. Changing an element through the result changes
            ' this object's list as well.
            Return Me.koopintentieLijstField
        End Get
        Set
            ' Stores the caller's array reference. ReDim on the caller's side creates a new array
            ' that this object does not see, while writes into the old array still show up here.
            Me.koopintentieLijstField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiedatum() As String
        Get
            Return Me.transactiedatumField
        End Get
        Set
            Me.transactiedatumField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingNummer() As System.Nullable(Of Integer)
        Get
            Return Me.meldingNummerField
        End Get
        Set
            Me.meldingNummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingSoort() As String
        Get
            Return Me.meldingSoortField
        End Get
        Set
            Me.meldingSoortField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property melding() As String
        Get
            Return Me.meldingField
        End Get
        Set
            Me.meldingField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummer() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerField
        End Get
        Set
            Me.bedrijfsnummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' Leaving bedrijfsnummer empty sends a nil element, not 0.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_RaadplegenOpenstaande
    
    ''' <summary>
    ''' Assigning 0 sends an element holding 0. Only Nothing produces the nil form.
    ''' </summary>
    Private bedrijfsnummerField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' referentie is sent verbatim, with no check on length or format.
    ''' </summary>
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummer() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerField
        End Get
        Set
            Me.bedrijfsnummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' Same fields and order as Output_Detail without overdrachtId, so a shared reader cannot rely on
''' overdrachtId being present.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_Output_RaadplegenOverdracht
    
    ''' <summary>
    ''' The first member here is bedrijfsnummerAankoper, so this reply starts with that element,
    ''' where Output_Detail starts with overdrachtId.
    ''' </summary>
    Private bedrijfsnummerAankoperField As System.Nullable(Of Integer)
    
    Private registratiedatumField As String
    
    Private registratietijdField As String
    
    ''' <summary>
    ''' statusKoopintentie is a String here, as in Output_Vrijwaringsbewijs and Output_Detail.
    ''' Keeping the three the same type lets one piece of reading code handle it in each.
    ''' </summary>
    Private statusKoopintentieField As String
    
    Private statusKoopintentieOmschrijvingField As String
    
    Private statusdatumKoopintentieField As String
    
    Private statustijdKoopintentieField As String
    
    Private naamRechtspersoonField As String
    
    Private transactiecodeBedrijfsvoorraadField As String
    
    Private transactiedatumField As String
    
    Private meldingNummerField As System.Nullable(Of Integer)
    
    Private meldingSoortField As String
    
    Private meldingField As String
    
    ''' <summary>
    ''' kenteken follows the melding members in this reply, while in the request type
    ''' RaadplegenOverdracht it comes first, so request and reply order differ.
    ''' </summary>
    Private kentekenField As String
    
    Private bedrijfsnummerVerkoperField As System.Nullable(Of Integer)
    
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerAankoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerAankoperField
        End Get
        Set
            Me.bedrijfsnummerAankoperField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property registratiedatum() As String
        Get
            Return Me.registratiedatumField
        End Get
        Set
            Me.registratiedatumField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property registratietijd() As String
        Get
            Return Me.registratietijdField
        End Get
        Set
            Me.registratietijdField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statusKoopintentie() As String
        Get
            Return Me.statusKoopintentieField
        End Get
        Set
            Me.statusKoopintentieField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statusKoopintentieOmschrijving() As String
        Get
            Return Me.statusKoopintentieOmschrijvingField
        End Get
        Set
            Me.statusKoopintentieOmschrijvingField = value
        End Set
    End Property
    
    ''' <summary>
    ''' statusdatumKoopintentie may be set while statustijdKoopintentie is Nothing, or the reverse,
    ''' so each needs its own check before the two are combined.
    ''' </summary>
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statusdatumKoopintentie() As String
        Get
            Return Me.statusdatumKoopintentieField
        End Get
        Set
            Me.statusdatumKoopintentieField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property statustijdKoopintentie() As String
        Get
            Return Me.statustijdKoopintentieField
        End Get
        Set
            Me.statustijdKoopintentieField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property naamRechtspersoon() As String
        Get
            Return Me.naamRechtspersoonField
        End Get
        Set
            Me.naamRechtspersoonField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiecodeBedrijfsvoorraad() As String
        Get
            Return Me.transactiecodeBedrijfsvoorraadField
        End Get
        Set
            Me.transactiecodeBedrijfsvoorraadField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiedatum() As String
        Get
            Return Me.transactiedatumField
        End Get
        Set
            Me.transactiedatumField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingNummer() As System.Nullable(Of Integer)
        Get
            Return Me.meldingNummerField
        End Get
        Set
            Me.meldingNummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingSoort() As String
        Get
            Return Me.meldingSoortField
        End Get
        Set
            Me.meldingSoortField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property melding() As String
        Get
            Return Me.meldingField
        End Get
        Set
            Me.meldingField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerVerkoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerVerkoperField
        End Get
        Set
            Me.bedrijfsnummerVerkoperField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' kenteken, bedrijfsnummerVerkoper and referentie are all optional at this level. An empty number
''' goes out as nil.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_RaadplegenOverdracht
    
    ''' <summary>
    ''' kenteken is sent exactly as set, so its letter case and separators reach the service
    ''' unchanged.
    ''' </summary>
    Private kentekenField As String
    
    ''' <summary>
    ''' bedrijfsnummerVerkoper is Integer?, so the caller chooses between a real number and the nil
    ''' form, and 0 counts as a real number.
    ''' </summary>
    Private bedrijfsnummerVerkoperField As System.Nullable(Of Integer)
    
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerVerkoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerVerkoperField
        End Get
        Set
            Me.bedrijfsnummerVerkoperField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            Me.referentieField = value
        End Set
    End Property
End Class

''' <summary>
''' meldcode is a String here, as in Output_Vrijwaringsbewijs, so leading zeros or letters in it are
''' kept as received.
''' </summary>
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vendor.example/Overdracht")>  _
Public Class Backend_Overdracht_Datatype_Output_IntrekkenOverdracht
    
    ''' <summary>
    ''' transactiedatum comes first in this reply, before the melding members. In
    ''' Output_RaadplegenOverdracht it follows transactiecodeBedrijfsvoorraad.
    ''' </summary>
    Private transactiedatumField As String
    
    ''' <summary>
    ''' meldingNummer is again Integer? and comes before meldingSoort, matching Output_Detail rather
    ''' than Output_Vrijwaringsbewijs.
    ''' </summary>
    Private meldingNummerField As System.Nullable(Of Integer)
    
    Private meldingSoortField As String
    
    Private meldingField As String
    
    ''' <summary>
    ''' kenteken and meldcode both arrive as text and are stored independently. Nothing here checks
    ''' that they belong together.
    ''' </summary>
    Private kentekenField As String
    
    Private meldcodeField As String
    
    ''' <summary>
    ''' bedrijfsnummerVerkoper is Nullable. Check HasValue before use, because .Value throws
    ''' InvalidOperationException when the reply omits it.
    ''' </summary>
    Private bedrijfsnummerVerkoperField As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' referentie is the last element of this reply, as in every Output type in this file that has
    ''' one.
    ''' </summary>
    Private referentieField As String
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property transactiedatum() As String
        Get
            Return Me.transactiedatumField
        End Get
        Set
            Me.transactiedatumField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingNummer() As System.Nullable(Of Integer)
        Get
            Return Me.meldingNummerField
        End Get
        Set
            Me.meldingNummerField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldingSoort() As String
        Get
            Return Me.meldingSoortField
        End Get
        Set
            Me.meldingSoortField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property melding() As String
        Get
            Return Me.meldingField
        End Get
        Set
            Me.meldingField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property meldcode() As String
        Get
            Return Me.meldcodeField
        End Get
        Set
            Me.meldcodeField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property bedrijfsnummerVerkoper() As System.Nullable(Of Integer)
        Get
            Return Me.bedrijfsnummerVerkoperField
        End Get
        Set
            ' Stores Nothing or a number. Because the property is Integer?, assigning a plain
            ' Integer variable always gives HasValue True.
            Me.bedrijfsnummerVerkoperField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
    Public Property referentie() As String
        Get
            Return Me.referentieField
        End Get
        Set
            ' Like every setter in this file, this one is also the path XmlSerializer uses to fill
            ' the object when reading a reply. Any check added here would therefore also run
            ' during deserialization.
            Me.referentieField = value
        End Set
    End Property
End Class
End Namespace

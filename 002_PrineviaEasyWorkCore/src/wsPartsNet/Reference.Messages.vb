' Holds the message objects sent to and received from a SOAP web service, plus the event-argument
' wrappers for its asynchronous calls. Every message class derives from A0x, so each carries
' ClientSoort, Extensie and ValidationMessage as well as its own fields. XmlSerializer maps the
' public read/write properties to XML elements in the namespace set by XmlType. The
' completed-event classes tie each operation to its result type: Send_A01 delivers an A02,
' Send_B01 a B02, Send_A03 an A04, Send_B03 a B04, and both Send_A05 and Send_A05_Short an A06.
' Each event-args object keeps the raw results array and exposes its first element through Result,
' which throws first if the call failed or was cancelled.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsPartsNet
    
    ''' <summary>
    ''' Base of all ten message types. The XmlInclude list lets XmlSerializer handle a derived
    ''' instance wherever a member or parameter is typed as A0x: it writes an xsi:type naming the
    ''' concrete class and reads it back as that class. A new subclass that is not added to this
    ''' list makes serialization through an A0x-typed slot throw InvalidOperationException.
    ''' XmlSerializer writes these base members before the members of the derived class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(A06)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(A05)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(B04)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(B03)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(A04)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(A03)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(B02)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(B01)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(A02)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(A01))>  _
    Public Class A0x
        
        ''' <summary>
        ''' Backing store for ClientSoort. XmlSerializer reads and writes only the public property,
        ''' so the element name is the property name. Renaming the property changes the XML
        ''' contract; renaming this field does not, except for formatters driven by
        ''' SerializableAttribute, which record field names.
        ''' </summary>
        Private clientSoortField As PnClientSoort
        
        ''' <summary>
        ''' Nothing until set. XmlSerializer writes no element for a Nothing string and leaves the
        ''' value Nothing when the element is missing, so readers must handle Nothing as well as an
        ''' empty string.
        ''' </summary>
        Private extensieField As String
        
        ''' <summary>
        ''' Inherited by every request and reply type, so each message has this slot. Outside the
        ''' setter and deserialization, no code in this file assigns it.
        ''' </summary>
        Private validationMessageField As String
        
        '''<remarks/>
        Public Property ClientSoort() As PnClientSoort
            Get
                ' A plain pass-through with no validation. Any value is stored and returned
                ' unchanged, and any range or format rule is left to the receiving side.
                Return Me.clientSoortField
            End Get
            Set
                ' XmlSerializer needs this public setter to fill the property while deserializing;
                ' if the property were made ReadOnly, it would drop out of the XML in both
                ' directions.
                Me.clientSoortField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Extensie() As String
            Get
                ' Returns whatever was last assigned or deserialized, possibly Nothing.
                Return Me.extensieField
            End Get
            Set
                Me.extensieField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidationMessage() As String
            Get
                ' Holds a value only if a caller set it or the incoming XML contained the element;
                ' otherwise it is Nothing.
                Return Me.validationMessageField
            End Get
            Set
                Me.validationMessageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class A06
        Inherits A0x
        
        ''' <summary>
        ''' A06 is the result type of both the Send_A05 and Send_A05_Short completions. Like A05, it
        ''' has Klantnummer_bij_leverancier, DatumTijd, Partsnet_ordernummer, Leverancierskode and
        ''' Orderreferentie. It adds Bestandsnaam, Vrije_tekst_klant, Valutakode and two separate
        ''' line arrays. This field starts as Nothing.
        ''' </summary>
        Private bestandsnaamField As String
        
        ''' <summary>
        ''' A 64-bit Long, matching the same property in every other message here. It defaults to 0,
        ''' and nothing in these declarations marks it optional, so the serializer writes 0 when it
        ''' was never set instead of leaving it out.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        ''' <summary>
        ''' Defaults to Date.MinValue, which is midnight on 1 January of year 1. An unset value is
        ''' still written as an xs:dateTime with that value. The Kind of the stored Date can change
        ''' the time-zone suffix that is written.
        ''' </summary>
        Private datumTijdField As Date
        
        ''' <summary>
        ''' Free-form string, Nothing by default. This class applies no length or character limit.
        ''' </summary>
        Private vrije_tekst_klantField As String
        
        ''' <summary>
        ''' Kept as an unchecked String. Nothing here enforces a code list, case or length.
        ''' </summary>
        Private valutakodeField As String
        
        ''' <summary>
        ''' A 32-bit Integer, while Klantnummer_bij_leverancier is a Long. An incoming value outside
        ''' the Int32 range, for example 3000000000, makes deserialization fail with
        ''' InvalidOperationException, not a truncated number.
        ''' </summary>
        Private partsnet_ordernummerField As Integer
        
        ''' <summary>
        ''' Integer, default 0. An unset value goes out as 0, which the receiver cannot tell apart
        ''' from an explicit 0.
        ''' </summary>
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' Named Orderreferentie, as in A05. The A03, A04, B03 and B04 messages use OrderrefKlant,
        ''' so the two produce differently named elements and cannot be matched by name.
        ''' </summary>
        Private orderreferentieField As String
        
        ''' <summary>
        ''' Array of A06Regel, Nothing until assigned. XmlSerializer writes a Regels wrapper element
        ''' with one child per item. A Nothing array produces no element, and an empty array
        ''' produces an empty wrapper.
        ''' </summary>
        Private regelsField() As A06Regel
        
        ''' <summary>
        ''' A second, independent line array. Both arrays can be filled at once, and nothing here
        ''' keeps them consistent or makes one exclude the other.
        ''' </summary>
        Private regels_ShortField() As A06Regel_Short
        
        '''<remarks/>
        Public Property Bestandsnaam() As String
            Get
                ' Returns the stored string; there is no trimming or default substitution.
                Return Me.bestandsnaamField
            End Get
            Set
                Me.bestandsnaamField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vrije_tekst_klant() As String
            Get
                Return Me.vrije_tekst_klantField
            End Get
            Set
                Me.vrije_tekst_klantField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Valutakode() As String
            Get
                Return Me.valutakodeField
            End Get
            Set
                Me.valutakodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Partsnet_ordernummer() As Integer
            Get
                ' Returns the Integer as stored; a reply without this element leaves it at 0.
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Orderreferentie() As String
            Get
                Return Me.orderreferentieField
            End Get
            Set
                Me.orderreferentieField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Regels() As A06Regel()
            Get
                ' Returns the stored array reference itself. Edits a caller makes to its elements
                ' show up in this object and in anything serialized from it later.
                Return Me.regelsField
            End Get
            Set
                ' Keeps the caller's array without copying it, so later changes the caller makes
                ' to that array also change this message.
                Me.regelsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Regels_Short() As A06Regel_Short()
            Get
                ' Same sharing as Regels: the caller gets the live array, not a copy.
                Return Me.regels_ShortField
            End Get
            Set
                ' Assigning Nothing removes the Regels_Short element from the next serialization.
                Me.regels_ShortField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class A05
        Inherits A0x
        
        ''' <summary>
        ''' A05 has the same five order-level properties as A06, plus Testkode, Nachtlevering and an
        ''' A05Regel array. It lacks Bestandsnaam, Vrije_tekst_klant and Valutakode. Orderreferentie
        ''' comes before Leverancierskode here but after it in A06, so the element order of the
        ''' shared fields differs between the two types.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        ''' <summary>
        ''' Date.MinValue until set; an unset DatumTijd is serialized with that year-1 value.
        ''' </summary>
        Private datumTijdField As Date
        
        ''' <summary>
        ''' Integer with default 0, read back as 0 when the element is absent.
        ''' </summary>
        Private partsnet_ordernummerField As Integer
        
        Private orderreferentieField As String
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' Boolean, default False, written as "true" or "false". A03 and B03 also carry Testkode.
        ''' An incoming message without the element deserializes as False.
        ''' </summary>
        Private testkodeField As Boolean
        
        ''' <summary>
        ''' Array of A05Regel; starts as Nothing and is omitted from the XML while Nothing.
        ''' </summary>
        Private regelsField() As A05Regel
        
        ''' <summary>
        ''' Declared last, so it follows Regels in the element order. Its default is False, so a
        ''' caller that never sets it sends false.
        ''' </summary>
        Private nachtleveringField As Boolean
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Orderreferentie() As String
            Get
                Return Me.orderreferentieField
            End Get
            Set
                Me.orderreferentieField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Testkode() As Boolean
            Get
                ' Reports False both when the value was explicitly false and when it was never set
                ' or received.
                Return Me.testkodeField
            End Get
            Set
                Me.testkodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Regels() As A05Regel()
            Get
                ' Returns the live array; a Nothing result means no Regels element was present or
                ' assigned.
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Nachtlevering() As Boolean
            Get
                ' No link to Testkode or any other member; each flag is stored on its own.
                Return Me.nachtleveringField
            End Get
            Set
                Me.nachtleveringField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class B04
        Inherits A0x
        
        ''' <summary>
        ''' B04 is the result type of the Send_B03 completion. Its properties match A04 up to
        ''' Artikelomschrijving. It ends with Vrachtkosten and has no RSO and no line array, so all
        ''' of its data is at the top level.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        Private datumTijdField As Date
        
        ''' <summary>
        ''' Boolean defaulting to False. A reply that lacks this element reads as False, the same as
        ''' an explicit refusal, so the two cases cannot be told apart from this property.
        ''' </summary>
        Private aanvraag_akkoordField As Boolean
        
        ''' <summary>
        ''' Uses the OrderrefKlant name, like A03, A04 and B03, not the Orderreferentie name used by
        ''' A05 and A06.
        ''' </summary>
        Private orderrefKlantField As String
        
        Private partsnet_ordernummerField As Integer
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' The first member of the LA group. In the LB group the matching Ordernr field comes last,
        ''' so the two groups write their elements in different orders.
        ''' </summary>
        Private lA_Ordernr_LeverancierField As Integer
        
        ''' <summary>
        ''' Double, a binary floating-point type. Decimal amounts are not always exact: 0.1 + 0.2
        ''' evaluates to 0.30000000000000004. Round or compare with a tolerance when checking totals
        ''' against these values.
        ''' </summary>
        Private lA_BrutoprijsField As Double
        
        ''' <summary>
        ''' Same Double precision caveat as LA_Brutoprijs. No relation between gross and net price
        ''' is checked here.
        ''' </summary>
        Private lA_NettoprijsField As Double
        
        ''' <summary>
        ''' Kept as text, not as a number. Nothing here parses it, so using it in price arithmetic
        ''' needs explicit conversion and error handling.
        ''' </summary>
        Private lA_Prijs_perField As String
        
        ''' <summary>
        ''' Double, default 0.0. An unset value is sent as 0.
        ''' </summary>
        Private lA_StatiegeldField As Double
        
        ''' <summary>
        ''' A Double, so the type allows fractional quantities such as 2.5. Code that expects whole
        ''' numbers must round or check the value itself.
        ''' </summary>
        Private lA_Aantal_te_leverenField As Double
        
        ''' <summary>
        ''' Starts the LB group, which repeats the LA price fields with its own values. Nothing here
        ''' keeps the two groups consistent.
        ''' </summary>
        Private lB_BrutoprijsField As Double
        
        Private lB_NettoprijsField As Double
        
        ''' <summary>
        ''' String like LA_Prijs_per; it has the same parsing needs.
        ''' </summary>
        Private lB_Prijs_perField As String
        
        Private lB_StatiegeldField As Double
        
        ''' <summary>
        ''' Double quantity for the LB group; it has the same fractional-value caveat as
        ''' LA_Aantal_te_leveren.
        ''' </summary>
        Private lB_Aantal_te_leverenField As Double
        
        ''' <summary>
        ''' Declared after the LB prices, unlike LA_Ordernr_Leverancier, which comes before the LA
        ''' prices.
        ''' </summary>
        Private lB_Ordernr_LeverancierField As Integer
        
        ''' <summary>
        ''' String, Nothing until set or received.
        ''' </summary>
        Private artikelomschrijvingField As String
        
        ''' <summary>
        ''' Appears only in B04 among these message types. It is a Double with the same precision
        ''' caveat as the prices.
        ''' </summary>
        Private vrachtkostenField As Double
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Aanvraag_akkoord() As Boolean
            Get
                Return Me.aanvraag_akkoordField
            End Get
            Set
                Me.aanvraag_akkoordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderrefKlant() As String
            Get
                Return Me.orderrefKlantField
            End Get
            Set
                Me.orderrefKlantField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Ordernr_Leverancier() As Integer
            Get
                Return Me.lA_Ordernr_LeverancierField
            End Get
            Set
                Me.lA_Ordernr_LeverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Brutoprijs() As Double
            Get
                ' Returns the stored Double unchanged; no currency rounding is applied.
                Return Me.lA_BrutoprijsField
            End Get
            Set
                Me.lA_BrutoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Nettoprijs() As Double
            Get
                Return Me.lA_NettoprijsField
            End Get
            Set
                Me.lA_NettoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Prijs_per() As String
            Get
                Return Me.lA_Prijs_perField
            End Get
            Set
                Me.lA_Prijs_perField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Statiegeld() As Double
            Get
                Return Me.lA_StatiegeldField
            End Get
            Set
                Me.lA_StatiegeldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Aantal_te_leveren() As Double
            Get
                ' Returns the raw Double; convert explicitly if an Integer count is needed.
                Return Me.lA_Aantal_te_leverenField
            End Get
            Set
                Me.lA_Aantal_te_leverenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Brutoprijs() As Double
            Get
                Return Me.lB_BrutoprijsField
            End Get
            Set
                Me.lB_BrutoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Nettoprijs() As Double
            Get
                Return Me.lB_NettoprijsField
            End Get
            Set
                Me.lB_NettoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Prijs_per() As String
            Get
                Return Me.lB_Prijs_perField
            End Get
            Set
                Me.lB_Prijs_perField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Statiegeld() As Double
            Get
                Return Me.lB_StatiegeldField
            End Get
            Set
                Me.lB_StatiegeldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Aantal_te_leveren() As Double
            Get
                Return Me.lB_Aantal_te_leverenField
            End Get
            Set
                Me.lB_Aantal_te_leverenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Ordernr_Leverancier() As Integer
            Get
                Return Me.lB_Ordernr_LeverancierField
            End Get
            Set
                Me.lB_Ordernr_LeverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Artikelomschrijving() As String
            Get
                Return Me.artikelomschrijvingField
            End Get
            Set
                Me.artikelomschrijvingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vrachtkosten() As Double
            Get
                Return Me.vrachtkostenField
            End Get
            Set
                Me.vrachtkostenField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class B03
        Inherits A0x
        
        ''' <summary>
        ''' B03 has the same twenty properties, in the same order, as A03 minus the Regels array.
        ''' Code that fills one of the two can mirror the other field by field. Nothing in this file
        ''' converts between them.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        Private datumTijdField As Date
        
        ''' <summary>
        ''' Integer, while Artikelnummer is a String. Only Artikelnummer keeps leading zeros or
        ''' non-digit characters.
        ''' </summary>
        Private artikelgroepField As Integer
        
        ''' <summary>
        ''' String, so values such as "007" or ones with letters keep their exact text.
        ''' </summary>
        Private artikelnummerField As String
        
        ''' <summary>
        ''' Double, so the type allows fractional requested quantities; 0 is sent when it is never
        ''' set.
        ''' </summary>
        Private lA_Aantal_aanvraagField As Double
        
        ''' <summary>
        ''' Date.MinValue by default. If only the LA group is filled, LB_DatumTijd still goes out
        ''' with the year-1 value.
        ''' </summary>
        Private lA_DatumTijdField As Date
        
        ''' <summary>
        ''' Integer code whose values this class does not restrict; the default is 0.
        ''' </summary>
        Private lA_LeverkodeField As Integer
        
        ''' <summary>
        ''' Integer, default 0; there is no range check.
        ''' </summary>
        Private lA_LeverdepotField As Integer
        
        ''' <summary>
        ''' Opens the LB group, which repeats the four LA fields. Both groups are always present in
        ''' the object, whether or not they are used.
        ''' </summary>
        Private lB_Aantal_aanvraagField As Double
        
        ''' <summary>
        ''' Same Date.MinValue default as LA_DatumTijd.
        ''' </summary>
        Private lB_DatumTijdField As Date
        
        Private lB_LeverkodeField As Integer
        
        Private lB_LeverdepotField As Integer
        
        Private orderrefKlantField As String
        
        Private vrije_tekst_klantField As String
        
        Private partsnet_ordernummerField As Integer
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' Boolean, default False; it is independent of Spoed.
        ''' </summary>
        Private balieField As Boolean
        
        ''' <summary>
        ''' Boolean, default False. Nothing here stops Balie and Spoed from both being True.
        ''' </summary>
        Private spoedField As Boolean
        
        ''' <summary>
        ''' Integer, default 0; this class does not assign or check it.
        ''' </summary>
        Private intern_PnregelnrField As Integer
        
        ''' <summary>
        ''' Shares the default of False with the Testkode flags on A03 and A05.
        ''' </summary>
        Private testkodeField As Boolean
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Artikelgroep() As Integer
            Get
                ' Returns 0 when the value was never set or received.
                Return Me.artikelgroepField
            End Get
            Set
                Me.artikelgroepField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Artikelnummer() As String
            Get
                Return Me.artikelnummerField
            End Get
            Set
                Me.artikelnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Aantal_aanvraag() As Double
            Get
                Return Me.lA_Aantal_aanvraagField
            End Get
            Set
                Me.lA_Aantal_aanvraagField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_DatumTijd() As Date
            Get
                Return Me.lA_DatumTijdField
            End Get
            Set
                Me.lA_DatumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Leverkode() As Integer
            Get
                Return Me.lA_LeverkodeField
            End Get
            Set
                Me.lA_LeverkodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Leverdepot() As Integer
            Get
                Return Me.lA_LeverdepotField
            End Get
            Set
                Me.lA_LeverdepotField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Aantal_aanvraag() As Double
            Get
                Return Me.lB_Aantal_aanvraagField
            End Get
            Set
                Me.lB_Aantal_aanvraagField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_DatumTijd() As Date
            Get
                Return Me.lB_DatumTijdField
            End Get
            Set
                Me.lB_DatumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Leverkode() As Integer
            Get
                Return Me.lB_LeverkodeField
            End Get
            Set
                Me.lB_LeverkodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Leverdepot() As Integer
            Get
                Return Me.lB_LeverdepotField
            End Get
            Set
                Me.lB_LeverdepotField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderrefKlant() As String
            Get
                Return Me.orderrefKlantField
            End Get
            Set
                Me.orderrefKlantField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vrije_tekst_klant() As String
            Get
                Return Me.vrije_tekst_klantField
            End Get
            Set
                Me.vrije_tekst_klantField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Balie() As Boolean
            Get
                ' Plain flag accessor; no other property changes when it is set.
                Return Me.balieField
            End Get
            Set
                Me.balieField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Spoed() As Boolean
            Get
                Return Me.spoedField
            End Get
            Set
                Me.spoedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Intern_Pnregelnr() As Integer
            Get
                Return Me.intern_PnregelnrField
            End Get
            Set
                Me.intern_PnregelnrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Testkode() As Boolean
            Get
                Return Me.testkodeField
            End Get
            Set
                Me.testkodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class A04
        Inherits A0x
        
        ''' <summary>
        ''' A04 is the result type of the Send_A03 completion. It has B04's properties except
        ''' Vrachtkosten, followed by RSO and an A04Regel array. The top-level LA and LB values and
        ''' the per-line data are stored side by side, and nothing keeps them in step.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        Private datumTijdField As Date
        
        ''' <summary>
        ''' A missing element reads as False, the same as in B04.
        ''' </summary>
        Private aanvraag_akkoordField As Boolean
        
        Private orderrefKlantField As String
        
        Private partsnet_ordernummerField As Integer
        
        Private leverancierskodeField As Integer
        
        Private lA_Ordernr_LeverancierField As Integer
        
        ''' <summary>
        ''' Double price field with the same floating-point caveat as in B04.
        ''' </summary>
        Private lA_BrutoprijsField As Double
        
        Private lA_NettoprijsField As Double
        
        Private lA_Prijs_perField As String
        
        Private lA_StatiegeldField As Double
        
        Private lA_Aantal_te_leverenField As Double
        
        Private lB_BrutoprijsField As Double
        
        Private lB_NettoprijsField As Double
        
        Private lB_Prijs_perField As String
        
        Private lB_StatiegeldField As Double
        
        Private lB_Aantal_te_leverenField As Double
        
        Private lB_Ordernr_LeverancierField As Integer
        
        Private artikelomschrijvingField As String
        
        ''' <summary>
        ''' The XML element takes the property name RSO; the lower-case spelling of this field plays
        ''' no part in the XML.
        ''' </summary>
        Private rSOField As String
        
        ''' <summary>
        ''' Array of A04Regel, Nothing until set. This is the only member A04 has that B04 lacks,
        ''' apart from RSO.
        ''' </summary>
        Private regelsField() As A04Regel
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Aanvraag_akkoord() As Boolean
            Get
                Return Me.aanvraag_akkoordField
            End Get
            Set
                Me.aanvraag_akkoordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderrefKlant() As String
            Get
                Return Me.orderrefKlantField
            End Get
            Set
                Me.orderrefKlantField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Ordernr_Leverancier() As Integer
            Get
                Return Me.lA_Ordernr_LeverancierField
            End Get
            Set
                Me.lA_Ordernr_LeverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Brutoprijs() As Double
            Get
                Return Me.lA_BrutoprijsField
            End Get
            Set
                Me.lA_BrutoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Nettoprijs() As Double
            Get
                Return Me.lA_NettoprijsField
            End Get
            Set
                Me.lA_NettoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Prijs_per() As String
            Get
                Return Me.lA_Prijs_perField
            End Get
            Set
                Me.lA_Prijs_perField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Statiegeld() As Double
            Get
                Return Me.lA_StatiegeldField
            End Get
            Set
                Me.lA_StatiegeldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Aantal_te_leveren() As Double
            Get
                Return Me.lA_Aantal_te_leverenField
            End Get
            Set
                Me.lA_Aantal_te_leverenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Brutoprijs() As Double
            Get
                Return Me.lB_BrutoprijsField
            End Get
            Set
                Me.lB_BrutoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Nettoprijs() As Double
            Get
                Return Me.lB_NettoprijsField
            End Get
            Set
                Me.lB_NettoprijsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Prijs_per() As String
            Get
                Return Me.lB_Prijs_perField
            End Get
            Set
                Me.lB_Prijs_perField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Statiegeld() As Double
            Get
                Return Me.lB_StatiegeldField
            End Get
            Set
                Me.lB_StatiegeldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Aantal_te_leveren() As Double
            Get
                Return Me.lB_Aantal_te_leverenField
            End Get
            Set
                Me.lB_Aantal_te_leverenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Ordernr_Leverancier() As Integer
            Get
                Return Me.lB_Ordernr_LeverancierField
            End Get
            Set
                Me.lB_Ordernr_LeverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Artikelomschrijving() As String
            Get
                Return Me.artikelomschrijvingField
            End Get
            Set
                Me.artikelomschrijvingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RSO() As String
            Get
                ' Returns Nothing unless a value was assigned or received.
                Return Me.rSOField
            End Get
            Set
                Me.rSOField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Regels() As A04Regel()
            Get
                ' Returns the live array, not a copy.
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class A03
        Inherits A0x
        
        ''' <summary>
        ''' A03 has every property of B03 in the same order, followed by an A03Regel array. Its
        ''' completion counterpart delivers an A04.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        Private datumTijdField As Date
        
        Private artikelgroepField As Integer
        
        ''' <summary>
        ''' String article number, kept as text exactly as given.
        ''' </summary>
        Private artikelnummerField As String
        
        Private lA_Aantal_aanvraagField As Double
        
        ''' <summary>
        ''' Date.MinValue until set, like every Date field here.
        ''' </summary>
        Private lA_DatumTijdField As Date
        
        Private lA_LeverkodeField As Integer
        
        Private lA_LeverdepotField As Integer
        
        Private lB_Aantal_aanvraagField As Double
        
        Private lB_DatumTijdField As Date
        
        Private lB_LeverkodeField As Integer
        
        Private lB_LeverdepotField As Integer
        
        Private orderrefKlantField As String
        
        Private vrije_tekst_klantField As String
        
        Private partsnet_ordernummerField As Integer
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' Boolean, default False, written on every serialization.
        ''' </summary>
        Private balieField As Boolean
        
        Private spoedField As Boolean
        
        Private intern_PnregelnrField As Integer
        
        Private testkodeField As Boolean
        
        ''' <summary>
        ''' Array of A03Regel; it is omitted from the XML while Nothing.
        ''' </summary>
        Private regelsField() As A03Regel
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Artikelgroep() As Integer
            Get
                Return Me.artikelgroepField
            End Get
            Set
                Me.artikelgroepField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Artikelnummer() As String
            Get
                Return Me.artikelnummerField
            End Get
            Set
                Me.artikelnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Aantal_aanvraag() As Double
            Get
                Return Me.lA_Aantal_aanvraagField
            End Get
            Set
                Me.lA_Aantal_aanvraagField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_DatumTijd() As Date
            Get
                Return Me.lA_DatumTijdField
            End Get
            Set
                Me.lA_DatumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Leverkode() As Integer
            Get
                Return Me.lA_LeverkodeField
            End Get
            Set
                Me.lA_LeverkodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LA_Leverdepot() As Integer
            Get
                Return Me.lA_LeverdepotField
            End Get
            Set
                Me.lA_LeverdepotField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Aantal_aanvraag() As Double
            Get
                Return Me.lB_Aantal_aanvraagField
            End Get
            Set
                Me.lB_Aantal_aanvraagField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_DatumTijd() As Date
            Get
                Return Me.lB_DatumTijdField
            End Get
            Set
                Me.lB_DatumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Leverkode() As Integer
            Get
                Return Me.lB_LeverkodeField
            End Get
            Set
                Me.lB_LeverkodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LB_Leverdepot() As Integer
            Get
                Return Me.lB_LeverdepotField
            End Get
            Set
                Me.lB_LeverdepotField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderrefKlant() As String
            Get
                Return Me.orderrefKlantField
            End Get
            Set
                Me.orderrefKlantField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vrije_tekst_klant() As String
            Get
                Return Me.vrije_tekst_klantField
            End Get
            Set
                Me.vrije_tekst_klantField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Balie() As Boolean
            Get
                Return Me.balieField
            End Get
            Set
                Me.balieField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Spoed() As Boolean
            Get
                Return Me.spoedField
            End Get
            Set
                Me.spoedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Intern_Pnregelnr() As Integer
            Get
                Return Me.intern_PnregelnrField
            End Get
            Set
                Me.intern_PnregelnrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Testkode() As Boolean
            Get
                Return Me.testkodeField
            End Get
            Set
                Me.testkodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Regels() As A03Regel()
            Get
                ' Hands out the stored array reference; edits go straight into this message.
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class B02
        Inherits A0x
        
        ''' <summary>
        ''' B02 adds only a B02Regel array, so its XML is the three A0x elements plus Regels. It is
        ''' the result type of the Send_B01 completion.
        ''' </summary>
        Private regelsField() As B02Regel
        
        '''<remarks/>
        Public Property Regels() As B02Regel()
            Get
                ' Nothing means the reply had no Regels element; an empty array means the element
                ' was present but had no items.
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class B01
        Inherits A0x
        
        ''' <summary>
        ''' B01 has the same shape as A01, Klantnummer_bij_leverancier, Leverancierskode and a line
        ''' array. The two differ only in the line type, B01Regel instead of A01Regel.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' Array of B01Regel; it is Nothing until assigned and stored by reference.
        ''' </summary>
        Private regelsField() As B01Regel
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Regels() As B01Regel()
            Get
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class A02
        Inherits A0x
        
        ''' <summary>
        ''' A02 adds only an A02Regel array to the base members. It is the result type of the
        ''' Send_A01 completion.
        ''' </summary>
        Private regelsField() As A02Regel
        
        '''<remarks/>
        Public Property Regels() As A02Regel()
            Get
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class A01
        Inherits A0x
        
        ''' <summary>
        ''' A01 has the same members as B01, but its line array is typed A01Regel.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' Array of A01Regel; the setter keeps the caller's array without copying it.
        ''' </summary>
        Private regelsField() As A01Regel
        
        '''<remarks/>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Regels() As A01Regel()
            Get
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetKlantnrLevCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Carries the outcome of an asynchronous GetKlantnrLev call to its completed-event
        ''' handlers. The base class holds Error, Cancelled and UserState, and this field holds the
        ''' raw reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create it. A non-Nothing exception or a
        ''' cancelled value of True marks the call as failed, and Result then throws instead of
        ''' returning.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' In Visual Basic, the base constructor call must be the first statement. It records
            ' exception, cancelled and userState for the base class to report.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference as given; no copy is made and no length is checked.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws TargetInvocationException with the call's error as its inner exception if
                ' Error is set, or InvalidOperationException if the call was cancelled. Handlers
                ' should check e.Error and e.Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Integer goes through Visual Basic conversion rules. A
                ' Nothing element becomes 0, and a boxed Long 5 becomes 5. A Nothing or empty
                ' results array throws instead.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckArtikelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for CheckArtikel; its result is an array of ArtikelInfo.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction contract as the other completed-event classes in this file.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ArtikelInfo()
            Get
                ' Each read of Result repeats this check, so every access throws again after a
                ' failure.
                Me.RaiseExceptionIfNecessary
                ' Casting Nothing to an array type gives Nothing, not an empty array, so callers
                ' should check for both.
                Return CType(Me.results(0),ArtikelInfo())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_A01CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for Send_A01; Result gives back the A02 reply.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is shared by reference with the caller that created this object.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As A02
            Get
                ' The failure or cancellation check runs before the reply is touched.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing. An element of a different class throws
                ' InvalidCastException.
                Return CType(Me.results(0),A02)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_B01CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for Send_B01; the reply type is B02.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B02
            Get
                ' Same error and cancellation check as in every Result getter here.
                Me.RaiseExceptionIfNecessary
                ' Returns the same B02 instance on every read; nothing is cloned.
                Return CType(Me.results(0),B02)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_A03CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for Send_A03; the reply type is A04.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As A04
            Get
                ' Throws on failure or cancellation before the cast is tried.
                Me.RaiseExceptionIfNecessary
                ' Returns the deserialized A04, or Nothing if the first element was Nothing.
                Return CType(Me.results(0),A04)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_B03CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for Send_B03; the reply type is B04.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B04
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored B04 reference, so changes made to it are seen by every
                ' handler that reads Result.
                Return CType(Me.results(0),B04)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_A05CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for Send_A05; the reply type is A06.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As A06
            Get
                Me.RaiseExceptionIfNecessary
                ' A06 has both Regels and Regels_Short. This getter does not tell which of them
                ' the reply filled.
                Return CType(Me.results(0),A06)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_A05_ShortCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for Send_A05_Short. Its Result type is the same A06 as Send_A05, so one
        ''' handler body can process both replies.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As A06
            Get
                ' Same check as Send_A05CompletedEventArgs: error first, then cancellation.
                Me.RaiseExceptionIfNecessary
                ' Cast to A06 with the same Nothing and InvalidCastException outcomes as the other
                ' reference-typed results.
                Return CType(Me.results(0),A06)
            End Get
        End Property
    End Class
    
End Namespace

' Defines four data classes whose instances travel as XML through XmlSerializer in a SOAP
' web-service client. Each class holds only private backing fields and public read/write
' properties that copy a value in or out unchanged, with no validation, defaults or checks across
' fields. The serializer maps each public property to an XML element of the same name in the
' class's fixed XML namespace, so property names and types form the contract with the service.
' None of the four classes refers to another; the calling code decides which one to fill, send or
' read back.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsPartsNet
   
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
    System.SerializableAttribute,  _
    System.Diagnostics.DebuggerStepThroughAttribute,  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
   Partial Public Class A06Regel
      
      ''' <summary>
      ''' A06Regel holds a line number, then three blocks of article, price and delivery fields
      ''' prefixed b1_, b2_ and b3_, then fields that apply to the line as a whole. The blocks are
      ''' close to parallel but not identical: b1_ lacks Kode_soort_artikel and b2_ lacks
      ''' Omschrijving. Code that walks the blocks by name must allow for those gaps.
      ''' </summary>
      Private regelnummerField As Integer
      
      ''' <summary>
      ''' Artikelgroep is an Integer while Artikelnummer beside it is a String, so an article number
      ''' such as 00123 keeps its leading zeros and the group value does not.
      ''' </summary>
      Private b1_ArtikelgroepField As Integer
      
      Private b1_ArtikelnummerField As String
      
      Private b1_OmschrijvingField As String
      
      ''' <summary>
      ''' Prices are Double, so a value such as 12.35 is held as a binary fraction. XmlSerializer
      ''' writes it without regard to culture, always with a decimal point, whatever the machine's
      ''' regional settings.
      ''' </summary>
      Private b1_BrutoprijsField As Double
      
      Private b1_KortingField As Double
      
      ''' <summary>
      ''' Nettoprijs is not computed from Brutoprijs and Korting here; all three are stored as
      ''' received, so whatever relation the sender intended is neither checked nor enforced.
      ''' </summary>
      Private b1_NettoprijsField As Double
      
      Private b1_KourantheidskodeField As String
      
      Private b1_StatiegeldField As Double
      
      Private b1_PrijseenheidField As Integer
      
      ''' <summary>
      ''' Prijseenheid is an Integer and De_prijs_is_per is a String; the class keeps them as
      ''' separate values and does nothing to keep them consistent.
      ''' </summary>
      Private b1_De_prijs_is_perField As String
      
      Private b1_VerpakkingseenheidField As String
      
      ''' <summary>
      ''' The LA_ and LB_ groups in each block have the same shape: a Double quantity, a Date and
      ''' two Integer codes. The class treats them as independent and never compares or merges them.
      ''' </summary>
      Private b1_LA_Aantal_responseField As Double
      
      ''' <summary>
      ''' An unset Date stays at Date.MinValue and is still written, because a value-type property
      ''' with no matching Specified member is always serialized. A reader therefore cannot tell a
      ''' missing value from that minimum value.
      ''' </summary>
      Private b1_LA_DatumTijdField As Date
      
      ''' <summary>
      ''' Integer codes default to 0 and are always written, so a caller that never sets one sends 0
      ''' rather than omitting the element.
      ''' </summary>
      Private b1_LA_LeverkodeField As Integer
      
      Private b1_LA_LeverdepotField As Integer
      
      Private b1_LB_Aantal_responseField As Double
      
      Private b1_LB_DatumTijdField As Date
      
      Private b1_LB_LeverkodeField As Integer
      
      Private b1_LB_LeverdepotField As Integer
      
      ''' <summary>
      ''' Only the b2_ and b3_ blocks carry Kode_soort_artikel; no b1_ counterpart exists.
      ''' </summary>
      Private b2_Kode_soort_artikelField As Integer
      
      Private b2_ArtikelgroepField As Integer
      
      Private b2_ArtikelnummerField As String
      
      Private b2_BrutoprijsField As Double
      
      Private b2_KortingField As Double
      
      Private b2_NettoprijsField As Double
      
      Private b2_KourantheidskodeField As String
      
      Private b2_StatiegeldField As Double
      
      Private b2_PrijseenheidField As Integer
      
      Private b2_De_prijs_is_perField As String
      
      Private b2_VerpakkingseenheidField As String
      
      Private b2_LA_Aantal_responseField As Double
      
      Private b2_LA_DatumTijdField As Date
      
      Private b2_LA_LeverkodeField As Integer
      
      Private b2_LA_LeverdepotField As Integer
      
      Private b2_LB_Aantal_responseField As Double
      
      Private b2_LB_DatumTijdField As Date
      
      Private b2_LB_LeverkodeField As Integer
      
      Private b2_LB_LeverdepotField As Integer
      
      ''' <summary>
      ''' The b3_ block repeats the b2_ shape and adds Omschrijving. Its element names differ only
      ''' by prefix, so copying between blocks needs explicit per-property assignments.
      ''' </summary>
      Private b3_Kode_soort_artikelField As Integer
      
      Private b3_ArtikelgroepField As Integer
      
      Private b3_ArtikelnummerField As String
      
      Private b3_OmschrijvingField As String
      
      Private b3_BrutoprijsField As Double
      
      Private b3_KortingField As Double
      
      Private b3_NettoprijsField As Double
      
      Private b3_KourantheidskodeField As String
      
      Private b3_StatiegeldField As Double
      
      Private b3_PrijseenheidField As Integer
      
      Private b3_De_prijs_is_perField As String
      
      Private b3_VerpakkingseenheidField As String
      
      Private b3_LA_Aantal_responseField As Double
      
      Private b3_LA_DatumTijdField As Date
      
      Private b3_LA_LeverkodeField As Integer
      
      Private b3_LA_LeverdepotField As Integer
      
      Private b3_LB_Aantal_responseField As Double
      
      Private b3_LB_DatumTijdField As Date
      
      Private b3_LB_LeverkodeField As Integer
      
      Private b3_LB_LeverdepotField As Integer
      
      ''' <summary>
      ''' The fields from here on sit outside the numbered blocks and hold one value per line.
      ''' </summary>
      Private regelreferentieField As String
      
      ''' <summary>
      ''' Intern_Pnregelnr also appears on A05Regel and A03Regel with the same Integer type, so it
      ''' can be copied between those classes without conversion.
      ''' </summary>
      Private intern_PnregelnrField As Integer
      
      Private aantal_in_backorderField As Double
      
      ''' <summary>
      ''' Ordernr_Leverancier is a 32-bit Integer. An incoming value above 2147483647, for example
      ''' 3000000000, cannot be parsed, and XmlSerializer then fails the whole read, not just this
      ''' line.
      ''' </summary>
      Private ordernr_LeverancierField As Integer
      
      Private regelnr_LeverancierField As Integer
      
      Private rSOField As String
      
      ''' <summary>
      ''' ValutaKode is held once per line rather than once per block, so the b1_, b2_ and b3_
      ''' prices all share this single value.
      ''' </summary>
      Private valutaKodeField As String
      
      '''<remarks/>
      Public Property Regelnummer As Integer
         Get
            ' Each getter returns its backing field and nothing else, so a read never fails and
            ' always shows the last assignment or deserialized value.
            Return Me.regelnummerField
         End Get
         Set
            ' Setters accept any value, including negatives and zero, without checks; the
            ' serializer also fills the object through these setters when reading XML.
            Me.regelnummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Artikelgroep As Integer
         Get
            Return Me.b1_ArtikelgroepField
         End Get
         Set
            Me.b1_ArtikelgroepField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Artikelnummer As String
         Get
            ' Returns Nothing until set. XmlSerializer writes no element for a Nothing string but
            ' writes an empty element for "", so those two cases look different on the wire.
            Return Me.b1_ArtikelnummerField
         End Get
         Set
            Me.b1_ArtikelnummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Omschrijving As String
         Get
            Return Me.b1_OmschrijvingField
         End Get
         Set
            Me.b1_OmschrijvingField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Brutoprijs As Double
         Get
            ' NaN and infinities pass through unchanged and are written with the XML Schema
            ' spellings NaN, INF and -INF.
            Return Me.b1_BrutoprijsField
         End Get
         Set
            Me.b1_BrutoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Korting As Double
         Get
            Return Me.b1_KortingField
         End Get
         Set
            Me.b1_KortingField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Nettoprijs As Double
         Get
            ' A value read back here is whatever the service sent; nothing recalculates it from
            ' B1_Brutoprijs or B1_Korting.
            Return Me.b1_NettoprijsField
         End Get
         Set
            Me.b1_NettoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Kourantheidskode As String
         Get
            Return Me.b1_KourantheidskodeField
         End Get
         Set
            Me.b1_KourantheidskodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Statiegeld As Double
         Get
            Return Me.b1_StatiegeldField
         End Get
         Set
            Me.b1_StatiegeldField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Prijseenheid As Integer
         Get
            Return Me.b1_PrijseenheidField
         End Get
         Set
            Me.b1_PrijseenheidField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_De_prijs_is_per As String
         Get
            Return Me.b1_De_prijs_is_perField
         End Get
         Set
            Me.b1_De_prijs_is_perField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_Verpakkingseenheid As String
         Get
            Return Me.b1_VerpakkingseenheidField
         End Get
         Set
            Me.b1_VerpakkingseenheidField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LA_Aantal_response As Double
         Get
            Return Me.b1_LA_Aantal_responseField
         End Get
         Set
            Me.b1_LA_Aantal_responseField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LA_DatumTijd As Date
         Get
            ' The serializer writes the Date in XML dateTime form, and the Kind of the assigned
            ' value can change the time-zone text that is written, so dates set in different ways
            ' may not compare equal after a round trip.
            Return Me.b1_LA_DatumTijdField
         End Get
         Set
            Me.b1_LA_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LA_Leverkode As Integer
         Get
            ' Returns 0 both when the service sent 0 and when the object was built without setting
            ' this code.
            Return Me.b1_LA_LeverkodeField
         End Get
         Set
            Me.b1_LA_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LA_Leverdepot As Integer
         Get
            Return Me.b1_LA_LeverdepotField
         End Get
         Set
            Me.b1_LA_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LB_Aantal_response As Double
         Get
            ' The LB_ quantity is stored apart from the LA_ quantity; no total across the two is
            ' kept anywhere in this class.
            Return Me.b1_LB_Aantal_responseField
         End Get
         Set
            Me.b1_LB_Aantal_responseField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LB_DatumTijd As Date
         Get
            Return Me.b1_LB_DatumTijdField
         End Get
         Set
            Me.b1_LB_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LB_Leverkode As Integer
         Get
            Return Me.b1_LB_LeverkodeField
         End Get
         Set
            Me.b1_LB_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B1_LB_Leverdepot As Integer
         Get
            Return Me.b1_LB_LeverdepotField
         End Get
         Set
            Me.b1_LB_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Kode_soort_artikel As Integer
         Get
            Return Me.b2_Kode_soort_artikelField
         End Get
         Set
            ' With no B1_ counterpart, generic code that handles B1 to B3 through one routine has
            ' to skip this property for B1.
            Me.b2_Kode_soort_artikelField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Artikelgroep As Integer
         Get
            Return Me.b2_ArtikelgroepField
         End Get
         Set
            Me.b2_ArtikelgroepField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Artikelnummer As String
         Get
            ' Like B1_Artikelnummer, Nothing omits the element, so an unset article number is
            ' simply left out of the XML.
            Return Me.b2_ArtikelnummerField
         End Get
         Set
            Me.b2_ArtikelnummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Brutoprijs As Double
         Get
            Return Me.b2_BrutoprijsField
         End Get
         Set
            Me.b2_BrutoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Korting As Double
         Get
            Return Me.b2_KortingField
         End Get
         Set
            Me.b2_KortingField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Nettoprijs As Double
         Get
            ' Stored exactly as set or received, independent of B2_Brutoprijs and B2_Korting.
            Return Me.b2_NettoprijsField
         End Get
         Set
            Me.b2_NettoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Kourantheidskode As String
         Get
            Return Me.b2_KourantheidskodeField
         End Get
         Set
            Me.b2_KourantheidskodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Statiegeld As Double
         Get
            Return Me.b2_StatiegeldField
         End Get
         Set
            Me.b2_StatiegeldField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Prijseenheid As Integer
         Get
            Return Me.b2_PrijseenheidField
         End Get
         Set
            Me.b2_PrijseenheidField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_De_prijs_is_per As String
         Get
            Return Me.b2_De_prijs_is_perField
         End Get
         Set
            Me.b2_De_prijs_is_perField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_Verpakkingseenheid As String
         Get
            Return Me.b2_VerpakkingseenheidField
         End Get
         Set
            Me.b2_VerpakkingseenheidField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LA_Aantal_response As Double
         Get
            Return Me.b2_LA_Aantal_responseField
         End Get
         Set
            Me.b2_LA_Aantal_responseField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LA_DatumTijd As Date
         Get
            ' Defaults to Date.MinValue, and that value is serialized rather than left out.
            Return Me.b2_LA_DatumTijdField
         End Get
         Set
            Me.b2_LA_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LA_Leverkode As Integer
         Get
            Return Me.b2_LA_LeverkodeField
         End Get
         Set
            Me.b2_LA_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LA_Leverdepot As Integer
         Get
            Return Me.b2_LA_LeverdepotField
         End Get
         Set
            Me.b2_LA_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LB_Aantal_response As Double
         Get
            Return Me.b2_LB_Aantal_responseField
         End Get
         Set
            Me.b2_LB_Aantal_responseField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LB_DatumTijd As Date
         Get
            Return Me.b2_LB_DatumTijdField
         End Get
         Set
            Me.b2_LB_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LB_Leverkode As Integer
         Get
            Return Me.b2_LB_LeverkodeField
         End Get
         Set
            Me.b2_LB_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B2_LB_Leverdepot As Integer
         Get
            Return Me.b2_LB_LeverdepotField
         End Get
         Set
            Me.b2_LB_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Kode_soort_artikel As Integer
         Get
            ' Shares its Integer type with B2_Kode_soort_artikel, so values can be copied between
            ' the two blocks directly.
            Return Me.b3_Kode_soort_artikelField
         End Get
         Set
            Me.b3_Kode_soort_artikelField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Artikelgroep As Integer
         Get
            Return Me.b3_ArtikelgroepField
         End Get
         Set
            Me.b3_ArtikelgroepField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Artikelnummer As String
         Get
            Return Me.b3_ArtikelnummerField
         End Get
         Set
            Me.b3_ArtikelnummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Omschrijving As String
         Get
            ' B3_ has Omschrijving and B2_ does not. If a B2_Omschrijving element arrives, the
            ' serializer does not bind it to anything, so it is silently lost by default.
            Return Me.b3_OmschrijvingField
         End Get
         Set
            Me.b3_OmschrijvingField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Brutoprijs As Double
         Get
            Return Me.b3_BrutoprijsField
         End Get
         Set
            Me.b3_BrutoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Korting As Double
         Get
            Return Me.b3_KortingField
         End Get
         Set
            Me.b3_KortingField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Nettoprijs As Double
         Get
            Return Me.b3_NettoprijsField
         End Get
         Set
            Me.b3_NettoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Kourantheidskode As String
         Get
            Return Me.b3_KourantheidskodeField
         End Get
         Set
            Me.b3_KourantheidskodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Statiegeld As Double
         Get
            Return Me.b3_StatiegeldField
         End Get
         Set
            Me.b3_StatiegeldField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Prijseenheid As Integer
         Get
            Return Me.b3_PrijseenheidField
         End Get
         Set
            Me.b3_PrijseenheidField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_De_prijs_is_per As String
         Get
            Return Me.b3_De_prijs_is_perField
         End Get
         Set
            Me.b3_De_prijs_is_perField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_Verpakkingseenheid As String
         Get
            Return Me.b3_VerpakkingseenheidField
         End Get
         Set
            Me.b3_VerpakkingseenheidField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LA_Aantal_response As Double
         Get
            Return Me.b3_LA_Aantal_responseField
         End Get
         Set
            Me.b3_LA_Aantal_responseField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LA_DatumTijd As Date
         Get
            ' Same Date rules as the other LA_ dates: it is always written, and an unset value
            ' appears as the minimum Date.
            Return Me.b3_LA_DatumTijdField
         End Get
         Set
            Me.b3_LA_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LA_Leverkode As Integer
         Get
            Return Me.b3_LA_LeverkodeField
         End Get
         Set
            Me.b3_LA_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LA_Leverdepot As Integer
         Get
            Return Me.b3_LA_LeverdepotField
         End Get
         Set
            Me.b3_LA_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LB_Aantal_response As Double
         Get
            Return Me.b3_LB_Aantal_responseField
         End Get
         Set
            Me.b3_LB_Aantal_responseField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LB_DatumTijd As Date
         Get
            Return Me.b3_LB_DatumTijdField
         End Get
         Set
            Me.b3_LB_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LB_Leverkode As Integer
         Get
            Return Me.b3_LB_LeverkodeField
         End Get
         Set
            Me.b3_LB_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property B3_LB_Leverdepot As Integer
         Get
            Return Me.b3_LB_LeverdepotField
         End Get
         Set
            Me.b3_LB_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Regelreferentie As String
         Get
            ' Returns Nothing until set, and the serializer then omits the element.
            Return Me.regelreferentieField
         End Get
         Set
            Me.regelreferentieField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Intern_Pnregelnr As Integer
         Get
            ' Because it is an Integer, 0 is both the default and a value that can be sent, so 0
            ' alone does not show whether the field was set.
            Return Me.intern_PnregelnrField
         End Get
         Set
            Me.intern_PnregelnrField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Aantal_in_backorder As Double
         Get
            ' As a Double, this holds fractional amounts such as 0.5 exactly as received; the
            ' class does not relate it to any B block quantity.
            Return Me.aantal_in_backorderField
         End Get
         Set
            Me.aantal_in_backorderField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Ordernr_Leverancier As Integer
         Get
            ' Read alongside Regelnr_Leverancier; the class does not check that the two are set
            ' together.
            Return Me.ordernr_LeverancierField
         End Get
         Set
            Me.ordernr_LeverancierField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Regelnr_Leverancier As Integer
         Get
            Return Me.regelnr_LeverancierField
         End Get
         Set
            Me.regelnr_LeverancierField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property RSO As String
         Get
            ' A free string with no format or length rule applied here.
            Return Me.rSOField
         End Get
         Set
            Me.rSOField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property ValutaKode As String
         Get
            ' The only per-line string shared by all three price blocks; changing it affects how
            ' every block's prices are read by the caller.
            Return Me.valutaKodeField
         End Get
         Set
            Me.valutaKodeField = value
         End Set
      End Property
   End Class
   
   '''<remarks/>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
    System.SerializableAttribute,  _
    System.Diagnostics.DebuggerStepThroughAttribute,  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
   Partial Public Class A05Regel
      
      ''' <summary>
      ''' A05Regel is a short line record: a line number, a string article number with an Integer
      ''' group, a Double quantity, three Boolean flags and two reference values. Because the class
      ''' is marked Serializable, field-based serializers store these private field names, so
      ''' renaming a field can break data saved earlier, even though the XML form depends only on
      ''' the property names.
      ''' </summary>
      Private regelnummerField As Integer
      
      Private artikelnummerField As String
      
      Private artikelgroepField As Integer
      
      ''' <summary>
      ''' An unset quantity is sent as 0 rather than left out, because Double is a value type with
      ''' no Specified companion.
      ''' </summary>
      Private aantal_aanvraagField As Double
      
      ''' <summary>
      ''' Booleans default to False and are written as false or true; on reading, the XML Schema
      ''' forms 1 and 0 are accepted as well.
      ''' </summary>
      Private backorderkodeField As Boolean
      
      Private balieField As Boolean
      
      ''' <summary>
      ''' Nothing here stops Balie and Spoed from both being True; any rule between the flags lives
      ''' outside this class.
      ''' </summary>
      Private spoedField As Boolean
      
      Private regelreferentieField As String
      
      Private intern_PnregelnrField As Integer
      
      '''<remarks/>
      Public Property Regelnummer As Integer
         Get
            ' Returns the stored value directly; there is no numbering or uniqueness check across
            ' lines.
            Return Me.regelnummerField
         End Get
         Set
            Me.regelnummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Artikelnummer As String
         Get
            ' The article number is a String, so a value such as 00123 round-trips with its
            ' leading zeros, unlike Artikelgroep.
            Return Me.artikelnummerField
         End Get
         Set
            Me.artikelnummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Artikelgroep As Integer
         Get
            Return Me.artikelgroepField
         End Get
         Set
            Me.artikelgroepField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Aantal_aanvraag As Double
         Get
            ' Holds fractional quantities such as 2.5 unchanged; no rounding to whole units
            ' happens here.
            Return Me.aantal_aanvraagField
         End Get
         Set
            Me.aantal_aanvraagField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Backorderkode As Boolean
         Get
            ' Returns False until set, so an object built without touching this flag always sends
            ' false.
            Return Me.backorderkodeField
         End Get
         Set
            Me.backorderkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Balie As Boolean
         Get
            Return Me.balieField
         End Get
         Set
            Me.balieField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Spoed As Boolean
         Get
            ' Same default and wire form as Balie: False unless set, and written either way.
            Return Me.spoedField
         End Get
         Set
            Me.spoedField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Regelreferentie As String
         Get
            Return Me.regelreferentieField
         End Get
         Set
            Me.regelreferentieField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Intern_Pnregelnr As Integer
         Get
            ' Same name and type as on A06Regel and A03Regel, so the value can be carried from one
            ' class to another by plain assignment.
            Return Me.intern_PnregelnrField
         End Get
         Set
            Me.intern_PnregelnrField = value
         End Set
      End Property
   End Class
   
   '''<remarks/>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
    System.SerializableAttribute,  _
    System.Diagnostics.DebuggerStepThroughAttribute,  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
   Partial Public Class A04Regel
      
      ''' <summary>
      ''' A04Regel holds customer, order and supplier values plus LA_ and LB_ blocks of prices and
      ''' quantities. Klantnummer_bij_leverancier is a Long, the only 64-bit number in these
      ''' classes, so 3000000000 fits here but would not fit any Integer field.
      ''' </summary>
      Private klantnummer_bij_leverancierField As Long
      
      Private datumTijdField As Date
      
      ''' <summary>
      ''' Aanvraag_akkoord defaults to False, so an object read from XML with the element missing
      ''' also reports False.
      ''' </summary>
      Private aanvraag_akkoordField As Boolean
      
      Private orderrefKlantField As String
      
      Private partsnet_ordernummerField As Integer
      
      Private leverancierskodeField As Integer
      
      ''' <summary>
      ''' LA_Ordernr_Leverancier opens its block while LB_Ordernr_Leverancier closes its own, so the
      ''' two blocks do not line up field by field.
      ''' </summary>
      Private lA_Ordernr_LeverancierField As Integer
      
      Private lA_BrutoprijsField As Double
      
      ''' <summary>
      ''' LA_Nettoprijs is stored independently of LA_Brutoprijs; the class applies no discount rule
      ''' between them.
      ''' </summary>
      Private lA_NettoprijsField As Double
      
      Private lA_Prijs_perField As String
      
      Private lA_StatiegeldField As Double
      
      ''' <summary>
      ''' Quantities here are Double, so fractional amounts pass through unchanged and an unset
      ''' amount is sent as 0.
      ''' </summary>
      Private lA_Aantal_te_leverenField As Double
      
      Private lB_BrutoprijsField As Double
      
      Private lB_NettoprijsField As Double
      
      Private lB_Prijs_perField As String
      
      Private lB_StatiegeldField As Double
      
      Private lB_Aantal_te_leverenField As Double
      
      Private lB_Ordernr_LeverancierField As Integer
      
      ''' <summary>
      ''' Artikelomschrijving and RSO are plain strings; Nothing omits the element and "" writes an
      ''' empty one.
      ''' </summary>
      Private artikelomschrijvingField As String
      
      Private rSOField As String
      
      '''<remarks/>
      Public Property Klantnummer_bij_leverancier As Long
         Get
            ' Returns the Long unchanged. An incoming value beyond the Long range still makes
            ' deserialization fail for the whole message.
            Return Me.klantnummer_bij_leverancierField
         End Get
         Set
            Me.klantnummer_bij_leverancierField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property DatumTijd As Date
         Get
            ' Always serialized; an unset value appears as Date.MinValue on the wire.
            Return Me.datumTijdField
         End Get
         Set
            Me.datumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Aanvraag_akkoord As Boolean
         Get
            Return Me.aanvraag_akkoordField
         End Get
         Set
            Me.aanvraag_akkoordField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property OrderrefKlant As String
         Get
            Return Me.orderrefKlantField
         End Get
         Set
            Me.orderrefKlantField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Partsnet_ordernummer As Integer
         Get
            ' An Integer, so the 32-bit limit of 2147483647 applies; a larger incoming value makes
            ' XmlSerializer fail the read.
            Return Me.partsnet_ordernummerField
         End Get
         Set
            Me.partsnet_ordernummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Leverancierskode As Integer
         Get
            Return Me.leverancierskodeField
         End Get
         Set
            Me.leverancierskodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Ordernr_Leverancier As Integer
         Get
            ' Kept separate from LB_Ordernr_Leverancier; the two may hold different values or both
            ' be 0.
            Return Me.lA_Ordernr_LeverancierField
         End Get
         Set
            Me.lA_Ordernr_LeverancierField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Brutoprijs As Double
         Get
            Return Me.lA_BrutoprijsField
         End Get
         Set
            Me.lA_BrutoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Nettoprijs As Double
         Get
            Return Me.lA_NettoprijsField
         End Get
         Set
            Me.lA_NettoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Prijs_per As String
         Get
            ' LA_Prijs_per is a String beside Double prices; nothing parses it or uses it to scale
            ' the prices.
            Return Me.lA_Prijs_perField
         End Get
         Set
            Me.lA_Prijs_perField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Statiegeld As Double
         Get
            Return Me.lA_StatiegeldField
         End Get
         Set
            Me.lA_StatiegeldField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Aantal_te_leveren As Double
         Get
            ' Not compared with LB_Aantal_te_leveren and not added to it; callers combine the two
            ' if they need a total.
            Return Me.lA_Aantal_te_leverenField
         End Get
         Set
            Me.lA_Aantal_te_leverenField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Brutoprijs As Double
         Get
            Return Me.lB_BrutoprijsField
         End Get
         Set
            Me.lB_BrutoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Nettoprijs As Double
         Get
            Return Me.lB_NettoprijsField
         End Get
         Set
            Me.lB_NettoprijsField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Prijs_per As String
         Get
            Return Me.lB_Prijs_perField
         End Get
         Set
            Me.lB_Prijs_perField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Statiegeld As Double
         Get
            Return Me.lB_StatiegeldField
         End Get
         Set
            Me.lB_StatiegeldField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Aantal_te_leveren As Double
         Get
            Return Me.lB_Aantal_te_leverenField
         End Get
         Set
            Me.lB_Aantal_te_leverenField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Ordernr_Leverancier As Integer
         Get
            ' The last member of the LB_ block, matching the LA_ order number's type but not its
            ' position.
            Return Me.lB_Ordernr_LeverancierField
         End Get
         Set
            Me.lB_Ordernr_LeverancierField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Artikelomschrijving As String
         Get
            Return Me.artikelomschrijvingField
         End Get
         Set
            Me.artikelomschrijvingField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property RSO As String
         Get
            ' Same String shape as RSO on A06Regel, so the value can be copied between the two
            ' directly.
            Return Me.rSOField
         End Get
         Set
            Me.rSOField = value
         End Set
      End Property
   End Class
   
   '''<remarks/>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
    System.SerializableAttribute,  _
    System.Diagnostics.DebuggerStepThroughAttribute,  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
   Partial Public Class A03Regel
      
      ''' <summary>
      ''' A03Regel carries a Date, an article group and number, LA_ and LB_ blocks each with a
      ''' Double quantity, a Date and two Integer codes, and several references and flags. It shares
      ''' Balie, Spoed and Intern_Pnregelnr with A05Regel under the same names and types.
      ''' </summary>
      Private datumTijdField As Date
      
      Private artikelgroepField As Integer
      
      Private artikelnummerField As String
      
      ''' <summary>
      ''' LA_Aantal_aanvraag and LB_Aantal_aanvraag are separate Doubles; the class neither sums
      ''' them nor checks them against each other.
      ''' </summary>
      Private lA_Aantal_aanvraagField As Double
      
      ''' <summary>
      ''' Each block's Date is always written, so an unset block still sends the minimum Date
      ''' together with quantity 0.
      ''' </summary>
      Private lA_DatumTijdField As Date
      
      Private lA_LeverkodeField As Integer
      
      Private lA_LeverdepotField As Integer
      
      Private lB_Aantal_aanvraagField As Double
      
      Private lB_DatumTijdField As Date
      
      Private lB_LeverkodeField As Integer
      
      Private lB_LeverdepotField As Integer
      
      ''' <summary>
      ''' OrderrefKlant has the same name and String type as on A04Regel.
      ''' </summary>
      Private orderrefKlantField As String
      
      ''' <summary>
      ''' A free-text String with no length limit here; XmlSerializer escapes characters such as
      ''' &lt; and &amp; when writing it.
      ''' </summary>
      Private vrije_tekst_klantField As String
      
      Private balieField As Boolean
      
      Private spoedField As Boolean
      
      Private intern_PnregelnrField As Integer
      
      ''' <summary>
      ''' Testkode defaults to False and is always written, so an object built without setting it is
      ''' sent with false.
      ''' </summary>
      Private testkodeField As Boolean
      
      '''<remarks/>
      Public Property DatumTijd As Date
         Get
            ' Returns Date.MinValue until set, and that value is still sent.
            Return Me.datumTijdField
         End Get
         Set
            Me.datumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Artikelgroep As Integer
         Get
            Return Me.artikelgroepField
         End Get
         Set
            Me.artikelgroepField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Artikelnummer As String
         Get
            ' A String, so leading zeros and letters are kept exactly as given.
            Return Me.artikelnummerField
         End Get
         Set
            Me.artikelnummerField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Aantal_aanvraag As Double
         Get
            ' Fractional values such as 1.5 are stored as received; no rounding happens here.
            Return Me.lA_Aantal_aanvraagField
         End Get
         Set
            Me.lA_Aantal_aanvraagField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_DatumTijd As Date
         Get
            ' The LA_ date is independent of the record-level DatumTijd; nothing orders or
            ' compares them.
            Return Me.lA_DatumTijdField
         End Get
         Set
            Me.lA_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Leverkode As Integer
         Get
            Return Me.lA_LeverkodeField
         End Get
         Set
            Me.lA_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LA_Leverdepot As Integer
         Get
            Return Me.lA_LeverdepotField
         End Get
         Set
            Me.lA_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Aantal_aanvraag As Double
         Get
            ' Same rules as LA_Aantal_aanvraag: a Double that defaults to 0 and is always written.
            Return Me.lB_Aantal_aanvraagField
         End Get
         Set
            Me.lB_Aantal_aanvraagField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_DatumTijd As Date
         Get
            Return Me.lB_DatumTijdField
         End Get
         Set
            Me.lB_DatumTijdField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Leverkode As Integer
         Get
            Return Me.lB_LeverkodeField
         End Get
         Set
            Me.lB_LeverkodeField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property LB_Leverdepot As Integer
         Get
            Return Me.lB_LeverdepotField
         End Get
         Set
            Me.lB_LeverdepotField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property OrderrefKlant As String
         Get
            ' Returns Nothing until set, in which case the element is left out of the XML.
            Return Me.orderrefKlantField
         End Get
         Set
            Me.orderrefKlantField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Vrije_tekst_klant As String
         Get
            ' Returned exactly as stored, including any line breaks or surrounding spaces.
            Return Me.vrije_tekst_klantField
         End Get
         Set
            Me.vrije_tekst_klantField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Balie As Boolean
         Get
            ' Defaults to False; Balie and Spoed are independent flags with no rule between them
            ' here.
            Return Me.balieField
         End Get
         Set
            Me.balieField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Spoed As Boolean
         Get
            Return Me.spoedField
         End Get
         Set
            Me.spoedField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Intern_Pnregelnr As Integer
         Get
            ' Same Integer type as on A05Regel and A06Regel, so the value can pass between these
            ' classes unconverted.
            Return Me.intern_PnregelnrField
         End Get
         Set
            Me.intern_PnregelnrField = value
         End Set
      End Property
      
      '''<remarks/>
      Public Property Testkode As Boolean
         Get
            ' The stored flag is returned as is; nothing in this class changes behaviour based on
            ' it.
            Return Me.testkodeField
         End Get
         Set
            Me.testkodeField = value
         End Set
      End Property
   End Class
   
End Namespace

' Defines four record types in the wsPartsNet namespace. Their only behaviour is storing and
' returning values, so XmlSerializer can write them to XML elements and read them back. A01Regel
' and B01Regel carry the same seven members. A02Regel and B02Regel share a long common block: a
' customer number, line data, three parallel b1, b2 and b3 article groups each holding an LA and
' an LB sub-block, and order fields; each then adds its own extra members. No type calls another,
' shares state or needs calls in a set order, so every instance stands alone and its properties
' can be set in any sequence. Option Strict Off allows implicit narrowing and late binding in this
' file, though every accessor here assigns a value of its own type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsPartsNet
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Partial Public Class B02Regel
        
        ''' <summary>
        ''' B02Regel holds one line: a customer number, up to three article groups prefixed b1, b2
        ''' and b3, and trailing order fields ending in Vrachtkosten. The class computes, checks and
        ''' raises nothing, so whatever a caller sets is exactly what the serializer writes. The
        ''' customer number is a Long, wider than the Integer Partsnet_ordernummer and
        ''' Leverancierskode, so a value above 2,147,483,647 fits here but not in those fields.
        ''' SerializableAttribute also lets runtime serialization copy these private fields
        ''' directly, and DebuggerStepThrough makes Step Into pass over the accessors.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        ''' <summary>
        ''' A Date field can never be Nothing: until assigned it holds Date.MinValue. The serializer
        ''' writes that value instead of leaving the element out, so an unset line still carries a
        ''' timestamp in the XML.
        ''' </summary>
        Private datumTijdField As Date
        
        ''' <summary>
        ''' Line numbers are plain Integers that read 0 when unset. Nothing here keeps them unique
        ''' or consecutive across the lines of an order, so any caller that relies on their order
        ''' must assign them itself.
        ''' </summary>
        Private regelnummerField As Integer
        
        Private b1_ArtikelgroepField As Integer
        
        Private b1_ArtikelnummerField As String
        
        Private b1_OmschrijvingField As String
        
        ''' <summary>
        ''' Brutoprijs, Korting and Nettoprijs are three independent Doubles, and the class never
        ''' derives one from the others. For example, setting Brutoprijs to 10 and Korting to 2
        ''' leaves Nettoprijs at 0 until it is assigned explicitly.
        ''' </summary>
        Private b1_BrutoprijsField As Double
        
        Private b1_KortingField As Double
        
        Private b1_NettoprijsField As Double
        
        ''' <summary>
        ''' Kourantheidskode is held as a String, so any text, an empty string or Nothing is kept as
        ''' given.
        ''' </summary>
        Private b1_KourantheidskodeField As String
        
        Private b1_StatiegeldField As Double
        
        ''' <summary>
        ''' Prijseenheid is an Integer while De_prijs_is_per below is a String. Neither setter
        ''' updates the other field, so the two can hold values that disagree.
        ''' </summary>
        Private b1_PrijseenheidField As Integer
        
        Private b1_De_prijs_is_perField As String
        
        Private b1_VerpakkingseenheidField As String
        
        ''' <summary>
        ''' Each b-group carries an LA block and an LB block of four fields each: a Double
        ''' Aantal_response, a Date, an Integer Leverkode and an Integer Leverdepot. The Double
        ''' accepts fractions such as 2.5. An untouched block still serializes, as 0, Date.MinValue,
        ''' 0 and 0.
        ''' </summary>
        Private b1_LA_Aantal_responseField As Double
        
        Private b1_LA_DatumTijdField As Date
        
        Private b1_LA_LeverkodeField As Integer
        
        Private b1_LA_LeverdepotField As Integer
        
        Private b1_LB_Aantal_responseField As Double
        
        Private b1_LB_DatumTijdField As Date
        
        Private b1_LB_LeverkodeField As Integer
        
        Private b1_LB_LeverdepotField As Integer
        
        ''' <summary>
        ''' The b2 group starts with Kode_soort_artikel and has no Omschrijving, while b1 has
        ''' Omschrijving but no Kode_soort_artikel. Code that walks the three groups cannot treat
        ''' them as identical.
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
        ''' The b3 group repeats the b2 layout exactly: nineteen fields in the same order with the
        ''' same types, from Kode_soort_artikel through the LB block.
        ''' </summary>
        Private b3_Kode_soort_artikelField As Integer
        
        Private b3_ArtikelgroepField As Integer
        
        Private b3_ArtikelnummerField As String
        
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
        ''' String fields start as Nothing. The serializer omits a Nothing string element entirely
        ''' but writes an empty element for an empty string, so a reader of the XML can tell the two
        ''' apart.
        ''' </summary>
        Private vrije_tekst_klantField As String
        
        ''' <summary>
        ''' Valutakode is a bare String; no price in this class is converted by it or checked
        ''' against it.
        ''' </summary>
        Private valutakodeField As String
        
        ''' <summary>
        ''' Partsnet_ordernummer is an Integer, so it tops out at 2,147,483,647. With DatumTijd and
        ''' Regelnummer, it is one of only three property names that all four classes share with the
        ''' same type.
        ''' </summary>
        Private partsnet_ordernummerField As Integer
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' vrachtkostenField exists only in B02Regel. A02Regel has no member of this name, so a
        ''' value held here has no counterpart in that type.
        ''' </summary>
        Private vrachtkostenField As Double
        
        ''' <summary>
        ''' Every property in the file has this shape: a public Get returning the private field and
        ''' a public Set storing value unchanged. XmlSerializer handles only public members it can
        ''' both read and write, so removing a Set would drop that element from the XML both ways.
        ''' </summary>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer writes DatumTijd as an xs:dateTime whose offset follows the value's Kind.
        ''' A Local value gains the local offset, a Utc value ends in Z, and an Unspecified value
        ''' carries no offset, so lines built with different Kinds read differently on the other
        ''' side.
        ''' </summary>
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' There is no range check, so zero or negative line numbers are stored and serialized as
        ''' given.
        ''' </summary>
        Public Property Regelnummer() As Integer
            Get
                Return Me.regelnummerField
            End Get
            Set
                Me.regelnummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Artikelgroep is numeric while the Artikelnummer below it is text. The group can be
        ''' compared as a number, but the article number only as a string.
        ''' </summary>
        Public Property B1_Artikelgroep() As Integer
            Get
                Return Me.b1_ArtikelgroepField
            End Get
            Set
                Me.b1_ArtikelgroepField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because the article number is a String, leading zeros and letters survive. Nothing trims
        ''' it or changes its case before it is stored.
        ''' </summary>
        Public Property B1_Artikelnummer() As String
            Get
                Return Me.b1_ArtikelnummerField
            End Get
            Set
                Me.b1_ArtikelnummerField = value
            End Set
        End Property
        
        Public Property B1_Omschrijving() As String
            Get
                Return Me.b1_OmschrijvingField
            End Get
            Set
                Me.b1_OmschrijvingField = value
            End Set
        End Property
        
        Public Property B1_Brutoprijs() As Double
            Get
                Return Me.b1_BrutoprijsField
            End Get
            Set
                Me.b1_BrutoprijsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter accepts any Double, including negatives, NaN or a value larger than
        ''' B1_Brutoprijs; no rule ties Korting to a range.
        ''' </summary>
        Public Property B1_Korting() As Double
            Get
                Return Me.b1_KortingField
            End Get
            Set
                Me.b1_KortingField = value
            End Set
        End Property
        
        Public Property B1_Nettoprijs() As Double
            Get
                Return Me.b1_NettoprijsField
            End Get
            Set
                Me.b1_NettoprijsField = value
            End Set
        End Property
        
        Public Property B1_Kourantheidskode() As String
            Get
                Return Me.b1_KourantheidskodeField
            End Get
            Set
                Me.b1_KourantheidskodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Statiegeld is stored apart from the prices, and nothing in the class adds it to
        ''' B1_Nettoprijs.
        ''' </summary>
        Public Property B1_Statiegeld() As Double
            Get
                Return Me.b1_StatiegeldField
            End Get
            Set
                Me.b1_StatiegeldField = value
            End Set
        End Property
        
        Public Property B1_Prijseenheid() As Integer
            Get
                Return Me.b1_PrijseenheidField
            End Get
            Set
                Me.b1_PrijseenheidField = value
            End Set
        End Property
        
        Public Property B1_De_prijs_is_per() As String
            Get
                Return Me.b1_De_prijs_is_perField
            End Get
            Set
                Me.b1_De_prijs_is_perField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Verpakkingseenheid is a String, unlike the Integer Prijseenheid, so it is passed along
        ''' as free text.
        ''' </summary>
        Public Property B1_Verpakkingseenheid() As String
            Get
                Return Me.b1_VerpakkingseenheidField
            End Get
            Set
                Me.b1_VerpakkingseenheidField = value
            End Set
        End Property
        
        Public Property B1_LA_Aantal_response() As Double
            Get
                Return Me.b1_LA_Aantal_responseField
            End Get
            Set
                Me.b1_LA_Aantal_responseField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The LA and LB dates are independent of the line's own DatumTijd. Nothing here orders
        ''' them relative to each other or to it.
        ''' </summary>
        Public Property B1_LA_DatumTijd() As Date
            Get
                Return Me.b1_LA_DatumTijdField
            End Get
            Set
                Me.b1_LA_DatumTijdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Leverkode and Leverdepot are bare Integers that read 0 when unset, so a reader cannot
        ''' tell an unset code from an explicit 0.
        ''' </summary>
        Public Property B1_LA_Leverkode() As Integer
            Get
                Return Me.b1_LA_LeverkodeField
            End Get
            Set
                Me.b1_LA_LeverkodeField = value
            End Set
        End Property
        
        Public Property B1_LA_Leverdepot() As Integer
            Get
                Return Me.b1_LA_LeverdepotField
            End Get
            Set
                Me.b1_LA_LeverdepotField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The LB block mirrors the LA block field for field. Setting one block never copies into
        ''' the other.
        ''' </summary>
        Public Property B1_LB_Aantal_response() As Double
            Get
                Return Me.b1_LB_Aantal_responseField
            End Get
            Set
                Me.b1_LB_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B1_LB_DatumTijd() As Date
            Get
                Return Me.b1_LB_DatumTijdField
            End Get
            Set
                Me.b1_LB_DatumTijdField = value
            End Set
        End Property
        
        Public Property B1_LB_Leverkode() As Integer
            Get
                Return Me.b1_LB_LeverkodeField
            End Get
            Set
                Me.b1_LB_LeverkodeField = value
            End Set
        End Property
        
        Public Property B1_LB_Leverdepot() As Integer
            Get
                Return Me.b1_LB_LeverdepotField
            End Get
            Set
                Me.b1_LB_LeverdepotField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only the b2 and b3 groups carry this Integer. Its value passes through without being
        ''' mapped to anything.
        ''' </summary>
        Public Property B2_Kode_soort_artikel() As Integer
            Get
                Return Me.b2_Kode_soort_artikelField
            End Get
            Set
                Me.b2_Kode_soort_artikelField = value
            End Set
        End Property
        
        Public Property B2_Artikelgroep() As Integer
            Get
                Return Me.b2_ArtikelgroepField
            End Get
            Set
                Me.b2_ArtikelgroepField = value
            End Set
        End Property
        
        Public Property B2_Artikelnummer() As String
            Get
                Return Me.b2_ArtikelnummerField
            End Get
            Set
                Me.b2_ArtikelnummerField = value
            End Set
        End Property
        
        Public Property B2_Brutoprijs() As Double
            Get
                Return Me.b2_BrutoprijsField
            End Get
            Set
                Me.b2_BrutoprijsField = value
            End Set
        End Property
        
        Public Property B2_Korting() As Double
            Get
                Return Me.b2_KortingField
            End Get
            Set
                Me.b2_KortingField = value
            End Set
        End Property
        
        Public Property B2_Nettoprijs() As Double
            Get
                Return Me.b2_NettoprijsField
            End Get
            Set
                Me.b2_NettoprijsField = value
            End Set
        End Property
        
        Public Property B2_Kourantheidskode() As String
            Get
                Return Me.b2_KourantheidskodeField
            End Get
            Set
                Me.b2_KourantheidskodeField = value
            End Set
        End Property
        
        Public Property B2_Statiegeld() As Double
            Get
                Return Me.b2_StatiegeldField
            End Get
            Set
                Me.b2_StatiegeldField = value
            End Set
        End Property
        
        Public Property B2_Prijseenheid() As Integer
            Get
                Return Me.b2_PrijseenheidField
            End Get
            Set
                Me.b2_PrijseenheidField = value
            End Set
        End Property
        
        Public Property B2_De_prijs_is_per() As String
            Get
                Return Me.b2_De_prijs_is_perField
            End Get
            Set
                Me.b2_De_prijs_is_perField = value
            End Set
        End Property
        
        Public Property B2_Verpakkingseenheid() As String
            Get
                Return Me.b2_VerpakkingseenheidField
            End Get
            Set
                Me.b2_VerpakkingseenheidField = value
            End Set
        End Property
        
        Public Property B2_LA_Aantal_response() As Double
            Get
                Return Me.b2_LA_Aantal_responseField
            End Get
            Set
                Me.b2_LA_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B2_LA_DatumTijd() As Date
            Get
                Return Me.b2_LA_DatumTijdField
            End Get
            Set
                Me.b2_LA_DatumTijdField = value
            End Set
        End Property
        
        Public Property B2_LA_Leverkode() As Integer
            Get
                Return Me.b2_LA_LeverkodeField
            End Get
            Set
                Me.b2_LA_LeverkodeField = value
            End Set
        End Property
        
        Public Property B2_LA_Leverdepot() As Integer
            Get
                Return Me.b2_LA_LeverdepotField
            End Get
            Set
                Me.b2_LA_LeverdepotField = value
            End Set
        End Property
        
        Public Property B2_LB_Aantal_response() As Double
            Get
                Return Me.b2_LB_Aantal_responseField
            End Get
            Set
                Me.b2_LB_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B2_LB_DatumTijd() As Date
            Get
                Return Me.b2_LB_DatumTijdField
            End Get
            Set
                Me.b2_LB_DatumTijdField = value
            End Set
        End Property
        
        Public Property B2_LB_Leverkode() As Integer
            Get
                Return Me.b2_LB_LeverkodeField
            End Get
            Set
                Me.b2_LB_LeverkodeField = value
            End Set
        End Property
        
        Public Property B2_LB_Leverdepot() As Integer
            Get
                Return Me.b2_LB_LeverdepotField
            End Get
            Set
                Me.b2_LB_LeverdepotField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting B3_Kode_soort_artikel has no effect on B2_Kode_soort_artikel; each group keeps
        ''' its own copy.
        ''' </summary>
        Public Property B3_Kode_soort_artikel() As Integer
            Get
                Return Me.b3_Kode_soort_artikelField
            End Get
            Set
                Me.b3_Kode_soort_artikelField = value
            End Set
        End Property
        
        Public Property B3_Artikelgroep() As Integer
            Get
                Return Me.b3_ArtikelgroepField
            End Get
            Set
                Me.b3_ArtikelgroepField = value
            End Set
        End Property
        
        Public Property B3_Artikelnummer() As String
            Get
                Return Me.b3_ArtikelnummerField
            End Get
            Set
                Me.b3_ArtikelnummerField = value
            End Set
        End Property
        
        Public Property B3_Brutoprijs() As Double
            Get
                Return Me.b3_BrutoprijsField
            End Get
            Set
                Me.b3_BrutoprijsField = value
            End Set
        End Property
        
        Public Property B3_Korting() As Double
            Get
                Return Me.b3_KortingField
            End Get
            Set
                Me.b3_KortingField = value
            End Set
        End Property
        
        Public Property B3_Nettoprijs() As Double
            Get
                Return Me.b3_NettoprijsField
            End Get
            Set
                Me.b3_NettoprijsField = value
            End Set
        End Property
        
        Public Property B3_Kourantheidskode() As String
            Get
                Return Me.b3_KourantheidskodeField
            End Get
            Set
                Me.b3_KourantheidskodeField = value
            End Set
        End Property
        
        Public Property B3_Statiegeld() As Double
            Get
                Return Me.b3_StatiegeldField
            End Get
            Set
                Me.b3_StatiegeldField = value
            End Set
        End Property
        
        Public Property B3_Prijseenheid() As Integer
            Get
                Return Me.b3_PrijseenheidField
            End Get
            Set
                Me.b3_PrijseenheidField = value
            End Set
        End Property
        
        Public Property B3_De_prijs_is_per() As String
            Get
                Return Me.b3_De_prijs_is_perField
            End Get
            Set
                Me.b3_De_prijs_is_perField = value
            End Set
        End Property
        
        Public Property B3_Verpakkingseenheid() As String
            Get
                Return Me.b3_VerpakkingseenheidField
            End Get
            Set
                Me.b3_VerpakkingseenheidField = value
            End Set
        End Property
        
        Public Property B3_LA_Aantal_response() As Double
            Get
                Return Me.b3_LA_Aantal_responseField
            End Get
            Set
                Me.b3_LA_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B3_LA_DatumTijd() As Date
            Get
                Return Me.b3_LA_DatumTijdField
            End Get
            Set
                Me.b3_LA_DatumTijdField = value
            End Set
        End Property
        
        Public Property B3_LA_Leverkode() As Integer
            Get
                Return Me.b3_LA_LeverkodeField
            End Get
            Set
                Me.b3_LA_LeverkodeField = value
            End Set
        End Property
        
        Public Property B3_LA_Leverdepot() As Integer
            Get
                Return Me.b3_LA_LeverdepotField
            End Get
            Set
                Me.b3_LA_LeverdepotField = value
            End Set
        End Property
        
        Public Property B3_LB_Aantal_response() As Double
            Get
                Return Me.b3_LB_Aantal_responseField
            End Get
            Set
                Me.b3_LB_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B3_LB_DatumTijd() As Date
            Get
                Return Me.b3_LB_DatumTijdField
            End Get
            Set
                Me.b3_LB_DatumTijdField = value
            End Set
        End Property
        
        Public Property B3_LB_Leverkode() As Integer
            Get
                Return Me.b3_LB_LeverkodeField
            End Get
            Set
                Me.b3_LB_LeverkodeField = value
            End Set
        End Property
        
        Public Property B3_LB_Leverdepot() As Integer
            Get
                Return Me.b3_LB_LeverdepotField
            End Get
            Set
                Me.b3_LB_LeverdepotField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Vrije_tekst_klant is returned exactly as set, with no limit on length and no escaping
        ''' beyond what the serializer applies when it writes XML.
        ''' </summary>
        Public Property Vrije_tekst_klant() As String
            Get
                Return Me.vrije_tekst_klantField
            End Get
            Set
                Me.vrije_tekst_klantField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Whatever string is set, Nothing included, is returned unchanged. There is no default
        ''' currency.
        ''' </summary>
        Public Property Valutakode() As String
            Get
                Return Me.valutakodeField
            End Get
            Set
                Me.valutakodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No XmlElementAttribute renames any member, so each property's name is its XML element
        ''' name. Renaming this property, or any other in the file, changes the XML it produces and
        ''' accepts.
        ''' </summary>
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Leverancierskode defaults to 0 when never set, and that 0 is written to the XML like any
        ''' other value.
        ''' </summary>
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Vrachtkosten is a Double that only B02Regel declares. Like the prices, it is stored as
        ''' given, with no rounding.
        ''' </summary>
        Public Property Vrachtkosten() As Double
            Get
                Return Me.vrachtkostenField
            End Get
            Set
                Me.vrachtkostenField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Partial Public Class B01Regel
        
        ''' <summary>
        ''' B01Regel has the same seven properties, names and types as A01Regel, but the two classes
        ''' share no base type or interface. A B01Regel cannot be passed where an A01Regel is
        ''' expected, and values must be copied property by property. Both are declared Partial, so
        ''' any other declaration of the same class can add members, and member names must stay
        ''' unique across all of them.
        ''' </summary>
        Private datumTijdField As Date
        
        Private regelnummerField As Integer
        
        Private artikelgroepField As Integer
        
        Private artikelnummerField As String
        
        ''' <summary>
        ''' Aantal_aanvraag is a Double, so fractional amounts such as 0.5 are kept as set. No code
        ''' here links it to the Aantal_response fields of the other classes.
        ''' </summary>
        Private aantal_aanvraagField As Double
        
        Private partsnet_ordernummerField As Integer
        
        ''' <summary>
        ''' A Boolean cannot be left empty. An instance whose Balie was never set serializes as
        ''' false, which a reader cannot distinguish from an explicit False.
        ''' </summary>
        Private balieField As Boolean
        
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        Public Property Regelnummer() As Integer
            Get
                Return Me.regelnummerField
            End Get
            Set
                Me.regelnummerField = value
            End Set
        End Property
        
        Public Property Artikelgroep() As Integer
            Get
                Return Me.artikelgroepField
            End Get
            Set
                Me.artikelgroepField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The article fields here have no b prefix: each line carries a single group and number,
        ''' not the three groups of the two larger classes.
        ''' </summary>
        Public Property Artikelnummer() As String
            Get
                Return Me.artikelnummerField
            End Get
            Set
                Me.artikelnummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any Double is accepted, including 0, negatives and NaN. The value is written to the XML
        ''' exactly as stored.
        ''' </summary>
        Public Property Aantal_aanvraag() As Double
            Get
                Return Me.aantal_aanvraagField
            End Get
            Set
                Me.aantal_aanvraagField = value
            End Set
        End Property
        
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Balie, with its twin in A01Regel, is the only Boolean in the file. All other flags and
        ''' codes here are Integers or Strings.
        ''' </summary>
        Public Property Balie() As Boolean
            Get
                Return Me.balieField
            End Get
            Set
                Me.balieField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Partial Public Class A02Regel
        
        ''' <summary>
        ''' A02Regel repeats B02Regel's members from Klantnummer_bij_leverancier through
        ''' Leverancierskode, with identical names and types. In place of Vrachtkosten it adds RSO,
        ''' three ToolSpecialPrijs Doubles and Regelreferentie. The two classes are unrelated types,
        ''' so a field added to the shared block of one is not present in the other, and code
        ''' handling both must address each type separately.
        ''' </summary>
        Private klantnummer_bij_leverancierField As Long
        
        Private datumTijdField As Date
        
        Private regelnummerField As Integer
        
        Private b1_ArtikelgroepField As Integer
        
        Private b1_ArtikelnummerField As String
        
        Private b1_OmschrijvingField As String
        
        Private b1_BrutoprijsField As Double
        
        Private b1_KortingField As Double
        
        Private b1_NettoprijsField As Double
        
        Private b1_KourantheidskodeField As String
        
        Private b1_StatiegeldField As Double
        
        Private b1_PrijseenheidField As Integer
        
        Private b1_De_prijs_is_perField As String
        
        Private b1_VerpakkingseenheidField As String
        
        ''' <summary>
        ''' As in B02Regel, an LA or LB block that is never touched still serializes in full, with
        ''' its zero quantities, codes and Date.MinValue.
        ''' </summary>
        Private b1_LA_Aantal_responseField As Double
        
        Private b1_LA_DatumTijdField As Date
        
        Private b1_LA_LeverkodeField As Integer
        
        Private b1_LA_LeverdepotField As Integer
        
        Private b1_LB_Aantal_responseField As Double
        
        Private b1_LB_DatumTijdField As Date
        
        Private b1_LB_LeverkodeField As Integer
        
        Private b1_LB_LeverdepotField As Integer
        
        ''' <summary>
        ''' The b2 group here keeps the same Kode_soort_artikel-first layout as in B02Regel, so
        ''' values can move between the two types field by field.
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
        
        Private b3_Kode_soort_artikelField As Integer
        
        Private b3_ArtikelgroepField As Integer
        
        Private b3_ArtikelnummerField As String
        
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
        
        Private vrije_tekst_klantField As String
        
        Private valutakodeField As String
        
        Private partsnet_ordernummerField As Integer
        
        Private leverancierskodeField As Integer
        
        ''' <summary>
        ''' rSOField exists only in A02Regel and is checked against no format. While it is Nothing,
        ''' its element is left out of the XML.
        ''' </summary>
        Private rSOField As String
        
        ''' <summary>
        ''' There is one ToolSpecialPrijs per b-group, declared after all the groups instead of
        ''' inside them, so each group's prices sit in two places in the class. Each defaults to 0,
        ''' which is indistinguishable from an explicit zero.
        ''' </summary>
        Private b1_ToolSpecialPrijsField As Double
        
        Private b2_ToolSpecialPrijsField As Double
        
        Private b3_ToolSpecialPrijsField As Double
        
        ''' <summary>
        ''' regelreferentieField is the last member of A02Regel. It is a String with no length or
        ''' format rule applied.
        ''' </summary>
        Private regelreferentieField As String
        
        ''' <summary>
        ''' Like its twin in B02Regel, this Long travels as an xs:long, so values up to
        ''' 9,223,372,036,854,775,807 pass through the XML intact.
        ''' </summary>
        Public Property Klantnummer_bij_leverancier() As Long
            Get
                Return Me.klantnummer_bij_leverancierField
            End Get
            Set
                Me.klantnummer_bij_leverancierField = value
            End Set
        End Property
        
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        Public Property Regelnummer() As Integer
            Get
                Return Me.regelnummerField
            End Get
            Set
                Me.regelnummerField = value
            End Set
        End Property
        
        Public Property B1_Artikelgroep() As Integer
            Get
                Return Me.b1_ArtikelgroepField
            End Get
            Set
                Me.b1_ArtikelgroepField = value
            End Set
        End Property
        
        Public Property B1_Artikelnummer() As String
            Get
                Return Me.b1_ArtikelnummerField
            End Get
            Set
                Me.b1_ArtikelnummerField = value
            End Set
        End Property
        
        Public Property B1_Omschrijving() As String
            Get
                Return Me.b1_OmschrijvingField
            End Get
            Set
                Me.b1_OmschrijvingField = value
            End Set
        End Property
        
        Public Property B1_Brutoprijs() As Double
            Get
                Return Me.b1_BrutoprijsField
            End Get
            Set
                Me.b1_BrutoprijsField = value
            End Set
        End Property
        
        Public Property B1_Korting() As Double
            Get
                Return Me.b1_KortingField
            End Get
            Set
                Me.b1_KortingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' B1_Nettoprijs is returned exactly as last stored. It is neither recomputed from
        ''' B1_Brutoprijs and B1_Korting nor compared with B1_ToolSpecialPrijs.
        ''' </summary>
        Public Property B1_Nettoprijs() As Double
            Get
                Return Me.b1_NettoprijsField
            End Get
            Set
                Me.b1_NettoprijsField = value
            End Set
        End Property
        
        Public Property B1_Kourantheidskode() As String
            Get
                Return Me.b1_KourantheidskodeField
            End Get
            Set
                Me.b1_KourantheidskodeField = value
            End Set
        End Property
        
        Public Property B1_Statiegeld() As Double
            Get
                Return Me.b1_StatiegeldField
            End Get
            Set
                Me.b1_StatiegeldField = value
            End Set
        End Property
        
        Public Property B1_Prijseenheid() As Integer
            Get
                Return Me.b1_PrijseenheidField
            End Get
            Set
                Me.b1_PrijseenheidField = value
            End Set
        End Property
        
        Public Property B1_De_prijs_is_per() As String
            Get
                Return Me.b1_De_prijs_is_perField
            End Get
            Set
                Me.b1_De_prijs_is_perField = value
            End Set
        End Property
        
        Public Property B1_Verpakkingseenheid() As String
            Get
                Return Me.b1_VerpakkingseenheidField
            End Get
            Set
                Me.b1_VerpakkingseenheidField = value
            End Set
        End Property
        
        Public Property B1_LA_Aantal_response() As Double
            Get
                Return Me.b1_LA_Aantal_responseField
            End Get
            Set
                Me.b1_LA_Aantal_responseField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The LA date of b1 is independent of the LA dates of b2 and b3. Each group's timestamps
        ''' are set and read separately.
        ''' </summary>
        Public Property B1_LA_DatumTijd() As Date
            Get
                Return Me.b1_LA_DatumTijdField
            End Get
            Set
                Me.b1_LA_DatumTijdField = value
            End Set
        End Property
        
        Public Property B1_LA_Leverkode() As Integer
            Get
                Return Me.b1_LA_LeverkodeField
            End Get
            Set
                Me.b1_LA_LeverkodeField = value
            End Set
        End Property
        
        Public Property B1_LA_Leverdepot() As Integer
            Get
                Return Me.b1_LA_LeverdepotField
            End Get
            Set
                Me.b1_LA_LeverdepotField = value
            End Set
        End Property
        
        Public Property B1_LB_Aantal_response() As Double
            Get
                Return Me.b1_LB_Aantal_responseField
            End Get
            Set
                Me.b1_LB_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B1_LB_DatumTijd() As Date
            Get
                Return Me.b1_LB_DatumTijdField
            End Get
            Set
                Me.b1_LB_DatumTijdField = value
            End Set
        End Property
        
        Public Property B1_LB_Leverkode() As Integer
            Get
                Return Me.b1_LB_LeverkodeField
            End Get
            Set
                Me.b1_LB_LeverkodeField = value
            End Set
        End Property
        
        Public Property B1_LB_Leverdepot() As Integer
            Get
                Return Me.b1_LB_LeverdepotField
            End Get
            Set
                Me.b1_LB_LeverdepotField = value
            End Set
        End Property
        
        Public Property B2_Kode_soort_artikel() As Integer
            Get
                Return Me.b2_Kode_soort_artikelField
            End Get
            Set
                Me.b2_Kode_soort_artikelField = value
            End Set
        End Property
        
        Public Property B2_Artikelgroep() As Integer
            Get
                Return Me.b2_ArtikelgroepField
            End Get
            Set
                Me.b2_ArtikelgroepField = value
            End Set
        End Property
        
        Public Property B2_Artikelnummer() As String
            Get
                Return Me.b2_ArtikelnummerField
            End Get
            Set
                Me.b2_ArtikelnummerField = value
            End Set
        End Property
        
        Public Property B2_Brutoprijs() As Double
            Get
                Return Me.b2_BrutoprijsField
            End Get
            Set
                Me.b2_BrutoprijsField = value
            End Set
        End Property
        
        Public Property B2_Korting() As Double
            Get
                Return Me.b2_KortingField
            End Get
            Set
                Me.b2_KortingField = value
            End Set
        End Property
        
        Public Property B2_Nettoprijs() As Double
            Get
                Return Me.b2_NettoprijsField
            End Get
            Set
                Me.b2_NettoprijsField = value
            End Set
        End Property
        
        Public Property B2_Kourantheidskode() As String
            Get
                Return Me.b2_KourantheidskodeField
            End Get
            Set
                Me.b2_KourantheidskodeField = value
            End Set
        End Property
        
        Public Property B2_Statiegeld() As Double
            Get
                Return Me.b2_StatiegeldField
            End Get
            Set
                Me.b2_StatiegeldField = value
            End Set
        End Property
        
        Public Property B2_Prijseenheid() As Integer
            Get
                Return Me.b2_PrijseenheidField
            End Get
            Set
                Me.b2_PrijseenheidField = value
            End Set
        End Property
        
        Public Property B2_De_prijs_is_per() As String
            Get
                Return Me.b2_De_prijs_is_perField
            End Get
            Set
                Me.b2_De_prijs_is_perField = value
            End Set
        End Property
        
        Public Property B2_Verpakkingseenheid() As String
            Get
                Return Me.b2_VerpakkingseenheidField
            End Get
            Set
                Me.b2_VerpakkingseenheidField = value
            End Set
        End Property
        
        Public Property B2_LA_Aantal_response() As Double
            Get
                Return Me.b2_LA_Aantal_responseField
            End Get
            Set
                Me.b2_LA_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B2_LA_DatumTijd() As Date
            Get
                Return Me.b2_LA_DatumTijdField
            End Get
            Set
                Me.b2_LA_DatumTijdField = value
            End Set
        End Property
        
        Public Property B2_LA_Leverkode() As Integer
            Get
                Return Me.b2_LA_LeverkodeField
            End Get
            Set
                Me.b2_LA_LeverkodeField = value
            End Set
        End Property
        
        Public Property B2_LA_Leverdepot() As Integer
            Get
                Return Me.b2_LA_LeverdepotField
            End Get
            Set
                Me.b2_LA_LeverdepotField = value
            End Set
        End Property
        
        Public Property B2_LB_Aantal_response() As Double
            Get
                Return Me.b2_LB_Aantal_responseField
            End Get
            Set
                Me.b2_LB_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B2_LB_DatumTijd() As Date
            Get
                Return Me.b2_LB_DatumTijdField
            End Get
            Set
                Me.b2_LB_DatumTijdField = value
            End Set
        End Property
        
        Public Property B2_LB_Leverkode() As Integer
            Get
                Return Me.b2_LB_LeverkodeField
            End Get
            Set
                Me.b2_LB_LeverkodeField = value
            End Set
        End Property
        
        Public Property B2_LB_Leverdepot() As Integer
            Get
                Return Me.b2_LB_LeverdepotField
            End Get
            Set
                Me.b2_LB_LeverdepotField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The b3 accessors from here down to B3_LB_Leverdepot mirror the b2 ones. Setting one
        ''' group never changes another.
        ''' </summary>
        Public Property B3_Kode_soort_artikel() As Integer
            Get
                Return Me.b3_Kode_soort_artikelField
            End Get
            Set
                Me.b3_Kode_soort_artikelField = value
            End Set
        End Property
        
        Public Property B3_Artikelgroep() As Integer
            Get
                Return Me.b3_ArtikelgroepField
            End Get
            Set
                Me.b3_ArtikelgroepField = value
            End Set
        End Property
        
        Public Property B3_Artikelnummer() As String
            Get
                Return Me.b3_ArtikelnummerField
            End Get
            Set
                Me.b3_ArtikelnummerField = value
            End Set
        End Property
        
        Public Property B3_Brutoprijs() As Double
            Get
                Return Me.b3_BrutoprijsField
            End Get
            Set
                Me.b3_BrutoprijsField = value
            End Set
        End Property
        
        Public Property B3_Korting() As Double
            Get
                Return Me.b3_KortingField
            End Get
            Set
                Me.b3_KortingField = value
            End Set
        End Property
        
        Public Property B3_Nettoprijs() As Double
            Get
                Return Me.b3_NettoprijsField
            End Get
            Set
                Me.b3_NettoprijsField = value
            End Set
        End Property
        
        Public Property B3_Kourantheidskode() As String
            Get
                Return Me.b3_KourantheidskodeField
            End Get
            Set
                Me.b3_KourantheidskodeField = value
            End Set
        End Property
        
        Public Property B3_Statiegeld() As Double
            Get
                Return Me.b3_StatiegeldField
            End Get
            Set
                Me.b3_StatiegeldField = value
            End Set
        End Property
        
        Public Property B3_Prijseenheid() As Integer
            Get
                Return Me.b3_PrijseenheidField
            End Get
            Set
                Me.b3_PrijseenheidField = value
            End Set
        End Property
        
        Public Property B3_De_prijs_is_per() As String
            Get
                Return Me.b3_De_prijs_is_perField
            End Get
            Set
                Me.b3_De_prijs_is_perField = value
            End Set
        End Property
        
        Public Property B3_Verpakkingseenheid() As String
            Get
                Return Me.b3_VerpakkingseenheidField
            End Get
            Set
                Me.b3_VerpakkingseenheidField = value
            End Set
        End Property
        
        Public Property B3_LA_Aantal_response() As Double
            Get
                Return Me.b3_LA_Aantal_responseField
            End Get
            Set
                Me.b3_LA_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B3_LA_DatumTijd() As Date
            Get
                Return Me.b3_LA_DatumTijdField
            End Get
            Set
                Me.b3_LA_DatumTijdField = value
            End Set
        End Property
        
        Public Property B3_LA_Leverkode() As Integer
            Get
                Return Me.b3_LA_LeverkodeField
            End Get
            Set
                Me.b3_LA_LeverkodeField = value
            End Set
        End Property
        
        Public Property B3_LA_Leverdepot() As Integer
            Get
                Return Me.b3_LA_LeverdepotField
            End Get
            Set
                Me.b3_LA_LeverdepotField = value
            End Set
        End Property
        
        Public Property B3_LB_Aantal_response() As Double
            Get
                Return Me.b3_LB_Aantal_responseField
            End Get
            Set
                Me.b3_LB_Aantal_responseField = value
            End Set
        End Property
        
        Public Property B3_LB_DatumTijd() As Date
            Get
                Return Me.b3_LB_DatumTijdField
            End Get
            Set
                Me.b3_LB_DatumTijdField = value
            End Set
        End Property
        
        Public Property B3_LB_Leverkode() As Integer
            Get
                Return Me.b3_LB_LeverkodeField
            End Get
            Set
                Me.b3_LB_LeverkodeField = value
            End Set
        End Property
        
        Public Property B3_LB_Leverdepot() As Integer
            Get
                Return Me.b3_LB_LeverdepotField
            End Get
            Set
                Me.b3_LB_LeverdepotField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A free-text value set here is not shared with any other line object; each instance keeps
        ''' its own string.
        ''' </summary>
        Public Property Vrije_tekst_klant() As String
            Get
                Return Me.vrije_tekst_klantField
            End Get
            Set
                Me.vrije_tekst_klantField = value
            End Set
        End Property
        
        Public Property Valutakode() As String
            Get
                Return Me.valutakodeField
            End Get
            Set
                Me.valutakodeField = value
            End Set
        End Property
        
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        Public Property Leverancierskode() As Integer
            Get
                Return Me.leverancierskodeField
            End Get
            Set
                Me.leverancierskodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' RSO passes through unchanged, and its element in the XML carries the property name as it
        ''' stands.
        ''' </summary>
        Public Property RSO() As String
            Get
                Return Me.rSOField
            End Get
            Set
                Me.rSOField = value
            End Set
        End Property
        
        ''' <summary>
        ''' B1_ToolSpecialPrijs belongs to the b1 group by name only; setting any b1 field leaves it
        ''' untouched.
        ''' </summary>
        Public Property B1_ToolSpecialPrijs() As Double
            Get
                Return Me.b1_ToolSpecialPrijsField
            End Get
            Set
                Me.b1_ToolSpecialPrijsField = value
            End Set
        End Property
        
        Public Property B2_ToolSpecialPrijs() As Double
            Get
                Return Me.b2_ToolSpecialPrijsField
            End Get
            Set
                Me.b2_ToolSpecialPrijsField = value
            End Set
        End Property
        
        Public Property B3_ToolSpecialPrijs() As Double
            Get
                Return Me.b3_ToolSpecialPrijsField
            End Get
            Set
                Me.b3_ToolSpecialPrijsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Regelreferentie ends A02Regel. Because the setter stores the value untouched, two lines
        ''' can carry the same reference, and nothing here detects it.
        ''' </summary>
        Public Property Regelreferentie() As String
            Get
                Return Me.regelreferentieField
            End Get
            Set
                Me.regelreferentieField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Partial Public Class A01Regel
        
        ''' <summary>
        ''' A01Regel mirrors B01Regel member for member: one article per line, identified by
        ''' Artikelgroep and Artikelnummer, with a Double amount, an order number and the Balie
        ''' flag. XmlSerializer needs a public parameterless constructor. None is declared, so the
        ''' default one the language supplies serves.
        ''' </summary>
        Private datumTijdField As Date
        
        Private regelnummerField As Integer
        
        ''' <summary>
        ''' Artikelgroep reads 0 until set, and the serializer writes that 0 like any other number.
        ''' </summary>
        Private artikelgroepField As Integer
        
        Private artikelnummerField As String
        
        ''' <summary>
        ''' aantal_aanvraagField starts at 0, so a line serialized without setting it carries 0
        ''' instead of omitting the element.
        ''' </summary>
        Private aantal_aanvraagField As Double
        
        ''' <summary>
        ''' The order number is stored on each line object. Nothing groups lines or checks that
        ''' lines sharing a number agree in their other fields.
        ''' </summary>
        Private partsnet_ordernummerField As Integer
        
        Private balieField As Boolean
        
        Public Property DatumTijd() As Date
            Get
                Return Me.datumTijdField
            End Get
            Set
                Me.datumTijdField = value
            End Set
        End Property
        
        Public Property Regelnummer() As Integer
            Get
                Return Me.regelnummerField
            End Get
            Set
                Me.regelnummerField = value
            End Set
        End Property
        
        Public Property Artikelgroep() As Integer
            Get
                Return Me.artikelgroepField
            End Get
            Set
                Me.artikelgroepField = value
            End Set
        End Property
        
        Public Property Artikelnummer() As String
            Get
                Return Me.artikelnummerField
            End Get
            Set
                Me.artikelnummerField = value
            End Set
        End Property
        
        Public Property Aantal_aanvraag() As Double
            Get
                Return Me.aantal_aanvraagField
            End Get
            Set
                Me.aantal_aanvraagField = value
            End Set
        End Property
        
        Public Property Partsnet_ordernummer() As Integer
            Get
                Return Me.partsnet_ordernummerField
            End Get
            Set
                Me.partsnet_ordernummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because both accessors are public, XmlSerializer also reads Balie back from XML; when
        ''' the element is absent on reading, the field stays False.
        ''' </summary>
        Public Property Balie() As Boolean
            Get
                Return Me.balieField
            End Get
            Set
                Me.balieField = value
            End Set
        End Property
    End Class
    
End Namespace

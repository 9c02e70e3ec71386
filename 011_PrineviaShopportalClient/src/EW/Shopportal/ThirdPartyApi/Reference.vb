' Defines plain data classes that XmlSerializer turns into XML and back. The classes cover a
' session request with its settings, item pricing, cart lines and their text lines, orders, stock,
' branches, users and customers. Each class pairs private backing fields with public read/write
' properties whose getters and setters only return or store the field, so no member validates,
' converts or derives a value. Objects nest by reference: an Aanbieding holds AanbiedingImage and
' AanbiedingArtikel arrays, and each AanbiedingArtikel holds a ResponseItemPrice with bulk-price
' and extra-fee arrays. A ShoppingCartItemBase holds ShoppingCartItemTekstregels, and a
' CustomerModel holds a CustomerType, a CustomerRegion and a UserModel array. Public property
' names become element names and every class is bound to one XML namespace, so renaming a property
' or changing that namespace changes the XML both sides exchange.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EW.Shopportal.ThirdPartyApi

    ''' <summary>
    ''' Carries the values of a session request as one XML element: strings for the host, URLs and
    ''' button text, an Integer KType, a Boolean flag and two arrays. The XmlType attribute places
    ''' its elements in the namespace shared by every class here. Serializable lets runtime
    ''' serializers copy the private fields. No constructor is declared, so a new instance starts
    ''' with every string and array Nothing, KType 0 and HideLoginPanel False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ThirdPartySessionRequest

        ''' <summary>
        ''' XmlSerializer never reads private fields like this one; it serializes the public
        ''' properties, so XML element names follow the property names. The field names matter only
        ''' to field-based serialization, which the Serializable attribute enables.
        ''' </summary>
        Private remoteMessageHostField As String

        Private kentekenField As String

        ''' <summary>
        ''' As a value type this is always written to XML, even when never assigned, so a receiver
        ''' sees an element holding 0 rather than a missing element, and an unset KType cannot be
        ''' told apart from a deliberate 0.
        ''' </summary>
        Private kTypeField As Integer

        Private bestelKnopTekstField As String

        Private bestelKnopNavigateUrlField As String

        Private orderCompleteNavigateUrlField As String

        Private deleteOrderCompleteNavigateUrlField As String

        Private logoutNavigateUrlField As String

        Private hideLoginPanelField As Boolean

        ''' <summary>
        ''' Nothing and an empty array serialize differently: Nothing omits the Settings element
        ''' entirely, while a zero-length array writes an empty Settings wrapper. Reading those back
        ''' yields Nothing and a zero-length array respectively.
        ''' </summary>
        Private settingsField() As SettingModel

        ''' <summary>
        ''' Serialized as a Parameters wrapper holding one child element per string, in array order;
        ''' duplicate strings are kept as separate elements.
        ''' </summary>
        Private parametersField() As String

        Public Property RemoteMessageHost() As String
            Get
                Return Me.remoteMessageHostField
            End Get
            Set
                Me.remoteMessageHostField = value
            End Set
        End Property

        ''' <summary>
        ''' Kenteken exists both here and on each ShoppingCartItemBase as separate strings;
        ''' assigning one never updates the other.
        ''' </summary>
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property KType() As Integer
            Get
                Return Me.kTypeField
            End Get
            Set
                Me.kTypeField = value
            End Set
        End Property

        Public Property BestelKnopTekst() As String
            Get
                Return Me.bestelKnopTekstField
            End Get
            Set
                Me.bestelKnopTekstField = value
            End Set
        End Property

        ''' <summary>
        ''' The URL properties are unchecked strings, so nothing ensures they are absolute or well
        ''' formed. An empty string is written as an empty element, while Nothing leaves the element
        ''' out.
        ''' </summary>
        Public Property BestelKnopNavigateUrl() As String
            Get
                Return Me.bestelKnopNavigateUrlField
            End Get
            Set
                Me.bestelKnopNavigateUrlField = value
            End Set
        End Property

        Public Property OrderCompleteNavigateUrl() As String
            Get
                Return Me.orderCompleteNavigateUrlField
            End Get
            Set
                Me.orderCompleteNavigateUrlField = value
            End Set
        End Property

        Public Property DeleteOrderCompleteNavigateUrl() As String
            Get
                Return Me.deleteOrderCompleteNavigateUrlField
            End Get
            Set
                Me.deleteOrderCompleteNavigateUrlField = value
            End Set
        End Property

        Public Property LogoutNavigateUrl() As String
            Get
                Return Me.logoutNavigateUrlField
            End Get
            Set
                Me.logoutNavigateUrlField = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to False, and XmlSerializer still writes that value, so leaving HideLoginPanel
        ''' unset sends an explicit false rather than omitting it.
        ''' </summary>
        Public Property HideLoginPanel() As Boolean
            Get
                Return Me.hideLoginPanelField
            End Get
            Set
                Me.hideLoginPanelField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands back the stored array instance itself, so changing an element through
        ''' the returned array changes this request. Assigning a new array replaces the contents
        ''' without touching arrays obtained earlier.
        ''' </summary>
        Public Property Settings() As SettingModel()
            Get
                Return Me.settingsField
            End Get
            Set
                Me.settingsField = value
            End Set
        End Property

        Public Property Parameters() As String()
            Get
                Return Me.parametersField
            End Get
            Set
                Me.parametersField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One setting entry: four Integer keys, a SessionID string, a Setting string, a Value string
    ''' and two Dates. Instances travel inside ThirdPartySessionRequest.Settings. Nothing here ties
    ''' SessionID to the enclosing request or checks the keys against each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class SettingModel

        Private grossierField As Integer

        Private filiaalField As Integer

        Private klantnrField As Integer

        Private userIDField As Integer

        Private sessionIDField As String

        Private settingField As String

        Private valueField As String

        ''' <summary>
        ''' A Date defaults to 0001-01-01 00:00:00 and, being a value type, is always serialized, so
        ''' an unset DatumVan or DatumTot is sent as that minimum date. Nothing orders the two: a
        ''' DatumTot earlier than DatumVan is stored unchanged.
        ''' </summary>
        Private datumVanField As Date

        Private datumTotField As Date

        Public Property Grossier() As Integer
            Get
                Return Me.grossierField
            End Get
            Set
                Me.grossierField = value
            End Set
        End Property

        Public Property Filiaal() As Integer
            Get
                Return Me.filiaalField
            End Get
            Set
                Me.filiaalField = value
            End Set
        End Property

        Public Property Klantnr() As Integer
            Get
                Return Me.klantnrField
            End Get
            Set
                Me.klantnrField = value
            End Set
        End Property

        Public Property UserID() As Integer
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property

        Public Property SessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set
                Me.sessionIDField = value
            End Set
        End Property

        Public Property Setting() As String
            Get
                Return Me.settingField
            End Get
            Set
                Me.settingField = value
            End Set
        End Property

        ''' <summary>
        ''' Inside this setter, value names the implicit setter argument, which shadows the property
        ''' of the same name under Visual Basic's case-insensitive lookup. The assignment therefore
        ''' stores the incoming value instead of calling the property recursively; the same holds
        ''' for ShoppingCartItemTekstregelsProperty.Value.
        ''' </summary>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property

        Public Property DatumVan() As Date
            Get
                Return Me.datumVanField
            End Get
            Set
                Me.datumVanField = value
            End Set
        End Property

        Public Property DatumTot() As Date
            Get
                Return Me.datumTotField
            End Get
            Set
                Me.datumTotField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One extra charge held in ResponseItemPrice.ExtraFees, identified by both an Integer
    ''' InternalItemNumber and a String ItemNumber. The class keeps the two independently and does
    ''' not check that they refer to the same item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ResponseItemExtraFee

        Private feeKindField As ResponseItemExtraFeeKind

        ''' <summary>
        ''' Decimal keeps amounts exact in base ten, so adding 0.10 ten times gives exactly 1.00.
        ''' Nothing restricts the sign of the amount.
        ''' </summary>
        Private feeAmountField As Decimal

        Private internalItemNumberField As Integer

        Private itemNumberField As String

        Public Property FeeKind() As ResponseItemExtraFeeKind
            Get
                Return Me.feeKindField
            End Get
            Set
                Me.feeKindField = value
            End Set
        End Property

        Public Property FeeAmount() As Decimal
            Get
                Return Me.feeAmountField
            End Get
            Set
                Me.feeAmountField = value
            End Set
        End Property

        Public Property InternalItemNumber() As Integer
            Get
                Return Me.internalItemNumberField
            End Get
            Set
                Me.internalItemNumberField = value
            End Set
        End Property

        Public Property ItemNumber() As String
            Get
                Return Me.itemNumberField
            End Get
            Set
                Me.itemNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A pair of Decimals held in ResponseItemPrice.BulkPricing. The array keeps the order in which
    ''' entries were assigned or received, and nothing here sorts the entries or rejects two with
    ''' the same FromItemCount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ResponseItemBulkPrice

        ''' <summary>
        ''' Being a Decimal, a count such as 2.5 can be represented. Comparing it with an Integer
        ''' quantity widens the Integer to Decimal, so 3 &gt;= 2.5 is True with no rounding.
        ''' </summary>
        Private fromItemCountField As Decimal

        Private netPriceField As Decimal

        Public Property FromItemCount() As Decimal
            Get
                Return Me.fromItemCountField
            End Get
            Set
                Me.fromItemCountField = value
            End Set
        End Property

        Public Property NetPrice() As Decimal
            Get
                Return Me.netPriceField
            End Get
            Set
                Me.netPriceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups the price figures for one item: several Decimals, a Boolean flag, a DiscountCode and
    ''' two arrays. Each property stores exactly what is assigned, so no figure is derived from
    ''' another. Setting GrossPrice to 50 and Discount to 10 leaves NetPrice at whatever was
    ''' assigned to it, or 0 if nothing was.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ResponseItemPrice

        Private grossPriceField As Decimal

        Private isSmartPriceField As Boolean

        Private netPriceField As Decimal

        Private retailPriceField As Decimal

        Private discountField As Decimal

        ''' <summary>
        ''' SalesUnit and PriceUnit are separate Decimals with no relation enforced. A caller
        ''' dividing by PriceUnit must guard against 0, which is its value when never set or when
        ''' the element is absent from received XML.
        ''' </summary>
        Private salesUnitField As Decimal

        Private priceUnitField As Decimal

        ''' <summary>
        ''' DiscountCode and the Decimal Discount are stored independently; nothing keeps them
        ''' consistent with each other.
        ''' </summary>
        Private discountCodeField As ResponseItemDiscountKind

        ''' <summary>
        ''' When received XML has no BulkPricing element this stays Nothing, so iterating it without
        ''' a Nothing check throws NullReferenceException; ExtraFees behaves the same way.
        ''' </summary>
        Private bulkPricingField() As ResponseItemBulkPrice

        Private extraFeesField() As ResponseItemExtraFee

        Public Property GrossPrice() As Decimal
            Get
                Return Me.grossPriceField
            End Get
            Set
                Me.grossPriceField = value
            End Set
        End Property

        Public Property IsSmartPrice() As Boolean
            Get
                Return Me.isSmartPriceField
            End Get
            Set
                Me.isSmartPriceField = value
            End Set
        End Property

        Public Property NetPrice() As Decimal
            Get
                Return Me.netPriceField
            End Get
            Set
                Me.netPriceField = value
            End Set
        End Property

        Public Property RetailPrice() As Decimal
            Get
                Return Me.retailPriceField
            End Get
            Set
                Me.retailPriceField = value
            End Set
        End Property

        Public Property Discount() As Decimal
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
            End Set
        End Property

        Public Property SalesUnit() As Decimal
            Get
                Return Me.salesUnitField
            End Get
            Set
                Me.salesUnitField = value
            End Set
        End Property

        Public Property PriceUnit() As Decimal
            Get
                Return Me.priceUnitField
            End Get
            Set
                Me.priceUnitField = value
            End Set
        End Property

        Public Property DiscountCode() As ResponseItemDiscountKind
            Get
                Return Me.discountCodeField
            End Get
            Set
                Me.discountCodeField = value
            End Set
        End Property

        Public Property BulkPricing() As ResponseItemBulkPrice()
            Get
                Return Me.bulkPricingField
            End Get
            Set
                Me.bulkPricingField = value
            End Set
        End Property

        Public Property ExtraFees() As ResponseItemExtraFee()
            Get
                Return Me.extraFeesField
            End Get
            Set
                Me.extraFeesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One article line of an Aanbieding: identifiers, a quantity, a description and a nested
    ''' ResponseItemPrice. Prijs stays Nothing until assigned or read from XML that contains it, and
    ''' while Nothing it is left out of the serialized element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class AanbiedingArtikel

        ''' <summary>
        ''' This ID is an Integer while Aanbieding.ID is a Long, so copying an Aanbieding ID above
        ''' 2,147,483,647 into it overflows.
        ''' </summary>
        Private idField As Integer

        Private internArtikelnrField As Integer

        ''' <summary>
        ''' The quantity is an Integer here but a Decimal in ShoppingCartItemBase.Aantal. Copying
        ''' into the cart widens without loss. Copying back needs a conversion such as CInt, which
        ''' rounds half to even, turning 2.5 into 2 and 3.5 into 4.
        ''' </summary>
        Private aantalField As Integer

        Private artikelnrField As String

        Private artikelgroepField As Integer

        Private omschrijvingField As String

        Private prijsField As ResponseItemPrice

        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property InternArtikelnr() As Integer
            Get
                Return Me.internArtikelnrField
            End Get
            Set
                Me.internArtikelnrField = value
            End Set
        End Property

        Public Property Aantal() As Integer
            Get
                Return Me.aantalField
            End Get
            Set
                Me.aantalField = value
            End Set
        End Property

        Public Property Artikelnr() As String
            Get
                Return Me.artikelnrField
            End Get
            Set
                Me.artikelnrField = value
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

        Public Property Omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set
                Me.omschrijvingField = value
            End Set
        End Property

        Public Property Prijs() As ResponseItemPrice
            Get
                Return Me.prijsField
            End Get
            Set
                Me.prijsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one image by AfbeeldingSoort, a sequence number, a file name, its original pixel
    ''' size, and a URL, inline bytes, or both. Nothing here requires exactly one of AfbeeldingsUrl
    ''' and AfbeeldingBytes to be set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class AanbiedingImage

        Private afbeeldingSoortField As AanbiedingImageSoort

        Private volgNrField As Integer

        Private filenameField As String

        Private widthOriginalField As Integer

        Private heightOriginalField As Integer

        Private afbeeldingsUrlField As String

        Private afbeeldingBytesField() As Byte

        Public Property AfbeeldingSoort() As AanbiedingImageSoort
            Get
                Return Me.afbeeldingSoortField
            End Get
            Set
                Me.afbeeldingSoortField = value
            End Set
        End Property

        ''' <summary>
        ''' VolgNr is only stored: XmlSerializer preserves the Images array order, and nothing here
        ''' sorts images by VolgNr or rejects duplicate numbers.
        ''' </summary>
        Public Property VolgNr() As Integer
            Get
                Return Me.volgNrField
            End Get
            Set
                Me.volgNrField = value
            End Set
        End Property

        Public Property Filename() As String
            Get
                Return Me.filenameField
            End Get
            Set
                Me.filenameField = value
            End Set
        End Property

        ''' <summary>
        ''' WidthOriginal and HeightOriginal are recorded separately from AfbeeldingBytes, so
        ''' assigning new bytes does not update them.
        ''' </summary>
        Public Property WidthOriginal() As Integer
            Get
                Return Me.widthOriginalField
            End Get
            Set
                Me.widthOriginalField = value
            End Set
        End Property

        Public Property HeightOriginal() As Integer
            Get
                Return Me.heightOriginalField
            End Get
            Set
                Me.heightOriginalField = value
            End Set
        End Property

        Public Property AfbeeldingsUrl() As String
            Get
                Return Me.afbeeldingsUrlField
            End Get
            Set
                Me.afbeeldingsUrlField = value
            End Set
        End Property

        ''' <summary>
        ''' The base64Binary data type makes XmlSerializer write these bytes as base64 text, which
        ''' grows the payload by a third: 30,000 bytes become 40,000 characters. A Nothing array
        ''' omits the element, while an empty array writes an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property AfbeeldingBytes() As Byte()
            Get
                Return Me.afbeeldingBytesField
            End Get
            Set
                Me.afbeeldingBytesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root of a nested structure: text fields, two Dates, two Decimal prices, an Integer array
    ''' Filialen, an ordering Integer Volgorde, and arrays of AanbiedingImage and AanbiedingArtikel.
    ''' Serializing an Aanbieding writes the whole graph beneath it. Every image's AfbeeldingBytes
    ''' and every article's ResponseItemPrice therefore add to each message carrying it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class Aanbieding

        ''' <summary>
        ''' A Long ID and a String AanbiedingID coexist, and nothing keeps them consistent with each
        ''' other.
        ''' </summary>
        Private idField As Long

        Private aanbiedingIDField As String

        Private soortAanbiedingField As AanbiedingSoort

        Private titelField As String

        Private subtitelField As String

        Private omschrijvingField As String

        ''' <summary>
        ''' The Kind of these Dates shapes the XML: a Local Date is written with its UTC offset, a
        ''' Utc Date with a trailing Z, and an Unspecified Date with no zone. The same clock time
        ''' can therefore be read differently by the receiver. Nothing orders GeldigVanaf before
        ''' GeldigTot.
        ''' </summary>
        Private geldigVanafField As Date

        Private geldigTotField As Date

        Private tekstVanField As String

        Private tekstVoorField As String

        ''' <summary>
        ''' PrijsVan and PrijsVoor are independent Decimals. Neither is required to exceed the
        ''' other, and an unset one is sent as 0.
        ''' </summary>
        Private prijsVanField As Decimal

        Private prijsVoorField As Decimal

        ''' <summary>
        ''' Written as a Filialen wrapper containing one int element per entry, in array order, with
        ''' duplicates kept.
        ''' </summary>
        Private filialenField() As Integer

        Private imagesField() As AanbiedingImage

        Private afbeeldingsUrlField As String

        Private artikelenField() As AanbiedingArtikel

        ''' <summary>
        ''' Volgorde is only stored. Ordering several Aanbieding objects by it is left to the
        ''' caller, including how ties and gaps are treated.
        ''' </summary>
        Private volgordeField As Integer

        Public Property ID() As Long
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property AanbiedingID() As String
            Get
                Return Me.aanbiedingIDField
            End Get
            Set
                Me.aanbiedingIDField = value
            End Set
        End Property

        Public Property SoortAanbieding() As AanbiedingSoort
            Get
                Return Me.soortAanbiedingField
            End Get
            Set
                Me.soortAanbiedingField = value
            End Set
        End Property

        Public Property Titel() As String
            Get
                Return Me.titelField
            End Get
            Set
                Me.titelField = value
            End Set
        End Property

        Public Property Subtitel() As String
            Get
                Return Me.subtitelField
            End Get
            Set
                Me.subtitelField = value
            End Set
        End Property

        Public Property Omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set
                Me.omschrijvingField = value
            End Set
        End Property

        Public Property GeldigVanaf() As Date
            Get
                Return Me.geldigVanafField
            End Get
            Set
                Me.geldigVanafField = value
            End Set
        End Property

        Public Property GeldigTot() As Date
            Get
                Return Me.geldigTotField
            End Get
            Set
                Me.geldigTotField = value
            End Set
        End Property

        Public Property TekstVan() As String
            Get
                Return Me.tekstVanField
            End Get
            Set
                Me.tekstVanField = value
            End Set
        End Property

        Public Property TekstVoor() As String
            Get
                Return Me.tekstVoorField
            End Get
            Set
                Me.tekstVoorField = value
            End Set
        End Property

        Public Property PrijsVan() As Decimal
            Get
                Return Me.prijsVanField
            End Get
            Set
                Me.prijsVanField = value
            End Set
        End Property

        Public Property PrijsVoor() As Decimal
            Get
                Return Me.prijsVoorField
            End Get
            Set
                Me.prijsVoorField = value
            End Set
        End Property

        Public Property Filialen() As Integer()
            Get
                Return Me.filialenField
            End Get
            Set
                Me.filialenField = value
            End Set
        End Property

        Public Property Images() As AanbiedingImage()
            Get
                Return Me.imagesField
            End Get
            Set
                Me.imagesField = value
            End Set
        End Property

        Public Property AfbeeldingsUrl() As String
            Get
                Return Me.afbeeldingsUrlField
            End Get
            Set
                Me.afbeeldingsUrlField = value
            End Set
        End Property

        Public Property Artikelen() As AanbiedingArtikel()
            Get
                Return Me.artikelenField
            End Get
            Set
                Me.artikelenField = value
            End Set
        End Property

        Public Property Volgorde() As Integer
            Get
                Return Me.volgordeField
            End Get
            Set
                Me.volgordeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries a single Long, OrdernrLeverancier. When received XML lacks that element the property
    ''' keeps its default of 0, so a missing number and a real 0 look the same to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ShoppingCartOrderResponse

        Private ordernrLeverancierField As Long

        Public Property OrdernrLeverancier() As Long
            Get
                Return Me.ordernrLeverancierField
            End Get
            Set
                Me.ordernrLeverancierField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Options that accompany an order: two strings, a LeverMode, a Levertijd date and two Boolean
    ''' flags. Levertijd and both flags are written even when never assigned, while strings left as
    ''' Nothing are omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ShoppingCartOrderRequest

        Private referentieField As String

        Private opmerkingField As String

        Private leverModeField As LeverModeSoort

        ''' <summary>
        ''' An unset Levertijd is sent as 0001-01-01T00:00:00 rather than omitted, so a receiver
        ''' that treats any present date as meaningful sees that minimum date.
        ''' </summary>
        Private levertijdField As Date

        Private compleetLeverenField As Boolean

        Private spoedField As Boolean

        Public Property Referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property

        Public Property Opmerking() As String
            Get
                Return Me.opmerkingField
            End Get
            Set
                Me.opmerkingField = value
            End Set
        End Property

        Public Property LeverMode() As LeverModeSoort
            Get
                Return Me.leverModeField
            End Get
            Set
                Me.leverModeField = value
            End Set
        End Property

        Public Property Levertijd() As Date
            Get
                Return Me.levertijdField
            End Get
            Set
                Me.levertijdField = value
            End Set
        End Property

        Public Property CompleetLeveren() As Boolean
            Get
                Return Me.compleetLeverenField
            End Get
            Set
                Me.compleetLeverenField = value
            End Set
        End Property

        Public Property Spoed() As Boolean
            Get
                Return Me.spoedField
            End Get
            Set
                Me.spoedField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A Key/Value string pair stored in ShoppingCartItemTekstregels.Properties. That array allows
    ''' the same Key twice, so a reader building a Dictionary with Add throws ArgumentException on
    ''' the second occurrence unless it handles duplicates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ShoppingCartItemTekstregelsProperty

        Private keyField As String

        Private valueField As String

        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property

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
    ''' One Tekst string with a Positie. Regels keeps these in array order, and nothing prevents two
    ''' lines from sharing a Positie.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ShoppingCartItemTekstregelsRegel

        Private tekstField As String

        Private positieField As ShoppingCartItemTekstregelsPositie

        Public Property Tekst() As String
            Get
                Return Me.tekstField
            End Get
            Set
                Me.tekstField = value
            End Set
        End Property

        Public Property Positie() As ShoppingCartItemTekstregelsPositie
            Get
                Return Me.positieField
            End Get
            Set
                Me.positieField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Bundles the text lines and key/value properties for one cart item. Either array may be
    ''' Nothing independently, so code reading a ShoppingCartItemBase must check Tekstregels itself
    ''' and then each array before iterating.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ShoppingCartItemTekstregels

        Private regelsField() As ShoppingCartItemTekstregelsRegel

        Private propertiesField() As ShoppingCartItemTekstregelsProperty

        Public Property Regels() As ShoppingCartItemTekstregelsRegel()
            Get
                Return Me.regelsField
            End Get
            Set
                Me.regelsField = value
            End Set
        End Property

        Public Property Properties() As ShoppingCartItemTekstregelsProperty()
            Get
                Return Me.propertiesField
            End Get
            Set
                Me.propertiesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One cart line: article identifiers, a description, three separate price Decimals, an Integer
    ''' Punten, a Decimal Aantal, and Kenteken, SyncID and Tekstregels. No total is computed here. A
    ''' caller multiplying a Nettoprijs of 12.50 by an Aantal of 3 gets exactly 37.50 because both
    ''' operands are Decimal.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ShoppingCartItemBase

        Private artikelnrField As String

        Private artikelgroepField As Integer

        Private internArtikelnrField As Integer

        Private omschrijvingField As String

        ''' <summary>
        ''' Nettoprijs, Brutoprijs and VastePrijs are stored independently, so assigning one never
        ''' adjusts the others.
        ''' </summary>
        Private nettoprijsField As Decimal

        Private brutoprijsField As Decimal

        Private puntenField As Integer

        Private vastePrijsField As Decimal

        Private aantalField As Decimal

        Private kentekenField As String

        ''' <summary>
        ''' SyncID is treated as an opaque string; this class enforces no format, generation or
        ''' uniqueness for it.
        ''' </summary>
        Private syncIDField As String

        Private tekstregelsField As ShoppingCartItemTekstregels

        Public Property Artikelnr() As String
            Get
                Return Me.artikelnrField
            End Get
            Set
                Me.artikelnrField = value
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

        Public Property InternArtikelnr() As Integer
            Get
                Return Me.internArtikelnrField
            End Get
            Set
                Me.internArtikelnrField = value
            End Set
        End Property

        Public Property Omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set
                Me.omschrijvingField = value
            End Set
        End Property

        Public Property Nettoprijs() As Decimal
            Get
                Return Me.nettoprijsField
            End Get
            Set
                Me.nettoprijsField = value
            End Set
        End Property

        Public Property Brutoprijs() As Decimal
            Get
                Return Me.brutoprijsField
            End Get
            Set
                Me.brutoprijsField = value
            End Set
        End Property

        Public Property Punten() As Integer
            Get
                Return Me.puntenField
            End Get
            Set
                Me.puntenField = value
            End Set
        End Property

        Public Property VastePrijs() As Decimal
            Get
                Return Me.vastePrijsField
            End Get
            Set
                Me.vastePrijsField = value
            End Set
        End Property

        Public Property Aantal() As Decimal
            Get
                Return Me.aantalField
            End Get
            Set
                Me.aantalField = value
            End Set
        End Property

        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        Public Property SyncID() As String
            Get
                Return Me.syncIDField
            End Get
            Set
                Me.syncIDField = value
            End Set
        End Property

        Public Property Tekstregels() As ShoppingCartItemTekstregels
            Get
                Return Me.tekstregelsField
            End Get
            Set
                Me.tekstregelsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One StockAmount per Branch with an IsDefault flag. In ItemInfo.StockInfo several entries may
    ''' carry IsDefault True, or none may, so a reader picking the default entry must handle both
    ''' cases.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class StockInfo

        Private branchField As Integer

        ''' <summary>
        ''' StockAmount is a Decimal, so fractional amounts fit, and nothing rejects a negative
        ''' value.
        ''' </summary>
        Private stockAmountField As Decimal

        Private isDefaultField As Boolean

        Public Property Branch() As Integer
            Get
                Return Me.branchField
            End Get
            Set
                Me.branchField = value
            End Set
        End Property

        Public Property StockAmount() As Decimal
            Get
                Return Me.stockAmountField
            End Get
            Set
                Me.stockAmountField = value
            End Set
        End Property

        Public Property IsDefault() As Boolean
            Get
                Return Me.isDefaultField
            End Get
            Set
                Me.isDefaultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes an item with identifiers, group and brand data, an EANcode string, two prices, a
    ''' DeliveryTime date and a StockInfo array. EANcode is a String, so leading zeros survive: held
    ''' as a number, 0123456789012 would lose its first digit.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ItemInfo

        Private internalItemNrField As Integer

        Private itemNrField As String

        Private itemGroupField As Integer

        Private itemCountField As Decimal

        Private itemGroupDescriptionField As String

        Private descriptionField As String

        Private eANcodeField As String

        Private tecDocBrandNrField As Integer

        Private brandField As String

        Private stockInfoField() As StockInfo

        Private netPriceField As Decimal

        Private grossPriceField As Decimal

        ''' <summary>
        ''' Date comparisons use ticks and ignore Kind, so a Utc DeliveryTime compared with a local
        ''' Date.Now is off by the local UTC offset.
        ''' </summary>
        Private deliveryTimeField As Date

        Public Property InternalItemNr() As Integer
            Get
                Return Me.internalItemNrField
            End Get
            Set
                Me.internalItemNrField = value
            End Set
        End Property

        Public Property ItemNr() As String
            Get
                Return Me.itemNrField
            End Get
            Set
                Me.itemNrField = value
            End Set
        End Property

        Public Property ItemGroup() As Integer
            Get
                Return Me.itemGroupField
            End Get
            Set
                Me.itemGroupField = value
            End Set
        End Property

        Public Property ItemCount() As Decimal
            Get
                Return Me.itemCountField
            End Get
            Set
                Me.itemCountField = value
            End Set
        End Property

        Public Property ItemGroupDescription() As String
            Get
                Return Me.itemGroupDescriptionField
            End Get
            Set
                Me.itemGroupDescriptionField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property

        Public Property EANcode() As String
            Get
                Return Me.eANcodeField
            End Get
            Set
                Me.eANcodeField = value
            End Set
        End Property

        Public Property TecDocBrandNr() As Integer
            Get
                Return Me.tecDocBrandNrField
            End Get
            Set
                Me.tecDocBrandNrField = value
            End Set
        End Property

        Public Property Brand() As String
            Get
                Return Me.brandField
            End Get
            Set
                Me.brandField = value
            End Set
        End Property

        ''' <summary>
        ''' The property shares its name with its element type, and XmlSerializer names the wrapper
        ''' after the property and each item after the type. The array is therefore written as a
        ''' StockInfo element holding StockInfo child elements.
        ''' </summary>
        Public Property StockInfo() As StockInfo()
            Get
                Return Me.stockInfoField
            End Get
            Set
                Me.stockInfoField = value
            End Set
        End Property

        Public Property NetPrice() As Decimal
            Get
                Return Me.netPriceField
            End Get
            Set
                Me.netPriceField = value
            End Set
        End Property

        Public Property GrossPrice() As Decimal
            Get
                Return Me.grossPriceField
            End Get
            Set
                Me.grossPriceField = value
            End Set
        End Property

        Public Property DeliveryTime() As Date
            Get
                Return Me.deliveryTimeField
            End Get
            Set
                Me.deliveryTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An Integer ID with two strings; no other class in this namespace refers to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class ShopModuleBase

        Private idField As Integer

        Private naamField As String

        Private omschrijvingField As String

        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Naam() As String
            Get
                Return Me.naamField
            End Get
            Set
                Me.naamField = value
            End Set
        End Property

        Public Property Omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set
                Me.omschrijvingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a branch by number, three name strings, a ShowStock flag and an OrderEmail string.
    ''' CustomerModel.BranchNumber and StockInfo.Branch are plain Integers as well, and no object
    ''' reference connects them to a BranchModel. Matching them is a numeric lookup done by callers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class BranchModel

        Private branchNumberField As Integer

        Private branchNameField As String

        Private branchNameShortField As String

        Private branchNameAbbreviatedField As String

        Private showStockField As Boolean

        ''' <summary>
        ''' OrderEmail is stored as given, with no format check, and is omitted from the XML when
        ''' Nothing.
        ''' </summary>
        Private orderEmailField As String

        Public Property BranchNumber() As Integer
            Get
                Return Me.branchNumberField
            End Get
            Set
                Me.branchNumberField = value
            End Set
        End Property

        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set
                Me.branchNameField = value
            End Set
        End Property

        Public Property BranchNameShort() As String
            Get
                Return Me.branchNameShortField
            End Get
            Set
                Me.branchNameShortField = value
            End Set
        End Property

        Public Property BranchNameAbbreviated() As String
            Get
                Return Me.branchNameAbbreviatedField
            End Get
            Set
                Me.branchNameAbbreviatedField = value
            End Set
        End Property

        Public Property ShowStock() As Boolean
            Get
                Return Me.showStockField
            End Get
            Set
                Me.showStockField = value
            End Set
        End Property

        Public Property OrderEmail() As String
            Get
                Return Me.orderEmailField
            End Get
            Set
                Me.orderEmailField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a user's ID, Username, Password, an Integer AccessLevel and a CardNumber string. When
    ''' set, each string is written as element text like any other property. AccessLevel is accepted
    ''' at any Integer value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class UserModel

        Private userIDField As Integer

        Private usernameField As String

        Private passwordField As String

        Private accessLevelField As Integer

        ''' <summary>
        ''' CardNumber is a String here but an Integer on CustomerModel. Integer.Parse throws on
        ''' non-digits or values beyond 2,147,483,647, and leading zeros are dropped, so "007"
        ''' becomes 7.
        ''' </summary>
        Private cardNumberField As String

        Public Property UserID() As Integer
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property

        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        Public Property AccessLevel() As Integer
            Get
                Return Me.accessLevelField
            End Get
            Set
                Me.accessLevelField = value
            End Set
        End Property

        Public Property CardNumber() As String
            Get
                Return Me.cardNumberField
            End Get
            Set
                Me.cardNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A region record with an Integer RegionId and two strings, referenced from
    ''' CustomerModel.Region.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class CustomerRegion

        Private regionIdField As Integer

        Private descriptionField As String

        Private accountManagerField As String

        Public Property RegionId() As Integer
            Get
                Return Me.regionIdField
            End Get
            Set
                Me.regionIdField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property

        Public Property AccountManager() As String
            Get
                Return Me.accountManagerField
            End Get
            Set
                Me.accountManagerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A customer type record with an Integer Id and a Description, referenced from
    ''' CustomerModel.CustomerType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class CustomerType

        Private idField As Integer

        Private descriptionField As String

        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Aggregates a customer's contact and address strings, numeric and flag settings, and
    ''' references to a CustomerType, a CustomerRegion and a UserModel array. Region and
    ''' CustomerType start as Nothing. An expression such as customer.Region.Description therefore
    ''' throws NullReferenceException unless the XML supplied a Region.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://shopportal.example/")>  _
    Public Class CustomerModel

        Private customerNumberField As Integer

        Private descriptionField As String

        ''' <summary>
        ''' A single UserID sits alongside the Users array, and nothing requires it to match the
        ''' UserID of any UserModel in that array.
        ''' </summary>
        Private userIDField As Integer

        Private branchNumberField As Integer

        Private activeField As Boolean

        Private nameField As String

        Private contactField As String

        Private phoneField As String

        Private faxField As String

        Private mobileField As String

        Private emailField As String

        Private streetNameField As String

        ''' <summary>
        ''' House numbers are strings, so values such as 12A fit. Sorting them as text puts "10"
        ''' before "9".
        ''' </summary>
        Private houseNumberField As String

        Private postalCodeField As String

        Private cityField As String

        Private countryField As String

        Private shortNameField As String

        Private customerTypeField As CustomerType

        Private creditPeriodField As Integer

        Private vATField As Boolean

        Private currencyCodeField As String

        ''' <summary>
        ''' MoneyRate is stored independently of CurrencyCode. Its default of 0 also stands for a
        ''' rate that was never sent, so any calculation dividing by it must check for zero first.
        ''' </summary>
        Private moneyRateField As Decimal

        Private cardNumberField As Integer

        Private regionField As CustomerRegion

        ''' <summary>
        ''' Received users keep the order of their XML elements. An absent Users element leaves this
        ''' Nothing rather than an empty array.
        ''' </summary>
        Private usersField() As UserModel

        Public Property CustomerNumber() As Integer
            Get
                Return Me.customerNumberField
            End Get
            Set
                Me.customerNumberField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property

        Public Property UserID() As Integer
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property

        Public Property BranchNumber() As Integer
            Get
                Return Me.branchNumberField
            End Get
            Set
                Me.branchNumberField = value
            End Set
        End Property

        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Contact() As String
            Get
                Return Me.contactField
            End Get
            Set
                Me.contactField = value
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
            End Set
        End Property

        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property StreetName() As String
            Get
                Return Me.streetNameField
            End Get
            Set
                Me.streetNameField = value
            End Set
        End Property

        Public Property HouseNumber() As String
            Get
                Return Me.houseNumberField
            End Get
            Set
                Me.houseNumberField = value
            End Set
        End Property

        Public Property PostalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
            End Set
        End Property

        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property

        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property

        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property

        Public Property CustomerType() As CustomerType
            Get
                Return Me.customerTypeField
            End Get
            Set
                Me.customerTypeField = value
            End Set
        End Property

        Public Property CreditPeriod() As Integer
            Get
                Return Me.creditPeriodField
            End Get
            Set
                Me.creditPeriodField = value
            End Set
        End Property

        Public Property VAT() As Boolean
            Get
                Return Me.vATField
            End Get
            Set
                Me.vATField = value
            End Set
        End Property

        Public Property CurrencyCode() As String
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property

        Public Property MoneyRate() As Decimal
            Get
                Return Me.moneyRateField
            End Get
            Set
                Me.moneyRateField = value
            End Set
        End Property

        Public Property CardNumber() As Integer
            Get
                Return Me.cardNumberField
            End Get
            Set
                Me.cardNumberField = value
            End Set
        End Property

        Public Property Region() As CustomerRegion
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
            End Set
        End Property

        Public Property Users() As UserModel()
            Get
                Return Me.usersField
            End Get
            Set
                Me.usersField = value
            End Set
        End Property
    End Class

End Namespace

' Defines the XML messages for the opvragenKeurmeester, opvragenMeldingAfkeuring,
' opvragenMeldingGoedkeuring and opvragenTechnischeGegevensTbvKeuringsinstantie calls, and the
' answer classes ending in Antw for the first three. Every class is a plain container of private
' fields behind get/set properties with no logic, so all behaviour comes from the
' System.Xml.Serialization attributes. Those attributes put the types in one XML namespace, write
' Referentie as an attribute instead of a child element, fix the schema type of dates, times and
' numeric text, and wrap arrays in named item elements. Members that may be absent are paired with
' an ignored Boolean Specified flag, which the serializer reads to decide whether to write the
' element and sets when it finds one. Option Strict Off allows implicit narrowing conversions and
' late binding in this file.
Option Strict Off
Option Explicit On

Namespace RDC.EKIAPK

	''' <summary>
	''' Request message whose root element has RDCNummer, PasnummerKeurmeester and
	''' PincodeKeurmeester as child elements and Referentie as an attribute. AnonymousType means the
	''' element has no named schema type of its own. Serializable lets runtime formatters serialize
	''' the private fields, so renaming a field can matter there even when the XML does not change.
	''' DebuggerStepThrough makes the debugger step over these property bodies.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenKeurmeester

		''' <summary>
		''' The element is typed nonNegativeInteger but the value is kept as a String. The number
		''' therefore travels as text, and this class applies no numeric range or format check to
		''' it.
		''' </summary>
		Private rDCNummerField As String

		''' <summary>
		''' If this or any other String member here is left as Nothing, the serializer writes no
		''' element for it at all, not an empty element.
		''' </summary>
		Private pasnummerKeurmeesterField As String

		''' <summary>
		''' Sent next to PasnummerKeurmeester. The class does not check that both, or either, are
		''' filled before the message is serialized.
		''' </summary>
		Private pincodeKeurmeesterField As String

		''' <summary>
		''' Backs Referentie, which is written as an XML attribute on the message element. As an
		''' attribute it appears on the opening tag wherever it is declared, and Nothing leaves the
		''' attribute out.
		''' </summary>
		Private referentieField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property RDCNummer() As String
			Get
				Return Me.rDCNummerField
			End Get
			Set
				Me.rDCNummerField = value
			End Set
		End Property

         '''<remarks/>
        Public Property PasnummerKeurmeester() As String
            Get
                Return Me.pasnummerKeurmeesterField
            End Get
            Set
                Me.pasnummerKeurmeesterField = value
            End Set
        End Property
        '''<remarks/>
        Public Property PincodeKeurmeester() As String
            Get
                Return Me.pincodeKeurmeesterField
            End Get
            Set
                Me.pincodeKeurmeesterField = value
            End Set
        End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>
		Public Property Referentie() As String
			Get
				Return Me.referentieField
			End Get
			Set
				Me.referentieField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenKeurmeesterAntw

		''' <summary>
		''' Answer to opvragenKeurmeester. It holds the name parts, addresses, contact data, an end
		''' date and a list of BevoegdheidKeurmeester entries, plus the RDCNummer, pass number, pin
		''' code and Referentie members that the request also has.
		''' </summary>
		Private rDCNummerField As String

		Private geslachtsnaamKeurmeesterField As String

		Private voorvoegselsKeurmeesterField As String

		Private voorlettersKeurmeesterField As String

		''' <summary>
		''' Held apart from the separate name parts. Nothing in this class builds it from
		''' GeslachtsnaamKeurmeester, VoorvoegselsKeurmeester and VoorlettersKeurmeester, so it
		''' holds whatever the reply text contained.
		''' </summary>
		Private opgemaakteNaamKeurmeesterField As String

		Private pasnummerKeurmeesterField As String

		Private pincodeKeurmeesterField As String

		''' <summary>
		''' A Date with no Specified flag, so it is always written. If it was never set or was
		''' absent in the reply, it holds Date.MinValue. DataType date means only the date part goes
		''' into the XML and the time of day is dropped.
		''' </summary>
		Private einddatumKeurmeesterField As Date

		''' <summary>
		''' Both address members use the AdresKeurmeester type. Either one being Nothing leaves its
		''' element out of the XML.
		''' </summary>
		Private adresKeurmeesterField As AdresKeurmeester

		Private correspondentieAdresKeurmeesterField As AdresKeurmeester

		''' <summary>
		''' After deserialization this is Nothing if the reply had no BevoegdhedenKeurmeester
		''' wrapper. Otherwise it has one entry per BevoegdheidKeurmeester item inside the wrapper.
		''' </summary>
		Private bevoegdhedenKeurmeesterField() As opvragenKeurmeesterAntwBevoegdheidKeurmeester

		Private mobieleTelefoonnummerField As String

		Private emailAdresField As String

		''' <summary>
		''' Holds the RDWMelding element's text unchanged. No code in this class interprets it.
		''' </summary>
		Private rDWMeldingField As String


		''' <summary>
		''' Referentie is declared last, but because it is serialized as an attribute its position
		''' here does not place it after the child elements.
		''' </summary>
		Private referentieField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        ''' <summary>
        ''' Declares no XmlElement attribute, so the element name is taken from the property name
        ''' and the content is plain xs:string text.
        ''' </summary>
        Public Property GeslachtsnaamKeurmeester() As String
			Get
				Return Me.geslachtsnaamKeurmeesterField
			End Get
			Set
				Me.geslachtsnaamKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property VoorvoegselsKeurmeester() As String
			Get
				Return Me.voorvoegselsKeurmeesterField
			End Get
			Set
				Me.voorvoegselsKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property VoorlettersKeurmeester() As String
			Get
				Return Me.voorlettersKeurmeesterField
			End Get
			Set
				Me.voorlettersKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property OpgemaakteNaamKeurmeester() As String
			Get
				Return Me.opgemaakteNaamKeurmeesterField
			End Get
			Set
				Me.opgemaakteNaamKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property PasnummerKeurmeester() As String
			Get
				Return Me.pasnummerKeurmeesterField
			End Get
			Set
				Me.pasnummerKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property PincodeKeurmeester() As String
			Get
				Return Me.pincodeKeurmeesterField
			End Get
			Set
				Me.pincodeKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property EinddatumKeurmeester() As Date
			Get
				Return Me.einddatumKeurmeesterField
			End Get
			Set
				Me.einddatumKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property AdresKeurmeester() As AdresKeurmeester
			Get
				Return Me.adresKeurmeesterField
			End Get
			Set
				Me.adresKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property CorrespondentieAdresKeurmeester() As AdresKeurmeester
			Get
				Return Me.correspondentieAdresKeurmeesterField
			End Get
			Set
				Me.correspondentieAdresKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlArrayItemAttribute("BevoegdheidKeurmeester", IsNullable:=false)>  _
		Public Property BevoegdhedenKeurmeester() As opvragenKeurmeesterAntwBevoegdheidKeurmeester()
			Get
				Return Me.bevoegdhedenKeurmeesterField
			End Get
			Set
				Me.bevoegdhedenKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property MobieleTelefoonnummer() As String
			Get
				Return Me.mobieleTelefoonnummerField
			End Get
			Set
				Me.mobieleTelefoonnummerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property EmailAdres() As String
			Get
				Return Me.emailAdresField
			End Get
			Set
				Me.emailAdresField = value
			End Set
		End Property

		'''<remarks/>
		Public Property RDWMelding() As String
			Get
				Return Me.rDWMeldingField
			End Get
			Set
				Me.rDWMeldingField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property Referentie() As String
			Get
				Return Me.referentieField
			End Get
			Set
				Me.referentieField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenKeurmeesterAntwBevoegdheidKeurmeester

		''' <summary>
		''' One BevoegdheidKeurmeester item. No Specified flag accompanies this member, so the
		''' serializer has no switch to leave it out. An unset value is written as whatever the
		''' field's default is.
		''' </summary>
		Private soortBevoegdheidKeurmeesterField As SoortBevoegdheidKeurmeester

		''' <summary>
		''' The begin date and end date have no Specified flags, so both are always written. An
		''' unset one goes out as Date.MinValue's date part.
		''' </summary>
		Private begindatumBevoegdheidKeurmeesterField As Date

		Private einddatumBevoegdheidKeurmeesterField As Date

		''' <summary>
		''' Works together with HerorientdatumBevoegdheidKeurmeesterSpecified. When the flag is
		''' False the date element is skipped whatever this field holds, and when reading the
		''' serializer sets the flag True only if the element was present.
		''' </summary>
		Private herorientdatumBevoegdheidKeurmeesterField As Date

		''' <summary>
		''' Must be set to True by hand after assigning HerorientdatumBevoegdheidKeurmeester.
		''' Assigning the date alone leaves the flag False, so the date is silently left out of the
		''' output.
		''' </summary>
		Private herorientdatumBevoegdheidKeurmeesterFieldSpecified As Boolean

		''' <summary>
		''' Optional in the same way as the herorientdatum pair. Read
		''' EinddatumBlokkadeBevoegdheidKeurmeesterSpecified before trusting this value, because an
		''' absent element leaves it at Date.MinValue.
		''' </summary>
		Private einddatumBlokkadeBevoegdheidKeurmeesterField As Date

		Private einddatumBlokkadeBevoegdheidKeurmeesterFieldSpecified As Boolean

		''' <summary>
		''' A Decimal with no Specified flag, so it is always written. It reads 0 when the reply had
		''' no such element, and that cannot be told apart from a real 0.
		''' </summary>
		Private cusumstandKeuringsinstantieField As Decimal

		'''<remarks/>
		Public Property SoortBevoegdheidKeurmeester() As SoortBevoegdheidKeurmeester
			Get
				Return Me.soortBevoegdheidKeurmeesterField
			End Get
			Set
				Me.soortBevoegdheidKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property BegindatumBevoegdheidKeurmeester() As Date
			Get
				Return Me.begindatumBevoegdheidKeurmeesterField
			End Get
			Set
				Me.begindatumBevoegdheidKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property EinddatumBevoegdheidKeurmeester() As Date
			Get
				Return Me.einddatumBevoegdheidKeurmeesterField
			End Get
			Set
				Me.einddatumBevoegdheidKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property HerorientdatumBevoegdheidKeurmeester() As Date
			Get
				Return Me.herorientdatumBevoegdheidKeurmeesterField
			End Get
			Set
				Me.herorientdatumBevoegdheidKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property HerorientdatumBevoegdheidKeurmeesterSpecified() As Boolean
			Get
				Return Me.herorientdatumBevoegdheidKeurmeesterFieldSpecified
			End Get
			Set
				Me.herorientdatumBevoegdheidKeurmeesterFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property EinddatumBlokkadeBevoegdheidKeurmeester() As Date
			Get
				Return Me.einddatumBlokkadeBevoegdheidKeurmeesterField
			End Get
			Set
				Me.einddatumBlokkadeBevoegdheidKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property EinddatumBlokkadeBevoegdheidKeurmeesterSpecified() As Boolean
			Get
				Return Me.einddatumBlokkadeBevoegdheidKeurmeesterFieldSpecified
			End Get
			Set
				Me.einddatumBlokkadeBevoegdheidKeurmeesterFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		Public Property CusumstandKeuringsinstantie() As Decimal
			Get
				Return Me.cusumstandKeuringsinstantieField
			End Get
			Set
				Me.cusumstandKeuringsinstantieField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenMeldingAfkeuring

		''' <summary>
		''' Request for opvragenMeldingAfkeuring. It names the vehicle by Kenteken, Meldcode and
		''' Chassisnummer, and the reporting side by SoortErkenningKeuringsinstantie,
		''' KINummerMelding and RDCNummer, plus the pass number and pin code.
		''' </summary>
		Private kentekenField As String

		Private meldcodeField As String

		Private chassisnummerField As String

		''' <summary>
		''' No Specified flag accompanies SoortErkenningKeuringsinstantie in any class of this file,
		''' so the serializer offers no switch to omit it.
		''' </summary>
		Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie

		Private kINummerMeldingField As String

		''' <summary>
		''' Kept as text under the nonNegativeInteger schema type, as in the other messages, so no
		''' numeric conversion or range check happens here.
		''' </summary>
		Private rDCNummerField As String

		Private pasnummerKeurmeesterField As String

        ''' <summary>
        ''' This request carries PincodeKeurmeester, but opvragenMeldingGoedkeuring carries neither
        ''' this nor PasnummerKeurmeester. Code that fills both requests must treat them
        ''' differently.
        ''' </summary>
        Private pincodeKeurmeesterField As String

		Private referentieField As String

		'''<remarks/>
		Public Property Kenteken() As String
			Get
				Return Me.kentekenField
			End Get
			Set
				Me.kentekenField = value
			End Set
		End Property

		'''<remarks/>
		Public Property Meldcode() As String
			Get
				Return Me.meldcodeField
			End Get
			Set
				Me.meldcodeField = value
			End Set
		End Property

		'''<remarks/>
		Public Property Chassisnummer() As String
			Get
				Return Me.chassisnummerField
			End Get
			Set
				Me.chassisnummerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
			Get
				Return Me.soortErkenningKeuringsinstantieField
			End Get
			Set
				Me.soortErkenningKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		Public Property KINummerMelding() As String
			Get
				Return Me.kINummerMeldingField
			End Get
			Set
				Me.kINummerMeldingField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public Property RDCNummer() As String
			Get
				Return Me.rDCNummerField
			End Get
			Set
				Me.rDCNummerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property PasnummerKeurmeester() As String
			Get
				Return Me.pasnummerKeurmeesterField
			End Get
			Set
				Me.pasnummerKeurmeesterField = value
			End Set
		End Property

        Public Property PincodeKeurmeester() As String
            Get
                Return Me.pincodeKeurmeesterField
            End Get
            Set
                Me.pincodeKeurmeesterField = value
            End Set
        End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property Referentie() As String
			Get
				Return Me.referentieField
			End Get
			Set
				Me.referentieField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenMeldingAfkeuringAntw

		''' <summary>
		''' Answer for opvragenMeldingAfkeuring. It has the request's identifier members plus report
		''' date and time, VervaldatumKeuring, counter data, an added object, a VoertuigGebreken
		''' list, sample data, a quarantine end time and RDWMelding.
		''' </summary>
		Private kentekenField As String

		Private meldcodeField As String

		Private chassisnummerField As String

		Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie

		''' <summary>
		''' The report moment is split over two Date members. DataType date writes only the date
		''' part of MeldingsdatumKeuringsinstantie, and DataType time writes only the time of day of
		''' MeldingstijdKeuringsinstantie.
		''' </summary>
		Private meldingsdatumKeuringsinstantieField As Date

		''' <summary>
		''' Only the time of day of this value is carried in the XML. A caller that needs one
		''' combined moment must take the date from MeldingsdatumKeuringsinstantie and the time from
		''' here.
		''' </summary>
		Private meldingstijdKeuringsinstantieField As Date

		Private kINummerMeldingField As String

		Private rDCNummerField As String

		''' <summary>
		''' Optional date. It goes out only when VervaldatumKeuringSpecified is True, and after
		''' reading, that flag tells whether the reply contained it.
		''' </summary>
		Private vervaldatumKeuringField As Date

		Private vervaldatumKeuringFieldSpecified As Boolean

		''' <summary>
		''' Plain string with no XmlElement attribute, written as xs:string under the property name.
		''' </summary>
		Private transactiecodeErkenningField As String

		''' <summary>
		''' Tellerstand and GeenTeller are separate elements. This class lets both be set at once
		''' and leaves any choice between them to the code that fills or reads it.
		''' </summary>
		Private tellerstandField As TellerstandSpecificatie

		Private geenTellerField As [void]

		''' <summary>
		''' Uses a nested type of its own, opvragenMeldingAfkeuringAntwToegevoegdObject. The
		''' same-looking type in the Goedkeuring answer cannot be assigned here directly.
		''' </summary>
		Private toegevoegdObjectField As opvragenMeldingAfkeuringAntwToegevoegdObject

		''' <summary>
		''' Written as a VoertuigGebreken wrapper with one VoertuigGebrek element per entry.
		''' IsNullable False means entries are not written with xsi:nil, and Nothing for the whole
		''' array leaves the wrapper out.
		''' </summary>
		Private voertuigGebrekenField() As VoertuigGebrekRaadplegen

		Private pasnummerKeurmeesterField As String

		''' <summary>
		''' This answer has PincodeKeurmeester, whereas opvragenMeldingGoedkeuringAntw has only
		''' PasnummerKeurmeester.
		''' </summary>
		Private pincodeKeurmeesterField As String

        ''' <summary>
        ''' A separate member from KINummerMelding. Both are plain strings, and this class does not
        ''' relate them.
        ''' </summary>
        Private kINummerInrichtingField As String

		''' <summary>
		''' Uses the Adres type, not AdresKeurmeester as the answer to opvragenKeurmeester does.
		''' </summary>
		Private adresSteekproefField As Adres

		''' <summary>
		''' Optional. The value counts only when SteekproefKIIndicatorSpecified is True, and an
		''' absent element leaves this field at its default.
		''' </summary>
		Private steekproefKIIndicatorField As SteekproefKIIndicator

		Private steekproefKIIndicatorFieldSpecified As Boolean

		''' <summary>
		''' DataType time keeps only the time of day. Any date part in this Date is not carried, and
		''' after reading, the date part does not come from the XML.
		''' </summary>
		Private eindeQuarantaineTijdField As Date

		''' <summary>
		''' False by default, so EindeQuarantaineTijd is not written unless this is set True. After
		''' reading, it shows whether the reply contained the element.
		''' </summary>
		Private eindeQuarantaineTijdFieldSpecified As Boolean

		Private rDWMeldingField As String

		''' <summary>
		''' Serialized as an attribute on the answer element, like the request's Referentie.
		''' </summary>
		Private referentieField As String

		'''<remarks/>
		Public Property Kenteken() As String
			Get
				Return Me.kentekenField
			End Get
			Set
				Me.kentekenField = value
			End Set
		End Property

		Public Property Meldcode() As String
			Get
				Return Me.meldcodeField
			End Get
			Set
				Me.meldcodeField = value
			End Set
		End Property

		'''<remarks/>
		Public Property Chassisnummer() As String
			Get
				Return Me.chassisnummerField
			End Get
			Set
				Me.chassisnummerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
			Get
				Return Me.soortErkenningKeuringsinstantieField
			End Get
			Set
				Me.soortErkenningKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property MeldingsdatumKeuringsinstantie() As Date
			Get
				Return Me.meldingsdatumKeuringsinstantieField
			End Get
			Set
				Me.meldingsdatumKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
		Public Property MeldingstijdKeuringsinstantie() As Date
			Get
				Return Me.meldingstijdKeuringsinstantieField
			End Get
			Set
				Me.meldingstijdKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		Public Property KINummerMelding() As String
			Get
				Return Me.kINummerMeldingField
			End Get
			Set
				Me.kINummerMeldingField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public Property RDCNummer() As String
			Get
				Return Me.rDCNummerField
			End Get
			Set
				Me.rDCNummerField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property VervaldatumKeuring() As Date
			Get
				Return Me.vervaldatumKeuringField
			End Get
			Set
				Me.vervaldatumKeuringField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property VervaldatumKeuringSpecified() As Boolean
			Get
				Return Me.vervaldatumKeuringFieldSpecified
			End Get
			Set
				Me.vervaldatumKeuringFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		Public Property TransactiecodeErkenning() As String
			Get
				Return Me.transactiecodeErkenningField
			End Get
			Set
				Me.transactiecodeErkenningField = value
			End Set
		End Property

		Public Property Tellerstand() As TellerstandSpecificatie
			Get
				Return Me.tellerstandField
			End Get
			Set
				Me.tellerstandField = value
			End Set
		End Property

		Public Property GeenTeller() As [void]
			Get
				Return Me.geenTellerField
			End Get
			Set
				Me.geenTellerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property ToegevoegdObject() As opvragenMeldingAfkeuringAntwToegevoegdObject
			Get
				Return Me.toegevoegdObjectField
			End Get
			Set
				Me.toegevoegdObjectField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlArrayItemAttribute("VoertuigGebrek", IsNullable:=false)>  _
		Public Property VoertuigGebreken() As VoertuigGebrekRaadplegen()
			Get
				Return Me.voertuigGebrekenField
			End Get
			Set
				Me.voertuigGebrekenField = value
			End Set
		End Property

		'''<remarks/>
		Public Property PasnummerKeurmeester() As String
			Get
				Return Me.pasnummerKeurmeesterField
			End Get
			Set
				Me.pasnummerKeurmeesterField = value
			End Set
		End Property

        Public Property PincodeKeurmeester() As String
            Get
                Return Me.pincodeKeurmeesterField
            End Get
            Set
                Me.pincodeKeurmeesterField = value
            End Set
        End Property
		'''<remarks/>
		Public Property KINummerInrichting() As String
			Get
				Return Me.kINummerInrichtingField
			End Get
			Set
				Me.kINummerInrichtingField = value
			End Set
		End Property

		'''<remarks/>
		Public Property AdresSteekproef() As Adres
			Get
				Return Me.adresSteekproefField
			End Get
			Set
				Me.adresSteekproefField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SteekproefKIIndicator() As SteekproefKIIndicator
			Get
				Return Me.steekproefKIIndicatorField
			End Get
			Set
				Me.steekproefKIIndicatorField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SteekproefKIIndicatorSpecified() As Boolean
			Get
				Return Me.steekproefKIIndicatorFieldSpecified
			End Get
			Set
				Me.steekproefKIIndicatorFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
		Public Property EindeQuarantaineTijd() As Date
			Get
				Return Me.eindeQuarantaineTijdField
			End Get
			Set
				Me.eindeQuarantaineTijdField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property EindeQuarantaineTijdSpecified() As Boolean
			Get
				Return Me.eindeQuarantaineTijdFieldSpecified
			End Get
			Set
				Me.eindeQuarantaineTijdFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		Public Property RDWMelding() As String
			Get
				Return Me.rDWMeldingField
			End Get
			Set
				Me.rDWMeldingField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>
		Public Property Referentie() As String
			Get
				Return Me.referentieField
			End Get
			Set
				Me.referentieField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenMeldingAfkeuringAntwToegevoegdObject

		''' <summary>
		''' Added-object data nested in opvragenMeldingAfkeuringAntw. It has the same members as
		''' opvragenMeldingGoedkeuringAntwToegevoegdObject but is a distinct type, so moving data
		''' between the two needs a copy member by member.
		''' </summary>
		Private typeObjectToegevoegdField As String

		Private merkObjectToegevoegdField As String

		''' <summary>
		''' Optional through SoortToegestaanObjectToegevoegdSpecified. The element is written only
		''' when that flag is True, and it is set on reading only when the element was present.
		''' </summary>
		Private soortToegestaanObjectToegevoegdField As SoortToegestaanObject

		Private soortToegestaanObjectToegevoegdFieldSpecified As Boolean

		''' <summary>
		''' Typed nonNegativeInteger in the schema but stored as a String, so the content is passed
		''' through as text without numeric parsing.
		''' </summary>
		Private gasTankinhoudField As String

		'''<remarks/>
		Public Property TypeObjectToegevoegd() As String
			Get
				Return Me.typeObjectToegevoegdField
			End Get
			Set
				Me.typeObjectToegevoegdField = value
			End Set
		End Property

		'''<remarks/>
		Public Property MerkObjectToegevoegd() As String
			Get
				Return Me.merkObjectToegevoegdField
			End Get
			Set
				Me.merkObjectToegevoegdField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SoortToegestaanObjectToegevoegd() As SoortToegestaanObject
			Get
				Return Me.soortToegestaanObjectToegevoegdField
			End Get
			Set
				Me.soortToegestaanObjectToegevoegdField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SoortToegestaanObjectToegevoegdSpecified() As Boolean
			Get
				Return Me.soortToegestaanObjectToegevoegdFieldSpecified
			End Get
			Set
				Me.soortToegestaanObjectToegevoegdFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public Property GasTankinhoud() As String
			Get
				Return Me.gasTankinhoudField
			End Get
			Set
				Me.gasTankinhoudField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenMeldingGoedkeuring

		''' <summary>
		''' Request for opvragenMeldingGoedkeuring. It has the same vehicle and report identifiers
		''' and Referentie as opvragenMeldingAfkeuring, but no PasnummerKeurmeester or
		''' PincodeKeurmeester.
		''' </summary>
		Private kentekenField As String

		Private meldcodeField As String

		Private chassisnummerField As String

		Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie

		Private kINummerMeldingField As String

		''' <summary>
		''' Text under the nonNegativeInteger schema type. An empty or non-numeric string is not
		''' rejected by this class.
		''' </summary>
		Private rDCNummerField As String

		Private referentieField As String

		'''<remarks/>
		Public Property Kenteken() As String
			Get
				Return Me.kentekenField
			End Get
			Set
				Me.kentekenField = value
			End Set
		End Property

		'''<remarks/>
		Public Property Meldcode() As String
			Get
				Return Me.meldcodeField
			End Get
			Set
				Me.meldcodeField = value
			End Set
		End Property

		'''<remarks/>
		Public Property Chassisnummer() As String
			Get
				Return Me.chassisnummerField
			End Get
			Set
				Me.chassisnummerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
			Get
				Return Me.soortErkenningKeuringsinstantieField
			End Get
			Set
				Me.soortErkenningKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		Public Property KINummerMelding() As String
			Get
				Return Me.kINummerMeldingField
			End Get
			Set
				Me.kINummerMeldingField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public Property RDCNummer() As String
			Get
				Return Me.rDCNummerField
			End Get
			Set
				Me.rDCNummerField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property Referentie() As String
			Get
				Return Me.referentieField
			End Get
			Set
				Me.referentieField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenMeldingGoedkeuringAntw

		''' <summary>
		''' Answer for opvragenMeldingGoedkeuring. It has the same layout as
		''' opvragenMeldingAfkeuringAntw, with SoortMeldingKeuringsinstantie and its Specified flag
		''' added and PincodeKeurmeester absent.
		''' </summary>
		Private kentekenField As String

		Private meldcodeField As String

		Private chassisnummerField As String

		Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie

		''' <summary>
		''' As in the Afkeuring answer, the date and time of the report are split across this member
		''' and MeldingstijdKeuringsinstantie, each keeping only its own part.
		''' </summary>
		Private meldingsdatumKeuringsinstantieField As Date

		Private meldingstijdKeuringsinstantieField As Date

		''' <summary>
		''' Present only in this answer. It is written only when
		''' SoortMeldingKeuringsinstantieSpecified is True, and reading sets that flag only if the
		''' element appeared.
		''' </summary>
		Private soortMeldingKeuringsinstantieField As SoortMeldingKeuringsinstantie

		Private soortMeldingKeuringsinstantieFieldSpecified As Boolean

		Private kINummerMeldingField As String

		Private rDCNummerField As String

		''' <summary>
		''' Optional date paired with VervaldatumKeuringSpecified. Check the flag first, because an
		''' absent element leaves this at Date.MinValue.
		''' </summary>
		Private vervaldatumKeuringField As Date

		Private vervaldatumKeuringFieldSpecified As Boolean

		Private transactiecodeErkenningField As String

		''' <summary>
		''' As in the Afkeuring answer, Tellerstand and GeenTeller can both be set. This class
		''' enforces no either-or between them.
		''' </summary>
		Private tellerstandField As TellerstandSpecificatie

		Private geenTellerField As [void]

		''' <summary>
		''' Typed as opvragenMeldingGoedkeuringAntwToegevoegdObject, defined further down.
		''' </summary>
		Private toegevoegdObjectField As opvragenMeldingGoedkeuringAntwToegevoegdObject

		''' <summary>
		''' Same wrapper and item naming as the Afkeuring answer: a VoertuigGebreken element with
		''' VoertuigGebrek children, left out entirely when the array is Nothing.
		''' </summary>
		Private voertuigGebrekenField() As VoertuigGebrekRaadplegen

		Private pasnummerKeurmeesterField As String

		Private kINummerInrichtingField As String

		''' <summary>
		''' Adres, SteekproefKIIndicator and EindeQuarantaineTijd follow the same optional rules as
		''' in opvragenMeldingAfkeuringAntw.
		''' </summary>
		Private adresSteekproefField As Adres

		Private steekproefKIIndicatorField As SteekproefKIIndicator

		Private steekproefKIIndicatorFieldSpecified As Boolean

		''' <summary>
		''' Only the time of day is carried, and only while EindeQuarantaineTijdSpecified is True.
		''' </summary>
		Private eindeQuarantaineTijdField As Date

		Private eindeQuarantaineTijdFieldSpecified As Boolean

		Private rDWMeldingField As String

		Private referentieField As String

		'''<remarks/>
		Public Property Kenteken() As String
			Get
				Return Me.kentekenField
			End Get
			Set
				Me.kentekenField = value
			End Set
		End Property

		Public Property Meldcode() As String
			Get
				Return Me.meldcodeField
			End Get
			Set
				Me.meldcodeField = value
			End Set
		End Property

		'''<remarks/>
		Public Property Chassisnummer() As String
			Get
				Return Me.chassisnummerField
			End Get
			Set
				Me.chassisnummerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
			Get
				Return Me.soortErkenningKeuringsinstantieField
			End Get
			Set
				Me.soortErkenningKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property MeldingsdatumKeuringsinstantie() As Date
			Get
				Return Me.meldingsdatumKeuringsinstantieField
			End Get
			Set
				Me.meldingsdatumKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
		Public Property MeldingstijdKeuringsinstantie() As Date
			Get
				Return Me.meldingstijdKeuringsinstantieField
			End Get
			Set
				Me.meldingstijdKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SoortMeldingKeuringsinstantie() As SoortMeldingKeuringsinstantie
			Get
				Return Me.soortMeldingKeuringsinstantieField
			End Get
			Set
				Me.soortMeldingKeuringsinstantieField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SoortMeldingKeuringsinstantieSpecified() As Boolean
			Get
				Return Me.soortMeldingKeuringsinstantieFieldSpecified
			End Get
			Set
				Me.soortMeldingKeuringsinstantieFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		Public Property KINummerMelding() As String
			Get
				Return Me.kINummerMeldingField
			End Get
			Set
				Me.kINummerMeldingField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public Property RDCNummer() As String
			Get
				Return Me.rDCNummerField
			End Get
			Set
				Me.rDCNummerField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property VervaldatumKeuring() As Date
			Get
				Return Me.vervaldatumKeuringField
			End Get
			Set
				Me.vervaldatumKeuringField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property VervaldatumKeuringSpecified() As Boolean
			Get
				Return Me.vervaldatumKeuringFieldSpecified
			End Get
			Set
				Me.vervaldatumKeuringFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		Public Property TransactiecodeErkenning() As String
			Get
				Return Me.transactiecodeErkenningField
			End Get
			Set
				Me.transactiecodeErkenningField = value
			End Set
		End Property

		Public Property Tellerstand() As TellerstandSpecificatie
			Get
				Return Me.tellerstandField
			End Get
			Set
				Me.tellerstandField = value
			End Set
		End Property

		Public Property GeenTeller() As [void]
			Get
				Return Me.geenTellerField
			End Get
			Set
				Me.geenTellerField = value
			End Set
		End Property

		'''<remarks/>
		Public Property ToegevoegdObject() As opvragenMeldingGoedkeuringAntwToegevoegdObject
			Get
				Return Me.toegevoegdObjectField
			End Get
			Set
				Me.toegevoegdObjectField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlArrayItemAttribute("VoertuigGebrek", IsNullable:=false)>  _
		Public Property VoertuigGebreken() As VoertuigGebrekRaadplegen()
			Get
				Return Me.voertuigGebrekenField
			End Get
			Set
				Me.voertuigGebrekenField = value
			End Set
		End Property

		'''<remarks/>
		Public Property PasnummerKeurmeester() As String
			Get
				Return Me.pasnummerKeurmeesterField
			End Get
			Set
				Me.pasnummerKeurmeesterField = value
			End Set
		End Property

		'''<remarks/>
		Public Property KINummerInrichting() As String
			Get
				Return Me.kINummerInrichtingField
			End Get
			Set
				Me.kINummerInrichtingField = value
			End Set
		End Property

		'''<remarks/>
		Public Property AdresSteekproef() As Adres
			Get
				Return Me.adresSteekproefField
			End Get
			Set
				Me.adresSteekproefField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SteekproefKIIndicator() As SteekproefKIIndicator
			Get
				Return Me.steekproefKIIndicatorField
			End Get
			Set
				Me.steekproefKIIndicatorField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SteekproefKIIndicatorSpecified() As Boolean
			Get
				Return Me.steekproefKIIndicatorFieldSpecified
			End Get
			Set
				Me.steekproefKIIndicatorFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
		Public Property EindeQuarantaineTijd() As Date
			Get
				Return Me.eindeQuarantaineTijdField
			End Get
			Set
				Me.eindeQuarantaineTijdField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property EindeQuarantaineTijdSpecified() As Boolean
			Get
				Return Me.eindeQuarantaineTijdFieldSpecified
			End Get
			Set
				Me.eindeQuarantaineTijdFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		Public Property RDWMelding() As String
			Get
				Return Me.rDWMeldingField
			End Get
			Set
				Me.rDWMeldingField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property Referentie() As String
			Get
				Return Me.referentieField
			End Get
			Set
				Me.referentieField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenMeldingGoedkeuringAntwToegevoegdObject

		''' <summary>
		''' Nested added-object data for the Goedkeuring answer. Its members and Specified handling
		''' match opvragenMeldingAfkeuringAntwToegevoegdObject.
		''' </summary>
		Private typeObjectToegevoegdField As String

		Private merkObjectToegevoegdField As String

		''' <summary>
		''' Written only when SoortToegestaanObjectToegevoegdSpecified is True. Assigning this value
		''' alone does not set the flag.
		''' </summary>
		Private soortToegestaanObjectToegevoegdField As SoortToegestaanObject

		Private soortToegestaanObjectToegevoegdFieldSpecified As Boolean

		''' <summary>
		''' Text under the nonNegativeInteger schema type, passed through unparsed.
		''' </summary>
		Private gasTankinhoudField As String

		'''<remarks/>
		Public Property TypeObjectToegevoegd() As String
			Get
				Return Me.typeObjectToegevoegdField
			End Get
			Set
				Me.typeObjectToegevoegdField = value
			End Set
		End Property

		'''<remarks/>
		Public Property MerkObjectToegevoegd() As String
			Get
				Return Me.merkObjectToegevoegdField
			End Get
			Set
				Me.merkObjectToegevoegdField = value
			End Set
		End Property

		'''<remarks/>
		Public Property SoortToegestaanObjectToegevoegd() As SoortToegestaanObject
			Get
				Return Me.soortToegestaanObjectToegevoegdField
			End Get
			Set
				Me.soortToegestaanObjectToegevoegdField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SoortToegestaanObjectToegevoegdSpecified() As Boolean
			Get
				Return Me.soortToegestaanObjectToegevoegdFieldSpecified
			End Get
			Set
				Me.soortToegestaanObjectToegevoegdFieldSpecified = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public Property GasTankinhoud() As String
			Get
				Return Me.gasTankinhoudField
			End Get
			Set
				Me.gasTankinhoudField = value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
	Public Class opvragenTechnischeGegevensTbvKeuringsinstantie

		''' <summary>
		''' Request for opvragenTechnischeGegevensTbvKeuringsinstantie. It carries RDCNummer,
		''' KINummerMelding, Kenteken and Meldcode with Referentie as an attribute, and has no
		''' Chassisnummer or SoortErkenningKeuringsinstantie.
		''' </summary>
		Private rDCNummerField As String

		Private kINummerMeldingField As String

		Private kentekenField As String

		Private meldcodeField As String

		Private referentieField As String

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>
		Public Property RDCNummer() As String
			Get
				Return Me.rDCNummerField
			End Get
			Set
				Me.rDCNummerField = value
			End Set
		End Property

		''' <summary>
		''' No XmlElement attribute, so KINummerMelding, Kenteken and Meldcode are plain xs:string
		''' elements named after their properties. Each is left out when Nothing.
		''' </summary>
		Public Property KINummerMelding() As String
			Get
				Return Me.kINummerMeldingField
			End Get
			Set
				Me.kINummerMeldingField = value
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

		Public Property Meldcode() As String
			Get
				Return Me.meldcodeField
			End Get
			Set
				Me.meldcodeField = value
			End Set
		End Property

		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>
		Public Property Referentie() As String
			Get
				Return Me.referentieField
			End Get
			Set
				Me.referentieField = value
			End Set
		End Property
	End Class


End Namespace

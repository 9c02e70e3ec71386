' Defines XML-serializable data classes in one namespace, each holding strings, dates and times,
' decimals, enum codes and nested objects. Every getter and setter only reads or writes a private
' backing field, with no checks, so all behaviour comes from the System.Xml.Serialization
' attributes on the classes and properties. XmlSerializer walks the public properties and writes a
' child element for each one, except the few marked XmlAttribute. Optional value-type members have
' companion Boolean properties ending in Specified, and a caller must set that flag next to the
' value for it to be written. opvragenKeuringsinstantieAntw reaches ErkenningenErkenning through
' its Erkenningen array.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RDC.EKIAPK
    
    ''' <summary>
    ''' Holds the fields serialized for one opvoerenMeldingAfkeuringAPKAntw element. AnonymousType
    ''' makes XmlSerializer treat the class as an anonymous schema type in the namespace given on
    ''' the attribute, so no type name is emitted for it. Serializable lets runtime serializers copy
    ''' the private fields. DebuggerStepThrough makes the debugger step over the accessor bodies.
    ''' The serializer writes the public properties in declaration order, so moving a property
    ''' changes the element order in the XML it produces.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvoerenMeldingAfkeuringAPKAntw
        
        ''' <summary>
        ''' Reference-typed fields like this one start as Nothing. XmlSerializer leaves out the
        ''' element for a property whose value is Nothing, so a String that was never set does not
        ''' appear in the output at all.
        ''' </summary>
        Private kentekenField As String
        
        Private meldcodeField As String
        
        ''' <summary>
        ''' This enum field has no Specified companion in this class, so it is always serialized. If
        ''' it is never assigned, it holds the enum's zero value, and the name of that member is
        ''' written rather than the element being left out.
        ''' </summary>
        Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie
        
        ''' <summary>
        ''' The meldingsdatum and meldingstijd fields have no Specified flags here, so both are
        ''' always emitted. An instance that was never filled writes Date.MinValue, formatted by the
        ''' date or time DataType on its property.
        ''' </summary>
        Private meldingsdatumKeuringsinstantieField As Date
        
        Private meldingstijdKeuringsinstantieField As Date
        
        Private soortMeldingKeuringsinstantieField As SoortMeldingKeuringsinstantie
        
        Private kINummerMeldingField As String
        
        Private rDCNummerField As String
        
        ''' <summary>
        ''' Written only while vervaldatumKeuringFieldSpecified is True, whatever date it holds. On
        ''' reading, the serializer sets that flag to True when the element was present. The flag is
        ''' therefore the only way to tell an absent date from a Date.MinValue that was actually
        ''' sent.
        ''' </summary>
        Private vervaldatumKeuringField As Date
        
        Private vervaldatumKeuringFieldSpecified As Boolean
        
        Private transactiecodeErkenningField As String
        
        Private tellerstandField As TellerstandSpecificatie
        
        ''' <summary>
        ''' The tellerstand and geenTeller fields are independent. Nothing in this class checks
        ''' which of the two is filled; each one is serialized through its own property by the usual
        ''' rules.
        ''' </summary>
        Private geenTellerField As [void]
        
        Private voertuigGebrekenField As VoertuigGebreken
        
        ''' <summary>
        ''' This enum is paired with redenNietUitlezenVerbruikFieldSpecified, which starts False.
        ''' The reason element is therefore omitted until a caller sets the flag, even when a
        ''' non-zero enum value has been assigned.
        ''' </summary>
        Private redenNietUitlezenVerbruikField As RedenNietUitlezenVerbruik
        
        Private redenNietUitlezenVerbruikFieldSpecified As Boolean
        
        Private pasnummerKeurmeesterField As String
        
        Private pincodeKeurmeesterField As String
        
        ''' <summary>
        ''' Starts as the Onbekend member with a False Specified flag. A new instance, including one
        ''' the serializer constructs while reading, carries that member but omits the element until
        ''' StatusCusumKeurmeesterSpecified is set. When the element is present in the XML being
        ''' read, both this field and the flag are overwritten.
        ''' </summary>
        Private statusCusumKeurmeesterField As StatusCusumKeurmeester = StatusCusumKeurmeester.Onbekend
        
        Private statusCusumKeurmeesterFieldSpecified As Boolean = false
        
        Private kINummerInrichtingField As String
        
        ''' <summary>
        ''' This enum has an optional flag like the other Specified pairs, so a value left at the
        ''' enum's zero member is not written unless the flag says so.
        ''' </summary>
        Private steekproefKIIndicatorField As SteekproefKIIndicator
        
        Private steekproefKIIndicatorFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holds only a time of day on the wire and is optional through
        ''' eindeQuarantaineTijdFieldSpecified. When the flag is False, this Date is ignored during
        ''' writing.
        ''' </summary>
        Private eindeQuarantaineTijdField As Date
        
        Private eindeQuarantaineTijdFieldSpecified As Boolean
        
        Private rDWMeldingField As String
        
        ''' <summary>
        ''' There is no Specified flag, so this value is always written as an XML attribute. The
        ''' zero member of the enum is used when it was never set.
        ''' </summary>
        Private indicatieLichtZwaarField As IndicatieLichtZwaar
        
        Private referentieField As String
        
        ''' <summary>
        ''' Every property in this class passes straight through to its field, with no validation,
        ''' trimming or normalising. A string is written exactly as assigned. An empty string still
        ''' produces an empty element; only Nothing makes the element disappear.
        ''' </summary>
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
        
        Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
            Get
                Return Me.soortErkenningKeuringsinstantieField
            End Get
            Set
                Me.soortErkenningKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date makes the serializer write only the calendar-day part of this Date and
        ''' drop any time component. A Date holding 15:45 on some day is written as just that day,
        ''' and reading it back gives that day at midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property MeldingsdatumKeuringsinstantie() As Date
            Get
                Return Me.meldingsdatumKeuringsinstantieField
            End Get
            Set
                Me.meldingsdatumKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType time writes only the time of day, and the date part of this Date is discarded
        ''' on output. A value holding 08:30:15 keeps only that time in the XML, so the day cannot
        ''' be recovered when the message is read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property MeldingstijdKeuringsinstantie() As Date
            Get
                Return Me.meldingstijdKeuringsinstantieField
            End Get
            Set
                Me.meldingstijdKeuringsinstantieField = value
            End Set
        End Property
        
        Public Property SoortMeldingKeuringsinstantie() As SoortMeldingKeuringsinstantie
            Get
                Return Me.soortMeldingKeuringsinstantieField
            End Get
            Set
                Me.soortMeldingKeuringsinstantieField = value
            End Set
        End Property
        
        Public Property KINummerMelding() As String
            Get
                Return Me.kINummerMeldingField
            End Get
            Set
                Me.kINummerMeldingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is typed nonNegativeInteger in the XML but held as a String, so no numeric
        ''' conversion happens in this code. A value such as 00123 stays as that text rather than
        ''' becoming 123, and no range is enforced when it is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both rules apply here: only the day is written, and only when
        ''' VervaldatumKeuringSpecified is True. Assigning a date without also setting the flag
        ''' leaves the element out of the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property VervaldatumKeuring() As Date
            Get
                Return Me.vervaldatumKeuringField
            End Get
            Set
                Me.vervaldatumKeuringField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer recognises the flag by its
        ''' name, which is the property name plus Specified, and checks it before writing
        ''' VervaldatumKeuring. If either property is renamed, the link breaks without any error and
        ''' the date is then always written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VervaldatumKeuringSpecified() As Boolean
            Get
                Return Me.vervaldatumKeuringFieldSpecified
            End Get
            Set
                Me.vervaldatumKeuringFieldSpecified = value
            End Set
        End Property
        
        Public Property TransactiecodeErkenning() As String
            Get
                Return Me.transactiecodeErkenningField
            End Get
            Set
                Me.transactiecodeErkenningField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds the nested counter object by reference. When it is Nothing, the element is
        ''' omitted; otherwise the serializer recurses into the public members of
        ''' TellerstandSpecificatie.
        ''' </summary>
        Public Property Tellerstand() As TellerstandSpecificatie
            Get
                Return Me.tellerstandField
            End Get
            Set
                Me.tellerstandField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized under its own element name next to Tellerstand. Whether GeenTeller produces
        ''' output depends only on its own value, not on whether Tellerstand is set.
        ''' </summary>
        Public Property GeenTeller() As [void]
            Get
                Return Me.geenTellerField
            End Get
            Set
                Me.geenTellerField = value
            End Set
        End Property
        
        Public Property VoertuigGebreken() As VoertuigGebreken
            Get
                Return Me.voertuigGebrekenField
            End Get
            Set
                Me.voertuigGebrekenField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning a value here does not change RedenNietUitlezenVerbruikSpecified. Code that
        ''' fills this property must set the flag as well, or the assigned reason is silently left
        ''' out of the XML.
        ''' </summary>
        Public Property RedenNietUitlezenVerbruik() As RedenNietUitlezenVerbruik
            Get
                Return Me.redenNietUitlezenVerbruikField
            End Get
            Set
                Me.redenNietUitlezenVerbruikField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reports after a read whether the reason element was present. A False result means the
        ''' enum property holds its zero member only as a default, not as a value that was received.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RedenNietUitlezenVerbruikSpecified() As Boolean
            Get
                Return Me.redenNietUitlezenVerbruikFieldSpecified
            End Get
            Set
                Me.redenNietUitlezenVerbruikFieldSpecified = value
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Setting this property leaves StatusCusumKeurmeesterSpecified untouched. Without that
        ''' flag the value, including the initial Onbekend, is never written.
        ''' </summary>
        Public Property StatusCusumKeurmeester() As StatusCusumKeurmeester
            Get
                Return Me.statusCusumKeurmeesterField
            End Get
            Set
                Me.statusCusumKeurmeesterField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Defaults to False through its field initializer. This is the one Specified flag in the
        ''' class with an explicit initial value, but the value matches what a Boolean field would
        ''' hold anyway.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusCusumKeurmeesterSpecified() As Boolean
            Get
                Return Me.statusCusumKeurmeesterFieldSpecified
            End Get
            Set
                Me.statusCusumKeurmeesterFieldSpecified = value
            End Set
        End Property
        
        Public Property KINummerInrichting() As String
            Get
                Return Me.kINummerInrichtingField
            End Get
            Set
                Me.kINummerInrichtingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other optional enums, this value is written only when
        ''' SteekproefKIIndicatorSpecified is True.
        ''' </summary>
        Public Property SteekproefKIIndicator() As SteekproefKIIndicator
            Get
                Return Me.steekproefKIIndicatorField
            End Get
            Set
                Me.steekproefKIIndicatorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' During reading, the serializer sets this flag to True exactly when the
        ''' SteekproefKIIndicator element appears in the input.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SteekproefKIIndicatorSpecified() As Boolean
            Get
                Return Me.steekproefKIIndicatorFieldSpecified
            End Get
            Set
                Me.steekproefKIIndicatorFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The time DataType and the Specified flag combine here. Only the time of day is written,
        ''' and only while EindeQuarantaineTijdSpecified is True; a Date holding 17:00 on any day is
        ''' written as that time alone.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property EindeQuarantaineTijd() As Date
            Get
                Return Me.eindeQuarantaineTijdField
            End Get
            Set
                Me.eindeQuarantaineTijdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Leaving this flag False makes the serializer skip EindeQuarantaineTijd completely, so an
        ''' unset Date.MinValue never reaches the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EindeQuarantaineTijdSpecified() As Boolean
            Get
                Return Me.eindeQuarantaineTijdFieldSpecified
            End Get
            Set
                Me.eindeQuarantaineTijdFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' A plain string element that is omitted when Nothing and written as assigned otherwise.
        ''' </summary>
        Public Property RDWMelding() As String
            Get
                Return Me.rDWMeldingField
            End Get
            Set
                Me.rDWMeldingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute in the start tag of the element, not as a child element. There
        ''' is no Specified flag, so the attribute is always present, using the enum's zero member
        ''' when unset. An attribute value that matches no enum member makes reading fail.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property IndicatieLichtZwaar() As IndicatieLichtZwaar
            Get
                Return Me.indicatieLichtZwaarField
            End Get
            Set
                Me.indicatieLichtZwaarField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also an attribute, so its position among the properties does not affect the order of
        ''' child elements. A Nothing value leaves the attribute out, while an empty string writes
        ''' it with an empty value.
        ''' </summary>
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
    
    ''' <summary>
    ''' Carries a smaller field set than opvoerenMeldingGoedkeuringAPKAntw. It has no
    ''' MeldingsdatumKeuringsinstantie, MeldingstijdKeuringsinstantie, VervaldatumKeuring,
    ''' TransactiecodeErkenning, StatusCusumKeurmeester, SteekproefKIIndicator, EindeQuarantaineTijd
    ''' or RDWMelding, and it adds AdresSteekproef. Here the two kind enums have Specified flags, so
    ''' unlike in the Antw classes they are optional and are omitted until flagged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvoerenMeldingGoedkeuringAPK
        
        Private kentekenField As String
        
        Private meldcodeField As String
        
        Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie
        
        ''' <summary>
        ''' This companion is absent from the Antw classes. In this class,
        ''' SoortErkenningKeuringsinstantie is written only after this flag is set True.
        ''' </summary>
        Private soortErkenningKeuringsinstantieFieldSpecified As Boolean
        
        Private soortMeldingKeuringsinstantieField As SoortMeldingKeuringsinstantie
        
        ''' <summary>
        ''' This flag gates SoortMeldingKeuringsinstantie in the same way. A default False means the
        ''' element is left out.
        ''' </summary>
        Private soortMeldingKeuringsinstantieFieldSpecified As Boolean
        
        Private kINummerMeldingField As String
        
        Private rDCNummerField As String
        
        Private tellerstandField As TellerstandSpecificatie
        
        Private geenTellerField As [void]
        
        Private voertuigGebrekenField As VoertuigGebreken
        
        Private redenNietUitlezenVerbruikField As RedenNietUitlezenVerbruik
        
        Private redenNietUitlezenVerbruikFieldSpecified As Boolean
        
        Private pasnummerKeurmeesterField As String
        
        Private pincodeKeurmeesterField As String
        
        Private kINummerInrichtingField As String
        
        ''' <summary>
        ''' Holds an Adres object that is omitted when Nothing. No other class here has this member,
        ''' though opvragenKeuringsinstantieAntw holds an Adres under a different name.
        ''' </summary>
        Private adresSteekproefField As Adres
        
        Private indicatieLichtZwaarField As IndicatieLichtZwaar
        
        Private referentieField As String
        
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
        
        Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
            Get
                Return Me.soortErkenningKeuringsinstantieField
            End Get
            Set
                Me.soortErkenningKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If a caller assigns SoortErkenningKeuringsinstantie but leaves this flag False, the
        ''' value is dropped from the XML. Both properties have to be set together.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SoortErkenningKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.soortErkenningKeuringsinstantieFieldSpecified
            End Get
            Set
                Me.soortErkenningKeuringsinstantieFieldSpecified = value
            End Set
        End Property
        
        Public Property SoortMeldingKeuringsinstantie() As SoortMeldingKeuringsinstantie
            Get
                Return Me.soortMeldingKeuringsinstantieField
            End Get
            Set
                Me.soortMeldingKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serves the same role for SoortMeldingKeuringsinstantie. After reading, True means the
        ''' element was present in the input.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SoortMeldingKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.soortMeldingKeuringsinstantieFieldSpecified
            End Get
            Set
                Me.soortMeldingKeuringsinstantieFieldSpecified = value
            End Set
        End Property
        
        Public Property KINummerMelding() As String
            Get
                Return Me.kINummerMeldingField
            End Get
            Set
                Me.kINummerMeldingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as a String under the nonNegativeInteger DataType, as in the other classes, so
        ''' leading zeros and length pass through unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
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
        
        Public Property VoertuigGebreken() As VoertuigGebreken
            Get
                Return Me.voertuigGebrekenField
            End Get
            Set
                Me.voertuigGebrekenField = value
            End Set
        End Property
        
        Public Property RedenNietUitlezenVerbruik() As RedenNietUitlezenVerbruik
            Get
                Return Me.redenNietUitlezenVerbruikField
            End Get
            Set
                Me.redenNietUitlezenVerbruikField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RedenNietUitlezenVerbruikSpecified() As Boolean
            Get
                Return Me.redenNietUitlezenVerbruikFieldSpecified
            End Get
            Set
                Me.redenNietUitlezenVerbruikFieldSpecified = value
            End Set
        End Property
        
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
        
        Public Property KINummerInrichting() As String
            Get
                Return Me.kINummerInrichtingField
            End Get
            Set
                Me.kINummerInrichtingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a nested element whose children come from the public members of Adres.
        ''' Assigning Nothing removes the whole element.
        ''' </summary>
        Public Property AdresSteekproef() As Adres
            Get
                Return Me.adresSteekproefField
            End Get
            Set
                Me.adresSteekproefField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written as an attribute, even when left at the enum's zero member, because this
        ''' class gives it no Specified flag.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property IndicatieLichtZwaar() As IndicatieLichtZwaar
            Get
                Return Me.indicatieLichtZwaarField
            End Get
            Set
                Me.indicatieLichtZwaarField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute, and left out only when Nothing.
        ''' </summary>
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
    
    ''' <summary>
    ''' Has the same fields, types, initial values and serialization attributes as
    ''' opvoerenMeldingAfkeuringAPKAntw; the two differ only in class name, and so in the element
    ''' name used. There is no shared base class, so a member added to one of them does not appear
    ''' on the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvoerenMeldingGoedkeuringAPKAntw
        
        Private kentekenField As String
        
        Private meldcodeField As String
        
        Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie
        
        ''' <summary>
        ''' The date and time fields have no Specified flags, so they are always written. If they
        ''' were never assigned, Date.MinValue is written in its date or time form.
        ''' </summary>
        Private meldingsdatumKeuringsinstantieField As Date
        
        Private meldingstijdKeuringsinstantieField As Date
        
        Private soortMeldingKeuringsinstantieField As SoortMeldingKeuringsinstantie
        
        Private kINummerMeldingField As String
        
        Private rDCNummerField As String
        
        Private vervaldatumKeuringField As Date
        
        Private vervaldatumKeuringFieldSpecified As Boolean
        
        Private transactiecodeErkenningField As String
        
        Private tellerstandField As TellerstandSpecificatie
        
        Private geenTellerField As [void]
        
        Private voertuigGebrekenField As VoertuigGebreken
        
        Private redenNietUitlezenVerbruikField As RedenNietUitlezenVerbruik
        
        Private redenNietUitlezenVerbruikFieldSpecified As Boolean
        
        Private pasnummerKeurmeesterField As String
        
        Private pincodeKeurmeesterField As String
        
        ''' <summary>
        ''' Starts at Onbekend with the flag False, so a fresh instance omits this element until a
        ''' caller sets StatusCusumKeurmeesterSpecified.
        ''' </summary>
        Private statusCusumKeurmeesterField As StatusCusumKeurmeester = StatusCusumKeurmeester.Onbekend
        
        Private statusCusumKeurmeesterFieldSpecified As Boolean = false
        
        Private kINummerInrichtingField As String
        
        ''' <summary>
        ''' This optional enum pairs with steekproefKIIndicatorFieldSpecified below, in the same way
        ''' as the other gated enums.
        ''' </summary>
        Private steekproefKIIndicatorField As SteekproefKIIndicator
        
        Private steekproefKIIndicatorFieldSpecified As Boolean
        
        Private eindeQuarantaineTijdField As Date
        
        Private eindeQuarantaineTijdFieldSpecified As Boolean
        
        Private rDWMeldingField As String
        
        Private indicatieLichtZwaarField As IndicatieLichtZwaar
        
        Private referentieField As String
        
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
        
        Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
            Get
                Return Me.soortErkenningKeuringsinstantieField
            End Get
            Set
                Me.soortErkenningKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only the day part is written; a time stored in this Date is lost when the message is
        ''' serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property MeldingsdatumKeuringsinstantie() As Date
            Get
                Return Me.meldingsdatumKeuringsinstantieField
            End Get
            Set
                Me.meldingsdatumKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only the time of day is written, and the day stored in this Date is discarded.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property MeldingstijdKeuringsinstantie() As Date
            Get
                Return Me.meldingstijdKeuringsinstantieField
            End Get
            Set
                Me.meldingstijdKeuringsinstantieField = value
            End Set
        End Property
        
        Public Property SoortMeldingKeuringsinstantie() As SoortMeldingKeuringsinstantie
            Get
                Return Me.soortMeldingKeuringsinstantieField
            End Get
            Set
                Me.soortMeldingKeuringsinstantieField = value
            End Set
        End Property
        
        Public Property KINummerMelding() As String
            Get
                Return Me.kINummerMeldingField
            End Get
            Set
                Me.kINummerMeldingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gated by VervaldatumKeuringSpecified and reduced to its day, so assigning only this
        ''' property produces no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property VervaldatumKeuring() As Date
            Get
                Return Me.vervaldatumKeuringField
            End Get
            Set
                Me.vervaldatumKeuringField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer finds this flag by its name and sets it to True while reading when the
        ''' matching date element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VervaldatumKeuringSpecified() As Boolean
            Get
                Return Me.vervaldatumKeuringFieldSpecified
            End Get
            Set
                Me.vervaldatumKeuringFieldSpecified = value
            End Set
        End Property
        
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
        
        Public Property VoertuigGebreken() As VoertuigGebreken
            Get
                Return Me.voertuigGebrekenField
            End Get
            Set
                Me.voertuigGebrekenField = value
            End Set
        End Property
        
        Public Property RedenNietUitlezenVerbruik() As RedenNietUitlezenVerbruik
            Get
                Return Me.redenNietUitlezenVerbruikField
            End Get
            Set
                Me.redenNietUitlezenVerbruikField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RedenNietUitlezenVerbruikSpecified() As Boolean
            Get
                Return Me.redenNietUitlezenVerbruikFieldSpecified
            End Get
            Set
                Me.redenNietUitlezenVerbruikFieldSpecified = value
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Assigning a status here does not make it appear in the XML;
        ''' StatusCusumKeurmeesterSpecified must also be True.
        ''' </summary>
        Public Property StatusCusumKeurmeester() As StatusCusumKeurmeester
            Get
                Return Me.statusCusumKeurmeesterField
            End Get
            Set
                Me.statusCusumKeurmeesterField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatusCusumKeurmeesterSpecified() As Boolean
            Get
                Return Me.statusCusumKeurmeesterFieldSpecified
            End Get
            Set
                Me.statusCusumKeurmeesterFieldSpecified = value
            End Set
        End Property
        
        Public Property KINummerInrichting() As String
            Get
                Return Me.kINummerInrichtingField
            End Get
            Set
                Me.kINummerInrichtingField = value
            End Set
        End Property
        
        Public Property SteekproefKIIndicator() As SteekproefKIIndicator
            Get
                Return Me.steekproefKIIndicatorField
            End Get
            Set
                Me.steekproefKIIndicatorField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SteekproefKIIndicatorSpecified() As Boolean
            Get
                Return Me.steekproefKIIndicatorFieldSpecified
            End Get
            Set
                Me.steekproefKIIndicatorFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The time-only DataType applies, and writing is gated by EindeQuarantaineTijdSpecified
        ''' below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property EindeQuarantaineTijd() As Date
            Get
                Return Me.eindeQuarantaineTijdField
            End Get
            Set
                Me.eindeQuarantaineTijdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EindeQuarantaineTijdSpecified() As Boolean
            Get
                Return Me.eindeQuarantaineTijdFieldSpecified
            End Get
            Set
                Me.eindeQuarantaineTijdFieldSpecified = value
            End Set
        End Property
        
        Public Property RDWMelding() As String
            Get
                Return Me.rDWMeldingField
            End Get
            Set
                Me.rDWMeldingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always present as an attribute. An unknown name in incoming XML makes reading throw.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property IndicatieLichtZwaar() As IndicatieLichtZwaar
            Get
                Return Me.indicatieLichtZwaarField
            End Get
            Set
                Me.indicatieLichtZwaarField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute, and omitted when Nothing.
        ''' </summary>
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
    
    ''' <summary>
    ''' Holds the fields serialized for opvragenAPKrapport. Unlike in the classes above, the date
    ''' and the time each have a Specified flag here, so either one can be left out of the XML on
    ''' its own. SoortErkenningKeuringsinstantie has no flag and is always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenAPKrapport
        
        Private kentekenField As String
        
        Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie
        
        Private meldingsdatumKeuringsinstantieField As Date
        
        ''' <summary>
        ''' Defaults to False, which keeps MeldingsdatumKeuringsinstantie out of the output until a
        ''' caller sets it together with a date.
        ''' </summary>
        Private meldingsdatumKeuringsinstantieFieldSpecified As Boolean
        
        Private meldingstijdKeuringsinstantieField As Date
        
        ''' <summary>
        ''' Gates MeldingstijdKeuringsinstantie separately from the date, so a message may carry the
        ''' day without the time, or the other way round.
        ''' </summary>
        Private meldingstijdKeuringsinstantieFieldSpecified As Boolean
        
        Private kINummerMeldingField As String
        
        Private rDCNummerField As String
        
        Private transactiecodeErkenningField As String
        
        Private referentieField As String
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
            Get
                Return Me.soortErkenningKeuringsinstantieField
            End Get
            Set
                Me.soortErkenningKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a day only, and only when MeldingsdatumKeuringsinstantieSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property MeldingsdatumKeuringsinstantie() As Date
            Get
                Return Me.meldingsdatumKeuringsinstantieField
            End Get
            Set
                Me.meldingsdatumKeuringsinstantieField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MeldingsdatumKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.meldingsdatumKeuringsinstantieFieldSpecified
            End Get
            Set
                Me.meldingsdatumKeuringsinstantieFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a time of day only, and only when MeldingstijdKeuringsinstantieSpecified is
        ''' True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property MeldingstijdKeuringsinstantie() As Date
            Get
                Return Me.meldingstijdKeuringsinstantieField
            End Get
            Set
                Me.meldingstijdKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' After reading, this flag tells whether the time element existed, since a missing time
        ''' leaves the Date at its default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MeldingstijdKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.meldingstijdKeuringsinstantieFieldSpecified
            End Get
            Set
                Me.meldingstijdKeuringsinstantieFieldSpecified = value
            End Set
        End Property
        
        Public Property KINummerMelding() As String
            Get
                Return Me.kINummerMeldingField
            End Get
            Set
                Me.kINummerMeldingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        Public Property TransactiecodeErkenning() As String
            Get
                Return Me.transactiecodeErkenningField
            End Get
            Set
                Me.transactiecodeErkenningField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Repeats the identifying fields of opvragenAPKrapport, leaves out TransactiecodeErkenning,
    ''' and adds the APKrapport and RDWMelding strings. The date and time keep their Specified
    ''' flags, so after reading, those flags show whether the XML contained them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenAPKrapportAntw
        
        Private kentekenField As String
        
        Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie
        
        Private meldingsdatumKeuringsinstantieField As Date
        
        Private meldingsdatumKeuringsinstantieFieldSpecified As Boolean
        
        Private meldingstijdKeuringsinstantieField As Date
        
        Private meldingstijdKeuringsinstantieFieldSpecified As Boolean
        
        Private kINummerMeldingField As String
        
        Private rDCNummerField As String
        
        ''' <summary>
        ''' The report is held as one String, taken from the element's text. No structure inside it
        ''' is parsed by this class.
        ''' </summary>
        Private aPKrapportField As String
        
        Private rDWMeldingField As String
        
        Private referentieField As String
        
        Public Property Kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
            Get
                Return Me.soortErkenningKeuringsinstantieField
            End Get
            Set
                Me.soortErkenningKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The date DataType drops any time part; the element is written only when the flag below
        ''' is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property MeldingsdatumKeuringsinstantie() As Date
            Get
                Return Me.meldingsdatumKeuringsinstantieField
            End Get
            Set
                Me.meldingsdatumKeuringsinstantieField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MeldingsdatumKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.meldingsdatumKeuringsinstantieFieldSpecified
            End Get
            Set
                Me.meldingsdatumKeuringsinstantieFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property MeldingstijdKeuringsinstantie() As Date
            Get
                Return Me.meldingstijdKeuringsinstantieField
            End Get
            Set
                Me.meldingstijdKeuringsinstantieField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MeldingstijdKeuringsinstantieSpecified() As Boolean
            Get
                Return Me.meldingstijdKeuringsinstantieFieldSpecified
            End Get
            Set
                Me.meldingstijdKeuringsinstantieFieldSpecified = value
            End Set
        End Property
        
        Public Property KINummerMelding() As String
            Get
                Return Me.kINummerMeldingField
            End Get
            Set
                Me.kINummerMeldingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored text exactly as read or assigned. Nothing means the element was
        ''' absent or never set.
        ''' </summary>
        Public Property APKrapport() As String
            Get
                Return Me.aPKrapportField
            End Get
            Set
                Me.aPKrapportField = value
            End Set
        End Property
        
        Public Property RDWMelding() As String
            Get
                Return Me.rDWMeldingField
            End Get
            Set
                Me.rDWMeldingField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Holds two identifiers, written as elements, and Referentie as an attribute. It has no
    ''' value-type members and so no Specified flags, which means every member is simply omitted
    ''' when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenKeuringsinstantie
        
        Private kINummerField As String
        
        Private rDCNummerField As String
        
        Private referentieField As String
        
        Public Property KINummer() As String
            Get
                Return Me.kINummerField
            End Get
            Set
                Me.kINummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A String typed nonNegativeInteger in the XML, so its text is kept as is, without
        ''' conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Holds the fields serialized for opvragenKeuringsinstantieAntw. It combines the two
    ''' identifiers with a name, a Decimal kind, a nested Adres, a phone string and the Erkenningen
    ''' array, whose items are ErkenningenErkenning objects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class opvragenKeuringsinstantieAntw
        
        Private kINummerField As String
        
        Private rDCNummerField As String
        
        Private naamKeuringsinstantieField As String
        
        ''' <summary>
        ''' A Decimal with no Specified flag, so it is always written, as 0 when never assigned.
        ''' </summary>
        Private soortKeuringsinstantieField As Decimal
        
        Private adresKeuringsinstantieField As Adres
        
        Private telefoonnummerKeuringsinstantieField As String
        
        ''' <summary>
        ''' The array is stored by reference as assigned. A Nothing array leaves out the whole
        ''' Erkenningen wrapper element, while an empty array writes an empty wrapper element.
        ''' </summary>
        Private erkenningenField() As ErkenningenErkenning
        
        Private rDWMeldingField As String
        
        Private referentieField As String
        
        Public Property KINummer() As String
            Get
                Return Me.kINummerField
            End Get
            Set
                Me.kINummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RDCNummer() As String
            Get
                Return Me.rDCNummerField
            End Get
            Set
                Me.rDCNummerField = value
            End Set
        End Property
        
        Public Property NaamKeuringsinstantie() As String
            Get
                Return Me.naamKeuringsinstantieField
            End Get
            Set
                Me.naamKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal values are written in invariant-culture form, so 2.5 is written as 2.5 whatever
        ''' the thread's regional settings are.
        ''' </summary>
        Public Property SoortKeuringsinstantie() As Decimal
            Get
                Return Me.soortKeuringsinstantieField
            End Get
            Set
                Me.soortKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a nested element built from the public members of Adres, and omitted when
        ''' Nothing.
        ''' </summary>
        Public Property AdresKeuringsinstantie() As Adres
            Get
                Return Me.adresKeuringsinstantieField
            End Get
            Set
                Me.adresKeuringsinstantieField = value
            End Set
        End Property
        
        Public Property TelefoonnummerKeuringsinstantie() As String
            Get
                Return Me.telefoonnummerKeuringsinstantieField
            End Get
            Set
                Me.telefoonnummerKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as an Erkenningen wrapper with one Erkenning child for each array entry.
        ''' IsNullable False means a Nothing entry is skipped rather than written as nil. An array
        ''' of three entries with one Nothing therefore yields two Erkenning elements, and reading
        ''' that XML back gives an array of length two.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Erkenning", IsNullable:=false)>  _
        Public Property Erkenningen() As ErkenningenErkenning()
            Get
                Return Me.erkenningenField
            End Get
            Set
                Me.erkenningenField = value
            End Set
        End Property
        
        Public Property RDWMelding() As String
            Get
                Return Me.rDWMeldingField
            End Get
            Set
                Me.rDWMeldingField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Describes one entry of the Erkenningen array. The serializer writes it under the Erkenning
    ''' item name set on that array, not under its own class name. Its enum and Decimal members have
    ''' no Specified flags and are always present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://nsp.rdc.nl/RDC")>  _
    Public Class ErkenningenErkenning
        
        Private soortErkenningKeuringsinstantieField As SoortErkenningKeuringsinstantie
        
        Private statusErkenningKeuringsinstantieField As StatusErkenningKeuringsinstantie
        
        ''' <summary>
        ''' Always written, as 0 when unset. The value is carried as a Decimal, with no rounding or
        ''' range check in this class.
        ''' </summary>
        Private cusumstandKeuringsinstantieField As Decimal
        
        ''' <summary>
        ''' Kept as a free String, unlike the StatusCusumKeurmeester enum in the melding classes.
        ''' Any text passes through without being mapped to enum members, so an unexpected value
        ''' does not make reading fail.
        ''' </summary>
        Private statusCusumstandField As String
        
        Public Property SoortErkenningKeuringsinstantie() As SoortErkenningKeuringsinstantie
            Get
                Return Me.soortErkenningKeuringsinstantieField
            End Get
            Set
                Me.soortErkenningKeuringsinstantieField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If the incoming element text matches no member of StatusErkenningKeuringsinstantie,
        ''' XmlSerializer throws while reading the whole message.
        ''' </summary>
        Public Property StatusErkenningKeuringsinstantie() As StatusErkenningKeuringsinstantie
            Get
                Return Me.statusErkenningKeuringsinstantieField
            End Get
            Set
                Me.statusErkenningKeuringsinstantieField = value
            End Set
        End Property
        
        Public Property CusumstandKeuringsinstantie() As Decimal
            Get
                Return Me.cusumstandKeuringsinstantieField
            End Get
            Set
                Me.cusumstandKeuringsinstantieField = value
            End Set
        End Property
        
        Public Property StatusCusumstand() As String
            Get
                Return Me.statusCusumstandField
            End Get
            Set
                Me.statusCusumstandField = value
            End Set
        End Property
    End Class
    
End Namespace

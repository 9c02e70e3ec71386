Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VWE.TVI

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.xmlmode.nl/interdata/mrb")> _
    Public Class wegenbelastinginfo
        ''' <summary>
        ''' wegenbelastinginfo is an anonymous XML type, so it exists only as the inline content of
        ''' whatever element declares it, not as a named schema type. No member is Nullable or
        ''' marked IsNullable, so the serializer writes all five on every call. An element missing
        ''' on read leaves its field at the default: 0 for the numbers, and the default of
        ''' provincieType for this field.
        ''' </summary>
        Private provincieField As provincieType

        ''' <summary>
        ''' UInteger maps to xs:unsignedInt with range 0 to 4294967295, so a negative number such as
        ''' -5 in the XML makes deserialization throw instead of wrapping around.
        ''' </summary>
        Private gewichtVanafField As UInteger

        ''' <summary>
        ''' Nothing here checks gewichtTotEnMet against gewichtVanaf. A pair read as 2000 and 1000
        ''' is kept exactly as read, so any range logic belongs to the caller.
        ''' </summary>
        Private gewichtTotEnMetField As UInteger

        ''' <summary>
        ''' The serializer writes Decimal through XmlConvert in invariant form, so 12.5 always
        ''' appears as 12.5 with a dot whatever the thread culture, and a comma-formatted value in
        ''' the XML fails to parse.
        ''' </summary>
        Private bedragKwartaalField As Decimal

        ''' <summary>
        ''' No code here derives bedragJaar from bedragKwartaal or the other way round. Setting
        ''' bedragKwartaal to 10 leaves bedragJaar at whatever it last held.
        ''' </summary>
        Private bedragJaarField As Decimal

        '''<remarks/>
        Public Property provincie() As provincieType
            Get
                ' Like every data-class accessor here, this getter returns the stored field with
                ' no conversion, so the serializer and the callers see the same value.
                Return Me.provincieField
            End Get
            Set(ByVal value As provincieType)
                ' The setter accepts any value, including 0 and the default of provincieType,
                ' because no validation is done at any point in the class.
                Me.provincieField = value
            End Set
        End Property

        '''<remarks/>
        Public Property gewichtVanaf() As UInteger
            Get
                Return Me.gewichtVanafField
            End Get
            Set(ByVal value As UInteger)
                Me.gewichtVanafField = value
            End Set
        End Property

        '''<remarks/>
        Public Property gewichtTotEnMet() As UInteger
            Get
                Return Me.gewichtTotEnMetField
            End Get
            Set(ByVal value As UInteger)
                Me.gewichtTotEnMetField = value
            End Set
        End Property

        '''<remarks/>
        Public Property bedragKwartaal() As Decimal
            Get
                Return Me.bedragKwartaalField
            End Get
            Set(ByVal value As Decimal)
                Me.bedragKwartaalField = value
            End Set
        End Property

        '''<remarks/>
        Public Property bedragJaar() As Decimal
            Get
                Return Me.bedragJaarField
            End Get
            Set(ByVal value As Decimal)
                Me.bedragJaarField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlmode.nl/interdata/milieu")> _
    Public Class milieuInfoBasicTypeV2
        Inherits milieuInfoBasicTypeV1

        ''' <summary>
        ''' milieuInfoBasicTypeV1 lists this class in its XmlInclude. An instance placed in a slot
        ''' typed as V1 is therefore written with xsi:type naming milieuInfoBasicTypeV2 and read
        ''' back as V2, keeping bijtellingsKlasse. Without that include the serializer would reject
        ''' the subclass.
        ''' </summary>
        Private bijtellingsKlasseField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property bijtellingsKlasse() As String
            Get
                ' With IsNullable, a Nothing value is written as an empty element carrying
                ' xsi:nil="true", while an empty string gives an element with no text. The two
                ' cases stay distinct on the way back in.
                Return Me.bijtellingsKlasseField
            End Get
            Set(ByVal value As String)
                ' The value is stored as given; there is no trimming and no check of its format.
                Me.bijtellingsKlasseField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlmode.nl/interdata/milieu"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(milieuInfoBasicTypeV2))> _
    Public Class milieuInfoBasicTypeV1

        ''' <summary>
        ''' kenteken has no IsNullable, so when it is Nothing the element is left out entirely
        ''' rather than written as nil. Most of the other members here are Nullable and marked
        ''' IsNullable, so they round-trip Nothing as xsi:nil, which keeps "no value" apart from 0.
        ''' </summary>
        Private kentekenField As String

        ''' <summary>
        ''' This member has no XmlElement attribute, so it is written with the default rules for
        ''' roetfilterType. A missing element on read leaves the field at that type's default.
        ''' </summary>
        Private roetfilterField As roetfilterType

        ''' <summary>
        ''' For example, Nothing is written as &lt;roetdeeltjes xsi:nil="true"/&gt; and comes back
        ''' as Nothing, while 0 is written as &lt;roetdeeltjes&gt;0&lt;/roetdeeltjes&gt; and comes
        ''' back as 0.
        ''' </summary>
        Private roetdeeltjesField As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Nullable(Of Short) holds -32768 to 32767. A value outside that range in the XML, such as
        ''' 40000, makes deserialization throw instead of truncating.
        ''' </summary>
        Private co2uitstootGecombineerdField As System.Nullable(Of Short)

        ''' <summary>
        ''' A string with IsNullable: Nothing becomes an xsi:nil element, and the text, including an
        ''' empty string, is stored exactly as received.
        ''' </summary>
        Private euroklasseField As String

        ''' <summary>
        ''' When set, the value is written in the XML form of zuinigheidslabel. Nothing round-trips
        ''' as xsi:nil because of the IsNullable attribute on the property.
        ''' </summary>
        Private energielabelField As System.Nullable(Of zuinigheidslabel)

        ''' <summary>
        ''' This field and the next two are stored independently. brandstofverbruikGecombineerd is
        ''' never computed from the stad and buitenweg values, so each must be set on its own.
        ''' </summary>
        Private brandstofverbruikStadField As System.Nullable(Of Decimal)

        Private brandstofverbruikBuitenwegField As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Nothing on either input figure does not clear this one, and the reverse also holds; the
        ''' three fields have no link in code.
        ''' </summary>
        Private brandstofverbruikGecombineerdField As System.Nullable(Of Decimal)

        ''' <summary>
        ''' A reference-typed member with IsNullable, so Nothing writes an xsi:nil element.
        ''' Otherwise the nested object supplies a code attribute and text content.
        ''' </summary>
        Private typeVersnellingsbakField As milieuInfoBasicTypeV1TypeVersnellingsbak

        ''' <summary>
        ''' Nullable(Of Short), so Nothing and 0 stay distinct in the XML, and values are limited to
        ''' the Short range.
        ''' </summary>
        Private aantalVersnellingenField As System.Nullable(Of Short)

        ''' <summary>
        ''' Same rules as aantalVersnellingen: Short range, with Nothing written as xsi:nil.
        ''' </summary>
        Private topsnelheidField As System.Nullable(Of Short)

        '''<remarks/>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property roetfilter() As roetfilterType
            Get
                Return Me.roetfilterField
            End Get
            Set(ByVal value As roetfilterType)
                Me.roetfilterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property roetdeeltjes() As System.Nullable(Of Decimal)
            Get
                Return Me.roetdeeltjesField
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me.roetdeeltjesField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property co2uitstootGecombineerd() As System.Nullable(Of Short)
            Get
                Return Me.co2uitstootGecombineerdField
            End Get
            Set(ByVal value As System.Nullable(Of Short))
                Me.co2uitstootGecombineerdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property euroklasse() As String
            Get
                Return Me.euroklasseField
            End Get
            Set(ByVal value As String)
                Me.euroklasseField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property energielabel() As System.Nullable(Of zuinigheidslabel)
            Get
                Return Me.energielabelField
            End Get
            Set(ByVal value As System.Nullable(Of zuinigheidslabel))
                Me.energielabelField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property brandstofverbruikStad() As System.Nullable(Of Decimal)
            Get
                Return Me.brandstofverbruikStadField
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me.brandstofverbruikStadField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property brandstofverbruikBuitenweg() As System.Nullable(Of Decimal)
            Get
                Return Me.brandstofverbruikBuitenwegField
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me.brandstofverbruikBuitenwegField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property brandstofverbruikGecombineerd() As System.Nullable(Of Decimal)
            Get
                Return Me.brandstofverbruikGecombineerdField
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me.brandstofverbruikGecombineerdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property typeVersnellingsbak() As milieuInfoBasicTypeV1TypeVersnellingsbak
            Get
                ' Returns the shared instance, not a copy, so changing code or Value on the
                ' returned object changes this record.
                Return Me.typeVersnellingsbakField
            End Get
            Set(ByVal value As milieuInfoBasicTypeV1TypeVersnellingsbak)
                Me.typeVersnellingsbakField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property aantalVersnellingen() As System.Nullable(Of Short)
            Get
                Return Me.aantalVersnellingenField
            End Get
            Set(ByVal value As System.Nullable(Of Short))
                Me.aantalVersnellingenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property topsnelheid() As System.Nullable(Of Short)
            Get
                Return Me.topsnelheidField
            End Get
            Set(ByVal value As System.Nullable(Of Short))
                Me.topsnelheidField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.xmlmode.nl/interdata/milieu")> _
    Public Class milieuInfoBasicTypeV1TypeVersnellingsbak

        ''' <summary>
        ''' code is serialized as an XML attribute and Value as the element's text. code "X" with
        ''' Value "Y" gives &lt;typeVersnellingsbak code="X"&gt;Y&lt;/typeVersnellingsbak&gt;.
        ''' </summary>
        Private codeField As String

        ''' <summary>
        ''' Because Value uses XmlText, the element can have no child elements, only this text next
        ''' to the code attribute.
        ''' </summary>
        Private valueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property code() As String
            Get
                ' When code is Nothing the attribute is left out, and a missing attribute reads
                ' back as Nothing.
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As String
            Get
                ' In the setter below, the unqualified value is the Set parameter. VB names are
                ' case-insensitive, and the parameter shadows this Value property inside the
                ' setter.
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                ' Assigns the incoming parameter, not the property, so this line does not recurse
                ' into the setter.
                Me.valueField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlmode.nl/interdata/rdw")> _
    Public Class rdwHistInfoAdvancedTypeV1

        ''' <summary>
        ''' Pairs one kenteken string with a list of eigenaar entries. The entries carry their own
        ''' date range, type and day count, and this class adds no ordering or de-duplication.
        ''' </summary>
        Private kentekenField As String

        ''' <summary>
        ''' Because the property uses XmlElement("eigenaar") rather than XmlArray, each entry is
        ''' written as a sibling eigenaar element directly inside this type's element, with no
        ''' wrapper. A Nothing array writes no eigenaar elements at all.
        ''' </summary>
        Private eigenaarField() As rdwHistInfoAdvancedTypeV1Eigenaar

        '''<remarks/>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("eigenaar")> _
        Public Property eigenaar() As rdwHistInfoAdvancedTypeV1Eigenaar()
            Get
                ' Returns the array reference itself. Replacing an element of the returned array
                ' changes this object's content without going through the setter.
                Return Me.eigenaarField
            End Get
            Set(ByVal value As rdwHistInfoAdvancedTypeV1Eigenaar())
                ' Stores the caller's array as is; it is not copied, so the caller and this object
                ' share it afterwards.
                Me.eigenaarField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.xmlmode.nl/interdata/rdw")> _
    Public Class rdwHistInfoAdvancedTypeV1Eigenaar

        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar date in xs:date form and
        ''' drop the time of day. A value with a time part therefore comes back with a midnight
        ''' time. This member is not Nullable, so it is always written; an unset value writes
        ''' Date.MinValue.
        ''' </summary>
        Private datumAansprakelijkheidVanafField As Date

        ''' <summary>
        ''' Nullable with IsNullable: Nothing is written as xsi:nil, so an open-ended entry without
        ''' an end date can be told apart from one with a date. Only the date part survives, as with
        ''' datumAansprakelijkheidVanaf.
        ''' </summary>
        Private datumAansprakelijkheidTotField As System.Nullable(Of Date)

        ''' <summary>
        ''' A plain string with no IsNullable, so Nothing leaves the element out instead of writing
        ''' nil.
        ''' </summary>
        Private typeEigenaarField As String

        ''' <summary>
        ''' Stored as given. No code here computes it from the two dates, so it can disagree with
        ''' them. An Integer, not Nullable, it is always written and defaults to 0.
        ''' </summary>
        Private aantalDagenField As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property datumAansprakelijkheidVanaf() As Date
            Get
                Return Me.datumAansprakelijkheidVanafField
            End Get
            Set(ByVal value As Date)
                Me.datumAansprakelijkheidVanafField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=True)> _
        Public Property datumAansprakelijkheidTot() As System.Nullable(Of Date)
            Get
                Return Me.datumAansprakelijkheidTotField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.datumAansprakelijkheidTotField = value
            End Set
        End Property

        '''<remarks/>
        Public Property typeEigenaar() As String
            Get
                Return Me.typeEigenaarField
            End Get
            Set(ByVal value As String)
                Me.typeEigenaarField = value
            End Set
        End Property

        '''<remarks/>
        Public Property aantalDagen() As Integer
            Get
                Return Me.aantalDagenField
            End Get
            Set(ByVal value As Integer)
                Me.aantalDagenField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlmode.nl/interdata/atl")> _
    Public Class atlPriceInfoBasicTypeV1

        ''' <summary>
        ''' Every member of this price record is Nullable with IsNullable, so any of them may be
        ''' absent (xsi:nil) on its own. prijslijstDatum also uses DataType "date", keeping only the
        ''' calendar date.
        ''' </summary>
        Private prijslijstDatumField As System.Nullable(Of Date)

        ''' <summary>
        ''' Whole-number amounts only. A fractional value such as 123.5 in the XML fails to parse as
        ''' Integer and aborts deserialization.
        ''' </summary>
        Private consumentenprijsField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Stored independently of consumentenprijs; nothing here adds or subtracts it to check the
        ''' totals.
        ''' </summary>
        Private btwField As System.Nullable(Of Integer)

        ''' <summary>
        ''' No relation to the other price fields is enforced; 0 and Nothing are distinct values
        ''' here.
        ''' </summary>
        Private bpmField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Set and read without reference to consumentenprijs, btw or bpm; the class does no
        ''' arithmetic.
        ''' </summary>
        Private nettoCatalogusprijsField As System.Nullable(Of Integer)

        ''' <summary>
        ''' This field and the next two are kept as received. The class has no code that derives
        ''' them from the other prices, so changing consumentenprijs does not update them.
        ''' </summary>
        Private terugGerekendeCatalogusprijsField As System.Nullable(Of Integer)

        Private terugGerekendeBtwNieuwprijsField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Like the two before it, Nothing is written as xsi:nil, and a number outside the Integer
        ''' range fails on read.
        ''' </summary>
        Private terugGerekendeNettoCatalogusprijsField As System.Nullable(Of Integer)

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=True)> _
        Public Property prijslijstDatum() As System.Nullable(Of Date)
            Get
                ' The date comes back with a midnight time because DataType "date" drops the time
                ' of day when writing.
                Return Me.prijslijstDatumField
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me.prijslijstDatumField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property consumentenprijs() As System.Nullable(Of Integer)
            Get
                Return Me.consumentenprijsField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.consumentenprijsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property btw() As System.Nullable(Of Integer)
            Get
                Return Me.btwField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.btwField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property bpm() As System.Nullable(Of Integer)
            Get
                Return Me.bpmField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.bpmField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property nettoCatalogusprijs() As System.Nullable(Of Integer)
            Get
                Return Me.nettoCatalogusprijsField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.nettoCatalogusprijsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property terugGerekendeCatalogusprijs() As System.Nullable(Of Integer)
            Get
                Return Me.terugGerekendeCatalogusprijsField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.terugGerekendeCatalogusprijsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property terugGerekendeBtwNieuwprijs() As System.Nullable(Of Integer)
            Get
                Return Me.terugGerekendeBtwNieuwprijsField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.terugGerekendeBtwNieuwprijsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property terugGerekendeNettoCatalogusprijs() As System.Nullable(Of Integer)
            Get
                Return Me.terugGerekendeNettoCatalogusprijsField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.terugGerekendeNettoCatalogusprijsField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cVoertuigTVIExtendedV2Output)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cVoertuigTVIExtendedOutput)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cVoertuigTVISimpleOutput))> _
    Public MustInherit Class CVoertuigBase
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cVoertuigTVIExtendedOutput
        Inherits CVoertuigBase

        ''' <summary>
        ''' cVoertuigTVIExtendedOutput holds every member of cVoertuigTVISimpleOutput with the same
        ''' name and type, plus ten more. The base class holds no fields, so moving data between the
        ''' two types means copying each property.
        ''' </summary>
        Private merkField As String
        Private modeltypeField As String
        Private inrichtingField As String
        Private chassisnummerField As String
        Private meldcodeField As String
        Private kleurField As String
        Private brandstofField As String
        Private motorcodeField As String
        ''' <summary>
        ''' The Integer fields from here to achterasdruk are not Nullable. They are always written
        ''' and default to 0, so a value never set and a real 0 look the same in the XML.
        ''' </summary>
        Private aantalcilindersField As Integer
        Private aantaldeurenField As Integer
        Private cilinderinhoudField As Integer
        Private vermogenField As Integer
        Private massaledigField As Integer
        Private laadvermogenField As Integer
        Private maxmassaField As Integer
        ''' <summary>
        ''' byzonderheden is the only collection in this class; its XML layout is set on the
        ''' property.
        ''' </summary>
        Private byzonderhedenField() As String
        Private emissiecodeField As String
        Private aantalwielenField As Integer
        Private wielbasisField As Integer
        Private aantalassenField As Integer
        Private voorasdrukField As Integer
        Private achterasdrukField As Integer
        ''' <summary>
        ''' The four Date fields have no DataType attribute, so they are written as xs:dateTime with
        ''' the time of day. Left unset, they write Date.MinValue rather than being left out.
        ''' </summary>
        Private datumeerstetoelatinginternationaalField As Date
        Private datumeerstetoelatingnationaalField As Date
        Private datumdeeltweeField As Date
        Private apkvervaldatumField As Date
        ''' <summary>
        ''' brutobpm is an Integer like the counts above it, always written, and 0 when unset.
        ''' </summary>
        Private brutobpmField As Integer


        '''<remarks/>
        Public Property merk() As String
            Get
                Return Me.merkField
            End Get
            Set(value As String)
                Me.merkField = value
            End Set
        End Property

        '''<remarks/>
        Public Property modeltype() As String
            Get
                Return Me.modeltypeField
            End Get
            Set(value As String)
                Me.modeltypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property inrichting() As String
            Get
                Return Me.inrichtingField
            End Get
            Set(value As String)
                Me.inrichtingField = value
            End Set
        End Property

        '''<remarks/>
        Public Property chassisnummer() As String
            Get
                Return Me.chassisnummerField
            End Get
            Set(value As String)
                Me.chassisnummerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(value As String)
                Me.meldcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property kleur() As String
            Get
                Return Me.kleurField
            End Get
            Set(value As String)
                Me.kleurField = value
            End Set
        End Property

        '''<remarks/>
        Public Property brandstof() As String
            Get
                Return Me.brandstofField
            End Get
            Set(value As String)
                Me.brandstofField = value
            End Set
        End Property

        '''<remarks/>
        Public Property motorcode() As String
            Get
                Return Me.motorcodeField
            End Get
            Set(value As String)
                Me.motorcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property aantalcilinders() As Integer
            Get
                Return Me.aantalcilindersField
            End Get
            Set(value As Integer)
                Me.aantalcilindersField = value
            End Set
        End Property

        '''<remarks/>
        Public Property aantaldeuren() As Integer
            Get
                Return Me.aantaldeurenField
            End Get
            Set(value As Integer)
                Me.aantaldeurenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property cilinderinhoud() As Integer
            Get
                Return Me.cilinderinhoudField
            End Get
            Set(value As Integer)
                Me.cilinderinhoudField = value
            End Set
        End Property

        '''<remarks/>
        Public Property vermogen() As Integer
            Get
                Return Me.vermogenField
            End Get
            Set(value As Integer)
                Me.vermogenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property massaledig() As Integer
            Get
                Return Me.massaledigField
            End Get
            Set(value As Integer)
                Me.massaledigField = value
            End Set
        End Property

        '''<remarks/>
        Public Property laadvermogen() As Integer
            Get
                Return Me.laadvermogenField
            End Get
            Set(value As Integer)
                Me.laadvermogenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property maxmassa() As Integer
            Get
                Return Me.maxmassaField
            End Get
            Set(value As Integer)
                Me.maxmassaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("byzonderheid")> _
        Public Property byzonderheden() As String()
            Get
                ' Returns the stored array itself, so callers can change its entries without the
                ' setter.
                Return Me.byzonderhedenField
            End Get
            Set(value As String())
                Me.byzonderhedenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property emissiecode() As String
            Get
                Return Me.emissiecodeField
            End Get
            Set(value As String)
                Me.emissiecodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property aantalwielen() As Integer
            Get
                Return Me.aantalwielenField
            End Get
            Set(value As Integer)
                Me.aantalwielenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property wielbasis() As Integer
            Get
                Return Me.wielbasisField
            End Get
            Set(value As Integer)
                Me.wielbasisField = value
            End Set
        End Property

        '''<remarks/>
        Public Property aantalassen() As Integer
            Get
                Return Me.aantalassenField
            End Get
            Set(value As Integer)
                Me.aantalassenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voorasdruk() As Integer
            Get
                Return Me.voorasdrukField
            End Get
            Set(value As Integer)
                Me.voorasdrukField = value
            End Set
        End Property

        '''<remarks/>
        Public Property achterasdruk() As Integer
            Get
                Return Me.achterasdrukField
            End Get
            Set(value As Integer)
                Me.achterasdrukField = value
            End Set
        End Property

        '''<remarks/>
        Public Property datumeerstetoelatinginternationaal() As Date
            Get
                ' Written with its full time of day, unlike the "date"-typed fields in the other
                ' records here, so two values on the same day with different times compare as
                ' different.
                Return Me.datumeerstetoelatinginternationaalField
            End Get
            Set(value As Date)
                Me.datumeerstetoelatinginternationaalField = value
            End Set
        End Property

        '''<remarks/>
        Public Property datumeerstetoelatingnationaal() As Date
            Get
                Return Me.datumeerstetoelatingnationaalField
            End Get
            Set(value As Date)
                Me.datumeerstetoelatingnationaalField = value
            End Set
        End Property

        '''<remarks/>
        Public Property datumdeeltwee() As Date
            Get
                ' Date, not Nullable: an unset value is written as Date.MinValue, and readers must
                ' treat that as "not filled".
                Return Me.datumdeeltweeField
            End Get
            Set(value As Date)
                Me.datumdeeltweeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property apkvervaldatum() As Date
            Get
                ' Follows the same dateTime rules as the other three Date fields in this class.
                Return Me.apkvervaldatumField
            End Get
            Set(value As Date)
                Me.apkvervaldatumField = value
            End Set
        End Property

        '''<remarks/>
        Public Property brutobpm() As Integer
            Get
                Return Me.brutobpmField
            End Get
            Set(value As Integer)
                Me.brutobpmField = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' cVoertuigTVISimpleOutput has seventeen members, every one also present in
    ''' cVoertuigTVIExtendedOutput with the same name and type. It derives from the empty
    ''' CVoertuigBase, so it shares no storage with the extended type. Its strings are left out when
    ''' Nothing, while its Integer and Date members are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cVoertuigTVISimpleOutput
        Inherits CVoertuigBase

        ''' <summary>
        ''' Like the other strings here, merk has no IsNullable, so Nothing drops the element.
        ''' </summary>
        Private merkField As String

        Private modeltypeField As String

        Private inrichtingField As String

        Private chassisnummerField As String

        Private meldcodeField As String

        Private kleurField As String

        Private brandstofField As String

        Private motorcodeField As String

        ''' <summary>
        ''' The Integer members from here to maxmassa default to 0 and are always serialized, so 0
        ''' cannot signal "unknown".
        ''' </summary>
        Private aantalcilindersField As Integer

        Private aantaldeurenField As Integer

        Private cilinderinhoudField As Integer

        Private vermogenField As Integer

        Private massaledigField As Integer

        Private laadvermogenField As Integer

        Private maxmassaField As Integer

        ''' <summary>
        ''' This class has a single Date, the international one. It is serialized as xs:dateTime and
        ''' written as Date.MinValue when unset.
        ''' </summary>
        Private datumeerstetoelatinginternationaalField As Date

        ''' <summary>
        ''' Always written; 0 when never set.
        ''' </summary>
        Private brutobpmField As Integer

        '''<remarks/>
        Public Property merk() As String
            Get
                Return Me.merkField
            End Get
            Set(value As String)
                Me.merkField = value
            End Set
        End Property

        '''<remarks/>
        Public Property modeltype() As String
            Get
                Return Me.modeltypeField
            End Get
            Set(value As String)
                Me.modeltypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property inrichting() As String
            Get
                Return Me.inrichtingField
            End Get
            Set(value As String)
                Me.inrichtingField = value
            End Set
        End Property

        '''<remarks/>
        Public Property chassisnummer() As String
            Get
                Return Me.chassisnummerField
            End Get
            Set(value As String)
                Me.chassisnummerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(value As String)
                Me.meldcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property kleur() As String
            Get
                Return Me.kleurField
            End Get
            Set(value As String)
                Me.kleurField = value
            End Set
        End Property

        '''<remarks/>
        Public Property brandstof() As String
            Get
                Return Me.brandstofField
            End Get
            Set(value As String)
                Me.brandstofField = value
            End Set
        End Property

        '''<remarks/>
        Public Property motorcode() As String
            Get
                Return Me.motorcodeField
            End Get
            Set(value As String)
                Me.motorcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property aantalcilinders() As Integer
            Get
                Return Me.aantalcilindersField
            End Get
            Set(value As Integer)
                Me.aantalcilindersField = value
            End Set
        End Property

        '''<remarks/>
        Public Property aantaldeuren() As Integer
            Get
                Return Me.aantaldeurenField
            End Get
            Set(value As Integer)
                Me.aantaldeurenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property cilinderinhoud() As Integer
            Get
                Return Me.cilinderinhoudField
            End Get
            Set(value As Integer)
                Me.cilinderinhoudField = value
            End Set
        End Property

        '''<remarks/>
        Public Property vermogen() As Integer
            Get
                Return Me.vermogenField
            End Get
            Set(value As Integer)
                Me.vermogenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property massaledig() As Integer
            Get
                Return Me.massaledigField
            End Get
            Set(value As Integer)
                Me.massaledigField = value
            End Set
        End Property

        '''<remarks/>
        Public Property laadvermogen() As Integer
            Get
                Return Me.laadvermogenField
            End Get
            Set(value As Integer)
                Me.laadvermogenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property maxmassa() As Integer
            Get
                Return Me.maxmassaField
            End Get
            Set(value As Integer)
                Me.maxmassaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property datumeerstetoelatinginternationaal() As Date
            Get
                Return Me.datumeerstetoelatinginternationaalField
            End Get
            Set(value As Date)
                Me.datumeerstetoelatinginternationaalField = value
            End Set
        End Property

        '''<remarks/>
        Public Property brutobpm() As Integer
            Get
                Return Me.brutobpmField
            End Get
            Set(value As Integer)
                Me.brutobpmField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' cTVISimple_XMLIn is the request-side wrapper. It pairs a cClient with a
    ''' cVoertuigSimpleInput, and both are reference members with no IsNullable, so a Nothing member
    ''' is left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cTVISimple_XMLIn

        ''' <summary>
        ''' Shared by reference with whatever object the caller assigned; nothing is copied or
        ''' validated here.
        ''' </summary>
        Private clientField As cClient

        ''' <summary>
        ''' Typed as cVoertuigSimpleInput, not as cVoertuigInput, which the response wrappers use
        ''' for their voertuig member.
        ''' </summary>
        Private voertuigField As cVoertuigSimpleInput

        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set(ByVal value As cClient)
                Me.clientField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voertuig() As cVoertuigSimpleInput
            Get
                Return Me.voertuigField
            End Get
            Set(ByVal value As cVoertuigSimpleInput)
                Me.voertuigField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cTVI_Extended_XMLOut

        ''' <summary>
        ''' cTVI_Extended_XMLOut has the same five shared members as cTVI_Simple_XMLOut and
        ''' cTVI_Kentekenstatus_XMLOut, plus a voertuigextended payload. Code that reads the shared
        ''' parts must repeat itself for each wrapper, since they have no common base.
        ''' </summary>
        Private clientField As cClient

        Private loginresultField As cLoginResult

        ''' <summary>
        ''' XmlArrayItem with IsNullable False: the entries appear as nieuwsbericht children of a
        ''' nieuwsberichten wrapper, and Nothing entries are not written as nil elements.
        ''' </summary>
        Private nieuwsberichtenField() As CNieuwsBericht

        ''' <summary>
        ''' This is the small cVoertuigInput type declared in this document, holding only kenteken
        ''' and meldcode strings.
        ''' </summary>
        Private voertuigField As cVoertuigInput

        Private transactieField As cTransactieOutput

        ''' <summary>
        ''' Typed as the concrete cVoertuigTVIExtendedOutput, not CVoertuigBase. Its element needs
        ''' no xsi:type, and only that class, or a subclass of it, can be assigned.
        ''' </summary>
        Private voertuigextendedField As cVoertuigTVIExtendedOutput


        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set(value As cClient)
                Me.clientField = value
            End Set
        End Property

        '''<remarks/>
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set(value As cLoginResult)
                Me.loginresultField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=False)> _
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                ' Returns the array reference unchanged, so edits to its entries are visible in
                ' this wrapper.
                Return Me.nieuwsberichtenField
            End Get
            Set(value As CNieuwsBericht())
                Me.nieuwsberichtenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voertuig() As cVoertuigInput
            Get
                Return Me.voertuigField
            End Get
            Set(value As cVoertuigInput)
                Me.voertuigField = value
            End Set
        End Property

        '''<remarks/>
        Public Property transactie() As cTransactieOutput
            Get
                Return Me.transactieField
            End Get
            Set(value As cTransactieOutput)
                Me.transactieField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voertuigextended() As cVoertuigTVIExtendedOutput
            Get
                ' Nothing leaves the voertuigextended element out of the XML; the property has no
                ' IsNullable.
                Return Me.voertuigextendedField
            End Get
            Set(value As cVoertuigTVIExtendedOutput)
                Me.voertuigextendedField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cVoertuigInput

        ''' <summary>
        ''' cVoertuigInput holds two plain strings. Each one set to Nothing is left out of the XML,
        ''' and an empty string is written as an empty element.
        ''' </summary>
        Private kentekenField As String

        Private meldcodeField As String

        '''<remarks/>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(value As String)
                Me.kentekenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(value As String)
                Me.meldcodeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cTVI_Simple_XMLOut

        ''' <summary>
        ''' cTVI_Simple_XMLOut is the same shape as cTVI_Extended_XMLOut except for the last member,
        ''' which here is a cVoertuigTVISimpleOutput named voertuigsimple.
        ''' GetTVISimpleCompletedEventArgs.Result casts its first result to this class.
        ''' </summary>
        Private clientField As cClient

        Private loginresultField As cLoginResult

        ''' <summary>
        ''' Serialized under nieuwsberichten, with each entry named nieuwsbericht.
        ''' </summary>
        Private nieuwsberichtenField() As CNieuwsBericht

        Private voertuigField As cVoertuigInput

        Private transactieField As cTransactieOutput

        ''' <summary>
        ''' Typed as the concrete simple output class, so the serializer writes it without xsi:type.
        ''' </summary>
        Private voertuigsimpleField As cVoertuigTVISimpleOutput


        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set(value As cClient)
                Me.clientField = value
            End Set
        End Property

        '''<remarks/>
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set(value As cLoginResult)
                Me.loginresultField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=False)> _
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                Return Me.nieuwsberichtenField
            End Get
            Set(value As CNieuwsBericht())
                Me.nieuwsberichtenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voertuig() As cVoertuigInput
            Get
                Return Me.voertuigField
            End Get
            Set(value As cVoertuigInput)
                Me.voertuigField = value
            End Set
        End Property

        '''<remarks/>
        Public Property transactie() As cTransactieOutput
            Get
                Return Me.transactieField
            End Get
            Set(value As cTransactieOutput)
                Me.transactieField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voertuigsimple() As cVoertuigTVISimpleOutput
            Get
                ' Returns the shared instance; setting its properties changes this wrapper's
                ' content.
                Return Me.voertuigsimpleField
            End Get
            Set(value As cVoertuigTVISimpleOutput)
                Me.voertuigsimpleField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cVoertuigTVIKentekenstatusOutput

        ''' <summary>
        ''' cVoertuigTVIKentekenstatusOutput does not derive from CVoertuigBase, unlike the simple
        ''' and extended outputs. It cannot go into a CVoertuigBase slot, and only its own wrapper
        ''' holds it. Its four strings are each left out when Nothing.
        ''' </summary>
        Private meldcodeField As String

        ''' <summary>
        ''' Stored as a string, so no numeric range or format is enforced on statuscode.
        ''' </summary>
        Private statuscodeField As String

        Private statusField As String

        ''' <summary>
        ''' No link to status or statuscode is kept; all three are set separately.
        ''' </summary>
        Private statusomschrijvingField As String

        '''<remarks/>
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(value As String)
                Me.meldcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property statuscode() As String
            Get
                Return Me.statuscodeField
            End Get
            Set(value As String)
                Me.statuscodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set(value As String)
                Me.statusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property statusomschrijving() As String
            Get
                Return Me.statusomschrijvingField
            End Get
            Set(value As String)
                Me.statusomschrijvingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cTVI_Kentekenstatus_XMLOut

        ''' <summary>
        ''' cTVI_Kentekenstatus_XMLOut repeats the five shared wrapper members and adds
        ''' kentekenstatus as its payload. GetTVIKentekenStatusCompletedEventArgs.Result casts its
        ''' first result to this class.
        ''' </summary>
        Private clientField As cClient

        Private loginresultField As cLoginResult

        Private nieuwsberichtenField() As CNieuwsBericht

        Private voertuigField As cVoertuigInput

        Private transactieField As cTransactieOutput

        ''' <summary>
        ''' Held by reference; Nothing leaves the kentekenstatus element out of the XML.
        ''' </summary>
        Private kentekenstatusField As cVoertuigTVIKentekenstatusOutput


        '''<remarks/>
        Public Property client() As cClient
            Get
                Return Me.clientField
            End Get
            Set(value As cClient)
                Me.clientField = value
            End Set
        End Property

        '''<remarks/>
        Public Property loginresult() As cLoginResult
            Get
                Return Me.loginresultField
            End Get
            Set(value As cLoginResult)
                Me.loginresultField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("nieuwsbericht", IsNullable:=False)> _
        Public Property nieuwsberichten() As CNieuwsBericht()
            Get
                Return Me.nieuwsberichtenField
            End Get
            Set(value As CNieuwsBericht())
                Me.nieuwsberichtenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property voertuig() As cVoertuigInput
            Get
                Return Me.voertuigField
            End Get
            Set(value As cVoertuigInput)
                Me.voertuigField = value
            End Set
        End Property

        '''<remarks/>
        Public Property transactie() As cTransactieOutput
            Get
                Return Me.transactieField
            End Get
            Set(value As cTransactieOutput)
                Me.transactieField = value
            End Set
        End Property

        '''<remarks/>
        Public Property kentekenstatus() As cVoertuigTVIKentekenstatusOutput
            Get
                ' Returns the stored object itself, not a copy.
                Return Me.kentekenstatusField
            End Get
            Set(value As cVoertuigTVIKentekenstatusOutput)
                Me.kentekenstatusField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cClientReferentie

        ''' <summary>
        ''' cClientReferentie carries a single free-text string, written as an info element and left
        ''' out when Nothing.
        ''' </summary>
        Private infoField As String

        '''<remarks/>
        Public Property info() As String
            Get
                Return Me.infoField
            End Get
            Set(ByVal value As String)
                Me.infoField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cSessie

        ''' <summary>
        ''' cSessie wraps one string. The class does nothing to create, check or expire the value;
        ''' it only stores and serializes it.
        ''' </summary>
        Private sessionkeyField As String

        '''<remarks/>
        Public Property sessionkey() As String
            Get
                Return Me.sessionkeyField
            End Get
            Set(ByVal value As String)
                Me.sessionkeyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.xmlMode.net/tvi/")> _
    Public Class cEindgebruiker

        ''' <summary>
        ''' cEindgebruiker is four independent strings. The serializer writes each as plain element
        ''' text exactly as stored, and the Serializable attribute puts them in any binary
        ''' serialization of the object too.
        ''' </summary>
        Private klantnummerField As String

        Private inlognaamField As String

        ''' <summary>
        ''' Stored and returned unchanged; no hashing or encoding happens in this class.
        ''' </summary>
        Private wachtwoordField As String

        ''' <summary>
        ''' Like the other three members, it is left out of the XML when Nothing.
        ''' </summary>
        Private easykeycodeField As String

        '''<remarks/>
        Public Property klantnummer() As String
            Get
                Return Me.klantnummerField
            End Get
            Set(ByVal value As String)
                Me.klantnummerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property inlognaam() As String
            Get
                Return Me.inlognaamField
            End Get
            Set(ByVal value As String)
                Me.inlognaamField = value
            End Set
        End Property

        '''<remarks/>
        Public Property wachtwoord() As String
            Get
                Return Me.wachtwoordField
            End Get
            Set(ByVal value As String)
                Me.wachtwoordField = value
            End Set
        End Property

        '''<remarks/>
        Public Property easykeycode() As String
            Get
                Return Me.easykeycodeField
            End Get
            Set(ByVal value As String)
                Me.easykeycodeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetTVIKentekenStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the call's return values in order. Result reads only slot 0, so the array must
        ''' have at least one element once the call has succeeded.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend limits construction to code in the same assembly. The exception, cancelled flag
        ''' and user state go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference; it is not copied.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As cTVI_Kentekenstatus_XMLOut
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when Cancelled is
                ' True, and a TargetInvocationException wrapping Error when Error is set. Reading
                ' Result on a failed or cancelled call therefore throws, and handlers should check
                ' Error and Cancelled first.
                Me.RaiseExceptionIfNecessary()
                ' CType throws InvalidCastException if slot 0 holds another type, and yields
                ' Nothing if the slot is Nothing.
                Return CType(Me.results(0), cTVI_Kentekenstatus_XMLOut)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetTVISimpleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Same role as in GetTVIKentekenStatusCompletedEventArgs: the results of the completed
        ''' call, of which only index 0 is read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Constructed by assembly-internal code only. The base class keeps the exception,
        ''' cancelled flag and user state for the handler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result() As cTVI_Simple_XMLOut
            Get
                ' The same guard as in the other event-argument class: a cancelled or failed call
                ' throws here, so the cast below never runs on a result from a call that did not
                ' succeed.
                Me.RaiseExceptionIfNecessary()
                ' Slot 0 must be a cTVI_Simple_XMLOut or Nothing; any other object throws
                ' InvalidCastException.
                Return CType(Me.results(0), cTVI_Simple_XMLOut)
            End Get
        End Property
    End Class
End Namespace

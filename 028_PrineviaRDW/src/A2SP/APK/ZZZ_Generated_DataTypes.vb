' Defines SOAP-encoded data classes that hold APK result messages, plus small element classes used
' as array items inside them. Each class is a set of private backing fields with public read/write
' properties and no logic, validation or conversion, so a property returns exactly what the
' serializer or calling code last stored. Most properties carry a SoapElement attribute with
' IsNullable set, so a Nothing value is written as an explicitly nil element instead of being
' dropped. Nullable value types let a missing number or flag be told apart from zero or False. The
' two sample-check result classes nest the approval result class and a rejection result class, and
' several classes hold arrays of element classes, so one serialize or deserialize call walks the
' whole object graph. Option Explicit On requires every variable to be declared before use.
Option Explicit On 

Namespace A2SP.APK

    ''' <summary>
    ''' Every class here carries this same attribute set. Serializable allows runtime serialization
    ''' of the type. DebuggerStepThrough makes the debugger step over the trivial accessors.
    ''' SoapType puts the encoded type name in the service's XML namespace, so changing that
    ''' namespace string changes the qualified type name on the wire, and the service would no
    ''' longer match it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_OpvoerenGoedkeur
        ''' <summary>
        ''' Declared as Nullable(Of Integer), so a reply without this value leaves it as Nothing.
        ''' The apkId in the two sample-check classes below is a plain Integer, where a missing
        ''' value cannot be told apart from 0.
        ''' </summary>
        Private apkIdField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Stored as received, with no trimming, case change or format check. Any comparison
        ''' against user input must normalise both sides itself.
        ''' </summary>
        Private kentekenField As String

        Private identificatienummerField As System.Nullable(Of Integer)

        Private erkenningField As String

        Private merkField As String

        Private typeField As String

        ''' <summary>
        ''' A nested object of another data class. It is serialized as a child element through that
        ''' class's own mapping and is stored by reference, so a caller that changes the object
        ''' after assigning it changes what is serialized.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

        Private transactiecodeField As String

        ''' <summary>
        ''' The date and time of the report are kept as two raw strings. Nothing in this class
        ''' parses, validates or combines them, so any format rule or DateTime conversion has to
        ''' live in the calling code.
        ''' </summary>
        Private datumMeldingField As String

        Private tijdMeldingField As String

        ''' <summary>
        ''' Also a plain string rather than a Date. Ordering two values of this field by string
        ''' comparison only matches date order if every value uses the same fixed-width, year-first
        ''' layout.
        ''' </summary>
        Private vervalDatumKeuringField As String

        ''' <summary>
        ''' Has three states: True, False, or Nothing when the reply carries no value. In the
        ''' rejection-query class the same-named field is a plain Boolean, so code that copies
        ''' between the two must pick a value for the Nothing case.
        ''' </summary>
        Private steekproefField As System.Nullable(Of Boolean)

        ''' <summary>
        ''' Not tied to the steekproef flag by any code. A True flag with Nothing here, or filled
        ''' details with a False flag, can both be represented and must be handled by readers.
        ''' </summary>
        Private steekproefGegevensField As Cls_Backend_DataTypes_Rdw_SteekproefGegevens

        Private naamKeuringsinstantieField As String

        Private straatKeuringsinstantieField As String

        ''' <summary>
        ''' Kept as a String in this class. The keuringsinstantie-gegevens class splits the house
        ''' number into a Nullable(Of Integer) and a separate string, so mapping between the two
        ''' needs a conversion step.
        ''' </summary>
        Private huisnummerKeuringsinstantieField As String

        ''' <summary>
        ''' The digit part of the postcode is an Integer, so leading zeros are not kept. A value
        ''' sent as 0123 is read as 123 and written back as 123. The letter part is held separately
        ''' as a string in the next field.
        ''' </summary>
        Private postcodeCijfersKeuringsinstantieField As System.Nullable(Of Integer)

        Private postcodeLettersKeuringsinstantieField As String

        Private keuringsinstantieNummerField As String

        Private pasnummerKeurmeesterField As String

        ''' <summary>
        ''' A string here, while the element classes below hold their cusumStand as Nullable(Of
        ''' Single). Moving a value between them requires an explicit conversion, which can fail on
        ''' non-numeric text.
        ''' </summary>
        Private cusumstandStatusKeurmeesterField As String

        ''' <summary>
        ''' An array of another data class. Nothing and a zero-length array are different states:
        ''' with IsNullable, Nothing is written as a nil element and an empty array as an element
        ''' with no items. The setter stores the caller's array reference directly, so later changes
        ''' to that array show through this property.
        ''' </summary>
        Private gebrekenField() As Cls_Backend_DataTypes_Rdw_Gebrek

        ''' <summary>
        ''' meldingSoort, meldingNummer and melding form a trio that ends most result classes in
        ''' this namespace. meldingNummer is nullable, so a reply without a number stays Nothing
        ''' rather than 0.
        ''' </summary>
        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' IsNullable on the SoapElement attribute makes the serializer write a Nothing value as an
        ''' element marked nil. The same attribute is repeated on almost every property in this
        ''' namespace.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property apkId() As System.Nullable(Of Integer)
            Get
                Return Me.apkIdField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Each setter assigns straight to its backing field, with no range or format check
                ' and no change notification. Invalid or partial data stays in the object until
                ' some caller inspects it.
                Me.apkIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property identificatienummer() As System.Nullable(Of Integer)
            Get
                Return Me.identificatienummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.identificatienummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property erkenning() As String
            Get
                Return Me.erkenningField
            End Get
            Set(ByVal value As String)
                Me.erkenningField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property merk() As String
            Get
                Return Me.merkField
            End Get
            Set(ByVal value As String)
                Me.merkField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' The property type matches the backing field exactly. If either declaration is changed
        ''' alone, the class will not compile.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set(ByVal value As Cls_Backend_DataTypes_Rdw_Teller)
                Me.tellerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(ByVal value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property datumMelding() As String
            Get
                Return Me.datumMeldingField
            End Get
            Set(ByVal value As String)
                Me.datumMeldingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property tijdMelding() As String
            Get
                Return Me.tijdMeldingField
            End Get
            Set(ByVal value As String)
                Me.tijdMeldingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property vervalDatumKeuring() As String
            Get
                Return Me.vervalDatumKeuringField
            End Get
            Set(ByVal value As String)
                Me.vervalDatumKeuringField = value
            End Set
        End Property

        ''' <summary>
        ''' Exposed as Nullable(Of Boolean). Callers should read it with HasValue or
        ''' GetValueOrDefault, because reading Value when it is Nothing throws
        ''' InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property steekproef() As System.Nullable(Of Boolean)
            Get
                Return Me.steekproefField
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                Me.steekproefField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property steekproefGegevens() As Cls_Backend_DataTypes_Rdw_SteekproefGegevens
            Get
                Return Me.steekproefGegevensField
            End Get
            Set(ByVal value As Cls_Backend_DataTypes_Rdw_SteekproefGegevens)
                Me.steekproefGegevensField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property naamKeuringsinstantie() As String
            Get
                Return Me.naamKeuringsinstantieField
            End Get
            Set(ByVal value As String)
                Me.naamKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property straatKeuringsinstantie() As String
            Get
                Return Me.straatKeuringsinstantieField
            End Get
            Set(ByVal value As String)
                Me.straatKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property huisnummerKeuringsinstantie() As String
            Get
                Return Me.huisnummerKeuringsinstantieField
            End Get
            Set(ByVal value As String)
                Me.huisnummerKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property postcodeCijfersKeuringsinstantie() As System.Nullable(Of Integer)
            Get
                Return Me.postcodeCijfersKeuringsinstantieField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.postcodeCijfersKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property postcodeLettersKeuringsinstantie() As String
            Get
                Return Me.postcodeLettersKeuringsinstantieField
            End Get
            Set(ByVal value As String)
                Me.postcodeLettersKeuringsinstantieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property keuringsinstantieNummer() As String
            Get
                Return Me.keuringsinstantieNummerField
            End Get
            Set(ByVal value As String)
                Me.keuringsinstantieNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property pasnummerKeurmeester() As String
            Get
                Return Me.pasnummerKeurmeesterField
            End Get
            Set(ByVal value As String)
                Me.pasnummerKeurmeesterField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property cusumstandStatusKeurmeester() As String
            Get
                Return Me.cusumstandStatusKeurmeesterField
            End Get
            Set(ByVal value As String)
                Me.cusumstandStatusKeurmeesterField = value
            End Set
        End Property

        ''' <summary>
        ''' Callers that loop over this array must test for Nothing first, because a reply may leave
        ''' the field unset.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek()
            Get
                Return Me.gebrekenField
            End Get
            Set(ByVal value() As Cls_Backend_DataTypes_Rdw_Gebrek)
                Me.gebrekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        ''' <summary>
        ''' Free text stored as received. Nothing here links it to meldingSoort or meldingNummer, so
        ''' each field may be set or empty independently.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps the result of a sample query. It pairs an id and a type string with two nested result
    ''' objects, one from the rejection class and one from the approval class declared above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_OpvragenSteekproef

        ''' <summary>
        ''' A plain Integer whose property has no SoapElement attribute. It always serializes a
        ''' value, and an unset instance writes 0.
        ''' </summary>
        Private apkIdField As Integer

        ''' <summary>
        ''' A plain string. No code in this class ties its value to which of the two nested result
        ''' objects below is filled.
        ''' </summary>
        Private keuringTypeField As String

        ''' <summary>
        ''' Both nested results are reference fields that start as Nothing. The class does not
        ''' require exactly one of them to be set, so readers must check each one for Nothing before
        ''' use.
        ''' </summary>
        Private afkeurMeldingField As Backend_Apk_Result_OpvoerenAfkeur

        Private goedkeurMeldingField As Backend_Apk_Result_OpvoerenGoedkeur

        ''' <summary>
        ''' Without a SoapElement attribute, this property uses the serializer's default element
        ''' mapping and is never written as nil.
        ''' </summary>
        Public Property apkId() As Integer
            Get
                Return Me.apkIdField
            End Get
            Set(ByVal value As Integer)
                Me.apkIdField = value
            End Set
        End Property

        Public Property keuringType() As String
            Get
                Return Me.keuringTypeField
            End Get
            Set(ByVal value As String)
                Me.keuringTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a full rejection result object. Serializing this class also serializes that object
        ''' and everything it contains.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property afkeurMelding() As Backend_Apk_Result_OpvoerenAfkeur
            Get
                Return Me.afkeurMeldingField
            End Get
            Set(ByVal value As Backend_Apk_Result_OpvoerenAfkeur)
                Me.afkeurMeldingField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a full approval result object, the class at the top of this namespace. Its own
        ''' nullable fields and arrays follow the same rules when nested here.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property goedkeurMelding() As Backend_Apk_Result_OpvoerenGoedkeur
            Get
                Return Me.goedkeurMeldingField
            End Get
            Set(ByVal value As Backend_Apk_Result_OpvoerenGoedkeur)
                Me.goedkeurMeldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same shape as the sample-query class, plus a flag for an open sample. Code that
    ''' handles both can share logic for apkId, keuringType and the two nested results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_ControleerSteekproef

        ''' <summary>
        ''' A plain Integer with no nil form, like its counterpart in the sample-query class. The
        ''' default value 0 is what a caller sees when the reply leaves it out.
        ''' </summary>
        Private apkIdField As Integer

        ''' <summary>
        ''' A plain Boolean that starts as False. If the reply omits it, the field stays False, so a
        ''' missing value reads the same as an explicit False.
        ''' </summary>
        Private openstaandeSteekproefField As Boolean

        Private keuringTypeField As String

        Private afkeurMeldingField As Backend_Apk_Result_OpvoerenAfkeur

        Private goedkeurMeldingField As Backend_Apk_Result_OpvoerenGoedkeur

        Public Property apkId() As Integer
            Get
                Return Me.apkIdField
            End Get
            Set(ByVal value As Integer)
                Me.apkIdField = value
            End Set
        End Property

        ''' <summary>
        ''' No SoapElement attribute, so the value is always written, and False is sent when the
        ''' property was never set.
        ''' </summary>
        Public Property openstaandeSteekproef() As Boolean
            Get
                Return Me.openstaandeSteekproefField
            End Get
            Set(ByVal value As Boolean)
                Me.openstaandeSteekproefField = value
            End Set
        End Property

        Public Property keuringType() As String
            Get
                Return Me.keuringTypeField
            End Get
            Set(ByVal value As String)
                Me.keuringTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' May be Nothing whatever the value of openstaandeSteekproef, because no code here links
        ''' the flag to the nested results.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property afkeurMelding() As Backend_Apk_Result_OpvoerenAfkeur
            Get
                Return Me.afkeurMeldingField
            End Get
            Set(ByVal value As Backend_Apk_Result_OpvoerenAfkeur)
                Me.afkeurMeldingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property goedkeurMelding() As Backend_Apk_Result_OpvoerenGoedkeur
            Get
                Return Me.goedkeurMeldingField
            End Get
            Set(ByVal value As Backend_Apk_Result_OpvoerenGoedkeur)
                Me.goedkeurMeldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a report request result: identifiers, the report text, a checksum string, and the
    ''' usual trailing message trio.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute(
         [Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_AanvraagRapport

        Private kentekenField As String

        Private erkenningField As String

        Private datumMeldingField As String

        Private tijdMeldingField As String

        ''' <summary>
        ''' The report content is kept as one string of any length. No decoding or splitting is done
        ''' in this class.
        ''' </summary>
        Private rapportField As String

        ''' <summary>
        ''' Held next to the report as a separate string. No code in this class computes or compares
        ''' it, so any check of the report against it happens outside this type.
        ''' </summary>
        Private checksumField As String

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' Like every string property here, it serializes Nothing as a nil element and an empty
        ''' string as an empty element. The two are distinct values on the wire.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property erkenning() As String
            Get
                Return Me.erkenningField
            End Get
            Set(ByVal value As String)
                Me.erkenningField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property datumMelding() As String
            Get
                Return Me.datumMeldingField
            End Get
            Set(ByVal value As String)
                Me.datumMeldingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property tijdMelding() As String
            Get
                Return Me.tijdMeldingField
            End Get
            Set(ByVal value As String)
                Me.tijdMeldingField = value
            End Set
        End Property

        ''' <summary>
        ''' Callers that only need the checksum still receive the full report text in the same
        ''' object, because both come in one result.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property rapport() As String
            Get
                Return Me.rapportField
            End Get
            Set(ByVal value As String)
                Me.rapportField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property checksum() As String
            Get
                Return Me.checksumField
            End Get
            Set(ByVal value As String)
                Me.checksumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the data of an inspection body: name, address parts, phone number, and an array of
    ''' recognition elements. It ends with the message trio.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute(
         [Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_OpvragenKeuringsinstantieGegevens

        Private keuringsinstantieNummerField As String

        Private naamField As String

        ''' <summary>
        ''' Nullable(Of Integer) with no meaning assigned in this class. A missing value stays
        ''' Nothing, and 0 is a distinct, real value.
        ''' </summary>
        Private soortField As System.Nullable(Of Integer)

        Private straatField As String

        ''' <summary>
        ''' The house number is an integer with a separate string addition in the next field.
        ''' Mapping to the string-typed house number in the approval class means joining the two,
        ''' for example 12 and A giving 12A.
        ''' </summary>
        Private huisnummerField As System.Nullable(Of Integer)

        Private huisnummerToevoegingField As String

        ''' <summary>
        ''' Same split as in the approval class: the digits are an Integer that drops leading zeros,
        ''' and the letters are held in the following string field.
        ''' </summary>
        Private postcodeCijfersField As System.Nullable(Of Integer)

        Private postcodeLettersField As String

        Private woonplaatsField As String

        Private telefoonnummerField As String

        ''' <summary>
        ''' An array of the recognition element class declared below. Nothing and an empty array
        ''' mean different things on the wire, as with the other array fields.
        ''' </summary>
        Private erkenningGegevensField() As Cls_Backend_DataTypes_Rdw_Apk_Erkenning

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property keuringsinstantieNummer() As String
            Get
                Return Me.keuringsinstantieNummerField
            End Get
            Set(ByVal value As String)
                Me.keuringsinstantieNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property naam() As String
            Get
                Return Me.naamField
            End Get
            Set(ByVal value As String)
                Me.naamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property soort() As System.Nullable(Of Integer)
            Get
                Return Me.soortField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.soortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property straat() As String
            Get
                Return Me.straatField
            End Get
            Set(ByVal value As String)
                Me.straatField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property huisnummer() As System.Nullable(Of Integer)
            Get
                Return Me.huisnummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.huisnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property huisnummerToevoeging() As String
            Get
                Return Me.huisnummerToevoegingField
            End Get
            Set(ByVal value As String)
                Me.huisnummerToevoegingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property postcodeCijfers() As System.Nullable(Of Integer)
            Get
                Return Me.postcodeCijfersField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.postcodeCijfersField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property postcodeLetters() As String
            Get
                Return Me.postcodeLettersField
            End Get
            Set(ByVal value As String)
                Me.postcodeLettersField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property woonplaats() As String
            Get
                Return Me.woonplaatsField
            End Get
            Set(ByVal value As String)
                Me.woonplaatsField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property telefoonnummer() As String
            Get
                Return Me.telefoonnummerField
            End Get
            Set(ByVal value As String)
                Me.telefoonnummerField = value
            End Set
        End Property

        ''' <summary>
        ''' The setter keeps the caller's array reference, so sorting or replacing items in that
        ''' array afterwards changes this object as well.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property erkenningGegevens() As Cls_Backend_DataTypes_Rdw_Apk_Erkenning()
            Get
                Return Me.erkenningGegevensField
            End Get
            Set(ByVal value() As Cls_Backend_DataTypes_Rdw_Apk_Erkenning)
                Me.erkenningGegevensField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An element class used only as the item type of erkenningGegevens. It holds two strings, a
    ''' single-precision number and a three-state flag, with no logic.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute(
         [Namespace]:="https://rdwapi.example/Apk")>
    Public Class Cls_Backend_DataTypes_Rdw_Apk_Erkenning

        Private soortErkenningField As String

        Private statusErkenningField As String

        ''' <summary>
        ''' Nullable(Of Single) gives about seven significant digits. Values with more precision are
        ''' rounded when stored, and a missing value stays Nothing instead of 0.
        ''' </summary>
        Private cusumStandField As System.Nullable(Of Single)

        ''' <summary>
        ''' A three-state flag: True, False, or Nothing when not supplied. Code that treats Nothing
        ''' as False must do so explicitly.
        ''' </summary>
        Private inGevarenzoneField As System.Nullable(Of Boolean)

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property soortErkenning() As String
            Get
                Return Me.soortErkenningField
            End Get
            Set(ByVal value As String)
                Me.soortErkenningField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property statusErkenning() As String
            Get
                Return Me.statusErkenningField
            End Get
            Set(ByVal value As String)
                Me.statusErkenningField = value
            End Set
        End Property

        ''' <summary>
        ''' The Single type is part of the serialized contract. Changing it to Double or Decimal
        ''' changes how the value is encoded and read.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property cusumStand() As System.Nullable(Of Single)
            Get
                Return Me.cusumStandField
            End Get
            Set(ByVal value As System.Nullable(Of Single))
                Me.cusumStandField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property inGevarenzone() As System.Nullable(Of Boolean)
            Get
                Return Me.inGevarenzoneField
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                Me.inGevarenzoneField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the data of an inspector: name, three free-text address lines, card number, end date,
    ''' contact details, and an array of authorisation elements, followed by the message trio.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute(
         [Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_OpvragenKeurmeesterGegevens

        Private naamField As String

        ''' <summary>
        ''' The address is kept as three unstructured lines, unlike the split street, number and
        ''' postcode fields in the other classes. There is no direct field-by-field mapping between
        ''' the two layouts.
        ''' </summary>
        Private adresregel1Field As String

        Private adresregel2Field As String

        Private adresregel3Field As String

        ''' <summary>
        ''' Nullable(Of Integer) here, while the result class for changing inspector data and the
        ''' approval class hold a card number as a String. Comparing values across these classes
        ''' needs a conversion, and the string form may keep leading zeros that the integer form
        ''' drops.
        ''' </summary>
        Private keurmeesterPasnummerField As System.Nullable(Of Integer)

        ''' <summary>
        ''' An end date held as a raw string. Like the other date fields it is never parsed in this
        ''' namespace, so callers must parse it before comparing it with today's date.
        ''' </summary>
        Private keurmeesterEinddatumField As String

        Private mobielField As String

        Private emailField As String

        ''' <summary>
        ''' An array of the authorisation element class declared below. It is stored by reference
        ''' and may be Nothing or empty.
        ''' </summary>
        Private bevoegdheidField() As Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property naam() As String
            Get
                Return Me.naamField
            End Get
            Set(ByVal value As String)
                Me.naamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property adresregel1() As String
            Get
                Return Me.adresregel1Field
            End Get
            Set(ByVal value As String)
                Me.adresregel1Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property adresregel2() As String
            Get
                Return Me.adresregel2Field
            End Get
            Set(ByVal value As String)
                Me.adresregel2Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property adresregel3() As String
            Get
                Return Me.adresregel3Field
            End Get
            Set(ByVal value As String)
                Me.adresregel3Field = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this property gives Nothing, not 0, when the reply had no card number. Code that
        ''' formats it should handle that case.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property keurmeesterPasnummer() As System.Nullable(Of Integer)
            Get
                Return Me.keurmeesterPasnummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.keurmeesterPasnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property keurmeesterEinddatum() As String
            Get
                Return Me.keurmeesterEinddatumField
            End Get
            Set(ByVal value As String)
                Me.keurmeesterEinddatumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property mobiel() As String
            Get
                Return Me.mobielField
            End Get
            Set(ByVal value As String)
                Me.mobielField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set(ByVal value As String)
                Me.emailField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property bevoegdheid() As Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid()
            Get
                Return Me.bevoegdheidField
            End Get
            Set(ByVal value() As Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid)
                Me.bevoegdheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An element class used as the item type of the bevoegdheid array. It holds four date-like
    ''' strings and a nullable single-precision number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute(
         [Namespace]:="https://rdwapi.example/Apk")>
    Public Class Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid

        Private soortBevoegdheidField As String

        ''' <summary>
        ''' Begin date, end date, block date and reorientation date are all strings. No code here
        ''' checks that the begin date comes before the end date, so any such rule must be checked
        ''' where the data is used.
        ''' </summary>
        Private begindatumBevoegdheidField As String

        Private einddatumBevoegdheidField As String

        Private blokkadeDatumSoortErkenningField As String

        Private herorientatieDatumSoortErkenningField As String

        ''' <summary>
        ''' Has the same name and type as the field in the recognition element class, with the same
        ''' seven-digit precision limit. A missing value stays Nothing.
        ''' </summary>
        Private cusumStandField As System.Nullable(Of Single)

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property soortBevoegdheid() As String
            Get
                Return Me.soortBevoegdheidField
            End Get
            Set(ByVal value As String)
                Me.soortBevoegdheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property begindatumBevoegdheid() As String
            Get
                Return Me.begindatumBevoegdheidField
            End Get
            Set(ByVal value As String)
                Me.begindatumBevoegdheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property einddatumBevoegdheid() As String
            Get
                Return Me.einddatumBevoegdheidField
            End Get
            Set(ByVal value As String)
                Me.einddatumBevoegdheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property blokkadeDatumSoortErkenning() As String
            Get
                Return Me.blokkadeDatumSoortErkenningField
            End Get
            Set(ByVal value As String)
                Me.blokkadeDatumSoortErkenningField = value
            End Set
        End Property

        ''' <summary>
        ''' The property name is used as the element name when serializing, so renaming it changes
        ''' the wire format unless an explicit element name is added.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property herorientatieDatumSoortErkenning() As String
            Get
                Return Me.herorientatieDatumSoortErkenningField
            End Get
            Set(ByVal value As String)
                Me.herorientatieDatumSoortErkenningField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property cusumStand() As System.Nullable(Of Single)
            Get
                Return Me.cusumStandField
            End Get
            Set(ByVal value As System.Nullable(Of Single))
                Me.cusumStandField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the result of changing inspector data: card number, mobile number, email, and the
    ''' message trio.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute(
         [Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_WijzigenKeurmeesterGegevens

        ''' <summary>
        ''' A String here, while the inspector-query class holds the card number as Nullable(Of
        ''' Integer). Values read from one class need converting before they are written to the
        ''' other.
        ''' </summary>
        Private keurmeesterPasnummerField As String

        Private mobielField As String

        ''' <summary>
        ''' Typed as Object, while the inspector-query class types email as String. The encoded
        ''' element's declared type decides which .NET type is stored, so readers should check the
        ''' runtime type before treating the value as text.
        ''' </summary>
        Private emailField As Object

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property keurmeesterPasnummer() As String
            Get
                Return Me.keurmeesterPasnummerField
            End Get
            Set(ByVal value As String)
                Me.keurmeesterPasnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property mobiel() As String
            Get
                Return Me.mobielField
            End Get
            Set(ByVal value As String)
                Me.mobielField = value
            End Set
        End Property

        ''' <summary>
        ''' Setting a non-string object here makes the serializer encode whatever type it holds.
        ''' That type must be one the SOAP mapping knows, or serialization fails.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property email() As Object
            Get
                Return Me.emailField
            End Get
            Set(ByVal value As Object)
                Me.emailField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the result of a rejection query: identifiers, report date and time, an array of
    ''' defects, sample data, and the message trio. Unlike the approval class, its sample flag is
    ''' not nullable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.SoapTypeAttribute(
         [Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_OpvragenAfkeur

        ''' <summary>
        ''' Nullable(Of Integer), matching the approval class, so a missing id stays Nothing. It
        ''' differs from the plain Integer apkId in the sample-check classes.
        ''' </summary>
        Private apkIdField As System.Nullable(Of Integer)

        Private kentekenField As String

        ''' <summary>
        ''' Appears only in this class and is held as an opaque string. No code here checks or uses
        ''' it.
        ''' </summary>
        Private meldcodeField As String

        Private erkenningField As String

        Private datumMeldingField As String

        Private tijdMeldingField As String

        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

        Private transactiecodeField As String

        Private keuringsinstantieNummerField As String

        ''' <summary>
        ''' A String, like the card number in the change result class and unlike the integer one in
        ''' the inspector-query class. It is stored as received.
        ''' </summary>
        Private keurmeesterNummerField As String

        ''' <summary>
        ''' Held as text, not as a number or TimeSpan. Any arithmetic with it needs parsing first,
        ''' which can fail on unexpected content.
        ''' </summary>
        Private geldigheidsduurField As String

        Private gebrekenField() As Cls_Backend_DataTypes_Rdw_Gebrek

        ''' <summary>
        ''' A plain Boolean that starts as False, unlike the Nullable(Of Boolean) in the approval
        ''' class. A reply that omits it cannot be told apart from one that sends False.
        ''' </summary>
        Private steekproefField As Boolean

        Private steekproefGegevensField As Cls_Backend_DataTypes_Rdw_SteekproefGegevens

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property apkId() As System.Nullable(Of Integer)
            Get
                Return Me.apkIdField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.apkIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(ByVal value As String)
                Me.meldcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property erkenning() As String
            Get
                Return Me.erkenningField
            End Get
            Set(ByVal value As String)
                Me.erkenningField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property datumMelding() As String
            Get
                Return Me.datumMeldingField
            End Get
            Set(ByVal value As String)
                Me.datumMeldingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property tijdMelding() As String
            Get
                Return Me.tijdMeldingField
            End Get
            Set(ByVal value As String)
                Me.tijdMeldingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set(ByVal value As Cls_Backend_DataTypes_Rdw_Teller)
                Me.tellerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(ByVal value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property keuringsinstantieNummer() As String
            Get
                Return Me.keuringsinstantieNummerField
            End Get
            Set(ByVal value As String)
                Me.keuringsinstantieNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property keurmeesterNummer() As String
            Get
                Return Me.keurmeesterNummerField
            End Get
            Set(ByVal value As String)
                Me.keurmeesterNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property geldigheidsduur() As String
            Get
                Return Me.geldigheidsduurField
            End Get
            Set(ByVal value As String)
                Me.geldigheidsduurField = value
            End Set
        End Property

        ''' <summary>
        ''' Has the same element type and the same Nothing-versus-empty rule as the defect array in
        ''' the approval class. Both can be handled by one routine.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek()
            Get
                Return Me.gebrekenField
            End Get
            Set(ByVal value() As Cls_Backend_DataTypes_Rdw_Gebrek)
                Me.gebrekenField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the only property in the class without a SoapElement attribute. It is always
        ''' written with a value and never as nil.
        ''' </summary>
        Public Property steekproef() As Boolean
            Get
                Return Me.steekproefField
            End Get
            Set(ByVal value As Boolean)
                Me.steekproefField = value
            End Set
        End Property

        ''' <summary>
        ''' Not linked to the steekproef flag above. A False flag can still come with filled sample
        ''' data, and readers must decide which one to trust.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property steekproefGegevens() As Cls_Backend_DataTypes_Rdw_SteekproefGegevens
            Get
                Return Me.steekproefGegevensField
            End Get
            Set(ByVal value As Cls_Backend_DataTypes_Rdw_SteekproefGegevens)
                Me.steekproefGegevensField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        ''' <summary>
        ''' The final field of the message trio that this class shares with the approval, report,
        ''' query and change result classes.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class
End Namespace

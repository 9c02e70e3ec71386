' Declares data classes that an XmlSerializer reads and writes in SOAP-encoded form, plus four
' AsyncCompletedEventArgs subclasses that hand a typed result to a completion handler. Each
' event-args class pairs with one result class through the type of its Result property: opvoeren
' with Backend_Oreh_Result_Opvoeren, berekenAantalHistorieEntries with
' Backend_Oreh_Result_BerekenAantalHistorieEntries, haalHistorieOverzicht with
' Backend_Oreh_Result_HaalHistorieOverzicht, and toonHistorieDetail with
' Backend_Oreh_Result_ToonHistorieDetail. The event args are built from an object array whose
' element 0 is the result. Reading Result first rethrows any stored error or cancellation and only
' then casts that element. The result classes only store values; none validates, converts or links
' its members, and Option Strict On is why every cast is an explicit CType.
Option Strict On
Option Explicit On


Namespace A2SP.OREH

   ''' <summary>
   ''' The widest result shape, with 36 members, each a plain get/set property over a private
   ''' backing field. Serializable lets runtime formatters copy instances. DebuggerStepThrough makes
   ''' the debugger step over the accessors. DesignerCategory("code") keeps the designer from
   ''' opening the class. SoapTypeAttribute sets the XML namespace the SOAP-encoded type is written
   ''' under, and the serializer matches incoming types by that namespace, so it must stay equal to
   ''' what the service sends.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
    System.SerializableAttribute(),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vehicleservice.example/Oreh")>  _
    Public Class Backend_Oreh_Result_ToonHistorieDetail

      ''' <summary>
      ''' Held as text, not DateTime, so the value arrives unparsed in whatever format the service
      ''' uses, and any comparison or sorting must parse it first.
      ''' Backend_Oreh_Result_Historie_Entry also has this member; Backend_Oreh_Result_Opvoeren does
      ''' not.
      ''' </summary>
      Private transactieDatumTijdField As String

      ''' <summary>
      ''' One of four Nullable(Of Integer) members here, with voertuigStatus,
      ''' meldinstituutBedrijfsnummer and meldingNummer. A nil or absent element leaves HasValue
      ''' False, and reading .Value then throws InvalidOperationException, so check HasValue or use
      ''' GetValueOrDefault.
      ''' </summary>
      Private orehIdField As System.Nullable(Of Integer)

      ''' <summary>
      ''' bedrijfsnummer is a String, while meldinstituutBedrijfsnummer below is a nullable Integer,
      ''' so the two cannot be compared without converting one. Leading zeros survive only in the
      ''' String form.
      ''' </summary>
      Private bedrijfsnummerField As String

      Private kentekenField As String

      ''' <summary>
      ''' lamineercode1/2 and tenaamstellingscode1/2 come in numbered pairs, but each half is an
      ''' independent string; nothing joins them or checks them against each other.
      ''' </summary>
      Private lamineercode1Field As String

      Private lamineercode2Field As String

      Private meldcodeField As String

      Private duplicaatcodeField As String

      Private tenaamstellingscode1Field As String

      Private tenaamstellingscode2Field As String

      Private kentekenkaartField As String

      ''' <summary>
      ''' Date and time are split across exportDatum and exportTijd, both strings. Combining them is
      ''' up to the caller, and either one can be Nothing while the other is set.
      ''' </summary>
      Private exportDatumField As String

      Private exportTijdField As String

      Private exportkentekenField As String

      Private voertuigStatusField As System.Nullable(Of Integer)

      Private identificatienummerField As String

      ''' <summary>
      ''' Reference to a separate complex type that is serialized as its own SOAP-encoded element. A
      ''' nil element leaves it Nothing, so dereference it only after a null check.
      ''' </summary>
      Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

      Private datumEersteToelatingField As String

      Private meldinstituutSoortField As String

      Private meldinstituutBedrijfsnummerField As System.Nullable(Of Integer)

      Private transactiecodeField As String

      Private naamField As String

      ''' <summary>
      ''' The members from straat to landcode are all strings with no format checks. Because
      ''' huisnummer is a String, any non-digit text the service sends is kept as is.
      ''' </summary>
      Private straatField As String

      Private huisnummerField As String

      Private huisnummerToevoegingField As String

      Private postcodeField As String

      Private woonplaatsField As String

      Private landcodeField As String

      Private vervaldatumexportkentekenField As String

      ''' <summary>
      ''' legitimatieSoort, legitimatieNummer and legitimatieHerkomst are three independent strings.
      ''' The number is text, so letters and leading zeros pass through unchanged.
      ''' </summary>
      Private legitimatieSoortField As String

      Private legitimatieNummerField As String

      Private legitimatieHerkomstField As String

      Private meldingSoortField As String

      ''' <summary>
      ''' meldingNummer and melding appear together here and in Backend_Oreh_Result_Historie_Entry.
      ''' Either can be nil on its own, so a text without a number, or a number without a text, can
      ''' be represented.
      ''' </summary>
      Private meldingNummerField As System.Nullable(Of Integer)

      Private meldingField As String

      Private exportkentekenbewijsdeel2Field As String

      ''' <summary>
      ''' IsNullable:=true makes the serializer write Nothing as an element marked xsi:nil instead
      ''' of leaving the element out, and read such an element back as Nothing. Every property of
      ''' this class has the same setting.
      ''' </summary>
      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property transactieDatumTijd() As String
         Get
            ' Accessors only read and write the backing field. The serializer works through the
            ' public property and takes the XML element name from the property name, so renaming a
            ' property changes the wire format.
            Return Me.transactieDatumTijdField
         End Get
         Set
            Me.transactieDatumTijdField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property orehId() As System.Nullable(Of Integer)
         Get
            Return Me.orehIdField
         End Get
         Set
            Me.orehIdField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property bedrijfsnummer() As String
         Get
            Return Me.bedrijfsnummerField
         End Get
         Set
            Me.bedrijfsnummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property kenteken() As String
         Get
            Return Me.kentekenField
         End Get
         Set
            Me.kentekenField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property lamineercode1() As String
         Get
            Return Me.lamineercode1Field
         End Get
         Set
            Me.lamineercode1Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property lamineercode2() As String
         Get
            Return Me.lamineercode2Field
         End Get
         Set
            Me.lamineercode2Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldcode() As String
         Get
            Return Me.meldcodeField
         End Get
         Set
            Me.meldcodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property duplicaatcode() As String
         Get
            Return Me.duplicaatcodeField
         End Get
         Set
            Me.duplicaatcodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property tenaamstellingscode1() As String
         Get
            Return Me.tenaamstellingscode1Field
         End Get
         Set
            Me.tenaamstellingscode1Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property tenaamstellingscode2() As String
         Get
            Return Me.tenaamstellingscode2Field
         End Get
         Set
            Me.tenaamstellingscode2Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property kentekenkaart() As String
         Get
            Return Me.kentekenkaartField
         End Get
         Set
            Me.kentekenkaartField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportDatum() As String
         Get
            Return Me.exportDatumField
         End Get
         Set
            Me.exportDatumField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportTijd() As String
         Get
            Return Me.exportTijdField
         End Get
         Set
            Me.exportTijdField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportkenteken() As String
         Get
            Return Me.exportkentekenField
         End Get
         Set
            Me.exportkentekenField = value
         End Set
      End Property

      ''' <summary>
      ''' The status is a bare number, and this class interprets none of its codes. Nothing means no
      ''' status was sent, which is distinct from every numeric value, 0 included.
      ''' </summary>
      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property voertuigStatus() As System.Nullable(Of Integer)
         Get
            Return Me.voertuigStatusField
         End Get
         Set
            Me.voertuigStatusField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property identificatienummer() As String
         Get
            Return Me.identificatienummerField
         End Get
         Set
            Me.identificatienummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
         Get
            ' Returns the stored object itself, so changes made through the returned reference
            ' show up in this instance.
            Return Me.tellerField
         End Get
         Set
            Me.tellerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property datumEersteToelating() As String
         Get
            Return Me.datumEersteToelatingField
         End Get
         Set
            Me.datumEersteToelatingField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldinstituutSoort() As String
         Get
            Return Me.meldinstituutSoortField
         End Get
         Set
            Me.meldinstituutSoortField = value
         End Set
      End Property

      ''' <summary>
      ''' The numeric counterpart of the String bedrijfsnummer. Something like "00123" cannot be
      ''' held here with its zeros; it would be 123.
      ''' </summary>
      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldinstituutBedrijfsnummer() As System.Nullable(Of Integer)
         Get
            Return Me.meldinstituutBedrijfsnummerField
         End Get
         Set
            Me.meldinstituutBedrijfsnummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property transactiecode() As String
         Get
            Return Me.transactiecodeField
         End Get
         Set
            Me.transactiecodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property naam() As String
         Get
            Return Me.naamField
         End Get
         Set
            Me.naamField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property straat() As String
         Get
            Return Me.straatField
         End Get
         Set
            Me.straatField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property huisnummer() As String
         Get
            Return Me.huisnummerField
         End Get
         Set
            Me.huisnummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property huisnummerToevoeging() As String
         Get
            Return Me.huisnummerToevoegingField
         End Get
         Set
            Me.huisnummerToevoegingField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property postcode() As String
         Get
            Return Me.postcodeField
         End Get
         Set
            Me.postcodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property woonplaats() As String
         Get
            Return Me.woonplaatsField
         End Get
         Set
            Me.woonplaatsField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property landcode() As String
         Get
            Return Me.landcodeField
         End Get
         Set
            Me.landcodeField = value
         End Set
      End Property

      ''' <summary>
      ''' Another date kept as a plain string. An empty string and Nothing are distinct values: an
      ''' empty string is written as an empty element, and only Nothing is written as nil.
      ''' </summary>
      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property vervaldatumexportkenteken() As String
         Get
            Return Me.vervaldatumexportkentekenField
         End Get
         Set
            Me.vervaldatumexportkentekenField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property legitimatieSoort() As String
         Get
            Return Me.legitimatieSoortField
         End Get
         Set
            Me.legitimatieSoortField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property legitimatieNummer() As String
         Get
            Return Me.legitimatieNummerField
         End Get
         Set
            Me.legitimatieNummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property legitimatieHerkomst() As String
         Get
            Return Me.legitimatieHerkomstField
         End Get
         Set
            Me.legitimatieHerkomstField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldingSoort() As String
         Get
            Return Me.meldingSoortField
         End Get
         Set
            Me.meldingSoortField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldingNummer() As System.Nullable(Of Integer)
         Get
            Return Me.meldingNummerField
         End Get
         Set
            Me.meldingNummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property melding() As String
         Get
            Return Me.meldingField
         End Get
         Set
            Me.meldingField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportkentekenbewijsdeel2() As String
         Get
            Return Me.exportkentekenbewijsdeel2Field
         End Get
         Set
            Me.exportkentekenbewijsdeel2Field = value
         End Set
      End Property
   End Class

   ''' <summary>
   ''' A compact row used in the overview array. Its six members have the same names and types as
   ''' six members of Backend_Oreh_Result_ToonHistorieDetail, and it has the same class-level
   ''' attributes and SOAP namespace as that class.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
    System.SerializableAttribute(),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vehicleservice.example/Oreh")>  _
    Public Class Backend_Oreh_Result_Historie_Entry

      ''' <summary>
      ''' Nullable here as well, so a row may arrive without its key; check HasValue before using
      ''' orehId to look up anything else.
      ''' </summary>
      Private orehIdField As System.Nullable(Of Integer)

      Private transactieDatumTijdField As String

      Private kentekenField As String

      Private transactiecodeField As String

      Private meldingNummerField As System.Nullable(Of Integer)

      Private meldingField As String

      ''' <summary>
      ''' Nil handling is the same as in the detail class: Nothing round-trips as an xsi:nil
      ''' element.
      ''' </summary>
      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property orehId() As System.Nullable(Of Integer)
         Get
            Return Me.orehIdField
         End Get
         Set
            Me.orehIdField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property transactieDatumTijd() As String
         Get
            Return Me.transactieDatumTijdField
         End Get
         Set
            Me.transactieDatumTijdField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property kenteken() As String
         Get
            Return Me.kentekenField
         End Get
         Set
            Me.kentekenField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property transactiecode() As String
         Get
            Return Me.transactiecodeField
         End Get
         Set
            Me.transactiecodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldingNummer() As System.Nullable(Of Integer)
         Get
            Return Me.meldingNummerField
         End Get
         Set
            Me.meldingNummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property melding() As String
         Get
            Return Me.meldingField
         End Get
         Set
            Me.meldingField = value
         End Set
      End Property
   End Class

   ''' <summary>
   ''' Pairs a count with an array of Backend_Oreh_Result_Historie_Entry rows. The two are set
   ''' independently, and the class does not check one against the other. Iterate historie by its
   ''' own length, after a null check, rather than by aantalEntries.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
    System.SerializableAttribute(),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vehicleservice.example/Oreh")>  _
    Public Class Backend_Oreh_Result_HaalHistorieOverzicht

      ''' <summary>
      ''' A plain Integer, not nullable, so it defaults to 0 when unset and cannot be sent as nil. A
      ''' received 0 cannot be told apart from a missing value.
      ''' </summary>
      Private aantalEntriesField As Integer

      ''' <summary>
      ''' Array field where Nothing and an empty array are different states. The property's
      ''' IsNullable:=true writes a Nothing array as nil, while an empty array is written with zero
      ''' items.
      ''' </summary>
      Private historieField() As Backend_Oreh_Result_Historie_Entry

      ''' <summary>
      ''' Together with the aantalEntries property of the count-only result, this is one of the only
      ''' two properties in these result classes without SoapElementAttribute. As a value type it is
      ''' always serialized, and it is written as 0 when unset.
      ''' </summary>
      Public Property aantalEntries() As Integer
         Get
            Return Me.aantalEntriesField
         End Get
         Set
            Me.aantalEntriesField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property historie() As Backend_Oreh_Result_Historie_Entry()
         Get
            ' Returns the stored array itself, so a caller that replaces elements changes this
            ' instance.
            Return Me.historieField
         End Get
         Set
            Me.historieField = value
         End Set
      End Property
   End Class

   ''' <summary>
   ''' Holds only aantalEntries, with the same type and default as in the overview result and no row
   ''' array. The two classes are unrelated types, so one cannot stand in for the other.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
    System.SerializableAttribute(),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vehicleservice.example/Oreh")>  _
    Public Class Backend_Oreh_Result_BerekenAantalHistorieEntries

      ''' <summary>
      ''' Defaults to 0 until set, so a zero count and an unset count look the same.
      ''' </summary>
      Private aantalEntriesField As Integer

      Public Property aantalEntries() As Integer
         Get
            Return Me.aantalEntriesField
         End Get
         Set
            Me.aantalEntriesField = value
         End Set
      End Property
   End Class

   ''' <summary>
   ''' Has the same 35 members, with the same names and types, as
   ''' Backend_Oreh_Result_ToonHistorieDetail minus transactieDatumTijd. Copying between the two
   ''' therefore goes member by member with that one gap, because neither type derives from the
   ''' other.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
    System.SerializableAttribute(),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code"),  _
    System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.vehicleservice.example/Oreh")>  _
    Public Class Backend_Oreh_Result_Opvoeren

      Private orehIdField As System.Nullable(Of Integer)

      Private bedrijfsnummerField As String

      Private kentekenField As String

      Private lamineercode1Field As String

      Private lamineercode2Field As String

      Private meldcodeField As String

      Private duplicaatcodeField As String

      Private tenaamstellingscode1Field As String

      Private tenaamstellingscode2Field As String

      Private kentekenkaartField As String

      Private exportDatumField As String

      Private exportTijdField As String

      Private exportkentekenField As String

      Private voertuigStatusField As System.Nullable(Of Integer)

      Private identificatienummerField As String

      ''' <summary>
      ''' This field has the same type as teller in the detail class. Assigning one object to both
      ''' makes the two results share it by reference.
      ''' </summary>
      Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

      Private datumEersteToelatingField As String

      Private meldinstituutSoortField As String

      Private meldinstituutBedrijfsnummerField As System.Nullable(Of Integer)

      Private transactiecodeField As String

      Private naamField As String

      Private straatField As String

      Private huisnummerField As String

      Private huisnummerToevoegingField As String

      Private postcodeField As String

      Private woonplaatsField As String

      Private landcodeField As String

      Private vervaldatumexportkentekenField As String

      Private legitimatieSoortField As String

      Private legitimatieNummerField As String

      Private legitimatieHerkomstField As String

      Private meldingSoortField As String

      Private meldingNummerField As System.Nullable(Of Integer)

      Private meldingField As String

      Private exportkentekenbewijsdeel2Field As String

      ''' <summary>
      ''' Nothing is written as an xsi:nil element here, exactly as in the detail class.
      ''' </summary>
      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property orehId() As System.Nullable(Of Integer)
         Get
            Return Me.orehIdField
         End Get
         Set
            Me.orehIdField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property bedrijfsnummer() As String
         Get
            Return Me.bedrijfsnummerField
         End Get
         Set
            Me.bedrijfsnummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property kenteken() As String
         Get
            Return Me.kentekenField
         End Get
         Set
            Me.kentekenField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property lamineercode1() As String
         Get
            Return Me.lamineercode1Field
         End Get
         Set
            Me.lamineercode1Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property lamineercode2() As String
         Get
            Return Me.lamineercode2Field
         End Get
         Set
            Me.lamineercode2Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldcode() As String
         Get
            Return Me.meldcodeField
         End Get
         Set
            Me.meldcodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property duplicaatcode() As String
         Get
            Return Me.duplicaatcodeField
         End Get
         Set
            Me.duplicaatcodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property tenaamstellingscode1() As String
         Get
            Return Me.tenaamstellingscode1Field
         End Get
         Set
            Me.tenaamstellingscode1Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property tenaamstellingscode2() As String
         Get
            Return Me.tenaamstellingscode2Field
         End Get
         Set
            Me.tenaamstellingscode2Field = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property kentekenkaart() As String
         Get
            Return Me.kentekenkaartField
         End Get
         Set
            Me.kentekenkaartField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportDatum() As String
         Get
            Return Me.exportDatumField
         End Get
         Set
            Me.exportDatumField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportTijd() As String
         Get
            Return Me.exportTijdField
         End Get
         Set
            Me.exportTijdField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportkenteken() As String
         Get
            Return Me.exportkentekenField
         End Get
         Set
            Me.exportkentekenField = value
         End Set
      End Property

      ''' <summary>
      ''' Nothing means no status was sent, not status 0; test HasValue before comparing codes.
      ''' </summary>
      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property voertuigStatus() As System.Nullable(Of Integer)
         Get
            Return Me.voertuigStatusField
         End Get
         Set
            Me.voertuigStatusField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property identificatienummer() As String
         Get
            Return Me.identificatienummerField
         End Get
         Set
            Me.identificatienummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
         Get
            Return Me.tellerField
         End Get
         Set
            Me.tellerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property datumEersteToelating() As String
         Get
            Return Me.datumEersteToelatingField
         End Get
         Set
            Me.datumEersteToelatingField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldinstituutSoort() As String
         Get
            Return Me.meldinstituutSoortField
         End Get
         Set
            Me.meldinstituutSoortField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldinstituutBedrijfsnummer() As System.Nullable(Of Integer)
         Get
            Return Me.meldinstituutBedrijfsnummerField
         End Get
         Set
            Me.meldinstituutBedrijfsnummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property transactiecode() As String
         Get
            Return Me.transactiecodeField
         End Get
         Set
            Me.transactiecodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property naam() As String
         Get
            Return Me.naamField
         End Get
         Set
            Me.naamField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property straat() As String
         Get
            Return Me.straatField
         End Get
         Set
            Me.straatField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property huisnummer() As String
         Get
            Return Me.huisnummerField
         End Get
         Set
            Me.huisnummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property huisnummerToevoeging() As String
         Get
            Return Me.huisnummerToevoegingField
         End Get
         Set
            Me.huisnummerToevoegingField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property postcode() As String
         Get
            Return Me.postcodeField
         End Get
         Set
            Me.postcodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property woonplaats() As String
         Get
            Return Me.woonplaatsField
         End Get
         Set
            Me.woonplaatsField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property landcode() As String
         Get
            Return Me.landcodeField
         End Get
         Set
            Me.landcodeField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property vervaldatumexportkenteken() As String
         Get
            Return Me.vervaldatumexportkentekenField
         End Get
         Set
            Me.vervaldatumexportkentekenField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property legitimatieSoort() As String
         Get
            Return Me.legitimatieSoortField
         End Get
         Set
            Me.legitimatieSoortField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property legitimatieNummer() As String
         Get
            Return Me.legitimatieNummerField
         End Get
         Set
            Me.legitimatieNummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property legitimatieHerkomst() As String
         Get
            Return Me.legitimatieHerkomstField
         End Get
         Set
            Me.legitimatieHerkomstField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldingSoort() As String
         Get
            Return Me.meldingSoortField
         End Get
         Set
            Me.meldingSoortField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property meldingNummer() As System.Nullable(Of Integer)
         Get
            Return Me.meldingNummerField
         End Get
         Set
            Me.meldingNummerField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property melding() As String
         Get
            Return Me.meldingField
         End Get
         Set
            Me.meldingField = value
         End Set
      End Property

      <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
      Public Property exportkentekenbewijsdeel2() As String
         Get
            Return Me.exportkentekenbewijsdeel2Field
         End Get
         Set
            Me.exportkentekenbewijsdeel2Field = value
         End Set
      End Property
   End Class

   ''' <summary>
   ''' Delivers the outcome of the opvoeren operation to a completion handler. The base class keeps
   ''' the error, the cancelled flag and the user state. This subclass adds only the raw results
   ''' array and a typed view of its first element.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvoerenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

      ''' <summary>
      ''' Object array whose element 0 is the operation's return value. The constructor stores the
      ''' same array reference it was passed.
      ''' </summary>
      Private results() As Object

      ''' <summary>
      ''' Friend, so only code in the same assembly can create these args. The exception and
      ''' cancelled flag go to the base class, and Result checks them before it touches results.
      ''' When no error is set and the call is not cancelled, results must be non-null and have at
      ''' least one element.
      ''' </summary>
      Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
         MyBase.New(exception, cancelled, userState)
         Me.results = results
      End Sub

      ''' <summary>
      ''' ReadOnly, so handlers can read the result but cannot replace it.
      ''' </summary>
      Public ReadOnly Property Result() As Backend_Oreh_Result_Opvoeren
         Get
            ' Throws before any array access. If an error was stored, it throws a
            ' TargetInvocationException wrapping that error; otherwise, if the call was cancelled,
            ' it throws an InvalidOperationException. Reading Result on a failed or cancelled call
            ' therefore throws instead of returning Nothing, so handlers should check Error and
            ' Cancelled first.
            Me.RaiseExceptionIfNecessary
            ' On success, a null results array gives a NullReferenceException and an empty one
            ' gives an IndexOutOfRangeException. CType is a checked cast: a Nothing element yields
            ' Nothing, and an element of any other type throws InvalidCastException.
            Return CType(Me.results(0),Backend_Oreh_Result_Opvoeren)
         End Get
      End Property
   End Class

   ''' <summary>
   ''' Same pattern as opvoerenCompletedEventArgs, typed for the count-only result.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class berekenAantalHistorieEntriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

      Private results() As Object

      Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
         MyBase.New(exception, cancelled, userState)
         Me.results = results
      End Sub

      Public ReadOnly Property Result() As Backend_Oreh_Result_BerekenAantalHistorieEntries
         Get
            Me.RaiseExceptionIfNecessary
            ' Element 0 must be a Backend_Oreh_Result_BerekenAantalHistorieEntries or Nothing. Any
            ' other type fails the cast, including the overview result even though it also has
            ' aantalEntries, because the two classes are unrelated.
            Return CType(Me.results(0),Backend_Oreh_Result_BerekenAantalHistorieEntries)
         End Get
      End Property
   End Class

   ''' <summary>
   ''' Same pattern again, typed for the overview result that carries the row array.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class haalHistorieOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

      Private results() As Object

      Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
         MyBase.New(exception, cancelled, userState)
         Me.results = results
      End Sub

      Public ReadOnly Property Result() As Backend_Oreh_Result_HaalHistorieOverzicht
         Get
            Me.RaiseExceptionIfNecessary
            ' A successful Result can still hold a Nothing or empty historie array, because the
            ' cast checks only the outer type.
            Return CType(Me.results(0),Backend_Oreh_Result_HaalHistorieOverzicht)
         End Get
      End Property
   End Class

   ''' <summary>
   ''' Differs from the other three args classes only in the result type it casts to.
   ''' </summary>
   <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
    System.Diagnostics.DebuggerStepThroughAttribute(),  _
    System.ComponentModel.DesignerCategoryAttribute("code")>  _
   Public Class toonHistorieDetailCompletedEventArgs
      Inherits System.ComponentModel.AsyncCompletedEventArgs

      Private results() As Object

      ''' <summary>
      ''' Arguments come in the order results, exception, cancelled, userState, and the last three
      ''' pass unchanged to AsyncCompletedEventArgs.
      ''' </summary>
      Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
         MyBase.New(exception, cancelled, userState)
         Me.results = results
      End Sub

      Public ReadOnly Property Result() As Backend_Oreh_Result_ToonHistorieDetail
         Get
            Me.RaiseExceptionIfNecessary
            ' Each read returns the same stored object, not a copy, so changes made through one
            ' reference are seen by every later reader of Result.
            Return CType(Me.results(0), Backend_Oreh_Result_ToonHistorieDetail)
         End Get
      End Property
   End Class

End Namespace

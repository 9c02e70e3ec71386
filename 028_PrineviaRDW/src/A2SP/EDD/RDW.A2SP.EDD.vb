' Declares plain data classes that carry response payloads through .NET XML serialization in its
' SOAP-encoded form. Each property only reads or writes its own private backing field, so the
' classes run no logic and share no state with one another. Three root classes hold a history list
' in different ways: as one string, as an array of nested entries, or as an array of flat entries.
' A nested entry reaches its details through object references down to the Legitimatie, Naw and
' Vrijwaringsbewijs classes. A flat entry repeats many of the same member names directly on
' itself, several of them with a different type.
Option Explicit On
Option Strict On

Namespace A2SP.EDD
#Region "To refactor"
#End Region
#Region "Keep - response classes"

    ''' <summary>
    ''' Groups the strings that a nested history entry reaches through its kentekengegevens
    ''' property. The SoapType attribute places the type in an XML namespace for SOAP encoding, so
    ''' the class name and that namespace are what identify it in the XML. Serializable lets binary
    ''' serialization capture the private fields, while XML serialization works through the public
    ''' properties. DebuggerStepThrough makes the debugger pass over the one-line accessors.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Cls_Backend_DataTypes_Rdw_Kentekengegevens

        ''' <summary>
        ''' All nine backing fields are strings and start as Nothing. The serializer sets only those
        ''' whose elements appear in the incoming XML, so any member can still be Nothing after
        ''' reading.
        ''' </summary>
        Private kentekenField As String
        Private lamineercode1Field As String
        Private lamineercode2Field As String
        Private meldcodeField As String
        Private duplicaatcodeField As String
        Private controleLetterKentekenbewijsField As String
        Private kentekendocumentnummerField As String
        Private tenaamstellingscode1Field As String
        Private tenaamstellingscode2Field As String

        ''' <summary>
        ''' XmlSerializer needs a parameterless constructor to create the object before it assigns
        ''' properties during reading. In Visual Basic, declaring only constructors that take
        ''' parameters would remove the implicit one and break deserialization of this type.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' IsNullable:=True means a Nothing value is written as an element marked nil rather than
        ''' being left out, and a nil element read back becomes Nothing. The same attribute sits on
        ''' every String, Nullable and reference-typed property in this document.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property kenteken() As String
            Get
                ' Returns the stored text as it is, with no trimming or validation. An empty
                ' string and Nothing therefore reach the caller as two different values.
                Return Me.kentekenField
            End Get
            Set(value As String)
                Me.kentekenField = value
            End Set
        End Property

        ''' <summary>
        ''' lamineercode1 and lamineercode2 are independent strings: setting one never touches the
        ''' other. The same pair also appears, as String, directly on the flat entry class.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property lamineercode1() As String
            Get
                Return Me.lamineercode1Field
            End Get
            Set(value As String)
                Me.lamineercode1Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property lamineercode2() As String
            Get
                Return Me.lamineercode2Field
            End Get
            Set(value As String)
                Me.lamineercode2Field = value
            End Set
        End Property

        ''' <summary>
        ''' meldcode and duplicaatcode exist only on this class. The flat entry has no members with
        ''' these names, so they are lost when a nested entry is reduced to a flat one.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(value As String)
                Me.meldcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set(value As String)
                Me.duplicaatcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property controleLetterKentekenbewijs() As String
            Get
                Return Me.controleLetterKentekenbewijsField
            End Get
            Set(value As String)
                Me.controleLetterKentekenbewijsField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property kentekendocumentnummer() As String
            Get
                Return Me.kentekendocumentnummerField
            End Get
            Set(value As String)
                Me.kentekendocumentnummerField = value
            End Set
        End Property

        ''' <summary>
        ''' tenaamstellingscode1 and tenaamstellingscode2 are also independent strings with no
        ''' checks between them, and neither has a counterpart on the flat entry.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set(value As String)
                Me.tenaamstellingscode1Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set(value As String)
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the whole history in a single String member. This contrasts with the two array-based
    ''' root classes further down, which carry typed entries. No code here parses that string, so
    ''' its inner structure is left entirely to whoever reads the property.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Backend_Ed_Result_HistorieLeesDetailJson

        ''' <summary>
        ''' Starts as Nothing. It stays Nothing when the element is missing, and becomes Nothing
        ''' when the element is marked nil.
        ''' </summary>
        Private historieField As String

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property historie() As String
            Get
                Return Me.historieField
            End Get
            Set(value As String)
                Me.historieField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One nested history entry. It holds a few direct strings and an id, plus five references to
    ''' detail classes declared in this file. Each reference stays Nothing when its element is
    ''' missing or nil, so a path such as documenten.vrijwaringsBewijs.pdf must be checked for
    ''' Nothing at every step.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Backend_Ed_Result_Historie_EntryComplex

        Private datumtijdField As String
        ''' <summary>
        ''' Unlike the other members of this class, historieIdField is a plain Integer. It cannot be
        ''' Nothing and defaults to 0, so an entry whose XML lacks the id reads back as 0,
        ''' indistinguishable from a real 0.
        ''' </summary>
        Private historieIdField As Integer
        Private typeField As String
        Private bedrijfsnummerField As String
        Private bedrijfsnaamField As String
        Private vestigingsplaatsbedrijfField As String
        Private vervaldatumexportkentekenField As String
        ''' <summary>
        ''' The five reference fields below start as Nothing. A parsed detail object is created only
        ''' when its element is present in the XML.
        ''' </summary>
        Private kentekengegevensField As Cls_Backend_DataTypes_Rdw_Kentekengegevens
        Private voertuiggegevensField As Cls_Backend_DataTypes_Rdw_Voertuiggegevens
        Private statusVoertuiggegevensField As Cls_Backend_DataTypes_Rdw_StatusVoertuiggegevens
        Private statusVoertuigToegevoegdeGegevensField As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens
        Private documentenField As Cls_Backend_DataTypes_Rdw_Ed_Documenten
        Private meldingSoortField As String
        ''' <summary>
        ''' Declared as Nullable(Of Integer), so a missing number shows as HasValue False rather
        ''' than 0. Reading .Value without first checking HasValue throws an
        ''' InvalidOperationException.
        ''' </summary>
        Private meldingNummerField As Nullable(Of Integer)
        Private meldingField As String

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property datumtijd() As String
            Get
                Return Me.datumtijdField
            End Get
            Set(value As String)
                Me.datumtijdField = value
            End Set
        End Property

        ''' <summary>
        ''' Has no SoapElement attribute because a value type cannot hold Nothing. It is serialized
        ''' with default element settings, so even the default 0 is written out.
        ''' </summary>
        Public Property historieId() As Integer
            Get
                Return Me.historieIdField
            End Get
            Set(value As Integer)
                Me.historieIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set(value As String)
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' bedrijfsnummer is a String here but a Nullable(Of Integer) on
        ''' Backend_Ed_Result_Vrijwaringsbewijs. With Option Strict On, copying between the two
        ''' needs an explicit conversion, and that conversion must handle text that is not a whole
        ''' number.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property bedrijfsnummer() As String
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set(value As String)
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set(value As String)
                Me.bedrijfsnaamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property vestigingsplaatsbedrijf() As String
            Get
                Return Me.vestigingsplaatsbedrijfField
            End Get
            Set(value As String)
                Me.vestigingsplaatsbedrijfField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String and never parsed. Whatever text format arrives in the XML is passed
        ''' through as is.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property vervaldatumexportkenteken() As String
            Get
                Return Me.vervaldatumexportkentekenField
            End Get
            Set(value As String)
                Me.vervaldatumexportkentekenField = value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the given object reference itself, not a copy. Later changes made
        ''' through either the caller's variable or this property are visible through both.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property kentekengegevens() As Cls_Backend_DataTypes_Rdw_Kentekengegevens
            Get
                Return Me.kentekengegevensField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Kentekengegevens)
                Me.kentekengegevensField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property voertuiggegevens() As Cls_Backend_DataTypes_Rdw_Voertuiggegevens
            Get
                Return Me.voertuiggegevensField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Voertuiggegevens)
                Me.voertuiggegevensField = value
            End Set
        End Property

        ''' <summary>
        ''' statusVoertuiggegevens and statusVoertuigToegevoegdeGegevens are separate objects, and
        ''' either can be Nothing while the other is set.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property statusVoertuiggegevens() As Cls_Backend_DataTypes_Rdw_StatusVoertuiggegevens
            Get
                Return Me.statusVoertuiggegevensField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_StatusVoertuiggegevens)
                Me.statusVoertuiggegevensField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property statusVoertuigToegevoegdeGegevens() As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens
            Get
                Return Me.statusVoertuigToegevoegdeGegevensField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens)
                Me.statusVoertuigToegevoegdeGegevensField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the route to the Vrijwaringsbewijs class: documenten, then vrijwaringsBewijs.
        ''' Both levels can be Nothing independently, and a present documenten object can still hold
        ''' a Nothing vrijwaringsBewijs.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property documenten() As Cls_Backend_DataTypes_Rdw_Ed_Documenten
            Get
                Return Me.documentenField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Ed_Documenten)
                Me.documentenField = value
            End Set
        End Property

        ''' <summary>
        ''' meldingSoort, meldingNummer and melding appear with these same three names and types on
        ''' this class, on Backend_Ed_Result_Vrijwaringsbewijs and on the flat entry. Code that
        ''' reads them can therefore treat the three classes alike for these members.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldingNummer() As Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(value As Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the details reached through an entry's voertuiggegevens property. Four members are
    ''' strings and one is a nullable integer. The same names appear on the flat entry, but
    ''' datumEersteToelating changes type there.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Cls_Backend_DataTypes_Rdw_Voertuiggegevens

        Private identificatienummerField As String
        Private merkBeschrijvingField As String
        Private typeBeschrijvingField As String
        ''' <summary>
        ''' datumEersteToelating is a String here but a Nullable(Of Integer) on the flat entry.
        ''' Moving a value from here to there takes an explicit parse such as Integer.TryParse,
        ''' which gives no value for text that is not a whole number.
        ''' </summary>
        Private datumEersteToelatingField As String
        ''' <summary>
        ''' Nullable(Of Integer), with the same type as maximaleMassa on the flat entry, so this
        ''' value can be copied across directly.
        ''' </summary>
        Private maximaleMassaField As Nullable(Of Integer)

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property identificatienummer() As String
            Get
                Return Me.identificatienummerField
            End Get
            Set(value As String)
                Me.identificatienummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property merkBeschrijving() As String
            Get
                Return Me.merkBeschrijvingField
            End Get
            Set(value As String)
                Me.merkBeschrijvingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property typeBeschrijving() As String
            Get
                Return Me.typeBeschrijvingField
            End Get
            Set(value As String)
                Me.typeBeschrijvingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property datumEersteToelating() As String
            Get
                Return Me.datumEersteToelatingField
            End Get
            Set(value As String)
                Me.datumEersteToelatingField = value
            End Set
        End Property

        ''' <summary>
        ''' When maximaleMassa is Nothing, it is written as a nil element. Reading back an element
        ''' with a non-numeric value makes XmlSerializer.Deserialize fail with an
        ''' InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property maximaleMassa() As Nullable(Of Integer)
            Get
                Return Me.maximaleMassaField
            End Get
            Set(value As Nullable(Of Integer))
                Me.maximaleMassaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Status values for an entry. It mixes two value-type members, which carry no SoapElement
    ''' attribute and can never be Nothing, with nullable strings and one nullable integer.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Cls_Backend_DataTypes_Rdw_StatusVoertuiggegevens

        ''' <summary>
        ''' voertuigStatusField is an Integer here but a String on the flat entry. It defaults to 0
        ''' when the element is missing.
        ''' </summary>
        Private voertuigStatusField As Integer
        ''' <summary>
        ''' A plain Boolean here, so a missing element reads as False. On the flat entry the same
        ''' name is Nullable(Of Boolean), where missing stays Nothing, so the two shapes do not
        ''' agree on an absent value.
        ''' </summary>
        Private toegevoegdAanBedrijfsvooraadField As Boolean
        ''' <summary>
        ''' exportDatum and exportTijd are two separate strings here. The flat entry instead has a
        ''' single exportDatumTijd of type Nullable(Of Integer), so no one-to-one copy exists
        ''' between them.
        ''' </summary>
        Private exportDatumField As String
        Private exportTijdField As String
        Private exportkentekenField As String
        Private transactiecodeField As String
        ''' <summary>
        ''' Nullable(Of Integer) here, whereas the flat entry declares meldinstituutBedrijfsnummer
        ''' as a String.
        ''' </summary>
        Private meldinstituutBedrijfsnummerField As Nullable(Of Integer)
        Private meldinstituutSoortField As String
        Private toelichting_aanspr_vwbField As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Carries no SoapElement attribute, so it is always serialized, including the default 0.
        ''' </summary>
        Public Property voertuigStatus() As Integer
            Get
                Return Me.voertuigStatusField
            End Get
            Set(value As Integer)
                Me.voertuigStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' Also has no attribute. False is written out and read back the same way as a real false
        ''' value.
        ''' </summary>
        Public Property toegevoegdAanBedrijfsvooraad() As Boolean
            Get
                Return Me.toegevoegdAanBedrijfsvooraadField
            End Get
            Set(value As Boolean)
                Me.toegevoegdAanBedrijfsvooraadField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property exportDatum() As String
            Get
                Return Me.exportDatumField
            End Get
            Set(value As String)
                Me.exportDatumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property exportTijd() As String
            Get
                Return Me.exportTijdField
            End Get
            Set(value As String)
                Me.exportTijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property exportkenteken() As String
            Get
                Return Me.exportkentekenField
            End Get
            Set(value As String)
                Me.exportkentekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldinstituutBedrijfsnummer() As Nullable(Of Integer)
            Get
                Return Me.meldinstituutBedrijfsnummerField
            End Get
            Set(value As Nullable(Of Integer))
                Me.meldinstituutBedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldinstituutSoort() As String
            Get
                Return Me.meldinstituutSoortField
            End Get
            Set(value As String)
                Me.meldinstituutSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property toelichting_aanspr_vwb() As String
            Get
                Return Me.toelichting_aanspr_vwbField
            End Get
            Set(value As String)
                Me.toelichting_aanspr_vwbField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A container with no values of its own. It only links an entry to its Legitimatie and Naw
    ''' detail objects, and either link can be Nothing.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens

        Private legitimatieField As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Legitimatie
        Private nawField As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Naw

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Returns the stored object. Changing its members through the returned reference changes
        ''' this object's data as well.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property legitimatie() As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Legitimatie
            Get
                Return Me.legitimatieField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Legitimatie)
                Me.legitimatieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property naw() As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Naw
            Get
                Return Me.nawField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Naw)
                Me.nawField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Three string members. The flat entry repeats them under the same names and with the same
    ''' String type, so they copy across without conversion.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Legitimatie

        Private legitimatieSoortField As String
        Private legitimatieNummerField As String
        Private legitimatieHerkomstField As String

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property legitimatieSoort() As String
            Get
                Return Me.legitimatieSoortField
            End Get
            Set(value As String)
                Me.legitimatieSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property legitimatieNummer() As String
            Get
                Return Me.legitimatieNummerField
            End Get
            Set(value As String)
                Me.legitimatieNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property legitimatieHerkomst() As String
            Get
                Return Me.legitimatieHerkomstField
            End Get
            Set(value As String)
                Me.legitimatieHerkomstField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Seven members, and the flat entry repeats all seven with the same names and types.
    ''' huisnummer is the only numeric one.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Naw

        Private naamField As String
        Private straatField As String
        ''' <summary>
        ''' Nullable(Of Integer). When the XML holds a value that is not a whole number,
        ''' deserialization fails with an InvalidOperationException rather than storing the text.
        ''' The String members accept any text.
        ''' </summary>
        Private huisnummerField As Nullable(Of Integer)
        Private huisnummerToevoegingField As String
        Private postcodeField As String
        Private woonplaatsField As String
        Private landcodeField As String

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property naam() As String
            Get
                Return Me.naamField
            End Get
            Set(value As String)
                Me.naamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property straat() As String
            Get
                Return Me.straatField
            End Get
            Set(value As String)
                Me.straatField = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing is written as a nil element. A present value is written in the plain integer XML
        ''' format.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property huisnummer() As Nullable(Of Integer)
            Get
                Return Me.huisnummerField
            End Get
            Set(value As Nullable(Of Integer))
                Me.huisnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property huisnummerToevoeging() As String
            Get
                Return Me.huisnummerToevoegingField
            End Get
            Set(value As String)
                Me.huisnummerToevoegingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(value As String)
                Me.postcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property woonplaats() As String
            Get
                Return Me.woonplaatsField
            End Get
            Set(value As String)
                Me.woonplaatsField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property landcode() As String
            Get
                Return Me.landcodeField
            End Get
            Set(value As String)
                Me.landcodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds one string and one reference to Backend_Ed_Result_Vrijwaringsbewijs. Either can be set
    ''' without the other.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Cls_Backend_DataTypes_Rdw_Ed_Documenten

        ''' <summary>
        ''' Stored as a String. No code here decodes it or writes it anywhere.
        ''' </summary>
        Private exportkentekenbewijsdeel2Field As String
        Private vrijwaringsBewijsField As Backend_Ed_Result_Vrijwaringsbewijs

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property exportkentekenbewijsdeel2() As String
            Get
                Return Me.exportkentekenbewijsdeel2Field
            End Get
            Set(value As String)
                Me.exportkentekenbewijsdeel2Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property vrijwaringsBewijs() As Backend_Ed_Result_Vrijwaringsbewijs
            Get
                Return Me.vrijwaringsBewijsField
            End Get
            Set(value As Backend_Ed_Result_Vrijwaringsbewijs)
                Me.vrijwaringsBewijsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Twelve members, three of which repeat the melding members also found on the nested and flat
    ''' entries. bedrijfsnummer and meldingNummer are the only numeric members, and both are
    ''' nullable.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Backend_Ed_Result_Vrijwaringsbewijs

        Private kentekenField As String
        Private transactiecodeField As String
        Private datumField As String
        Private tijdField As String
        Private bedrijfsnaamField As String
        Private plaatsField As String
        ''' <summary>
        ''' Nullable(Of Integer) here, while the nested entry's bedrijfsnummer is a String. Values
        ''' must be converted explicitly when moving between the two classes.
        ''' </summary>
        Private bedrijfsnummerField As Nullable(Of Integer)
        Private overigeInformatieField As String
        Private pdfField As String
        Private meldingSoortField As String
        Private meldingNummerField As Nullable(Of Integer)
        Private meldingField As String

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(value As String)
                Me.kentekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        ''' <summary>
        ''' datum and tijd are two independent strings. Nothing here combines them or checks their
        ''' format.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set(value As String)
                Me.datumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set(value As String)
                Me.tijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set(value As String)
                Me.bedrijfsnaamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property plaats() As String
            Get
                Return Me.plaatsField
            End Get
            Set(value As String)
                Me.plaatsField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property bedrijfsnummer() As Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set(value As Nullable(Of Integer))
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property overigeInformatie() As String
            Get
                Return Me.overigeInformatieField
            End Get
            Set(value As String)
                Me.overigeInformatieField = value
            End Set
        End Property

        ''' <summary>
        ''' pdf is a String. No code here converts it into bytes or a file, so that work happens
        ''' wherever the property is read.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set(value As String)
                Me.pdfField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldingNummer() As Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(value As Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root class for a history made of nested entries. It shares no base class or interface with
    ''' the flat-entry root, so code that handles both must branch on the concrete type.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Backend_Ed_Result_HistorieLeesDetailComplexObject

        ''' <summary>
        ''' An array, not a list. It is Nothing when the element is missing and has a fixed length
        ''' once read, so adding an entry means building a new array or using ReDim Preserve.
        ''' </summary>
        Private historieField() As Backend_Ed_Result_Historie_EntryComplex

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Returns the stored array itself. Replacing an element through the returned array changes
        ''' this object, while assigning a new array through the setter replaces the whole history.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property historie() As Backend_Ed_Result_Historie_EntryComplex()
            Get
                Return Me.historieField
            End Get
            Set(value As Backend_Ed_Result_Historie_EntryComplex())
                Me.historieField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One flat history entry. It brings onto a single level values that the nested entry reaches
    ''' through its detail objects, and it adds three teller_ members that no nested class has. All
    ''' 34 members can be Nothing, which includes the Nullable id, Boolean and integers.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Backend_Ed_Result_Historie_EntrySimpel

        ''' <summary>
        ''' Nullable(Of Integer) here, so a missing id reads as Nothing. On the nested entry the
        ''' same name is a plain Integer and reads as 0.
        ''' </summary>
        Private historieIdField As Nullable(Of Integer)
        Private datumtijdField As String
        Private kentekenField As String
        Private lamineercode1Field As String
        Private lamineercode2Field As String
        ''' <summary>
        ''' A String here, matching the nested entry but not Backend_Ed_Result_Vrijwaringsbewijs,
        ''' where bedrijfsnummer is Nullable(Of Integer).
        ''' </summary>
        Private bedrijfsnummerField As String
        ''' <summary>
        ''' teller_stand is nullable, while teller_eenheid and teller_status are strings. The three
        ''' are stored independently with no checks between them.
        ''' </summary>
        Private teller_standField As Nullable(Of Integer)
        Private teller_eenheidField As String
        Private teller_statusField As String
        Private identificatienummerField As String
        Private merkBeschrijvingField As String
        Private typeBeschrijvingField As String
        ''' <summary>
        ''' Nullable(Of Integer) here, whereas Cls_Backend_DataTypes_Rdw_Voertuiggegevens keeps the
        ''' same name as a String.
        ''' </summary>
        Private datumEersteToelatingField As Nullable(Of Integer)
        Private maximaleMassaField As Nullable(Of Integer)
        Private transactiecodeField As String
        ''' <summary>
        ''' Nullable(Of Boolean) gives three states: True, False and Nothing for a missing element.
        ''' The status class keeps only two, with False for missing.
        ''' </summary>
        Private toegevoegdAanBedrijfsvooraadField As Nullable(Of Boolean)
        ''' <summary>
        ''' A single nullable integer. It takes the place of the two strings exportDatum and
        ''' exportTijd used by the status class.
        ''' </summary>
        Private exportDatumTijdField As Nullable(Of Integer)
        Private exportKentekenField As String
        ''' <summary>
        ''' A String here, whereas the status class declares voertuigStatus as an Integer.
        ''' </summary>
        Private voertuigStatusField As String
        Private meldinstituutSoortField As String
        ''' <summary>
        ''' A String here, whereas the status class declares meldinstituutBedrijfsnummer as
        ''' Nullable(Of Integer).
        ''' </summary>
        Private meldinstituutBedrijfsnummerField As String
        ''' <summary>
        ''' The seven members from naam to landcode match the Naw class name for name and type.
        ''' </summary>
        Private naamField As String
        Private straatField As String
        Private huisnummerField As Nullable(Of Integer)
        Private huisnummerToevoegingField As String
        Private postcodeField As String
        Private woonplaatsField As String
        Private landcodeField As String
        ''' <summary>
        ''' The three legitimatie members match the Legitimatie class name for name and type.
        ''' </summary>
        Private legitimatieSoortField As String
        Private legitimatieNummerField As String
        Private legitimatieHerkomstField As String
        Private meldingSoortField As String
        Private meldingNummerField As Nullable(Of Integer)
        Private meldingField As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Unlike historieId on the nested entry, this property has the SoapElement attribute
        ''' because its nullable type can represent Nothing as a nil element.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property historieId() As Nullable(Of Integer)
            Get
                Return Me.historieIdField
            End Get
            Set(value As Nullable(Of Integer))
                Me.historieIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property datumtijd() As String
            Get
                Return Me.datumtijdField
            End Get
            Set(value As String)
                Me.datumtijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(value As String)
                Me.kentekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property lamineercode1() As String
            Get
                Return Me.lamineercode1Field
            End Get
            Set(value As String)
                Me.lamineercode1Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property lamineercode2() As String
            Get
                Return Me.lamineercode2Field
            End Get
            Set(value As String)
                Me.lamineercode2Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property bedrijfsnummer() As String
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set(value As String)
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property teller_stand() As Nullable(Of Integer)
            Get
                Return Me.teller_standField
            End Get
            Set(value As Nullable(Of Integer))
                Me.teller_standField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property teller_eenheid() As String
            Get
                Return Me.teller_eenheidField
            End Get
            Set(value As String)
                Me.teller_eenheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property teller_status() As String
            Get
                Return Me.teller_statusField
            End Get
            Set(value As String)
                Me.teller_statusField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property identificatienummer() As String
            Get
                Return Me.identificatienummerField
            End Get
            Set(value As String)
                Me.identificatienummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property merkBeschrijving() As String
            Get
                Return Me.merkBeschrijvingField
            End Get
            Set(value As String)
                Me.merkBeschrijvingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property typeBeschrijving() As String
            Get
                Return Me.typeBeschrijvingField
            End Get
            Set(value As String)
                Me.typeBeschrijvingField = value
            End Set
        End Property

        ''' <summary>
        ''' Reading a non-numeric value into this member fails deserialization. The nested shape's
        ''' String member of the same name accepts any text.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property datumEersteToelating() As Nullable(Of Integer)
            Get
                Return Me.datumEersteToelatingField
            End Get
            Set(value As Nullable(Of Integer))
                Me.datumEersteToelatingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property maximaleMassa() As Nullable(Of Integer)
            Get
                Return Me.maximaleMassaField
            End Get
            Set(value As Nullable(Of Integer))
                Me.maximaleMassaField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Check HasValue before reading .Value. Reading .Value when the element was missing throws
        ''' an InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property toegevoegdAanBedrijfsvooraad() As Nullable(Of Boolean)
            Get
                Return Me.toegevoegdAanBedrijfsvooraadField
            End Get
            Set(value As Nullable(Of Boolean))
                Me.toegevoegdAanBedrijfsvooraadField = value
            End Set
        End Property

        ''' <summary>
        ''' Has the same HasValue rule as the other nullable members. Nothing is written as a nil
        ''' element rather than being omitted.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property exportDatumTijd() As Nullable(Of Integer)
            Get
                Return Me.exportDatumTijdField
            End Get
            Set(value As Nullable(Of Integer))
                Me.exportDatumTijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property exportKenteken() As String
            Get
                Return Me.exportKentekenField
            End Get
            Set(value As String)
                Me.exportKentekenField = value
            End Set
        End Property

        ''' <summary>
        ''' The text is stored as received. Nothing converts it to the Integer used by the status
        ''' class.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property voertuigStatus() As String
            Get
                Return Me.voertuigStatusField
            End Get
            Set(value As String)
                Me.voertuigStatusField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldinstituutSoort() As String
            Get
                Return Me.meldinstituutSoortField
            End Get
            Set(value As String)
                Me.meldinstituutSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldinstituutBedrijfsnummer() As String
            Get
                Return Me.meldinstituutBedrijfsnummerField
            End Get
            Set(value As String)
                Me.meldinstituutBedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property naam() As String
            Get
                Return Me.naamField
            End Get
            Set(value As String)
                Me.naamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property straat() As String
            Get
                Return Me.straatField
            End Get
            Set(value As String)
                Me.straatField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property huisnummer() As Nullable(Of Integer)
            Get
                Return Me.huisnummerField
            End Get
            Set(value As Nullable(Of Integer))
                Me.huisnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property huisnummerToevoeging() As String
            Get
                Return Me.huisnummerToevoegingField
            End Get
            Set(value As String)
                Me.huisnummerToevoegingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(value As String)
                Me.postcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property woonplaats() As String
            Get
                Return Me.woonplaatsField
            End Get
            Set(value As String)
                Me.woonplaatsField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property landcode() As String
            Get
                Return Me.landcodeField
            End Get
            Set(value As String)
                Me.landcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property legitimatieSoort() As String
            Get
                Return Me.legitimatieSoortField
            End Get
            Set(value As String)
                Me.legitimatieSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property legitimatieNummer() As String
            Get
                Return Me.legitimatieNummerField
            End Get
            Set(value As String)
                Me.legitimatieNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property legitimatieHerkomst() As String
            Get
                Return Me.legitimatieHerkomstField
            End Get
            Set(value As String)
                Me.legitimatieHerkomstField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property meldingNummer() As Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(value As Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root class for a history made of flat entries. It mirrors the nested-entry root member for
    ''' member, differing only in the element type of its array.
    ''' </summary>
    <System.Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
     System.Diagnostics.DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.cartalk.nl/Ed")>
    Public Class Backend_Ed_Result_HistorieLeesDetailSimpelObject

        ''' <summary>
        ''' Nothing when the element is missing, and an array of fixed length otherwise. Individual
        ''' array slots may also be Nothing.
        ''' </summary>
        Private historieField() As Backend_Ed_Result_Historie_EntrySimpel

        Public Sub New()
            MyBase.New()
        End Sub

        <System.Xml.Serialization.SoapElement(IsNullable:=True)>
        Public Property historie() As Backend_Ed_Result_Historie_EntrySimpel()
            Get
                ' Returns the same array instance on every call, so changes made to it are seen by
                ' every holder of this object.
                Return Me.historieField
            End Get
            Set(value As Backend_Ed_Result_Historie_EntrySimpel())
                ' Stores the given array reference without copying it. Later edits to that array
                ' from outside therefore show up here as well.
                Me.historieField = value
            End Set
        End Property
    End Class

#End Region

#Region "Base"

#End Region

#Region "EDD Webservice default"

#End Region

#Region "EDD Webservice Query"

#End Region

#Region "EDD Webservice Messaging"
#End Region


#Region "EDD Webservice flagging"
#End Region


End Namespace

' Defines the data classes that the XML serializer fills from, and writes to, SOAP-encoded
' messages for the A2SP.APK namespace. Every class is a plain holder of private fields behind
' get/set properties, with no validation, defaults or logic of its own. The result classes nest
' the smaller ones. Backend_Apk_Result_OpvragenGebrekenlijst carries an array of
' Gebrekenlijst_Gebrek entries, which in turn carry arrays of Voertuigsoort and SoortActie
' wrappers. ToonHistorieDetail and OpvoerenAfkeur each carry a Teller, a Gebrek array and a
' SteekproefGegevens object, and HaalHistorieOverzicht carries an array of Historie_Entry. Members
' whose names contain Datum or Tijd are typed String, and most numeric members are Nullable so
' that a null element decodes to Nothing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Xml

Namespace A2SP.APK

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Teller

        ''' <summary>
        ''' Teller groups a reading with its unit and status and is referenced from
        ''' ToonHistorieDetail.teller and OpvoerenAfkeur.teller. Because stand is Nullable(Of
        ''' Integer), a null or missing element leaves it Nothing rather than 0. Text that is not a
        ''' whole number, or a number above 2,147,483,647, cannot be held here, so deserialization
        ''' fails instead of producing a value.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)

        ''' <summary>
        ''' This is free text that sits next to stand. The class never checks that the two are set
        ''' together, so a reading can arrive without an eenheid, or an eenheid without a reading.
        ''' </summary>
        Private eenheidField As String

        ''' <summary>
        ''' The class does not check statuscode in any way, so any meaning given to its values is
        ''' decided by code outside this class.
        ''' </summary>
        Private statuscodeField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property stand() As System.Nullable(Of Integer)
            Get
                ' The DebuggerStepThroughAttribute on each class makes the debugger step over
                ' these accessors instead of into them while stepping through calling code.
                Return Me.standField
            End Get
            Set(value As System.Nullable(Of Integer))
                ' The setter stores whatever it receives, including Nothing, with no range or
                ' format check. IsNullable true on the attribute above lets the serializer emit a
                ' member whose value is Nothing as an element marked null, rather than treating it
                ' as absent.
                Me.standField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property eenheid() As String
            Get
                Return Me.eenheidField
            End Get
            Set(value As String)
                Me.eenheidField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statuscode() As String
            Get
                Return Me.statuscodeField
            End Get
            Set(value As String)
                Me.statuscodeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Backend_Apk_Result_OpvragenGebrekenlijst

        ''' <summary>
        ''' This is the top-level result that carries the gebrekenlijst entries together with the
        ''' meldingSoort/meldingNummer/melding trio. The timestamp is kept as the raw string from
        ''' the message, so any comparison or sort by time must parse it first and must allow for
        ''' Nothing.
        ''' </summary>
        Private wijzigingsDatumTijdField As String

        ''' <summary>
        ''' The gebrekenlijst member is an array, so callers must test it for Nothing before reading
        ''' Length or looping. A null element yields Nothing, whereas an encoded array with no items
        ''' can yield a zero-length array.
        ''' </summary>
        Private gebrekenlijstField() As Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek

        ''' <summary>
        ''' The meldingSoort/meldingNummer/melding trio recurs on ToonHistorieDetail and
        ''' OpvoerenAfkeur. The three fields are independent: none is derived from or checked
        ''' against another.
        ''' </summary>
        Private meldingSoortField As String

        ''' <summary>
        ''' Because meldingNummer is Nullable, Nothing and 0 are distinct: a missing number reads as
        ''' Nothing, while an explicit 0 reads as 0. Test HasValue before using Value, because Value
        ''' throws InvalidOperationException when there is no number.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property wijzigingsDatumTijd() As String
            Get
                Return Me.wijzigingsDatumTijdField
            End Get
            Set(value As String)
                Me.wijzigingsDatumTijdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gebrekenlijst() As Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek()
            Get
                Return Me.gebrekenlijstField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek())
                ' The setter keeps the array reference it is given rather than a copy. An element
                ' changed later through the caller's array is therefore also changed in this
                ' result.
                Me.gebrekenlijstField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek

        ''' <summary>
        ''' Each instance is one item of OpvragenGebrekenlijst.gebrekenlijst. The code, omschrijving
        ''' and artikelnummer members are strings, so leading zeros survive: "007" stays "007",
        ''' whereas an Integer member would have turned it into 7.
        ''' </summary>
        Private codeField As String

        Private omschrijvingField As String

        Private artikelnummerField As String

        ''' <summary>
        ''' Each entry carries its own array of Voertuigsoort wrappers, each holding one aanduiding
        ''' string. A Nothing array and a zero-length array can both occur, so loops should test for
        ''' Nothing first.
        ''' </summary>
        Private voertuigsoortenField() As Cls_Backend_DataTypes_Rdw_Voertuigsoort

        ''' <summary>
        ''' This array has the same shape as voertuigsoorten, with one SoortActie wrapper per
        ''' soortActie string. Cls_Backend_DataTypes_Rdw_Gebrek instead keeps soortActie as a single
        ''' plain string, so moving data between the two classes requires an explicit choice of
        ''' which array element or elements to use.
        ''' </summary>
        Private soortenactiesField() As Cls_Backend_DataTypes_Rdw_Gebrek_SoortActie

        ''' <summary>
        ''' The sort key is held as text, so sorting by it compares characters, not numbers: "10"
        ''' sorts before "9" unless the caller pads or parses the key. The class itself sorts
        ''' nothing and never checks the order of the array it sits in.
        ''' </summary>
        Private sorteersleutelField As String

        ''' <summary>
        ''' The Niveau0, Niveau1 and Niveau2 levels each pair a sort key with its own omschrijving
        ''' text. All six fields are set independently, so nothing guarantees that a level has both
        ''' halves, or that deeper levels are empty when shallower ones are.
        ''' </summary>
        Private sorteersleutelNiveau0Field As String

        Private omschrijvingNiveau0Field As String

        Private sorteersleutelNiveau1Field As String

        Private omschrijvingNiveau1Field As String

        Private sorteersleutelNiveau2Field As String

        Private omschrijvingNiveau2Field As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set(value As String)
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set(value As String)
                Me.omschrijvingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property artikelnummer() As String
            Get
                Return Me.artikelnummerField
            End Get
            Set(value As String)
                Me.artikelnummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voertuigsoorten() As Cls_Backend_DataTypes_Rdw_Voertuigsoort()
            Get
                ' The getter returns the stored array itself, so code that edits an element
                ' through this property changes the entry in place.
                Return Me.voertuigsoortenField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Voertuigsoort())
                Me.voertuigsoortenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property soortenacties() As Cls_Backend_DataTypes_Rdw_Gebrek_SoortActie()
            Get
                Return Me.soortenactiesField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Gebrek_SoortActie())
                Me.soortenactiesField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property sorteersleutel() As String
            Get
                Return Me.sorteersleutelField
            End Get
            Set(value As String)
                Me.sorteersleutelField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property sorteersleutelNiveau0() As String
            Get
                Return Me.sorteersleutelNiveau0Field
            End Get
            Set(value As String)
                Me.sorteersleutelNiveau0Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property omschrijvingNiveau0() As String
            Get
                Return Me.omschrijvingNiveau0Field
            End Get
            Set(value As String)
                Me.omschrijvingNiveau0Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property sorteersleutelNiveau1() As String
            Get
                Return Me.sorteersleutelNiveau1Field
            End Get
            Set(value As String)
                Me.sorteersleutelNiveau1Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property omschrijvingNiveau1() As String
            Get
                Return Me.omschrijvingNiveau1Field
            End Get
            Set(value As String)
                Me.omschrijvingNiveau1Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property sorteersleutelNiveau2() As String
            Get
                Return Me.sorteersleutelNiveau2Field
            End Get
            Set(value As String)
                Me.sorteersleutelNiveau2Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property omschrijvingNiveau2() As String
            Get
                Return Me.omschrijvingNiveau2Field
            End Get
            Set(value As String)
                Me.omschrijvingNiveau2Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Voertuigsoort

        ''' <summary>
        ''' This single-string wrapper lets aanduiding values travel as an encoded array of objects
        ''' inside Gebrekenlijst_Gebrek.voertuigsoorten. A null item in that array deserializes to
        ''' Nothing, not to an instance whose aanduiding is Nothing, so each element needs its own
        ''' check.
        ''' </summary>
        Private aanduidingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property aanduiding() As String
            Get
                Return Me.aanduidingField
            End Get
            Set(value As String)
                Me.aanduidingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Gebrek_SoortActie

        ''' <summary>
        ''' SoortActie uses the same wrapper pattern as Voertuigsoort and is used only through
        ''' Gebrekenlijst_Gebrek.soortenacties. It holds one string, which may be Nothing.
        ''' </summary>
        Private soortActieField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property soortActie() As String
            Get
                Return Me.soortActieField
            End Get
            Set(value As String)
                Me.soortActieField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Backend_Apk_Result_ToonHistorieDetail

        ''' <summary>
        ''' ToonHistorieDetail is the detail result for one history item and combines scalar fields
        ''' with a nested Teller, a Gebrek array and a SteekproefGegevens object. Every nested
        ''' reference may be Nothing, and the class neither fills in defaults nor checks that
        ''' related members agree with each other.
        ''' </summary>
        Private keuringTypeField As String

        ''' <summary>
        ''' Like datumMelding and tijdMelding, vervalDatumKeuring is kept as text. Date arithmetic
        ''' needs parsing with a known format first, and a Nothing value must be handled before
        ''' parsing.
        ''' </summary>
        Private vervalDatumKeuringField As String

        Private cusumstandStatusKeurmeesterField As String

        ''' <summary>
        ''' This apkId is Nullable, whereas BevestigSteekproef.apkId is a plain Integer. Copying a
        ''' value from here to there therefore requires deciding what Nothing becomes, since an
        ''' Integer has no empty state.
        ''' </summary>
        Private apkIdField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The kenteken string is stored exactly as received, with no normalization. For example,
        ''' "AB-12-CD" and "AB12CD" are different values to any string comparison.
        ''' </summary>
        Private kentekenField As String

        Private meldcodeField As String

        Private erkenningField As String

        ''' <summary>
        ''' The date and the time arrive as two separate strings. Combining them into one moment,
        ''' and handling a case where only one is present, is left to the caller.
        ''' </summary>
        Private datumMeldingField As String

        Private tijdMeldingField As String

        ''' <summary>
        ''' The teller member refers to a whole Teller object and is Nothing when the message has
        ''' none. Reading a number therefore needs two checks: teller IsNot Nothing, then
        ''' teller.stand.HasValue.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

        Private transactiecodeField As String

        Private keuringsinstantieNummerField As String

        Private keurmeesterNummerField As String

        Private geldigheidsduurField As String

        ''' <summary>
        ''' The gebreken array may be Nothing or zero-length. It uses the same Gebrek type as
        ''' OpvoerenAfkeur.gebreken, so an array can be moved between the two results without
        ''' conversion.
        ''' </summary>
        Private gebrekenField() As Cls_Backend_DataTypes_Rdw_Gebrek

        ''' <summary>
        ''' Unlike the other members of this class, steekproef is a plain Boolean with no IsNullable
        ''' setting. A missing value therefore reads as False and cannot be told apart from an
        ''' explicit false, whereas OpvoerenAfkeur models the same member as Nullable(Of Boolean).
        ''' </summary>
        Private steekproefField As Boolean

        ''' <summary>
        ''' This object is held separately from steekproef and the class does not tie the two
        ''' together. Code must not assume that steekproefGegevens is set when steekproef is True,
        ''' or that it is Nothing when steekproef is False.
        ''' </summary>
        Private steekproefGegevensField As Cls_Backend_DataTypes_Rdw_SteekproefGegevens

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property keuringType() As String
            Get
                Return Me.keuringTypeField
            End Get
            Set(value As String)
                Me.keuringTypeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vervalDatumKeuring() As String
            Get
                Return Me.vervalDatumKeuringField
            End Get
            Set(value As String)
                Me.vervalDatumKeuringField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property cusumstandStatusKeurmeester() As String
            Get
                Return Me.cusumstandStatusKeurmeesterField
            End Get
            Set(value As String)
                Me.cusumstandStatusKeurmeesterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property apkId() As System.Nullable(Of Integer)
            Get
                Return Me.apkIdField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.apkIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(value As String)
                Me.kentekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(value As String)
                Me.meldcodeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property erkenning() As String
            Get
                Return Me.erkenningField
            End Get
            Set(value As String)
                Me.erkenningField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datumMelding() As String
            Get
                Return Me.datumMeldingField
            End Get
            Set(value As String)
                Me.datumMeldingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijdMelding() As String
            Get
                Return Me.tijdMeldingField
            End Get
            Set(value As String)
                Me.tijdMeldingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Teller)
                Me.tellerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property keuringsinstantieNummer() As String
            Get
                Return Me.keuringsinstantieNummerField
            End Get
            Set(value As String)
                Me.keuringsinstantieNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property keurmeesterNummer() As String
            Get
                Return Me.keurmeesterNummerField
            End Get
            Set(value As String)
                Me.keurmeesterNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property geldigheidsduur() As String
            Get
                Return Me.geldigheidsduurField
            End Get
            Set(value As String)
                Me.geldigheidsduurField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek()
            Get
                Return Me.gebrekenField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Gebrek())
                Me.gebrekenField = value
            End Set
        End Property

        '''<remarks/>
        Public Property steekproef() As Boolean
            Get
                Return Me.steekproefField
            End Get
            Set(value As Boolean)
                Me.steekproefField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property steekproefGegevens() As Cls_Backend_DataTypes_Rdw_SteekproefGegevens
            Get
                Return Me.steekproefGegevensField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_SteekproefGegevens)
                Me.steekproefGegevensField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Gebrek

        ''' <summary>
        ''' Gebrek is the item type of both ToonHistorieDetail.gebreken and OpvoerenAfkeur.gebreken.
        ''' Arrays hold references, so one Gebrek placed in both arrays is a single shared object,
        ''' and an edit to it shows in both results.
        ''' </summary>
        Private codeField As String

        Private soortActieField As String

        ''' <summary>
        ''' Because aantal is Nullable, it is Nothing when absent. Summing it over a gebreken array
        ''' needs GetValueOrDefault or a HasValue test: for items with aantal 2, Nothing and 3,
        ''' GetValueOrDefault() gives 2 + 0 + 3 = 5.
        ''' </summary>
        Private aantalField As System.Nullable(Of Integer)

        Private omschrijvingField As String

        ''' <summary>
        ''' The toelichting text sits beside omschrijving, and either may be Nothing independently
        ''' of the other.
        ''' </summary>
        Private toelichtingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set(value As String)
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property soortActie() As String
            Get
                Return Me.soortActieField
            End Get
            Set(value As String)
                Me.soortActieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property aantal() As System.Nullable(Of Integer)
            Get
                Return Me.aantalField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.aantalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set(value As String)
                Me.omschrijvingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting() As String
            Get
                Return Me.toelichtingField
            End Get
            Set(value As String)
                Me.toelichtingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Cls_Backend_DataTypes_Rdw_SteekproefGegevens

        ''' <summary>
        ''' SteekproefGegevens holds location and timing details. The address is split across
        ''' straat, huisnummer, huisnummerToevoeging, postcode and woonplaats, and the last three
        ''' members are date and time strings like those elsewhere in this namespace.
        ''' </summary>
        Private keuringsLocatieNummerField As String

        Private straatField As String

        ''' <summary>
        ''' Only the numeric part of the house number is stored here. An address written 12A is held
        ''' as huisnummer 12 plus huisnummerToevoeging "A", so display code must join the two and
        ''' must allow either one to be Nothing.
        ''' </summary>
        Private huisnummerField As System.Nullable(Of Integer)

        Private huisnummerToevoegingField As String

        ''' <summary>
        ''' The whole postcode is kept as one string here. OpvoerenAfkeur, by contrast, splits its
        ''' keuringsinstantie postcode into an integer digit part and a separate letter string.
        ''' </summary>
        Private postcodeField As String

        Private woonplaatsField As String

        ''' <summary>
        ''' Because eindeQuarantaineTijd is a string, any comparison against the current clock needs
        ''' parsing first, and Nothing must be handled.
        ''' </summary>
        Private eindeQuarantaineTijdField As String

        Private aanmaakDatumField As String

        Private bevestigingDatumField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property keuringsLocatieNummer() As String
            Get
                Return Me.keuringsLocatieNummerField
            End Get
            Set(value As String)
                Me.keuringsLocatieNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property straat() As String
            Get
                Return Me.straatField
            End Get
            Set(value As String)
                Me.straatField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property huisnummer() As System.Nullable(Of Integer)
            Get
                Return Me.huisnummerField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.huisnummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property huisnummerToevoeging() As String
            Get
                Return Me.huisnummerToevoegingField
            End Get
            Set(value As String)
                Me.huisnummerToevoegingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set(value As String)
                Me.postcodeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property woonplaats() As String
            Get
                Return Me.woonplaatsField
            End Get
            Set(value As String)
                Me.woonplaatsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property eindeQuarantaineTijd() As String
            Get
                Return Me.eindeQuarantaineTijdField
            End Get
            Set(value As String)
                Me.eindeQuarantaineTijdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property aanmaakDatum() As String
            Get
                Return Me.aanmaakDatumField
            End Get
            Set(value As String)
                Me.aanmaakDatumField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bevestigingDatum() As String
            Get
                Return Me.bevestigingDatumField
            End Get
            Set(value As String)
                Me.bevestigingDatumField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Backend_Apk_Result_HaalHistorieOverzicht

        ''' <summary>
        ''' The aantalEntries member is a plain Integer with no IsNullable setting, so a missing
        ''' element leaves it 0. It is set separately from historie and need not equal
        ''' historie.Length: it can read 25 while historie holds 10 items. Loops should therefore be
        ''' bounded by the array, not by this count.
        ''' </summary>
        Private aantalEntriesField As Integer

        ''' <summary>
        ''' Check historie for Nothing before indexing it. Each element is a Historie_Entry and may
        ''' itself be Nothing if the encoded array contains a null item.
        ''' </summary>
        Private historieField() As Backend_Apk_Result_Historie_Entry

        '''<remarks/>
        Public Property aantalEntries() As Integer
            Get
                Return Me.aantalEntriesField
            End Get
            Set(value As Integer)
                Me.aantalEntriesField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property historie() As Backend_Apk_Result_Historie_Entry()
            Get
                Return Me.historieField
            End Get
            Set(value As Backend_Apk_Result_Historie_Entry())
                Me.historieField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Backend_Apk_Result_Historie_Entry

        ''' <summary>
        ''' This apkId has the same Nullable(Of Integer) type as ToonHistorieDetail.apkId, so the
        ''' two can be compared with =. That comparison yields Nothing when either side is Nothing,
        ''' and an If statement treats that Nothing as False.
        ''' </summary>
        Private apkIdField As System.Nullable(Of Integer)

        Private meldDatumField As String

        Private kentekenField As String

        Private transactiecodeField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' The entry carries meldingNummer and melding but, unlike the larger results, no
        ''' meldingSoort. Both meldDatum and this transactieDatumTijd are raw strings, and the class
        ''' never checks either format.
        ''' </summary>
        Private transactieDatumTijdField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property apkId() As System.Nullable(Of Integer)
            Get
                Return Me.apkIdField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.apkIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldDatum() As String
            Get
                Return Me.meldDatumField
            End Get
            Set(value As String)
                Me.meldDatumField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(value As String)
                Me.kentekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(value As String)
                Me.meldingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactieDatumTijd() As String
            Get
                Return Me.transactieDatumTijdField
            End Get
            Set(value As String)
                Me.transactieDatumTijdField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Backend_Apk_Result_BerekenAantalHistorieEntries

        ''' <summary>
        ''' This result holds only a count. As a plain Integer, it reads 0 both when the count is
        ''' zero and when the element is missing, so this object cannot distinguish the two cases.
        ''' </summary>
        Private aantalEntriesField As Integer

        '''<remarks/>
        Public Property aantalEntries() As Integer
            Get
                Return Me.aantalEntriesField
            End Get
            Set(value As Integer)
                Me.aantalEntriesField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Backend_Apk_Result_BevestigSteekproef

        ''' <summary>
        ''' This apkId is a plain Integer, unlike the Nullable apkId on the other result classes, so
        ''' a missing value reads as 0 here rather than Nothing.
        ''' </summary>
        Private apkIdField As Integer

        ''' <summary>
        ''' A Nullable(Of Boolean) has three states: True, False and Nothing. An If statement treats
        ''' Nothing the same as False, so code that must tell a missing answer apart from false has
        ''' to test HasValue first.
        ''' </summary>
        Private bevestigdField As System.Nullable(Of Boolean)

        ''' <summary>
        ''' Unlike keuringType on ToonHistorieDetail, this member carries no SoapElementAttribute,
        ''' so the serializer applies its default handling when the value is Nothing.
        ''' </summary>
        Private keuringTypeField As String

        ''' <summary>
        ''' The afkeurMelding and goedkeurMelding results are held side by side. Nothing in this
        ''' class requires exactly one of them to be set, and either may be Nothing, so callers
        ''' should check each before use.
        ''' </summary>
        Private afkeurMeldingField As Backend_Apk_Result_OpvoerenAfkeur

        Private goedkeurMeldingField As Backend_Apk_Result_OpvoerenGoedkeur

        '''<remarks/>
        Public Property apkId() As Integer
            Get
                Return Me.apkIdField
            End Get
            Set(value As Integer)
                Me.apkIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property bevestigd() As System.Nullable(Of Boolean)
            Get
                Return Me.bevestigdField
            End Get
            Set(value As System.Nullable(Of Boolean))
                ' The setter accepts Nothing as well as True and False. Assigning a plain Boolean
                ' converts it implicitly, so code copying ToonHistorieDetail.steekproef in can
                ' never produce Nothing here.
                Me.bevestigdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property keuringType() As String
            Get
                Return Me.keuringTypeField
            End Get
            Set(value As String)
                Me.keuringTypeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property afkeurMelding() As Backend_Apk_Result_OpvoerenAfkeur
            Get
                Return Me.afkeurMeldingField
            End Get
            Set(value As Backend_Apk_Result_OpvoerenAfkeur)
                Me.afkeurMeldingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property goedkeurMelding() As Backend_Apk_Result_OpvoerenGoedkeur
            Get
                Return Me.goedkeurMeldingField
            End Get
            Set(value As Backend_Apk_Result_OpvoerenGoedkeur)
                Me.goedkeurMeldingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Apk")>  _
    Public Class Backend_Apk_Result_OpvoerenAfkeur

        ''' <summary>
        ''' OpvoerenAfkeur is the largest result class. It repeats most members of
        ''' ToonHistorieDetail and adds identificatienummer, merk, type, and the name and address
        ''' fields of the keuringsinstantie. Both apkId and identificatienummer are Nullable(Of
        ''' Integer) and read as Nothing when absent.
        ''' </summary>
        Private apkIdField As System.Nullable(Of Integer)

        Private kentekenField As String

        Private identificatienummerField As System.Nullable(Of Integer)

        Private erkenningField As String

        Private merkField As String

        Private typeField As String

        ''' <summary>
        ''' This member shares the Teller class with ToonHistorieDetail.teller. Assigning one
        ''' result's teller to the other shares a single object rather than copying it.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

        Private transactiecodeField As String

        Private datumMeldingField As String

        Private tijdMeldingField As String

        Private vervalDatumKeuringField As String

        ''' <summary>
        ''' This steekproef is Nullable(Of Boolean), whereas ToonHistorieDetail.steekproef is a
        ''' plain Boolean. Copying from this class to that one needs a rule for Nothing;
        ''' GetValueOrDefault(), for example, yields False.
        ''' </summary>
        Private steekproefField As System.Nullable(Of Boolean)

        Private steekproefGegevensField As Cls_Backend_DataTypes_Rdw_SteekproefGegevens

        Private naamKeuringsinstantieField As String

        Private straatKeuringsinstantieField As String

        ''' <summary>
        ''' Unlike SteekproefGegevens.huisnummer, this member is a string, so a number with an
        ''' addition such as "12A" fits in this one field.
        ''' </summary>
        Private huisnummerKeuringsinstantieField As String

        ''' <summary>
        ''' The digit part of the postcode is held as an integer, with the letters kept apart in
        ''' postcodeLettersKeuringsinstantie. Leading zeros do not survive: text 0123 is stored as
        ''' 123, and ToString gives back "123" unless the caller pads it.
        ''' </summary>
        Private postcodeCijfersKeuringsinstantieField As System.Nullable(Of Integer)

        Private postcodeLettersKeuringsinstantieField As String

        Private keuringsinstantieNummerField As String

        ''' <summary>
        ''' This class uses the member name pasnummerKeurmeester, while ToonHistorieDetail uses
        ''' keurmeesterNummer. They are different element names in the message, so any mapping
        ''' between the two classes has to be written by hand.
        ''' </summary>
        Private pasnummerKeurmeesterField As String

        Private cusumstandStatusKeurmeesterField As String

        ''' <summary>
        ''' This array has the same Gebrek item type and the same Nothing versus zero-length cases
        ''' as ToonHistorieDetail.gebreken.
        ''' </summary>
        Private gebrekenField() As Cls_Backend_DataTypes_Rdw_Gebrek

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property apkId() As System.Nullable(Of Integer)
            Get
                Return Me.apkIdField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.apkIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(value As String)
                Me.kentekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property identificatienummer() As System.Nullable(Of Integer)
            Get
                Return Me.identificatienummerField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.identificatienummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property erkenning() As String
            Get
                Return Me.erkenningField
            End Get
            Set(value As String)
                Me.erkenningField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property merk() As String
            Get
                Return Me.merkField
            End Get
            Set(value As String)
                Me.merkField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set(value As String)
                Me.typeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Teller)
                Me.tellerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set(value As String)
                Me.transactiecodeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datumMelding() As String
            Get
                Return Me.datumMeldingField
            End Get
            Set(value As String)
                Me.datumMeldingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijdMelding() As String
            Get
                Return Me.tijdMeldingField
            End Get
            Set(value As String)
                Me.tijdMeldingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property vervalDatumKeuring() As String
            Get
                Return Me.vervalDatumKeuringField
            End Get
            Set(value As String)
                Me.vervalDatumKeuringField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)> _
        Public Property steekproef() As System.Nullable(Of Boolean)
            Get
                Return Me.steekproefField
            End Get
            Set(value As System.Nullable(Of Boolean))
                Me.steekproefField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property steekproefGegevens() As Cls_Backend_DataTypes_Rdw_SteekproefGegevens
            Get
                Return Me.steekproefGegevensField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_SteekproefGegevens)
                Me.steekproefGegevensField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property naamKeuringsinstantie() As String
            Get
                Return Me.naamKeuringsinstantieField
            End Get
            Set(value As String)
                Me.naamKeuringsinstantieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property straatKeuringsinstantie() As String
            Get
                Return Me.straatKeuringsinstantieField
            End Get
            Set(value As String)
                Me.straatKeuringsinstantieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property huisnummerKeuringsinstantie() As String
            Get
                Return Me.huisnummerKeuringsinstantieField
            End Get
            Set(value As String)
                Me.huisnummerKeuringsinstantieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property postcodeCijfersKeuringsinstantie() As System.Nullable(Of Integer)
            Get
                Return Me.postcodeCijfersKeuringsinstantieField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.postcodeCijfersKeuringsinstantieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property postcodeLettersKeuringsinstantie() As String
            Get
                Return Me.postcodeLettersKeuringsinstantieField
            End Get
            Set(value As String)
                Me.postcodeLettersKeuringsinstantieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property keuringsinstantieNummer() As String
            Get
                Return Me.keuringsinstantieNummerField
            End Get
            Set(value As String)
                Me.keuringsinstantieNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pasnummerKeurmeester() As String
            Get
                Return Me.pasnummerKeurmeesterField
            End Get
            Set(value As String)
                Me.pasnummerKeurmeesterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property cusumstandStatusKeurmeester() As String
            Get
                Return Me.cusumstandStatusKeurmeesterField
            End Get
            Set(value As String)
                Me.cusumstandStatusKeurmeesterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek()
            Get
                Return Me.gebrekenField
            End Get
            Set(value As Cls_Backend_DataTypes_Rdw_Gebrek())
                ' Assigning an array here stores that same array object. After
                ' ToonHistorieDetail.gebreken = afkeur.gebreken, both results point at one array,
                ' and an item replaced through one is seen through the other.
                Me.gebrekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(value As String)
                ' As with every setter in this namespace, the assignment is unconditional. The
                ' serializer calls it once per element it reads, so a value set earlier by code is
                ' overwritten whenever the same object is deserialized into again.
                Me.meldingField = value
            End Set
        End Property
    End Class

End Namespace

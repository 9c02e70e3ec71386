' Holds the data shapes that the XmlSerializer fills from and writes to SOAP-encoded messages in a
' single SOAP type namespace. Top-level result classes hold scalar values and references to nested
' classes: the counter type, three document types and a history-entry type. When the serializer
' reads a message, it creates an instance and sets each property from the element of the same
' name. It handles nested objects and the history array the same way, one level at a time. The
' classes contain no logic, validation or shared state, so callers must check nested references
' and nullable numbers before they read them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.ORV

    ''' <summary>
    ''' Flat result with no nested objects: a string and a nullable integer of its own, plus the
    ''' message trio of kind, number and text. SoapType binds the class to the service's SOAP
    ''' namespace, so the serializer matches encoded type names in that namespace only.
    ''' DebuggerStepThrough makes the debugger step over these accessors. Serializable also lets
    ''' runtime formatters persist instances.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_RaadpleegVoertuig

        ''' <summary>
        ''' Backing field for doelSoortVoorraad. It is Nothing until the serializer or a caller sets
        ''' it, and no accessor changes the value on the way in or out.
        ''' </summary>
        Private doelSoortVoorraadField As String

        ''' <summary>
        ''' Nullable so that an absent or nil value stays distinct from 0; a plain Integer would
        ''' turn both into 0 and callers could not tell them apart.
        ''' </summary>
        Private inVoorraadNemenOptieField As System.Nullable(Of Integer)

        ''' <summary>
        ''' meldingSoort, meldingNummer and melding recur in this class, in the detail class and in
        ''' each document class. Historie_Entry carries only the number and the text.
        ''' </summary>
        Private meldingSoortField As String

        ''' <summary>
        ''' Nullable number for the message; Nothing means the response carried no number. It does
        ''' not mean a number of zero.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' IsNullable true makes the serializer write a Nothing value as an element marked nil
        ''' instead of omitting it. On reading, a nil element yields Nothing, not an empty string.
        ''' The element name is taken from the property name, so renaming the property changes the
        ''' XML name it maps to unless an ElementName is set.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property doelSoortVoorraad() As String
            Get
                Return Me.doelSoortVoorraadField
            End Get
            Set
                Me.doelSoortVoorraadField = value
            End Set
        End Property

        ''' <summary>
        ''' For example, an element holding 2 gives HasValue True and Value 2, while a nil element
        ''' gives Nothing. Reading .Value in that case throws InvalidOperationException, so check
        ''' HasValue first.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property inVoorraadNemenOptie() As System.Nullable(Of Integer)
            Get
                Return Me.inVoorraadNemenOptieField
            End Get
            Set
                Me.inVoorraadNemenOptieField = value
            End Set
        End Property

        ''' <summary>
        ''' Message kind as text. No list of allowed values is enforced here, so any string the
        ''' service sends is stored as is.
        ''' </summary>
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

        ''' <summary>
        ''' Free message text. It is stored unchanged, so any trimming or length limit must happen
        ''' in the calling code.
        ''' </summary>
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
    ''' Widest result type: scalar strings and nullable integers, one untyped member, a nested
    ''' counter and three nested document objects. Each nested reference is filled on its own and
    ''' may be Nothing when the message sends nil or leaves the element out. Code that walks into
    ''' teller or a document must therefore test the reference at each level.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_ToonHistorieDetail

        ''' <summary>
        ''' Date and time are kept as one string; nothing here parses it. The separate datum and
        ''' tijd members are independent, and no code in this class keeps them consistent with this
        ''' value.
        ''' </summary>
        Private transactieDatumTijdField As String

        ''' <summary>
        ''' Same name and nullable type as Historie_Entry.orvId. This class itself does nothing to
        ''' link a detail to an overview row.
        ''' </summary>
        Private orvIdField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Nullable company number. Nothing means no number was sent, so it must not be read as
        ''' company 0.
        ''' </summary>
        Private bedrijfsnummerField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Stored exactly as received. No formatting, casing or validation is applied by these
        ''' accessors.
        ''' </summary>
        Private kentekenField As String

        Private voertuigMerkField As String

        Private voertuigTypeField As String

        Private meldcodeField As String

        Private duplicaatcodeField As String

        ''' <summary>
        ''' The only untyped member in the file. The serializer picks the runtime type from the type
        ''' information in the message, so callers must test the object with TypeOf before casting.
        ''' A direct CType to String can fail when another type arrives.
        ''' </summary>
        Private controleLetterKentekenbewijsField As Object

        Private kentekendocumentnummerField As String

        ''' <summary>
        ''' The two tenaamstellingscode members are separate strings. Nothing here requires that
        ''' both or neither be set.
        ''' </summary>
        Private tenaamstellingscode1Field As String

        Private tenaamstellingscode2Field As String

        Private kentekenkaartField As String

        ''' <summary>
        ''' Spelled with an underscore, unlike doelSoortVoorraad in the RaadpleegVoertuig result.
        ''' Each spelling maps to its own element name, so the two cannot be swapped.
        ''' </summary>
        Private soort_voorraadField As String

        Private datumField As String

        Private tijdField As String

        ''' <summary>
        ''' Uses an underscore, while the document classes use transactiecode without one. Each name
        ''' maps only to its own element.
        ''' </summary>
        Private transactie_codeField As String

        Private technische_eis_afhandel_codeField As String

        ''' <summary>
        ''' statusvoertuig and statusvoertuigtekst are independent strings. The text is not derived
        ''' from the code in this class.
        ''' </summary>
        Private statusvoertuigField As String

        Private statusvoertuigtekstField As String

        ''' <summary>
        ''' Backing field for the one property in this class that carries no SoapElement attribute.
        ''' </summary>
        Private overdrachtsverklaringField As String

        Private tellerrapportField As String

        ''' <summary>
        ''' Holds a reference to the shared counter type. The same type also sits inside each of the
        ''' three document classes, so one instance may be reachable from several places.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

        Private bedrijfsnaamField As String

        Private vestigingsplaatsbedrijfField As String

        Private toelichting_aanspr_vwbField As String

        Private toelichting_aanspr_bvbField As String

        ''' <summary>
        ''' The three document fields use distinct types with identical member lists. Any, all or
        ''' none of them may be set in one result.
        ''' </summary>
        Private vrijwaringsBewijsField As Backend_Orv_Result_Vrijwaringsbewijs

        Private bedrijfsvoorraadBewijsField As Backend_Orv_Result_Bedrijfsvoorraadbewijs

        Private verslagOpnameImporteursVoorraadField As Backend_Orv_Result_VerslagOpnameImporteursVoorraad

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' Plain string pass-through. A caller that needs a DateTime must parse it with the format
        ''' the service uses and handle parse failure.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactieDatumTijd() As String
            Get
                Return Me.transactieDatumTijdField
            End Get
            Set
                Me.transactieDatumTijdField = value
            End Set
        End Property

        ''' <summary>
        ''' Nil in the message leaves this as Nothing, so check HasValue before using Value as a
        ''' key.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property orvId() As System.Nullable(Of Integer)
            Get
                Return Me.orvIdField
            End Get
            Set
                Me.orvIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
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
        Public Property voertuigMerk() As String
            Get
                Return Me.voertuigMerkField
            End Get
            Set
                Me.voertuigMerkField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voertuigType() As String
            Get
                Return Me.voertuigTypeField
            End Get
            Set
                Me.voertuigTypeField = value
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

        ''' <summary>
        ''' Combines IsNullable with Object. A nil element yields Nothing, and any non-nil element
        ''' yields whatever type the serializer resolves for it.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property controleLetterKentekenbewijs() As Object
            Get
                Return Me.controleLetterKentekenbewijsField
            End Get
            Set
                Me.controleLetterKentekenbewijsField = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as text, so any leading zeros in the message are kept; they would be lost if the
        ''' value were read into a number.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kentekendocumentnummer() As String
            Get
                Return Me.kentekendocumentnummerField
            End Get
            Set
                Me.kentekendocumentnummerField = value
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

        ''' <summary>
        ''' Element name is exactly soort_voorraad. Renaming the property without setting an
        ''' ElementName would stop it from matching.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property soort_voorraad() As String
            Get
                Return Me.soort_voorraadField
            End Get
            Set
                Me.soort_voorraadField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a string next to tijd, and nothing combines the two here. Callers that join them
        ''' must handle either being Nothing.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactie_code() As String
            Get
                Return Me.transactie_codeField
            End Get
            Set
                Me.transactie_codeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property technische_eis_afhandel_code() As String
            Get
                Return Me.technische_eis_afhandel_codeField
            End Get
            Set
                Me.technische_eis_afhandel_codeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusvoertuig() As String
            Get
                Return Me.statusvoertuigField
            End Get
            Set
                Me.statusvoertuigField = value
            End Set
        End Property

        ''' <summary>
        ''' Descriptive text for statusvoertuig. Both are copied from the message independently.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusvoertuigtekst() As String
            Get
                Return Me.statusvoertuigtekstField
            End Get
            Set
                Me.statusvoertuigtekstField = value
            End Set
        End Property

        ''' <summary>
        ''' Lacks the SoapElement attribute that its neighbours carry. Its element name and null
        ''' handling therefore follow the serializer's defaults rather than an explicit IsNullable
        ''' setting.
        ''' </summary>
        Public Property overdrachtsverklaring() As String
            Get
                Return Me.overdrachtsverklaringField
            End Get
            Set
                Me.overdrachtsverklaringField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerrapport() As String
            Get
                Return Me.tellerrapportField
            End Get
            Set
                Me.tellerrapportField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored reference itself, not a copy, so changes made through it are seen by
        ''' every holder of the same counter. Test it for Nothing before reading stand, eenheid or
        ''' statuscode.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property

        ''' <summary>
        ''' bedrijfsnaam and vestigingsplaatsbedrijf describe the company in text. They do not
        ''' depend on bedrijfsnummer.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vestigingsplaatsbedrijf() As String
            Get
                Return Me.vestigingsplaatsbedrijfField
            End Get
            Set
                Me.vestigingsplaatsbedrijfField = value
            End Set
        End Property

        ''' <summary>
        ''' The two toelichting strings are free text. They are stored without checks, and either
        ''' may be Nothing.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting_aanspr_vwb() As String
            Get
                Return Me.toelichting_aanspr_vwbField
            End Get
            Set
                Me.toelichting_aanspr_vwbField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting_aanspr_bvb() As String
            Get
                Return Me.toelichting_aanspr_bvbField
            End Get
            Set
                Me.toelichting_aanspr_bvbField = value
            End Set
        End Property

        ''' <summary>
        ''' Nested document object. Nothing when the message sends nil for it; otherwise an instance
        ''' with its own message trio and counter.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vrijwaringsBewijs() As Backend_Orv_Result_Vrijwaringsbewijs
            Get
                Return Me.vrijwaringsBewijsField
            End Get
            Set
                Me.vrijwaringsBewijsField = value
            End Set
        End Property

        ''' <summary>
        ''' Same shape as vrijwaringsBewijs but a different class. An object of one document type
        ''' cannot be assigned here without copying member by member.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsvoorraadBewijs() As Backend_Orv_Result_Bedrijfsvoorraadbewijs
            Get
                Return Me.bedrijfsvoorraadBewijsField
            End Get
            Set
                Me.bedrijfsvoorraadBewijsField = value
            End Set
        End Property

        ''' <summary>
        ''' Third nested document reference. Because it is independent of the other two, code that
        ''' shows documents should check all three.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verslagOpnameImporteursVoorraad() As Backend_Orv_Result_VerslagOpnameImporteursVoorraad
            Get
                Return Me.verslagOpnameImporteursVoorraadField
            End Get
            Set
                Me.verslagOpnameImporteursVoorraadField = value
            End Set
        End Property

        ''' <summary>
        ''' These message members describe this detail result. Each nested document carries its own
        ''' message members as well, and they may differ from these.
        ''' </summary>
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
    End Class

    ''' <summary>
    ''' Counter value with a unit and a status code, reused by the detail class and by all three
    ''' document classes. The properties store references, so assigning one instance to several
    ''' holders shares it rather than copying it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Teller

        ''' <summary>
        ''' For example, an element holding 12345 gives HasValue True and Value 12345, while nil
        ''' gives Nothing. The unit that goes with the number is in eenheid.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Unit as text. Nothing here checks it against stand, so a number without a unit, or a
        ''' unit without a number, can both occur.
        ''' </summary>
        Private eenheidField As String

        ''' <summary>
        ''' Status code as a string, stored as sent, with no check against a list of allowed values.
        ''' </summary>
        Private statuscodeField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property stand() As System.Nullable(Of Integer)
            Get
                Return Me.standField
            End Get
            Set
                Me.standField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property eenheid() As String
            Get
                Return Me.eenheidField
            End Get
            Set
                Me.eenheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statuscode() As String
            Get
                Return Me.statuscodeField
            End Get
            Set
                Me.statuscodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Document result whose member list matches Bedrijfsvoorraadbewijs and
    ''' VerslagOpnameImporteursVoorraad exactly. The three share no base class or interface, so code
    ''' handling all of them must be written once per type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_Vrijwaringsbewijs

        ''' <summary>
        ''' Document copy of the value that the detail class holds in kenteken. The two are separate
        ''' fields, and nothing here keeps them equal.
        ''' </summary>
        Private kentekenField As String

        Private meldcodeField As String

        ''' <summary>
        ''' Spelled without an underscore, unlike transactie_code in the detail and history classes.
        ''' It maps to its own element name.
        ''' </summary>
        Private transactiecodeField As String

        ''' <summary>
        ''' datum and tijd are separate strings, both stored unparsed.
        ''' </summary>
        Private datumField As String

        Private tijdField As String

        Private bedrijfsnaamField As String

        ''' <summary>
        ''' Named plaats here, while the detail class uses vestigingsplaatsbedrijf. Each name maps
        ''' to its own element.
        ''' </summary>
        Private plaatsField As String

        Private bedrijfsnummerField As System.Nullable(Of Integer)

        Private overigeInformatieField As String

        ''' <summary>
        ''' The PDF content arrives as a string. No conversion happens in this class, so whatever
        ''' encoding the service uses passes through unchanged to the caller.
        ''' </summary>
        Private pdfField As String

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' Each document holds its own counter reference, which may be Nothing even when the
        ''' enclosing detail's teller is set.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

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
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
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
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property plaats() As String
            Get
                Return Me.plaatsField
            End Get
            Set
                Me.plaatsField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overigeInformatie() As String
            Get
                Return Me.overigeInformatieField
            End Get
            Set
                Me.overigeInformatieField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored string directly. Decoding it into a file is up to the calling code.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set
                Me.pdfField = value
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

        ''' <summary>
        ''' Same counter type as the detail class. Test it for Nothing before reading stand.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same members as Vrijwaringsbewijs under a separate type and element type name, so the
    ''' serializer binds it only where a Bedrijfsvoorraadbewijs is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_Bedrijfsvoorraadbewijs

        Private kentekenField As String

        Private meldcodeField As String

        Private transactiecodeField As String

        Private datumField As String

        Private tijdField As String

        Private bedrijfsnaamField As String

        Private plaatsField As String

        Private bedrijfsnummerField As System.Nullable(Of Integer)

        Private overigeInformatieField As String

        ''' <summary>
        ''' PDF content carried as text, passed through unchanged like the other documents' pdf
        ''' member.
        ''' </summary>
        Private pdfField As String

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' Counter reference specific to this document. It may be Nothing on its own.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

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
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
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
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property plaats() As String
            Get
                Return Me.plaatsField
            End Get
            Set
                Me.plaatsField = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing means the message sent nil or omitted the number; it does not mean company 0.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overigeInformatie() As String
            Get
                Return Me.overigeInformatieField
            End Get
            Set
                Me.overigeInformatieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set
                Me.pdfField = value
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
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Third document class with the same member list. It is kept apart only so that the serializer
    ''' can map its distinct type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_VerslagOpnameImporteursVoorraad

        Private kentekenField As String

        Private meldcodeField As String

        Private transactiecodeField As String

        Private datumField As String

        Private tijdField As String

        Private bedrijfsnaamField As String

        Private plaatsField As String

        Private bedrijfsnummerField As System.Nullable(Of Integer)

        Private overigeInformatieField As String

        ''' <summary>
        ''' PDF text for this document. No size limit or content check is applied here.
        ''' </summary>
        Private pdfField As String

        Private meldingSoortField As String

        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller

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
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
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
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property plaats() As String
            Get
                Return Me.plaatsField
            End Get
            Set
                Me.plaatsField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overigeInformatie() As String
            Get
                Return Me.overigeInformatieField
            End Get
            Set
                Me.overigeInformatieField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored string as is. An empty string and Nothing remain distinct values.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set
                Me.pdfField = value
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

        ''' <summary>
        ''' Counter for this document. Like the others, test it for Nothing before use.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Overview result: a count and an array of summary rows. Nothing in this class derives
    ''' aantalEntries from historie.Length or keeps the two in step.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_HaalHistorieOverzicht

        ''' <summary>
        ''' Plain Integer, not Nullable. A missing element leaves the default 0, and a nil value
        ''' cannot be represented.
        ''' </summary>
        Private aantalEntriesField As Integer

        ''' <summary>
        ''' Array of history rows. Nothing when the element is absent or nil, which is different
        ''' from an empty array of length 0.
        ''' </summary>
        Private historieField() As Backend_Orv_Result_Historie_Entry

        ''' <summary>
        ''' Has no SoapElement attribute, so it uses the serializer's default element name and null
        ''' handling. Being a value type, it cannot hold Nothing.
        ''' </summary>
        Public Property aantalEntries() As Integer
            Get
                Return Me.aantalEntriesField
            End Get
            Set
                Me.aantalEntriesField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the array reference itself. For example, with aantalEntries 5 and an array of
        ''' length 3, the count reads 5 and a loop over 0 To historie.Length - 1 visits 3 rows. Test
        ''' the array for Nothing before reading Length.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property historie() As Backend_Orv_Result_Historie_Entry()
            Get
                Return Me.historieField
            End Get
            Set
                Me.historieField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Summary row: a subset of the detail members, with the same names for orvId,
    ''' transactieDatumTijd, kenteken and transactie_code. It has no meldingSoort.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_Historie_Entry

        ''' <summary>
        ''' Nullable, so a row may arrive without an id. Such a row has no orvId value to match
        ''' against a detail result.
        ''' </summary>
        Private orvIdField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Date and time as an unparsed string, as in the detail class.
        ''' </summary>
        Private transactieDatumTijdField As String

        Private kentekenField As String

        ''' <summary>
        ''' Same underscore spelling as in the detail class, so both map to an element named
        ''' transactie_code.
        ''' </summary>
        Private transactie_codeField As String

        ''' <summary>
        ''' A message number per row, separate from any message on the enclosing overview.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property orvId() As System.Nullable(Of Integer)
            Get
                Return Me.orvIdField
            End Get
            Set
                Me.orvIdField = value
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
        Public Property transactie_code() As String
            Get
                Return Me.transactie_codeField
            End Get
            Set
                Me.transactie_codeField = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing when the row carries no number. Check HasValue before comparing.
        ''' </summary>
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
    ''' Count-only result. Its single member has the same name and type as
    ''' HaalHistorieOverzicht.aantalEntries, but it is a separate class with its own SOAP type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Orv")>  _
    Public Class Backend_Orv_Result_BerekenAantalHistorieEntries

        ''' <summary>
        ''' A missing element leaves 0, which cannot be told apart from a real count of zero.
        ''' </summary>
        Private aantalEntriesField As Integer

        ''' <summary>
        ''' No SoapElement attribute and a non-nullable type, so it behaves like the overview's
        ''' aantalEntries: a default name, a default of 0, and no way to hold Nothing.
        ''' </summary>
        Public Property aantalEntries() As Integer
            Get
                Return Me.aantalEntriesField
            End Get
            Set
                Me.aantalEntriesField = value
            End Set
        End Property
    End Class

End Namespace

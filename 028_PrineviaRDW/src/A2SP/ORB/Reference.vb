' Declares data classes that the .NET XML serializer maps to SOAP-encoded types in the namespace
' named by each SoapType attribute, plus typed completion arguments for asynchronous calls.
' Deserialization fills the top-level result classes through their public properties, and those
' results hold the nested teller, proof and history-entry objects by reference. Each
' completion-argument class keeps the raw results array together with an error or cancel state.
' Its Result property rethrows any failure before casting the first slot to the expected type.
' Option Strict Off lets narrowing conversions and late binding compile, so type mistakes show up
' only at run time.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.ORB
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Partial Public Class Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' Holds one counter reading as a nullable number plus two strings. Because stand is
        ''' Nullable(Of Integer), a missing or nil element stays Nothing rather than collapsing to
        ''' 0. A stand of 0 therefore means the message really carried zero, and callers must test
        ''' HasValue before reading Value.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' eenheid is kept exactly as received. Nothing in this class checks it against stand, so a
        ''' reading and its unit can disagree, or one can be Nothing while the other is set.
        ''' </summary>
        Private eenheidField As String
        
        ''' <summary>
        ''' statuscode is an uninterpreted string. Any meaning given to its values is decided by the
        ''' code that reads it, not here.
        ''' </summary>
        Private statuscodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property stand() As System.Nullable(Of Integer)
            Get
                ' Returns the backing field directly, with no lazy creation or default, so an
                ' instance that was never filled reads as Nothing for every member.
                Return Me.standField
            End Get
            Set
                ' Stores the value as is, including Nothing. The serializer goes through this
                ' setter during deserialization, so any check added here would also run on every
                ' incoming message.
                Me.standField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property eenheid() As String
            Get
                ' Like every string member in these classes, the value comes back without
                ' trimming, case folding or validation.
                Return Me.eenheidField
            End Get
            Set
                Me.eenheidField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Public Partial Class Backend_Orb_Result_ToonHistorieDetail
        
        ''' <summary>
        ''' Carries one history-detail result as flat strings and nullable integers, plus three
        ''' nested objects (teller, vrijwaringsBewijs, bedrijfsvoorraadBewijs), any of which may be
        ''' Nothing. transactieDatumTijd, like the other timestamp and code members, is a String. No
        ''' date parsing or format check happens during deserialization: a malformed value arrives
        ''' intact and fails only where a caller converts it.
        ''' </summary>
        Private transactieDatumTijdField As String
        
        ''' <summary>
        ''' orbId, like the other Nullable(Of Integer) members, separates an absent or nil element
        ''' (Nothing) from a real 0. Reading .Value while it is empty throws
        ''' InvalidOperationException.
        ''' </summary>
        Private orbIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A member named bedrijfsnummer also exists on both nested proof classes. Nothing here
        ''' keeps the three copies equal, because each is read from its own element.
        ''' </summary>
        Private bedrijfsnummerField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' kenteken recurs on the proof objects and on history entries. This class neither
        ''' normalizes nor compares those copies.
        ''' </summary>
        Private kentekenField As String
        
        Private voertuigMerkField As String
        
        Private voertuigTypeField As String
        
        ''' <summary>
        ''' These codes are strings rather than numbers, so any leading zeros in the message survive
        ''' a round trip; a code such as 0042 would become 42 if the type were changed to Integer.
        ''' </summary>
        Private meldcodeField As String
        
        Private duplicaatcodeField As String
        
        ''' <summary>
        ''' Typed as Object, so the serializer has to choose the runtime type from the type
        ''' information in the SOAP-encoded message. A caller must check the actual type, or for
        ''' Nothing, before converting. Under Option Strict Off a failing implicit conversion throws
        ''' only at run time.
        ''' </summary>
        Private controleLetterKentekenbewijsField As Object
        
        Private kentekendocumentnummerField As String
        
        ''' <summary>
        ''' tenaamstellingscode1 and tenaamstellingscode2 are independent fields, and either can be
        ''' set without the other.
        ''' </summary>
        Private tenaamstellingscode1Field As String
        
        Private tenaamstellingscode2Field As String
        
        Private kentekenkaartField As String
        
        Private kaartoverdrachtcodeField As String
        
        ''' <summary>
        ''' datum and tijd are stored as separate strings next to transactieDatumTijd. The class
        ''' never derives one from the other, so they can disagree if the incoming values do.
        ''' </summary>
        Private datumField As String
        
        Private tijdField As String
        
        ''' <summary>
        ''' Spelled with an underscore here and on history entries, while the proof classes use
        ''' transactiecode. Element names come from the property names, so renaming either property
        ''' changes which element it binds to.
        ''' </summary>
        Private transactie_codeField As String
        
        ''' <summary>
        ''' statusvoertuig and statusvoertuigtekst arrive as two separate strings. Nothing here maps
        ''' one onto the other.
        ''' </summary>
        Private statusvoertuigField As String
        
        Private statusvoertuigtekstField As String
        
        Private overdrachtsverklaringField As String
        
        ''' <summary>
        ''' tellerrapport is a plain string that sits beside the structured teller object. The two
        ''' are filled independently and are not cross-checked.
        ''' </summary>
        Private tellerrapportField As String
        
        ''' <summary>
        ''' Held by reference: if one Cls_Backend_DataTypes_Rdw_Teller instance is assigned to two
        ''' results, a change made through either is seen by both.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' bedrijfsnaam and vestigingsplaatsbedrijf correspond to bedrijfsnaam and plaats on the
        ''' proof classes. The names differ, so code that copies between the shapes has to map
        ''' plaats explicitly.
        ''' </summary>
        Private bedrijfsnaamField As String
        
        Private vestigingsplaatsbedrijfField As String
        
        Private toelichting_aanspr_vwbField As String
        
        Private toelichting_aanspr_bvbField As String
        
        ''' <summary>
        ''' Both proof slots are optional nested objects. Either, both or neither may be present,
        ''' and the class enforces no relationship between them.
        ''' </summary>
        Private vrijwaringsBewijsField As Backend_Orb_Result_Vrijwaringsbewijs
        
        Private bedrijfsvoorraadBewijsField As Backend_Orb_Result_Bedrijfsvoorraadbewijs
        
        ''' <summary>
        ''' meldingSoort, meldingNummer and melding appear together here, on
        ''' Backend_Orb_Result_Opvoeren and on both proof classes; history entries carry only
        ''' meldingNummer and melding. They are plain values, and no code here raises an error
        ''' because of them, so callers must inspect them themselves.
        ''' </summary>
        Private meldingSoortField As String
        
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactieDatumTijd() As String
            Get
                Return Me.transactieDatumTijdField
            End Get
            Set
                Me.transactieDatumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property orbId() As System.Nullable(Of Integer)
            Get
                Return Me.orbIdField
            End Get
            Set
                Me.orbIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voertuigMerk() As String
            Get
                Return Me.voertuigMerkField
            End Get
            Set
                Me.voertuigMerkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voertuigType() As String
            Get
                Return Me.voertuigTypeField
            End Get
            Set
                Me.voertuigTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set
                Me.duplicaatcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property controleLetterKentekenbewijs() As Object
            Get
                ' Hands back whatever object the serializer created. Comparing or formatting it
                ' needs a type check first, because its type is not fixed at compile time.
                Return Me.controleLetterKentekenbewijsField
            End Get
            Set
                ' Accepts any object. If a value is assigned whose type the serializer cannot map,
                ' the problem appears only when the instance is next serialized, not here.
                Me.controleLetterKentekenbewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kentekendocumentnummer() As String
            Get
                Return Me.kentekendocumentnummerField
            End Get
            Set
                Me.kentekendocumentnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set
                Me.tenaamstellingscode1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kentekenkaart() As String
            Get
                Return Me.kentekenkaartField
            End Get
            Set
                Me.kentekenkaartField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kaartoverdrachtcode() As String
            Get
                Return Me.kaartoverdrachtcodeField
            End Get
            Set
                Me.kaartoverdrachtcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactie_code() As String
            Get
                Return Me.transactie_codeField
            End Get
            Set
                Me.transactie_codeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusvoertuig() As String
            Get
                Return Me.statusvoertuigField
            End Get
            Set
                Me.statusvoertuigField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusvoertuigtekst() As String
            Get
                Return Me.statusvoertuigtekstField
            End Get
            Set
                Me.statusvoertuigtekstField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property overdrachtsverklaring() As String
            Get
                ' Unlike its neighbours, this property carries no SoapElement attribute, so it is
                ' mapped with the serializer's default settings rather than with IsNullable set to
                ' true. Keep that difference in mind when adding or removing attributes on it.
                Return Me.overdrachtsverklaringField
            End Get
            Set
                Me.overdrachtsverklaringField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerrapport() As String
            Get
                Return Me.tellerrapportField
            End Get
            Set
                Me.tellerrapportField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                ' Returns the nested object itself, not a copy, so a caller that edits
                ' teller.stand changes this result.
                Return Me.tellerField
            End Get
            Set
                ' Assigning Nothing removes the reading. No other member depends on this field, so
                ' tellerrapport is left untouched.
                Me.tellerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vestigingsplaatsbedrijf() As String
            Get
                Return Me.vestigingsplaatsbedrijfField
            End Get
            Set
                Me.vestigingsplaatsbedrijfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting_aanspr_vwb() As String
            Get
                Return Me.toelichting_aanspr_vwbField
            End Get
            Set
                Me.toelichting_aanspr_vwbField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting_aanspr_bvb() As String
            Get
                Return Me.toelichting_aanspr_bvbField
            End Get
            Set
                Me.toelichting_aanspr_bvbField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vrijwaringsBewijs() As Backend_Orb_Result_Vrijwaringsbewijs
            Get
                ' Nothing when the message carries no such proof, so callers must check before
                ' reading its pdf or kenteken.
                Return Me.vrijwaringsBewijsField
            End Get
            Set
                Me.vrijwaringsBewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsvoorraadBewijs() As Backend_Orb_Result_Bedrijfsvoorraadbewijs
            Get
                ' Same rule as vrijwaringsBewijs: test for Nothing before dereferencing.
                Return Me.bedrijfsvoorraadBewijsField
            End Get
            Set
                Me.bedrijfsvoorraadBewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                ' The last member read by most callers. It is populated on its own schedule, not
                ' as a summary of the fields above.
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Public Partial Class Backend_Orb_Result_Vrijwaringsbewijs
        
        ''' <summary>
        ''' Holds one proof record. Backend_Orb_Result_Bedrijfsvoorraadbewijs declares the same
        ''' thirteen members with the same names and types, yet the two are distinct classes. An
        ''' instance of one cannot be assigned where the other is expected, and any change to one
        ''' layout has to be repeated in the other.
        ''' </summary>
        Private kentekenField As String
        
        Private meldcodeField As String
        
        ''' <summary>
        ''' transactiecode is written without the underscore used by transactie_code on the result
        ''' classes. Each name binds only to its own element.
        ''' </summary>
        Private transactiecodeField As String
        
        Private datumField As String
        
        Private tijdField As String
        
        Private bedrijfsnaamField As String
        
        ''' <summary>
        ''' plaats here plays the part that vestigingsplaatsbedrijf plays on the result classes.
        ''' Code that copies values between them has to map the names by hand.
        ''' </summary>
        Private plaatsField As String
        
        ''' <summary>
        ''' Nullable, so a missing bedrijfsnummer is Nothing rather than 0.
        ''' </summary>
        Private bedrijfsnummerField As System.Nullable(Of Integer)
        
        Private overigeInformatieField As String
        
        ''' <summary>
        ''' pdf is a String, not a byte array, so the serializer passes its content through as text.
        ''' Any conversion into a document happens outside this class.
        ''' </summary>
        Private pdfField As String
        
        Private meldingSoortField As String
        
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set
                Me.transactiecodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property plaats() As String
            Get
                Return Me.plaatsField
            End Get
            Set
                Me.plaatsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overigeInformatie() As String
            Get
                Return Me.overigeInformatieField
            End Get
            Set
                Me.overigeInformatieField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pdf() As String
            Get
                ' Returns the stored text unchanged, or Nothing if the element was nil or absent.
                ' Check for Nothing before measuring or decoding it.
                Return Me.pdfField
            End Get
            Set
                ' No length limit or format check is applied on assignment, so very large values
                ' are stored as given.
                Me.pdfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                ' Nothing when no number was sent. A number of 0 is a real value, not a default.
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Public Partial Class Backend_Orb_Result_Bedrijfsvoorraadbewijs
        
        ''' <summary>
        ''' Same layout as Backend_Orb_Result_Vrijwaringsbewijs but mapped as its own SOAP type.
        ''' Each nested slot on the result classes declares which of the two it expects.
        ''' </summary>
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
        ''' Text as received. As with the other proof class, nothing here converts it.
        ''' </summary>
        Private pdfField As String
        
        Private meldingSoortField As String
        
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiecode() As String
            Get
                Return Me.transactiecodeField
            End Get
            Set
                Me.transactiecodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property plaats() As String
            Get
                Return Me.plaatsField
            End Get
            Set
                Me.plaatsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overigeInformatie() As String
            Get
                Return Me.overigeInformatieField
            End Get
            Set
                Me.overigeInformatieField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property pdf() As String
            Get
                ' Returns the stored string itself. A caller that needs bytes has to convert it
                ' elsewhere.
                Return Me.pdfField
            End Get
            Set
                ' Accepts Nothing or any string. Nothing is written as a nil element because of
                ' the IsNullable setting on this property.
                Me.pdfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                ' melding is independent of meldingNummer and meldingSoort. Any of the three may
                ' be set while the others are Nothing.
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Public Partial Class Backend_Orb_Result_HaalHistorieOverzicht
        
        ''' <summary>
        ''' A plain Integer, so an absent element deserializes to 0 and cannot be told apart from a
        ''' real zero. It has no SoapElement attribute, unlike historie.
        ''' </summary>
        Private aantalEntriesField As Integer
        
        ''' <summary>
        ''' Nothing when the message sends nil, which differs from an empty array, so test for
        ''' Nothing before reading Length. It is filled independently of aantalEntries: with
        ''' aantalEntries = 5 and a three-element historie, a loop bounded by the count would reach
        ''' indices 3 and 4 and throw IndexOutOfRangeException, so bound loops by the array.
        ''' </summary>
        Private historieField() As Backend_Orb_Result_Historie_Entry
        
        '''<remarks/>
        Public Property aantalEntries() As Integer
            Get
                ' Returns the stored count unchanged, without looking at historie.
                Return Me.aantalEntriesField
            End Get
            Set
                ' Setting the count does not resize or touch historie.
                Me.aantalEntriesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property historie() As Backend_Orb_Result_Historie_Entry()
            Get
                ' Returns the array reference, so changing an element through it changes this
                ' result.
                Return Me.historieField
            End Get
            Set
                ' Stores the given array reference as is. A later change to that array made by the
                ' caller shows up here too.
                Me.historieField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Public Partial Class Backend_Orb_Result_Historie_Entry
        
        ''' <summary>
        ''' One row of the overview. It repeats four members that also occur on
        ''' Backend_Orb_Result_ToonHistorieDetail (orbId, transactieDatumTijd, kenteken,
        ''' transactie_code) and carries meldingNummer and melding but no meldingSoort.
        ''' </summary>
        Private orbIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A string, like the other timestamps, so history rows are not sorted or compared by date
        ''' unless a caller parses this value.
        ''' </summary>
        Private transactieDatumTijdField As String
        
        Private kentekenField As String
        
        Private transactie_codeField As String
        
        ''' <summary>
        ''' Nullable: Nothing means no number came with the row.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property orbId() As System.Nullable(Of Integer)
            Get
                ' Nothing when the row has no id, so a caller using it as a key must skip or
                ' handle such rows.
                Return Me.orbIdField
            End Get
            Set
                Me.orbIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactieDatumTijd() As String
            Get
                Return Me.transactieDatumTijdField
            End Get
            Set
                Me.transactieDatumTijdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactie_code() As String
            Get
                Return Me.transactie_codeField
            End Get
            Set
                Me.transactie_codeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Public Partial Class Backend_Orb_Result_BerekenAantalHistorieEntries
        
        ''' <summary>
        ''' Result of a count-only call: a single non-nullable Integer, so a missing value reads as
        ''' 0. Unlike the data-bearing results, it carries no melding members, so it offers no
        ''' channel here for a message alongside the count.
        ''' </summary>
        Private aantalEntriesField As Integer
        
        '''<remarks/>
        Public Property aantalEntries() As Integer
            Get
                ' Returns the stored count. There is no null state to check.
                Return Me.aantalEntriesField
            End Get
            Set
                Me.aantalEntriesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orb")>  _
    Public Partial Class Backend_Orb_Result_Opvoeren
        
        ''' <summary>
        ''' Has the same members as Backend_Orb_Result_ToonHistorieDetail except
        ''' transactieDatumTijd, and begins with orbId. The two are separate types, so shared
        ''' handling code must be written against each one or copy values between them.
        ''' </summary>
        Private orbIdField As System.Nullable(Of Integer)
        
        Private bedrijfsnummerField As System.Nullable(Of Integer)
        
        Private kentekenField As String
        
        Private voertuigMerkField As String
        
        Private voertuigTypeField As String
        
        Private meldcodeField As String
        
        Private duplicaatcodeField As String
        
        ''' <summary>
        ''' Same Object typing as on the detail class: the runtime type depends on the incoming
        ''' message, so check it before converting.
        ''' </summary>
        Private controleLetterKentekenbewijsField As Object
        
        Private kentekendocumentnummerField As String
        
        Private tenaamstellingscode1Field As String
        
        Private tenaamstellingscode2Field As String
        
        Private kentekenkaartField As String
        
        Private kaartoverdrachtcodeField As String
        
        Private datumField As String
        
        Private tijdField As String
        
        Private transactie_codeField As String
        
        Private statusvoertuigField As String
        
        Private statusvoertuigtekstField As String
        
        Private overdrachtsverklaringField As String
        
        Private tellerrapportField As String
        
        ''' <summary>
        ''' Shared by reference in the same way as on the detail class. Reusing one instance across
        ''' results links them.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller
        
        Private bedrijfsnaamField As String
        
        Private vestigingsplaatsbedrijfField As String
        
        Private toelichting_aanspr_vwbField As String
        
        Private toelichting_aanspr_bvbField As String
        
        ''' <summary>
        ''' Optional nested proofs. Either may be Nothing independently of the other.
        ''' </summary>
        Private vrijwaringsBewijsField As Backend_Orb_Result_Vrijwaringsbewijs
        
        Private bedrijfsvoorraadBewijsField As Backend_Orb_Result_Bedrijfsvoorraadbewijs
        
        ''' <summary>
        ''' Check these three members after the call, since the result object itself does not throw
        ''' because of them.
        ''' </summary>
        Private meldingSoortField As String
        
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property orbId() As System.Nullable(Of Integer)
            Get
                Return Me.orbIdField
            End Get
            Set
                Me.orbIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voertuigMerk() As String
            Get
                Return Me.voertuigMerkField
            End Get
            Set
                Me.voertuigMerkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voertuigType() As String
            Get
                Return Me.voertuigTypeField
            End Get
            Set
                Me.voertuigTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set
                Me.duplicaatcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property controleLetterKentekenbewijs() As Object
            Get
                ' Returns the object the serializer created, whose type is not known at compile
                ' time.
                Return Me.controleLetterKentekenbewijsField
            End Get
            Set
                Me.controleLetterKentekenbewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kentekendocumentnummer() As String
            Get
                Return Me.kentekendocumentnummerField
            End Get
            Set
                Me.kentekendocumentnummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set
                Me.tenaamstellingscode1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set
                Me.tenaamstellingscode2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kentekenkaart() As String
            Get
                Return Me.kentekenkaartField
            End Get
            Set
                Me.kentekenkaartField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kaartoverdrachtcode() As String
            Get
                Return Me.kaartoverdrachtcodeField
            End Get
            Set
                Me.kaartoverdrachtcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datum() As String
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tijd() As String
            Get
                Return Me.tijdField
            End Get
            Set
                Me.tijdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactie_code() As String
            Get
                Return Me.transactie_codeField
            End Get
            Set
                Me.transactie_codeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusvoertuig() As String
            Get
                Return Me.statusvoertuigField
            End Get
            Set
                Me.statusvoertuigField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusvoertuigtekst() As String
            Get
                Return Me.statusvoertuigtekstField
            End Get
            Set
                Me.statusvoertuigtekstField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property overdrachtsverklaring() As String
            Get
                ' Like the same property on the detail class, this one has no SoapElement
                ' attribute, so it uses the serializer's default mapping.
                Return Me.overdrachtsverklaringField
            End Get
            Set
                Me.overdrachtsverklaringField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerrapport() As String
            Get
                Return Me.tellerrapportField
            End Get
            Set
                Me.tellerrapportField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                ' Returns the nested reading itself, not a copy.
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set
                Me.bedrijfsnaamField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vestigingsplaatsbedrijf() As String
            Get
                Return Me.vestigingsplaatsbedrijfField
            End Get
            Set
                Me.vestigingsplaatsbedrijfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting_aanspr_vwb() As String
            Get
                Return Me.toelichting_aanspr_vwbField
            End Get
            Set
                Me.toelichting_aanspr_vwbField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting_aanspr_bvb() As String
            Get
                Return Me.toelichting_aanspr_bvbField
            End Get
            Set
                Me.toelichting_aanspr_bvbField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vrijwaringsBewijs() As Backend_Orb_Result_Vrijwaringsbewijs
            Get
                ' Nothing when no such proof was sent.
                Return Me.vrijwaringsBewijsField
            End Get
            Set
                Me.vrijwaringsBewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsvoorraadBewijs() As Backend_Orb_Result_Bedrijfsvoorraadbewijs
            Get
                ' Nothing when no such proof was sent. Test it before dereferencing.
                Return Me.bedrijfsvoorraadBewijsField
            End Get
            Set
                Me.bedrijfsvoorraadBewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set
                Me.meldingNummerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                ' Returned as stored, with no formatting applied.
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class opvoerenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array handed over on completion. Only element 0 is ever read, and any further
        ''' elements are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code inside this assembly can create one. Consumers receive instances
        ''' through the completion event of the asynchronous call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception and cancelled to the base sets Error and Cancelled, which
            ' RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference itself, not a copy. If its creator changes the array
            ' afterwards, Result sees the change.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orb_Result_Opvoeren
            Get
                ' Throws before results is touched: a TargetInvocationException wrapping Error
                ' when the call failed, or InvalidOperationException when it was cancelled. On
                ' failure, results(0) is therefore never cast.
                Me.RaiseExceptionIfNecessary
                ' CType performs a reference cast here. A Nothing slot returns Nothing, and an
                ' object of another type throws InvalidCastException. A Nothing array throws
                ' NullReferenceException and an empty one IndexOutOfRangeException before any
                ' cast.
                Return CType(Me.results(0),Backend_Orb_Result_Opvoeren)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class berekenAantalHistorieEntriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same storage as the other completion classes. Element 0 is expected to hold a
        ''' Backend_Orb_Result_BerekenAantalHistorieEntries.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error and Cancelled are set once here and cannot change afterwards.
            MyBase.New(exception, cancelled, userState)
            ' The reference is stored, not copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orb_Result_BerekenAantalHistorieEntries
            Get
                ' Runs on every read, so a caller that catches the exception once and reads Result
                ' again gets the exception again.
                Me.RaiseExceptionIfNecessary
                ' On success this yields the count holder. Its aantalEntries reads as 0 if the
                ' element was missing.
                Return CType(Me.results(0),Backend_Orb_Result_BerekenAantalHistorieEntries)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class haalHistorieOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the overview result at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passes the failure and cancel state to the base class for the checks in Result.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array without copying it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orb_Result_HaalHistorieOverzicht
            Get
                ' Rethrows a failure or cancellation before the cast, so a failed call never
                ' returns Nothing here silently.
                Me.RaiseExceptionIfNecessary
                ' The returned overview may still hold a Nothing historie, so check it as
                ' described on that member.
                Return CType(Me.results(0),Backend_Orb_Result_HaalHistorieOverzicht)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class opvragenHistorieOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Delivers the same Backend_Orb_Result_HaalHistorieOverzicht type as
        ''' haalHistorieOverzichtCompletedEventArgs, so one handler body can process either result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Same base initialisation as the other completion classes.
            MyBase.New(exception, cancelled, userState)
            ' Array reference kept as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orb_Result_HaalHistorieOverzicht
            Get
                ' Same error and cancel check as in every Result getter in this namespace.
                Me.RaiseExceptionIfNecessary
                ' Casts slot 0 to the shared overview type. A different object type there throws
                ' InvalidCastException.
                Return CType(Me.results(0),Backend_Orb_Result_HaalHistorieOverzicht)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class toonHistorieDetailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to hold a Backend_Orb_Result_ToonHistorieDetail.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Records Error and Cancelled for the check in Result.
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference without copying.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orb_Result_ToonHistorieDetail
            Get
                ' Throws for a failed or cancelled call, so handlers should inspect Error and
                ' Cancelled first if they want to avoid the exception.
                Me.RaiseExceptionIfNecessary
                ' Returns the detail object, whose nested teller and proof members may each still
                ' be Nothing.
                Return CType(Me.results(0),Backend_Orb_Result_ToonHistorieDetail)
            End Get
        End Property
    End Class
End Namespace

Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.ORV
    
    ''' <summary>
    ''' Result of the registration call, read by XmlSerializer in SOAP-encoded form. The type
    ''' namespace here and each property name must match what the service sends. A renamed property
    ''' no longer matches its element and stays Nothing after a call, without any error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orv")>  _
    Public Class Backend_Orv_Result_Opvoeren
        
        ''' <summary>
        ''' The Integer fields are Nullable so a nil or missing element comes back as Nothing.
        ''' Treating Nothing as 0 would hide that the service sent no value.
        ''' </summary>
        Private orvIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Same Nullable rule as orvIdField. HasValue is False when the response carried nil for
        ''' this number, so read .Value only after testing it.
        ''' </summary>
        Private bedrijfsnummerField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Plain String field. A nil element and an absent element both leave it Nothing, so code
        ''' that compares it must allow for Nothing as well as for an empty string.
        ''' </summary>
        Private kentekenField As String
        
        ''' <summary>
        ''' voertuigMerk and voertuigType are independent strings. Nothing here ties them to
        ''' kenteken or checks that they agree with each other.
        ''' </summary>
        Private voertuigMerkField As String
        
        Private voertuigTypeField As String
        
        ''' <summary>
        ''' meldcode and duplicaatcode are kept as text, so any leading zeros in them survive.
        ''' Converting either to a number would drop those zeros.
        ''' </summary>
        Private meldcodeField As String
        
        Private duplicaatcodeField As String
        
        ''' <summary>
        ''' Declared as Object, so the runtime type follows whatever xsi:type the response carries.
        ''' Check the type before casting instead of assuming a String.
        ''' </summary>
        Private controleLetterKentekenbewijsField As Object
        
        ''' <summary>
        ''' Held as String with no length or format check. Whatever text the response carries is
        ''' what callers get.
        ''' </summary>
        Private kentekendocumentnummerField As String
        
        ''' <summary>
        ''' The two naming codes sit in separate fields. Nothing in this class combines them, orders
        ''' them or requires both to be present.
        ''' </summary>
        Private tenaamstellingscode1Field As String
        
        Private tenaamstellingscode2Field As String
        
        Private kentekenkaartField As String
        
        ''' <summary>
        ''' Free text from the service. This class defines no set of allowed values for it, so an
        ''' unexpected value is stored like any other.
        ''' </summary>
        Private soort_voorraadField As String
        
        ''' <summary>
        ''' Date and time stay as the strings the service sends. Nothing here parses or validates
        ''' them, so any conversion and its format rules belong to the caller.
        ''' </summary>
        Private datumField As String
        
        ''' <summary>
        ''' tijd is held apart from datum, so any code that needs one moment in time has to join and
        ''' parse the two strings itself.
        ''' </summary>
        Private tijdField As String
        
        ''' <summary>
        ''' transactie_code and technische_eis_afhandel_code stay as raw strings. No enum or lookup
        ''' maps them to meanings here.
        ''' </summary>
        Private transactie_codeField As String
        
        Private technische_eis_afhandel_codeField As String
        
        ''' <summary>
        ''' statusvoertuig and statusvoertuigtekst arrive as two separate fields. Nothing here keeps
        ''' the text in step with the code.
        ''' </summary>
        Private statusvoertuigField As String
        
        Private statusvoertuigtekstField As String
        
        ''' <summary>
        ''' Its property is the only one in this class without a SoapElementAttribute, so it takes
        ''' the serializer's default element mapping, with IsNullable left at False.
        ''' </summary>
        Private overdrachtsverklaringField As String
        
        ''' <summary>
        ''' tellerrapport is a String, while tellerField below holds a separate deserialized object.
        ''' The two are filled independently and may differ in presence.
        ''' </summary>
        Private tellerrapportField As String
        
        ''' <summary>
        ''' Nested object that is deserialized with this result. It is Nothing when the element is
        ''' nil or absent.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' bedrijfsnaam and vestigingsplaatsbedrijf are plain text with no link to bedrijfsnummer.
        ''' A response can carry the number without the name, or the reverse.
        ''' </summary>
        Private bedrijfsnaamField As String
        
        Private vestigingsplaatsbedrijfField As String
        
        ''' <summary>
        ''' The two toelichting fields are separate strings. Either, both or neither can be Nothing
        ''' after a call.
        ''' </summary>
        Private toelichting_aanspr_vwbField As String
        
        Private toelichting_aanspr_bvbField As String
        
        ''' <summary>
        ''' Each of the three proof objects is Nothing when the response carries no such element, so
        ''' test it before reading its members.
        ''' </summary>
        Private vrijwaringsBewijsField As Backend_Orv_Result_Vrijwaringsbewijs
        
        Private bedrijfsvoorraadBewijsField As Backend_Orv_Result_Bedrijfsvoorraadbewijs
        
        Private verslagOpnameImporteursVoorraadField As Backend_Orv_Result_VerslagOpnameImporteursVoorraad
        
        ''' <summary>
        ''' meldingSoort, meldingNummer and melding carry the service's message about the call. They
        ''' are plain data, and this class raises no exception whatever they contain.
        ''' </summary>
        Private meldingSoortField As String
        
        ''' <summary>
        ''' Nullable, so "no message number" (Nothing) stays distinct from a message number of 0.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property orvId() As System.Nullable(Of Integer)
            Get
                ' Returns the field as it stands. No default is substituted, so Nothing passes
                ' straight to the caller.
                Return Me.orvIdField
            End Get
            Set
                ' XmlSerializer calls this setter while reading the response. Code that sets it
                ' afterwards replaces that value without any check.
                Me.orvIdField = value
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
                ' Returns the text exactly as received, with no trimming or case change.
                ' Comparisons against it must allow for that.
                Return Me.kentekenField
            End Get
            Set
                ' Accepts any string, including Nothing or an empty string. No format rule is
                ' enforced at this point.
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
                ' The getter returns Object. With Option Strict Off, using it where a String is
                ' expected compiles, and the conversion happens only at run time.
                Return Me.controleLetterKentekenbewijsField
            End Get
            Set
                ' The setter accepts any object. When the class is serialized, the runtime type of
                ' this value decides the xsi:type that is written.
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
        Public Property soort_voorraad() As String
            Get
                Return Me.soort_voorraadField
            End Get
            Set
                Me.soort_voorraadField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datum() As String
            Get
                ' Returns the raw date text. Parsing it, and choosing its format and culture, is
                ' left to the caller.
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
        Public Property technische_eis_afhandel_code() As String
            Get
                Return Me.technische_eis_afhandel_codeField
            End Get
            Set
                Me.technische_eis_afhandel_codeField = value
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
                ' Reads and writes the field like the other properties. Only the serialization
                ' mapping differs, because the attribute is missing.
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
                ' Returns the report as the string the service sent. No decoding or length check
                ' happens here.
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
        Public Property vrijwaringsBewijs() As Backend_Orv_Result_Vrijwaringsbewijs
            Get
                Return Me.vrijwaringsBewijsField
            End Get
            Set
                Me.vrijwaringsBewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsvoorraadBewijs() As Backend_Orv_Result_Bedrijfsvoorraadbewijs
            Get
                Return Me.bedrijfsvoorraadBewijsField
            End Get
            Set
                Me.bedrijfsvoorraadBewijsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verslagOpnameImporteursVoorraad() As Backend_Orv_Result_VerslagOpnameImporteursVoorraad
            Get
                Return Me.verslagOpnameImporteursVoorraadField
            End Get
            Set
                Me.verslagOpnameImporteursVoorraadField = value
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
                ' Test HasValue before reading .Value. Reading .Value on an empty Nullable throws
                ' InvalidOperationException.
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
                ' Returns the message text unchanged. Interpreting it alongside meldingSoort and
                ' meldingNummer is up to the caller.
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class raadpleegVoertuigCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array from the completed call. Only element 0, the operation's return value,
        ''' is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these arguments, from the call's results,
        ''' error, cancel flag and caller state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception, cancelled and userState to the base makes them available as
            ' Error, Cancelled and UserState, which Result checks before it touches the array.
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's array itself, not a copy, so changing that array afterwards
            ' changes what Result returns.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orv_Result_RaadpleegVoertuig
            Get
                ' Throws if the call failed or was cancelled, with a failure wrapped in a
                ' TargetInvocationException. Handlers must check Error and Cancelled before
                ' reading Result.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off this CType is checked only at run time. A result of
                ' another type throws InvalidCastException here.
                Return CType(Me.results(0),Backend_Orv_Result_RaadpleegVoertuig)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvoerenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the completed call's output array. Result reads element 0 and ignores any other
        ''' elements.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by code in this assembly when the opvoeren call finishes. It receives the raw
        ''' results, any error, the cancel flag and the state object the caller passed in.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as given. If it is Nothing or empty, reading Result throws
            ' NullReferenceException or IndexOutOfRangeException once the error check has passed.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orv_Result_Opvoeren
            Get
                ' Error is checked before Cancelled, so a call with both set surfaces the
                ' TargetInvocationException. A cancel alone throws InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' A nil return element reaches this cast as Nothing, so Result can be Nothing even
                ' when Error is Nothing.
                Return CType(Me.results(0),Backend_Orv_Result_Opvoeren)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class berekenAantalHistorieEntriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array's length is never checked, so its shape depends wholly on the code that builds
        ''' these arguments.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction as the other completed-event arguments in this namespace, only for the
        ''' berekenAantalHistorieEntries call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orv_Result_BerekenAantalHistorieEntries
            Get
                ' Every read of Result repeats this check and the cast. Nothing is cached, so
                ' reading Result twice on a failed call throws twice.
                Me.RaiseExceptionIfNecessary
                ' Returns the result object for berekenAantalHistorieEntries. A Nothing element
                ' gives Nothing rather than an exception.
                Return CType(Me.results(0),Backend_Orv_Result_BerekenAantalHistorieEntries)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class haalHistorieOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw output of the haalHistorieOverzicht call. Only index 0 matters to Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the four completion values. Only the results array is stored here; the other three
        ''' go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orv_Result_HaalHistorieOverzicht
            Get
                ' Handlers that read Result without first testing Error and Cancelled get an
                ' exception thrown inside the event handler.
                Me.RaiseExceptionIfNecessary
                ' Cast to the overview result type. The same type is used by
                ' opvragenHistorieOverzichtCompletedEventArgs below.
                Return CType(Me.results(0),Backend_Orv_Result_HaalHistorieOverzicht)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenHistorieOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Output array of the opvragenHistorieOverzicht call. It is held for as long as this
        ''' arguments object lives.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState from the base lets a handler match this completion to the call that
            ' started it when several calls are outstanding.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orv_Result_HaalHistorieOverzicht
            Get
                Me.RaiseExceptionIfNecessary
                ' opvragenHistorieOverzicht shares the result type of haalHistorieOverzicht, so
                ' code that handles one result can take the other.
                Return CType(Me.results(0),Backend_Orv_Result_HaalHistorieOverzicht)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class toonHistorieDetailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Output array of the toonHistorieDetail call. Result reads element 0 only.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Orv_Result_ToonHistorieDetail
            Get
                ' The check runs before the array is indexed, so a failed call throws its wrapped
                ' error even when the array is Nothing.
                Me.RaiseExceptionIfNecessary
                ' A nil detail element reaches this cast as Nothing, so Result can be Nothing even
                ' though no error was reported.
                Return CType(Me.results(0),Backend_Orv_Result_ToonHistorieDetail)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class vrijwaringsbewijsOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Output array of vrijwaringsbewijsOpvragen. Element 0 is expected to hold the returned
        ''' text.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState come from the base class. This class adds only the
            ' typed Result.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Cancellation is checked here as well, so a cancelled document request throws
                ' instead of returning Nothing.
                Me.RaiseExceptionIfNecessary
                ' The document calls return a single String. CType of Nothing to String yields
                ' Nothing, so an absent value arrives as Nothing, not as an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class vrijwaringsbewijsOpvragenKentekenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Output array of vrijwaringsbewijsOpvragenKenteken. Its handling matches
        ''' vrijwaringsbewijsOpvragen, so both give a String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off, CType from Object to String also converts a boxed number
                ' or Boolean into text instead of throwing. For example, a boxed Integer 42 in
                ' element 0 gives "42".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class voorraadbewijsOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Output array of voorraadbewijsOpvragen. Result reads element 0 and no other element.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base construction stores the error and the cancel flag, which decide whether Result
            ' throws before returning the string.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' An object that cannot be converted to text, such as an instance of an ordinary
                ' class, makes this CType throw InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class tellerrapportOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Output array of tellerrapportOpvragen. Its Result is text, unlike the structured
        ''' tellerField in the registration result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored as passed. Element 0 is converted to String each time Result is
            ' read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when element 0 is Nothing. Callers that need text should test
                ' for Nothing before using the string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace

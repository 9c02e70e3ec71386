Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.B2B
    
    ''' <summary>
    ''' Request body for withdrawing a registered transfer. The SoapType namespace binds this type
    ''' to the service's XML namespace. Class and property names become the encoded type and element
    ''' names, so renaming any of them changes what the service receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Overdracht")>  _
    Public Class Backend_Overdracht_Datatype_IntrekkenOverdracht
        
        ''' <summary>
        ''' Backing store for kenteken. The serializer reads and writes only the public property, so
        ''' this private name never appears in the SOAP message. SerializableAttribute does make
        ''' field names part of any binary-serialized copy, so a rename here would stop such copies
        ''' from reading back.
        ''' </summary>
        Private kentekenField As String
        
        ''' <summary>
        ''' Holds meldcode exactly as assigned. Nothing in this class trims it, changes its case or
        ''' checks its format, so the assigned text is the text that gets sent.
        ''' </summary>
        Private meldcodeField As String
        
        ''' <summary>
        ''' Nullable(Of Integer) lets an unset company number go out as nil instead of 0, which
        ''' would look like a real number.
        ''' </summary>
        Private bedrijfsnummerVerkoperField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Nothing goes out as a nil element, while an empty string goes out as an empty element.
        ''' The two produce different XML, so do not turn one into the other when filling the
        ''' request.
        ''' </summary>
        Private referentieField As String
        
        ''' <summary>
        ''' IsNullable makes a Nothing value serialize as an element marked nil rather than leaving
        ''' it out. The same rule holds for every property in these types.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                ' Does not substitute a default. Before any assignment this returns Nothing, which
                ' the serializer then writes as nil.
                Return Me.kentekenField
            End Get
            Set
                ' Assignment does no validation. Nothing in this type rejects an empty string, an
                ' overly long value or Nothing.
                Me.kentekenField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is taken from the property name. meldcode must match the service's
        ''' element name letter for letter, including the lower-case first letter.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                ' A new value simply overwrites the old one. The type keeps no flag, so there is
                ' no way to tell a property set on purpose to Nothing from one never set.
                Me.meldcodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This request uses the element name bedrijfsnummerVerkoper, while the other types here
        ''' use bedrijfsnrVerkoper. They are different elements, so code that copies between these
        ''' types must map the names by hand.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummerVerkoper() As System.Nullable(Of Integer)
            Get
                ' Returns the Nullable as stored. Test HasValue before reading Value, because
                ' Value on an unset number throws InvalidOperationException.
                Return Me.bedrijfsnummerVerkoperField
            End Get
            Set
                ' Assigning an Integer widens it to a set Nullable, and assigning Nothing clears
                ' it. For example, 0 goes out as an element holding 0, while Nothing goes out as
                ' nil.
                Me.bedrijfsnummerVerkoperField = value
            End Set
        End Property
        
        ''' <summary>
        ''' referentie is declared with the same name and type String on every data type here except
        ''' Cls_Backend_DataTypes_Rdw_Teller. It can therefore be copied across those types without
        ''' any conversion.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of a transfer history list, returned by both lijstOpvragen and zoeken. Every
    ''' member is nullable, so callers must expect Nothing in any field, including overdrachtId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Overdracht")>  _
    Public Class Backend_Overdracht_Datatype_Output_Historie
        
        ''' <summary>
        ''' When the response carries nil or leaves this element out, the field stays Nothing. Check
        ''' HasValue before using it as a lookup key or for matching entries.
        ''' </summary>
        Private overdrachtIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The transaction date stays text exactly as received. No date parsing or time zone
        ''' conversion happens here, so callers must parse it themselves.
        ''' </summary>
        Private transactiedatumField As String
        
        ''' <summary>
        ''' Declared as Integer, so a number in the response outside the Integer range cannot be
        ''' stored here. Reading the response then fails rather than truncating the number.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' meldingSoort, melding and meldingNummer are independent nullable members. A caller must
        ''' not assume that the others are set because one of them is.
        ''' </summary>
        Private meldingSoortField As String
        
        Private meldingField As String
        
        ''' <summary>
        ''' The same name as the request property kenteken, so a value read here can be compared
        ''' directly with the one sent. The comparison is ordinal or culture-based depending on the
        ''' String method chosen.
        ''' </summary>
        Private kentekenField As String
        
        Private meldcodeField As String
        
        ''' <summary>
        ''' bedrijfsnrVerkoper and bedrijfsnrAankoper share one type and differ only by name. The
        ''' compiler will not catch a swap of the two, so keep assignments paired by name.
        ''' </summary>
        Private bedrijfsnrVerkoperField As System.Nullable(Of Integer)
        
        Private bedrijfsnrAankoperField As System.Nullable(Of Integer)
        
        Private referentieField As String
        
        ''' <summary>
        ''' On the reading side, both an element marked nil and an element left out of the response
        ''' leave this property Nothing, never 0.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overdrachtId() As System.Nullable(Of Integer)
            Get
                ' Returns the stored Nullable as it is. HasValue is False whenever the service did
                ' not supply a number.
                Return Me.overdrachtIdField
            End Get
            Set
                Me.overdrachtIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiedatum() As String
            Get
                ' Returns the raw text. Comparing two such strings orders them by characters,
                ' which matches time order only if the service's format happens to sort that way.
                Return Me.transactiedatumField
            End Get
            Set
                Me.transactiedatumField = value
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
        Public Property meldingSoort() As String
            Get
                ' Plain pass-through getter. No mapping from meldingSoort text to any enumeration
                ' happens in this type.
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property melding() As String
            Get
                ' Returns the text as received, which may be Nothing, so guard before calling
                ' string methods on it.
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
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
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set
                Me.meldcodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnrVerkoper() As System.Nullable(Of Integer)
            Get
                ' Nothing here means no seller number was supplied. Formatting that Nothing as 0
                ' would make it look like a real number.
                Return Me.bedrijfsnrVerkoperField
            End Get
            Set
                Me.bedrijfsnrVerkoperField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnrAankoper() As System.Nullable(Of Integer)
            Get
                ' Same rule as bedrijfsnrVerkoper. Check HasValue before using Value.
                Return Me.bedrijfsnrAankoperField
            End Get
            Set
                Me.bedrijfsnrAankoperField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response to vastleggen. It has the same fields as the request type plus overdrachtId,
    ''' tellerrapport, transactiedatum and the melding fields. Any of them may come back as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Overdracht")>  _
    Public Class Backend_Overdracht_Datatype_Output_VastleggenOverdracht
        
        ''' <summary>
        ''' The same name and type as the overdrachtId of history entries, so a value read here can
        ''' be compared directly with entries from lijstOpvragen or zoeken.
        ''' </summary>
        Private overdrachtIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' tellerrapport is plain text kept apart from teller. Either one may be present or absent
        ''' without the other.
        ''' </summary>
        Private tellerrapportField As String
        
        ''' <summary>
        ''' Kept as text, just like the history entry's field of the same name. Sorting responses by
        ''' this string orders them by characters, not by parsed time.
        ''' </summary>
        Private transactiedatumField As String
        
        ''' <summary>
        ''' A number outside the Integer range in the response cannot be held here, and reading the
        ''' response fails instead.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingSoortField As String
        
        Private meldingField As String
        
        Private kentekenField As String
        
        Private meldcodeField As String
        
        ''' <summary>
        ''' A nested encoded type. A nil element deserializes to Nothing, not to an instance with
        ''' empty members, so check it before reading stand or eenheid.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' Uses the short name bedrijfsnrVerkoper, the same as the vastleggen request. The
        ''' withdrawal request uses bedrijfsnummerVerkoper instead.
        ''' </summary>
        Private bedrijfsnrVerkoperField As System.Nullable(Of Integer)
        
        Private bedrijfsnrAankoperField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Nullable(Of Boolean) keeps Nothing, False and True as three distinct states on the wire.
        ''' Do not collapse Nothing into False when reading it.
        ''' </summary>
        Private wachtOpKeurenAccepterenField As System.Nullable(Of Boolean)
        
        Private referentieField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property overdrachtId() As System.Nullable(Of Integer)
            Get
                ' Returns Nothing when the element was nil or absent. Guard with HasValue before
                ' using the number.
                Return Me.overdrachtIdField
            End Get
            Set
                Me.overdrachtIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerrapport() As String
            Get
                ' Returns the report text as received. No parsing into the teller type takes
                ' place.
                Return Me.tellerrapportField
            End Get
            Set
                Me.tellerrapportField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property transactiedatum() As String
            Get
                Return Me.transactiedatumField
            End Get
            Set
                Me.transactiedatumField = value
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
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set
                Me.meldingSoortField = value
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
        
        ''' <summary>
        ''' The getter returns the stored instance itself. Changes made through it alter this
        ''' response object.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                ' May be Nothing. A statement such as r.teller.stand then throws
                ' NullReferenceException, so test r.teller IsNot Nothing first.
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnrVerkoper() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnrVerkoperField
            End Get
            Set
                Me.bedrijfsnrVerkoperField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnrAankoper() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnrAankoperField
            End Get
            Set
                Me.bedrijfsnrAankoperField = value
            End Set
        End Property
        
        ''' <summary>
        ''' In Visual Basic, If r.wachtOpKeurenAccepteren Then treats Nothing as False. Test
        ''' HasValue first wherever Nothing must be handled on its own.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property wachtOpKeurenAccepteren() As System.Nullable(Of Boolean)
            Get
                ' Returns the three-state value unchanged, and no default is applied on read.
                Return Me.wachtOpKeurenAccepterenField
            End Get
            Set
                Me.wachtOpKeurenAccepterenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Odometer reading. stand is a whole number and only has meaning together with eenheid.
    ''' Readings above Integer.MaxValue (2,147,483,647) cannot be held, and fractional readings are
    ''' not possible.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Overdracht")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' Nothing means no reading was supplied, which differs from a reading of 0. For example,
        ''' an unset stand shown as 0 would look like a real zero reading.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' eenheid is free text and no list of units is enforced here. A caller converting stand
        ''' between units must check this text itself.
        ''' </summary>
        Private eenheidField As String
        
        ''' <summary>
        ''' Declared as String rather than a number, so leading zeros or letters survive unchanged.
        ''' Compare statuscode as text, not as a number.
        ''' </summary>
        Private statuscodeField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property stand() As System.Nullable(Of Integer)
            Get
                ' Returns the Nullable as stored. Value throws InvalidOperationException when no
                ' reading is set.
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
                ' Any string is accepted, including Nothing and an empty string, and no check ties
                ' it to stand.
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
    ''' Request body for vastleggen. The same serialization rules apply as for the withdrawal
    ''' request: property names are wire names, and Nothing goes out as nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Overdracht")>  _
    Public Class Backend_Overdracht_Datatype_VastleggenOverdracht
        
        ''' <summary>
        ''' kenteken for a new registration goes out as assigned, with no format check or
        ''' normalization in this type.
        ''' </summary>
        Private kentekenField As String
        
        Private meldcodeField As String
        
        ''' <summary>
        ''' May be left Nothing; it is then sent as a nil element, not as a reading of zero.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' bedrijfsnrVerkoper and bedrijfsnrAankoper are separate Nullable(Of Integer) members.
        ''' Leaving one Nothing sends nil for it while the other is still sent as set.
        ''' </summary>
        Private bedrijfsnrVerkoperField As System.Nullable(Of Integer)
        
        Private bedrijfsnrAankoperField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Left unset, this goes out as nil rather than false. Assign False explicitly where false
        ''' is meant.
        ''' </summary>
        Private wachtOpKeurenAccepterenField As System.Nullable(Of Boolean)
        
        Private referentieField As String
        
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
        
        ''' <summary>
        ''' Serialized as a nested element. If a teller instance from a response is assigned here,
        ''' both objects share that one instance, so a later change through either shows in both.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_Teller
            Get
                Return Me.tellerField
            End Get
            Set
                ' No copy is made on assignment; only the reference is stored.
                Me.tellerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnrVerkoper() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnrVerkoperField
            End Get
            Set
                Me.bedrijfsnrVerkoperField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnrAankoper() As System.Nullable(Of Integer)
            Get
                Return Me.bedrijfsnrAankoperField
            End Get
            Set
                Me.bedrijfsnrAankoperField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property wachtOpKeurenAccepteren() As System.Nullable(Of Boolean)
            Get
                ' Returns the stored three-state value. No default of False is applied here.
                Return Me.wachtOpKeurenAccepterenField
            End Get
            Set
                Me.wachtOpKeurenAccepterenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property referentie() As String
            Get
                Return Me.referentieField
            End Get
            Set
                Me.referentieField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the asynchronous vastleggen call. The other completion classes below
    ''' follow the same pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class vastleggenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array reference passed to the constructor, not a copy. Only element 0 is ever
        ''' read in this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these. results holds the SOAP return
        ''' values in order, with the call's return value at index 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores exception, cancelled and userState and exposes them as Error,
            ' Cancelled and UserState. Result depends on these through RaiseExceptionIfNecessary.
            MyBase.New(exception, cancelled, userState)
            ' Stored as given. A Nothing array is harmless only while Error or Cancelled makes
            ' Result throw before the array is indexed.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_VastleggenOverdracht
            Get
                ' Must run before results is read. It throws TargetInvocationException wrapping
                ' the error when the call failed, and InvalidOperationException when the call was
                ' cancelled. So results(0) is never read for a failed call, where results may be
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                ' CType on Nothing yields Nothing, so a nil return reaches the caller as Nothing.
                ' A value of any other type throws InvalidCastException.
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_VastleggenOverdracht)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for lijstOpvragen. It is built like vastleggenCompletedEventArgs,
    ''' and only the type of Result differs: it is an array of history entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class lijstOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the return values in order, with the history array at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Array result. It is Nothing when the service returns nil, so check before iterating; an
        ''' empty array means there are no entries.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_Historie()
            Get
                ' In a Completed handler, test e.Error and e.Cancelled before reading Result. This
                ' call turns either of them into an exception thrown from the getter.
                Me.RaiseExceptionIfNecessary
                ' The cast succeeds only if element 0 is already an array of this element type. An
                ' Object array holding such entries is not converted item by item and throws
                ' InvalidCastException.
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_Historie())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for intrekken. Construction and error handling follow the other
    ''' completion classes, and the single Result is not an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class intrekkenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only a reference is kept, the same as in the other completion classes.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the Output_ type, not the request type of the similar name above; the two are
        ''' not interchangeable.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_IntrekkenOverdracht
            Get
                ' Each read of Result repeats this check and the cast and returns the same object.
                ' Storing it in a local only avoids the repeated work.
                Me.RaiseExceptionIfNecessary
                ' Gives Nothing when the service returned nil, so check the result before reading
                ' its members.
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_IntrekkenOverdracht)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for raadplegen. It has the same constructor and Result flow, and
    ''' Result is a single object that may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class raadplegenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_RaadplegenOverdracht
            Get
                ' Throws for a failed or cancelled call before element 0 is read, just as in the
                ' classes above.
                Me.RaiseExceptionIfNecessary
                ' The type of element 0 must match exactly or derive from the target type. Any
                ' other type throws InvalidCastException.
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_RaadplegenOverdracht)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for raadplegenOpstVerkoper. Its Result type is shared with the
    ''' buyer-side completion class below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class raadplegenOpstVerkoperCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same result type as raadplegenOpstKoper, so one handler body can serve both completions.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande
            Get
                ' Error and cancellation surface here as exceptions. Reading Result is therefore
                ' not a safe way to test whether the call succeeded.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Differs from raadplegenOpstVerkoperCompletedEventArgs only in its class name, and the two
    ''' are not related by inheritance. A handler typed for one cannot take the other; a shared
    ''' helper should take the Result value instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class raadplegenOpstKoperCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same result type as raadplegenOpstVerkoper.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_RaadplegenOpenstaande)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for raadplegenBedrijfsnaam. The single object Result is Nothing
    ''' when the service returned nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class raadplegenBedrijfsnaamCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_RaadplegenBedrijfsnaam
            Get
                ' Throws before the cast whenever the call ended with an error or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_RaadplegenBedrijfsnaam)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for raadplegenRecenteKopers. Result is an array of key/value pairs
    ''' rather than a typed record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class raadplegenRecenteKopersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Key/value array; it may be Nothing or empty, so check before iterating.
        ''' </summary>
        Public ReadOnly Property Result() As Cls_Backend_DataTypes_KeyValuePair()
            Get
                Me.RaiseExceptionIfNecessary
                ' Duplicate keys are not merged here. Loading the array into a Dictionary with Add
                ' throws ArgumentException at the first repeated key, so use the indexer if the
                ' last value should win.
                Return CType(Me.results(0),Cls_Backend_DataTypes_KeyValuePair())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for zoeken. It is built like the other completion classes and has
    ''' an array Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class zoekenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same element type as lijstOpvragen, so results from both calls can go through the same
        ''' code.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_Historie()
            Get
                ' A cancelled search throws here, so a handler that expects an empty array for a
                ' cancelled search must test e.Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' Gives Nothing for a nil return and a zero-length array for an empty list. Both
                ' cases must be handled before indexing.
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_Historie())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for detailsOpvragen, with a single object Result of the Detail
    ''' output type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class detailsOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_Detail
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing reaches the caller unchanged when element 0 is Nothing.
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_Detail)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the completion data for vrijwaringsbewijsOpvragen. It is the last of the completion
    ''' classes and follows the same constructor and Result pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class vrijwaringsbewijsOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs
            Get
                ' Throws for an error or a cancellation, so element 0 is read only after the call
                ' succeeded.
                Me.RaiseExceptionIfNecessary
                ' Gives Nothing when the service returned nil. The caller must check for that
                ' before using the returned object.
                Return CType(Me.results(0),Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs)
            End Get
        End Property
    End Class
    
End Namespace

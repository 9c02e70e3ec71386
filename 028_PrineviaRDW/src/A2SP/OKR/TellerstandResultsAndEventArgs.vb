' Defines the SOAP-encoded result objects returned by a Tellerstand web service, plus one
' event-argument class per asynchronous operation that hands those results to callers. The result
' classes hold only private fields behind pass-through properties. XmlSerializer fills them from
' the response using the SoapType namespace and the SoapElement setting on each property. Results
' nest: the HaalRegistrerenOverzicht result carries an array of RegistrerenEntry rows, and the
' Raadplegen result carries an array of HistorieEntry rows, each holding a TellerSimpel. Each
' CompletedEventArgs class keeps the object array given to its Friend constructor. It casts the
' first element to the matching result type only after AsyncCompletedEventArgs confirms the call
' neither failed nor was cancelled.
Option Strict On
Option Explicit On


Namespace A2SP.OKR

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Partial Public Class Backend_Tellerstand_Result_Historie_RegistrerenEntry

        ''' <summary>
        ''' Fields of the row type that the HaalRegistrerenOverzicht result returns in its historie
        ''' array; each stays Nothing until the serializer or a caller sets it. Nullable(Of Integer)
        ''' lets a missing or nil id be told apart from a real 0, which a plain Integer could not
        ''' express.
        ''' </summary>
        Private tellerstandIdField As Nullable(Of Integer)

        ''' <summary>
        ''' Kept as raw text rather than a DateTime, so no parsing or time-zone handling happens
        ''' here; whatever format the service sends reaches callers unchanged, and a malformed value
        ''' only surfaces where a caller parses it.
        ''' </summary>
        Private transactieDatumTijdField As String

        Private kentekenField As String

        ''' <summary>
        ''' Pairs with meldingField below; because it is nullable, reading .Value while HasValue is
        ''' False throws InvalidOperationException, so callers should test HasValue first.
        ''' </summary>
        Private meldingNummerField As Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' IsNullable:=true makes the SOAP serializer write a Nothing value as an element marked
        ''' xsi:nil instead of leaving it out, and accept such an element on read; every property in
        ''' this namespace carries it except the two non-nullable aantalEntries counts.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerstandId() As Nullable(Of Integer)
            Get
                Return Me.tellerstandIdField
            End Get
            Set
                Me.tellerstandIdField = value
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
        Public Property meldingNummer() As Nullable(Of Integer)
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Partial Public Class Backend_Tellerstand_Result_Historie_HaalRegistrerenOverzicht

        ''' <summary>
        ''' Count for the overview result. As a non-nullable Integer it defaults to 0 and has no
        ''' SoapElement attribute, so it is always written as a number. Nothing in this class keeps
        ''' it equal to historie.Length, so code that loops should use the array's own bounds.
        ''' </summary>
        Private aantalEntriesField As Integer

        ''' <summary>
        ''' May be Nothing when the response carries a nil or no list, so check it before reading
        ''' Length or looping. The property below hands out this same array reference, so changes
        ''' made through one holder are seen by every holder of the result.
        ''' </summary>
        Private historieField() As Backend_Tellerstand_Result_Historie_RegistrerenEntry

        Public Property aantalEntries() As Integer
            Get
                Return Me.aantalEntriesField
            End Get
            Set
                Me.aantalEntriesField = value
            End Set
        End Property

        ''' <summary>
        ''' An empty array and Nothing are different states here: the first loops zero times, while
        ''' the second throws NullReferenceException on Length or For Each.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property historie() As Backend_Tellerstand_Result_Historie_RegistrerenEntry()
            Get
                Return Me.historieField
            End Get
            Set
                Me.historieField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Partial Public Class Backend_Tellerstand_Result_Historie_BerekenAantalRegistrerenEntries

        ''' <summary>
        ''' Result type holding only a number, with the same name and type as the overview's
        ''' aantalEntries but no array of rows; an absent value leaves it at the Integer default of
        ''' 0.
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Partial Public Class Cls_Backend_DataTypes_Rdw_Tellerstand_HistorieEntry

        ''' <summary>
        ''' Row type of the Raadplegen result's historie array. Unlike RegistrerenEntry, its
        ''' timestamp is split into separate registratieDatum and registratieTijd strings, and the
        ''' teller value is a nested TellerSimpel object instead of flat fields.
        ''' </summary>
        Private tellerstandIdField As Nullable(Of Integer)

        Private registratieDatumField As String

        Private registratieTijdField As String

        ''' <summary>
        ''' Reference to a nested object that is Nothing when absent, so code must check teller
        ''' before reading its members to avoid NullReferenceException.
        ''' </summary>
        Private tellerField As Cls_Backend_DataTypes_Rdw_TellerSimpel

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerstandId() As Nullable(Of Integer)
            Get
                Return Me.tellerstandIdField
            End Get
            Set
                Me.tellerstandIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieDatum() As String
            Get
                Return Me.registratieDatumField
            End Get
            Set
                Me.registratieDatumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieTijd() As String
            Get
                Return Me.registratieTijdField
            End Get
            Set
                Me.registratieTijdField = value
            End Set
        End Property

        ''' <summary>
        ''' Only the reference is stored, so assigning one TellerSimpel instance to several entries
        ''' makes them share it; a change through one entry shows in all of them.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_TellerSimpel
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Partial Public Class Backend_Tellerstand_Result_Raadplegen

        ''' <summary>
        ''' Fields of the raadplegen result: tellerstandId, bedrijfsnummer, rijbewijsnummer,
        ''' kenteken, a historie array and the meldingSoort, meldingNummer and melding group. Every
        ''' field is nullable or a reference, so any of them may be Nothing after deserialization
        ''' and must be checked on its own.
        ''' </summary>
        Private tellerstandIdField As Nullable(Of Integer)

        Private bedrijfsnummerField As Nullable(Of Integer)

        ''' <summary>
        ''' A String, not a number, so leading zeros and letters in rijbewijsnummer are kept exactly
        ''' as received.
        ''' </summary>
        Private rijbewijsnummerField As String

        Private kentekenField As String

        ''' <summary>
        ''' Holds HistorieEntry rows, not the RegistrerenEntry type used by the overview result; the
        ''' two row types share only tellerstandId and are not interchangeable.
        ''' </summary>
        Private historieField() As Cls_Backend_DataTypes_Rdw_Tellerstand_HistorieEntry

        ''' <summary>
        ''' meldingSoort, meldingNummer and melding recur together in the Raadplegen, Controleren
        ''' and Registreren results; RegistrerenEntry carries only the number and text, without
        ''' meldingSoort.
        ''' </summary>
        Private meldingSoortField As String

        Private meldingNummerField As Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerstandId() As Nullable(Of Integer)
            Get
                Return Me.tellerstandIdField
            End Get
            Set
                Me.tellerstandIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property rijbewijsnummer() As String
            Get
                Return Me.rijbewijsnummerField
            End Get
            Set
                Me.rijbewijsnummerField = value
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

        ''' <summary>
        ''' Same Nothing-versus-empty distinction as the overview's historie property; check for
        ''' Nothing before looping.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property historie() As Cls_Backend_DataTypes_Rdw_Tellerstand_HistorieEntry()
            Get
                Return Me.historieField
            End Get
            Set
                Me.historieField = value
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
        Public Property meldingNummer() As Nullable(Of Integer)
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Partial Public Class Backend_Tellerstand_Result_Controleren

        ''' <summary>
        ''' Fields of the controleren result: a kenteken and a TellerSimpel, trendinformatie as both
        ''' text and a nullable numeric code, toelichting and the melding group. No link between
        ''' trendinformatie and trendinformatieCode is enforced here, so either can be present
        ''' without the other.
        ''' </summary>
        Private kentekenField As String

        Private tellerField As Cls_Backend_DataTypes_Rdw_TellerSimpel

        Private trendinformatieField As String

        ''' <summary>
        ''' Nullable, so an omitted code is Nothing rather than 0. Comparing a Nothing Nullable with
        ''' = yields Nothing, which an If treats as False, so test HasValue before comparing to
        ''' avoid silently skipping a branch.
        ''' </summary>
        Private trendinformatieCodeField As Nullable(Of Integer)

        Private toelichtingField As String

        Private meldingSoortField As String

        Private meldingNummerField As Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set
                Me.kentekenField = value
            End Set
        End Property

        ''' <summary>
        ''' Nested TellerSimpel, Nothing when the response has none; check before reading its
        ''' members.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property teller() As Cls_Backend_DataTypes_Rdw_TellerSimpel
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property trendinformatie() As String
            Get
                Return Me.trendinformatieField
            End Get
            Set
                Me.trendinformatieField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property trendinformatieCode() As Nullable(Of Integer)
            Get
                Return Me.trendinformatieCodeField
            End Get
            Set
                Me.trendinformatieCodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property toelichting() As String
            Get
                Return Me.toelichtingField
            End Get
            Set
                Me.toelichtingField = value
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
        Public Property meldingNummer() As Nullable(Of Integer)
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Tellerstand")>  _
    Partial Public Class Backend_Tellerstand_Result_Registreren

        ''' <summary>
        ''' Fields of the registreren result, the widest type here: the stored tellerstandId,
        ''' bedrijfsnummer and kvkNummer, the registration date and time as strings, codeBron,
        ''' kenteken, a TellerSimpel and the melding group.
        ''' </summary>
        Private tellerstandIdField As Nullable(Of Integer)

        Private bedrijfsnummerField As Nullable(Of Integer)

        ''' <summary>
        ''' kvkNummer is a String while bedrijfsnummer is a Nullable(Of Integer), so leading zeros
        ''' or non-digit characters survive in kvkNummer, whereas bedrijfsnummer must fit an Int32
        ''' or deserialization fails.
        ''' </summary>
        Private kvkNummerField As String

        ''' <summary>
        ''' Same split date and time strings as HistorieEntry; combining them into one value is left
        ''' to the caller.
        ''' </summary>
        Private registratieDatumField As String

        Private registratieTijdField As String

        Private codeBronField As String

        Private kentekenField As String

        Private tellerField As Cls_Backend_DataTypes_Rdw_TellerSimpel

        Private meldingSoortField As String

        Private meldingNummerField As Nullable(Of Integer)

        Private meldingField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property tellerstandId() As Nullable(Of Integer)
            Get
                Return Me.tellerstandIdField
            End Get
            Set
                Me.tellerstandIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As Nullable(Of Integer)
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kvkNummer() As String
            Get
                Return Me.kvkNummerField
            End Get
            Set
                Me.kvkNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieDatum() As String
            Get
                Return Me.registratieDatumField
            End Get
            Set
                Me.registratieDatumField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property registratieTijd() As String
            Get
                Return Me.registratieTijdField
            End Get
            Set
                Me.registratieTijdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property codeBron() As String
            Get
                Return Me.codeBronField
            End Get
            Set
                Me.codeBronField = value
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
        Public Property teller() As Cls_Backend_DataTypes_Rdw_TellerSimpel
            Get
                Return Me.tellerField
            End Get
            Set
                Me.tellerField = value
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
        Public Property meldingNummer() As Nullable(Of Integer)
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class registrerenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw result array from the asynchronous call, of which only element 0 is read below. The
        ''' constructor stores the given array reference directly, so later changes to that array
        ''' show through Result.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend limits construction to this assembly. exception, cancelled and userState go to
        ''' AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Tellerstand_Result_Registreren
            Get
                ' Throws before the array is touched: a TargetInvocationException wrapping Error
                ' when the call failed, or an InvalidOperationException when it was cancelled.
                ' Reading Result in a completed handler without first checking e.Error or
                ' e.Cancelled therefore rethrows the failure.
                Me.RaiseExceptionIfNecessary
                ' CType from Object is a checked cast: an element of another type throws
                ' InvalidCastException, while a Nothing element yields Nothing, so a successful
                ' Result can still be Nothing.
                Return CType(Me.results(0),Backend_Tellerstand_Result_Registreren)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class controlerenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Same construction as registrerenCompletedEventArgs; only the type Result casts to
        ''' differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Tellerstand_Result_Controleren
            Get
                ' Guard first, so a failed or cancelled controleren call throws here instead of
                ' returning a partial object.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Tellerstand_Result_Controleren)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class raadplegenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Built the same way as the other event-argument classes; the array is kept, not
        ''' inspected, until Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Tellerstand_Result_Raadplegen
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast to the raadplegen result; its historie array may still be Nothing even when
                ' the cast succeeds.
                Return CType(Me.results(0),Backend_Tellerstand_Result_Raadplegen)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class historieBerekenAantalRegistrerenEntriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The count arrives wrapped in its result object, so a caller reads
        ''' e.Result.aantalEntries, which is 0 when the service sent no value.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Tellerstand_Result_Historie_BerekenAantalRegistrerenEntries
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Tellerstand_Result_Historie_BerekenAantalRegistrerenEntries)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class historieHaalRegisterenOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the overview object; its historie array may be Nothing even when Result itself
        ''' is not, so check both levels before looping.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Tellerstand_Result_Historie_HaalRegistrerenOverzicht
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Tellerstand_Result_Historie_HaalRegistrerenOverzicht)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class historieToonRegistrerenDetailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Typed for Backend_Tellerstand_Result_Historie_ToonRegistrerenDetail; the run-time cast
        ''' check and the guard before it behave as in the other event-argument classes.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Tellerstand_Result_Historie_ToonRegistrerenDetail
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Backend_Tellerstand_Result_Historie_ToonRegistrerenDetail)
            End Get
        End Property
    End Class

End Namespace

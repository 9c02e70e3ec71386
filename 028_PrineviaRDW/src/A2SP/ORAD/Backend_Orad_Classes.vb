' Result shapes for the ORAD operations, with the wrappers that hand those results to completion
' handlers after an asynchronous call. The XmlSerializer fills each result class from a
' SOAP-encoded response, member by member, with no checks of its own. An asynchronous client
' passes the raw results array, any error, the cancel flag and the caller's user state to a
' CompletedEventArgs constructor. The handler then reads Result, which rethrows a failure or
' cancellation before it casts the first element. So a handler should check Error or Cancelled
' first, or be ready for Result to throw.
Imports System.Xml.Serialization

Namespace A2SP.ORAD
#Region "Backend_Orad_Result_Opvoeren"
    ''' <summary>
    ''' Flat record for an opvoeren reply. Each property reads or writes its backing field directly,
    ''' with no validation or conversion, so whatever the response carried, including nil, reaches
    ''' the caller unchanged. Every text member stays raw text, even where the name suggests a
    ''' count, date or time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orad")> _
    Public Class Backend_Orad_Result_Opvoeren

        ''' <summary>
        ''' Nullable so that a nil oradId in the reply stays distinct from a real value of 0. A
        ''' plain Integer would turn nil into 0.
        ''' </summary>
        Private oradIdField As System.Nullable(Of Integer)

        Private bedrijfsnummerField As String

        Private kentekenField As String

        Private meldcodeField As String

        Private duplicaatcodeField As String

        Private controleletterField As String

        Private aantalkentekenplateningeleverdField As String

        Private identificatienummerField As String

        Private kentekendocumentnummerField As String

        Private tenaamstellingscode1Field As String

        Private tenaamstellingscode2Field As String

        ''' <summary>
        ''' Date and time arrive as two separate strings. Nothing here parses or joins them, so a
        ''' caller that needs a point in time must combine and parse both and handle an empty or
        ''' Nothing part.
        ''' </summary>
        Private registratieDatumAansprakelijkheidField As String

        Private registratieTijdAansprakelijkheidField As String

        Private bedrijfsnaamField As String

        Private vestigingsplaatsbedrijfField As String

        Private toelichting_aanspr_vwbField As String

        Private transactiecodeOrbField As String

        Private statusField As String

        Private meldingSoortField As String

        ''' <summary>
        ''' Nullable for the same reason as oradId: a reply without a meldingNummer gives Nothing,
        ''' not 0. Test HasValue before reading Value, which throws when it is empty.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)

        Private meldingField As String

        ''' <summary>
        ''' Nested object filled from the reply. It can be Nothing when the response carries it as
        ''' nil, so dereference it only after a check.
        ''' </summary>
        Private vrijwaringsBewijsField As Backend_Orad_Result_Vrijwaringsbewijs

        ''' <summary>
        ''' IsNullable true tells the serializer to write and accept this element with a nil marker
        ''' rather than leave it out. Every member below uses the same setting, so a Nothing value
        ''' still shows up as an explicit nil element.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property oradId() As System.Nullable(Of Integer)
            Get
                Return Me.oradIdField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.oradIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property bedrijfsnummer() As String
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set(ByVal value As String)
                Me.bedrijfsnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property kenteken() As String
            Get
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                Me.kentekenField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property meldcode() As String
            Get
                Return Me.meldcodeField
            End Get
            Set(ByVal value As String)
                Me.meldcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property duplicaatcode() As String
            Get
                Return Me.duplicaatcodeField
            End Get
            Set(ByVal value As String)
                Me.duplicaatcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property controleletter() As String
            Get
                Return Me.controleletterField
            End Get
            Set(ByVal value As String)
                Me.controleletterField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property aantalkentekenplateningeleverd() As String
            Get
                Return Me.aantalkentekenplateningeleverdField
            End Get
            Set(ByVal value As String)
                Me.aantalkentekenplateningeleverdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property identificatienummer() As String
            Get
                Return Me.identificatienummerField
            End Get
            Set(ByVal value As String)
                Me.identificatienummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property kentekendocumentnummer() As String
            Get
                Return Me.kentekendocumentnummerField
            End Get
            Set(ByVal value As String)
                Me.kentekendocumentnummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property tenaamstellingscode1() As String
            Get
                Return Me.tenaamstellingscode1Field
            End Get
            Set(ByVal value As String)
                Me.tenaamstellingscode1Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property tenaamstellingscode2() As String
            Get
                Return Me.tenaamstellingscode2Field
            End Get
            Set(ByVal value As String)
                Me.tenaamstellingscode2Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property registratieDatumAansprakelijkheid() As String
            Get
                Return Me.registratieDatumAansprakelijkheidField
            End Get
            Set(ByVal value As String)
                Me.registratieDatumAansprakelijkheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property registratieTijdAansprakelijkheid() As String
            Get
                Return Me.registratieTijdAansprakelijkheidField
            End Get
            Set(ByVal value As String)
                Me.registratieTijdAansprakelijkheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property bedrijfsnaam() As String
            Get
                Return Me.bedrijfsnaamField
            End Get
            Set(ByVal value As String)
                Me.bedrijfsnaamField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property vestigingsplaatsbedrijf() As String
            Get
                Return Me.vestigingsplaatsbedrijfField
            End Get
            Set(ByVal value As String)
                Me.vestigingsplaatsbedrijfField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property toelichting_aanspr_vwb() As String
            Get
                Return Me.toelichting_aanspr_vwbField
            End Get
            Set(ByVal value As String)
                Me.toelichting_aanspr_vwbField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property transactiecodeOrb() As String
            Get
                Return Me.transactiecodeOrbField
            End Get
            Set(ByVal value As String)
                Me.transactiecodeOrbField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.meldingNummerField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property vrijwaringsBewijs() As Backend_Orad_Result_Vrijwaringsbewijs
            Get
                Return Me.vrijwaringsBewijsField
            End Get
            Set(ByVal value As Backend_Orad_Result_Vrijwaringsbewijs)
                Me.vrijwaringsBewijsField = value
            End Set
        End Property
    End Class
#End Region

#Region "Backend_Orad_Result_BerekenAantalHistorieEntries"
    ''' <summary>
    ''' Single-count result. aantalEntries is a plain Integer without IsNullable, so a missing or
    ''' nil value cannot be told apart from a real count of 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orad")> _
    Public Class Backend_Orad_Result_BerekenAantalHistorieEntries

        Private aantalEntriesField As Integer

        Public Property aantalEntries() As Integer
            Get
                Return Me.aantalEntriesField
            End Get
            Set(ByVal value As Integer)
                Me.aantalEntriesField = value
            End Set
        End Property
    End Class
#End Region

#Region "Backend_Orad_Result_HaalHistorieOverzicht"
    ''' <summary>
    ''' Carries a count together with an array of entries. The two are set independently, and
    ''' nothing ties historie.Length to aantalEntries. The array itself can be Nothing, so check it
    ''' before using Length or looping over it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Orad")> _
    Public Class Backend_Orad_Result_HaalHistorieOverzicht

        Private aantalEntriesField As Integer

        Private historieField() As Backend_Orad_Result_Historie_Entry

        Public Property aantalEntries() As Integer
            Get
                Return Me.aantalEntriesField
            End Get
            Set(ByVal value As Integer)
                Me.aantalEntriesField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property historie() As Backend_Orad_Result_Historie_Entry()
            Get
                Return Me.historieField
            End Get
            Set(ByVal value As Backend_Orad_Result_Historie_Entry())
                Me.historieField = value
            End Set
        End Property
    End Class
#End Region

#Region "opvoerenCompletedEventArgs"
    ''' <summary>
    ''' Hands an opvoeren result to a completion handler. Exception, Cancelled and UserState come
    ''' from the base class. Only the typed Result is added here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class opvoerenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw results array taken from the invocation. Element 0 is the operation's return value.
        ''' It may be Nothing when the call failed.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly creates it. The array is kept by reference, not
        ''' copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Orad_Result_Opvoeren
            Get
                ' Has to come before the index. If the call failed, this throws a
                ' TargetInvocationException that wraps Error; if it was cancelled, an
                ' InvalidOperationException. Without it, a failed call would reach results(0) on a
                ' possibly missing array and hide the real cause.
                Me.RaiseExceptionIfNecessary()
                ' Direct cast of the deserialized return value. A different runtime type throws
                ' InvalidCastException. A nil return gives Nothing.
                Return CType(Me.results(0), Backend_Orad_Result_Opvoeren)
            End Get
        End Property
    End Class
#End Region

#Region "berekenAantalHistorieEntriesCompletedEventArgs"
    ''' <summary>
    ''' Same pattern as opvoerenCompletedEventArgs, but Result is typed to the history count result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class berekenAantalHistorieEntriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Orad_Result_BerekenAantalHistorieEntries
            Get
                ' Failure or cancellation surfaces here as an exception, before any cast, just as
                ' in the other wrappers.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), Backend_Orad_Result_BerekenAantalHistorieEntries)
            End Get
        End Property
    End Class
#End Region

#Region "haalHistorieOverzichtCompletedEventArgs"
    ''' <summary>
    ''' Same pattern, typed to the history overview result. The historie array inside that result
    ''' can still be Nothing even when the call succeeds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class haalHistorieOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Orad_Result_HaalHistorieOverzicht
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), Backend_Orad_Result_HaalHistorieOverzicht)
            End Get
        End Property
    End Class
#End Region

#Region "toonHistorieDetailCompletedEventArgs"
    ''' <summary>
    ''' Same pattern, typed to Backend_Orad_Result_ToonHistorieDetail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class toonHistorieDetailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Orad_Result_ToonHistorieDetail
            Get
                Me.RaiseExceptionIfNecessary()
                ' If the call succeeded, element 0 holds the detail result, cast directly. A
                ' mismatched type throws InvalidCastException.
                Return CType(Me.results(0), Backend_Orad_Result_ToonHistorieDetail)
            End Get
        End Property
    End Class
#End Region
End Namespace

' Holds the reply record of a SOAP RPC-encoded lookup, and the event arguments that hand that
' record to a caller when the call finishes asynchronously. XmlSerializer fills
' Backend_Crwam_Result_Opvragen from the SOAP body by matching each property to the element of the
' same name, so the class only carries data and checks nothing. opvragenCompletedEventArgs
' receives the raw results array from the asynchronous completion. Its Result property returns
' element 0 as that record, but only after confirming the call neither failed nor was cancelled.
' Option Strict forces every Object-to-record conversion to be written out with CType.
Option Strict On
Option Explicit On


Namespace A2SP.CRWAM
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Crwam")>  _
    Partial Public Class Backend_Crwam_Result_Opvragen
        
        ''' <summary>
        ''' Backing fields are private and hold exactly what the serializer or a caller stored.
        ''' Serializable lets runtime serialization copy these fields directly, so renaming a field
        ''' changes that serialized form, even though the SOAP element names come from the
        ''' properties.
        ''' </summary>
        Private kentekenField As String
        
        Private voertuigMerkField As String
        
        Private peilDatumField As String
        
        Private verzekeringStartDatumField As String
        
        Private verzekeringEindDatumField As String
        
        Private verzekeringPolisNummerField As String
        
        Private codeVerzekeraarField As String
        
        Private codeGevolmachtigdeField As String
        
        Private soortDekkingField As String
        
        Private verzekeraarNaamField As String
        
        Private verzekeraarStraatField As String
        
        Private verzekeraarHuisnummerField As String
        
        Private verzekeraarHuisnummerToevoegingField As String
        
        Private verzekeraarPostcodeField As String
        
        Private verzekeraarWoonplaatsField As String
        
        Private verzekeraarTelefoonnummerField As String
        
        Private gevolmachtigdeNaamField As String
        
        Private gevolmachtigdeStraatField As String
        
        Private gevolmachtigdeHuisnummerField As String
        
        Private gevolmachtigdeHuisnummerToevoegingField As String
        
        Private gevolmachtigdePostcodeField As String
        
        Private gevolmachtigdeWoonplaatsField As String
        
        Private gevolmachtigdeTelefoonnummerField As String
        
        Private foutmeldingField As String
        
        Private meldingSoortField As String
        
        ''' <summary>
        ''' Nullable(Of Integer) rather than Integer, so a nil or missing element reads back as
        ''' Nothing instead of 0. Test HasValue before using Value, which throws
        ''' InvalidOperationException when empty.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        ''' <summary>
        ''' IsNullable:=true makes the serializer write a Nothing value as a nil element instead of
        ''' leaving it out. No element name is given, so the property name itself is the element
        ''' name, and renaming this property breaks the mapping to the reply.
        ''' </summary>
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
        
        ''' <summary>
        ''' Kept as a String, like every value here except meldingNummer. No parsing or format check
        ''' happens in this class, so code that converts it must cope with Nothing and with whatever
        ''' text the service returns.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property peilDatum() As String
            Get
                Return Me.peilDatumField
            End Get
            Set
                Me.peilDatumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeringStartDatum() As String
            Get
                Return Me.verzekeringStartDatumField
            End Get
            Set
                Me.verzekeringStartDatumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeringEindDatum() As String
            Get
                Return Me.verzekeringEindDatumField
            End Get
            Set
                Me.verzekeringEindDatumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeringPolisNummer() As String
            Get
                Return Me.verzekeringPolisNummerField
            End Get
            Set
                Me.verzekeringPolisNummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property codeVerzekeraar() As String
            Get
                Return Me.codeVerzekeraarField
            End Get
            Set
                Me.codeVerzekeraarField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property codeGevolmachtigde() As String
            Get
                Return Me.codeGevolmachtigdeField
            End Get
            Set
                Me.codeGevolmachtigdeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property soortDekking() As String
            Get
                Return Me.soortDekkingField
            End Get
            Set
                Me.soortDekkingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The verzekeraar* properties here and the gevolmachtigde* properties further down form
        ''' two matching groups of seven: Naam, Straat, Huisnummer, HuisnummerToevoeging, Postcode,
        ''' Woonplaats and Telefoonnummer. Each element is read independently, so any one of them
        ''' may be Nothing while the rest are filled.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeraarNaam() As String
            Get
                Return Me.verzekeraarNaamField
            End Get
            Set
                Me.verzekeraarNaamField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeraarStraat() As String
            Get
                Return Me.verzekeraarStraatField
            End Get
            Set
                Me.verzekeraarStraatField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeraarHuisnummer() As String
            Get
                Return Me.verzekeraarHuisnummerField
            End Get
            Set
                Me.verzekeraarHuisnummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A separate element from verzekeraarHuisnummer. The class never joins the two, so code
        ''' that shows them together has to combine them itself and handle either being Nothing.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeraarHuisnummerToevoeging() As String
            Get
                Return Me.verzekeraarHuisnummerToevoegingField
            End Get
            Set
                Me.verzekeraarHuisnummerToevoegingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeraarPostcode() As String
            Get
                Return Me.verzekeraarPostcodeField
            End Get
            Set
                Me.verzekeraarPostcodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeraarWoonplaats() As String
            Get
                Return Me.verzekeraarWoonplaatsField
            End Get
            Set
                Me.verzekeraarWoonplaatsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property verzekeraarTelefoonnummer() As String
            Get
                Return Me.verzekeraarTelefoonnummerField
            End Get
            Set
                Me.verzekeraarTelefoonnummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Mirrors the verzekeraar* group one for one, with the same String typing and the same nil
        ''' handling.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gevolmachtigdeNaam() As String
            Get
                Return Me.gevolmachtigdeNaamField
            End Get
            Set
                Me.gevolmachtigdeNaamField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gevolmachtigdeStraat() As String
            Get
                Return Me.gevolmachtigdeStraatField
            End Get
            Set
                Me.gevolmachtigdeStraatField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gevolmachtigdeHuisnummer() As String
            Get
                Return Me.gevolmachtigdeHuisnummerField
            End Get
            Set
                Me.gevolmachtigdeHuisnummerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gevolmachtigdeHuisnummerToevoeging() As String
            Get
                Return Me.gevolmachtigdeHuisnummerToevoegingField
            End Get
            Set
                Me.gevolmachtigdeHuisnummerToevoegingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gevolmachtigdePostcode() As String
            Get
                Return Me.gevolmachtigdePostcodeField
            End Get
            Set
                Me.gevolmachtigdePostcodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gevolmachtigdeWoonplaats() As String
            Get
                Return Me.gevolmachtigdeWoonplaatsField
            End Get
            Set
                Me.gevolmachtigdeWoonplaatsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property gevolmachtigdeTelefoonnummer() As String
            Get
                Return Me.gevolmachtigdeTelefoonnummerField
            End Get
            Set
                Me.gevolmachtigdeTelefoonnummerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' foutmelding and the three melding* properties after it are plain values set from the
        ''' reply. Nothing here raises an exception when they are filled, so a caller that gets a
        ''' record back must inspect them itself.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property foutmelding() As String
            Get
                Return Me.foutmeldingField
            End Get
            Set
                Me.foutmeldingField = value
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
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class opvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw output of the completed call in response-element order; only index 0, the record, is
        ''' read. On a failed or cancelled call it is never indexed, because Result throws first.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build one. The error, cancel flag and
        ''' userState go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Backend_Crwam_Result_Opvragen
            Get
                ' Throws before the array is touched: a TargetInvocationException wrapping Error
                ' when the call failed, or an InvalidOperationException when it was cancelled. A
                ' handler that wants to avoid the throw should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' The explicit CType is needed under Option Strict. If element 0 is some other
                ' type this throws InvalidCastException, and a Nothing element returns Nothing
                ' rather than a record.
                Return CType(Me.results(0),Backend_Crwam_Result_Opvragen)
            End Get
        End Property
    End Class
End Namespace

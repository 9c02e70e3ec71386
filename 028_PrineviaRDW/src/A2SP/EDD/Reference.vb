' Defines the SOAP-encoded data shapes exchanged with the service namespace named on each type,
' plus the event-argument wrappers that hand back the results of asynchronous calls. Each data
' class is a plain holder of fields and properties. XmlSerializer reads and writes these classes
' through the public properties, taking the type namespace from SoapTypeAttribute and the
' per-member nil rules from SoapElementAttribute. The history overview result nests an array of
' overview entries, and the uitvoerverklaring result holds several Cls_Backend_DataTypes_Rdw_
' objects by reference. Each CompletedEventArgs class keeps the raw results array it was built
' with and exposes its first element, typed, through Result, which first checks for an error or a
' cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A2SP.EDD
    
    ''' <summary>
    ''' One record of a history overview, held in Backend_Ed_Result_HistorieLeesOverzicht.historie.
    ''' SerializableAttribute lets binary serialization copy the private fields, which is a separate
    ''' path from the XML path that goes through the properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Ed")>  _
    Public Class Backend_Ed_Result_Historie_OverzichtEntry
        
        ''' <summary>
        ''' Nullable, so a nil element deserializes to Nothing rather than 0. Readers must test
        ''' HasValue first, because Value throws InvalidOperationException when the field is empty.
        ''' </summary>
        Private historieIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Kept as a nullable integer, not a DateTime. This class does no date conversion, so the
        ''' number passes through exactly as received or set.
        ''' </summary>
        Private datumtijdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' String fields start as Nothing, not as an empty string, until they are set or
        ''' deserialized. Compare them with String.IsNullOrEmpty rather than with an empty literal.
        ''' </summary>
        Private kentekenField As String
        
        Private meldingField As String
        
        ''' <summary>
        ''' Because the property is marked IsNullable:=true, a Nothing value is written as an
        ''' element with xsi:nil set to true instead of being left out.
        ''' </summary>
        Private transactiecodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property historieId() As System.Nullable(Of Integer)
            Get
                ' The getter has no side effects, so reading a property never changes the object.
                Return Me.historieIdField
            End Get
            Set
                ' The setter stores the value as given, with no validation. XmlSerializer calls
                ' this setter during deserialization, so any check added here would also run on
                ' every incoming response.
                Me.historieIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property datumtijd() As System.Nullable(Of Integer)
            Get
                Return Me.datumtijdField
            End Get
            Set
                Me.datumtijdField = value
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
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set
                Me.meldingField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Ed")>  _
    Public Class Backend_Ed_Result_HistorieLeesOverzicht
        
        ''' <summary>
        ''' The count comes straight from the message. Nothing in this class ties it to
        ''' historie.Length, so do not rely on the two agreeing.
        ''' </summary>
        Private aantalField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Nothing when the element is nil or absent, which is a different state from an empty
        ''' array. Check for Nothing before looping or reading Length.
        ''' </summary>
        Private historieField() As Backend_Ed_Result_Historie_OverzichtEntry
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property aantal() As System.Nullable(Of Integer)
            Get
                Return Me.aantalField
            End Get
            Set
                Me.aantalField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property historie() As Backend_Ed_Result_Historie_OverzichtEntry()
            Get
                ' Returns the stored array itself, not a copy, so a caller that replaces elements
                ' changes this object's contents too.
                Return Me.historieField
            End Get
            Set
                ' Replaces the whole array reference. Setting this does not update aantal.
                Me.historieField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Ed")>  _
    Public Class Backend_Ed_Result_HistorieLeesAantal
        
        ''' <summary>
        ''' The only member of the count-only result. Like the overview's aantal, it is Nothing when
        ''' the service sends nil, so test HasValue before using it.
        ''' </summary>
        Private aantalField As System.Nullable(Of Integer)
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property aantal() As System.Nullable(Of Integer)
            Get
                Return Me.aantalField
            End Get
            Set
                Me.aantalField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Ed")>  _
    Public Class Backend_Ed_Result_OpgaveKentekenUitvoerverklaring
        
        ''' <summary>
        ''' A plain Integer, unlike historieId on the overview entry, and its property has no
        ''' SoapElementAttribute. It can never be Nothing, and it reads as 0 when the response
        ''' carries no value for it.
        ''' </summary>
        Private historieIdField As Integer
        
        Private typeField As String
        
        Private bedrijfsnummerField As String
        
        Private bedrijfsnaamField As String
        
        Private vestigingsplaatsbedrijfField As String
        
        ''' <summary>
        ''' Kept as text, not as a date. No parsing or format check happens here, so any comparison
        ''' with dates needs explicit conversion by the caller.
        ''' </summary>
        Private vervaldatumexportkentekenField As String
        
        ''' <summary>
        ''' This field and the four nested-object fields below hold references to other data
        ''' classes. Each is Nothing when its element is nil, so guard every member access on them.
        ''' </summary>
        Private kentekengegevensField As Cls_Backend_DataTypes_Rdw_Kentekengegevens
        
        Private voertuiggegevensField As Cls_Backend_DataTypes_Rdw_Voertuiggegevens
        
        Private statusVoertuiggegevensField As Cls_Backend_DataTypes_Rdw_StatusVoertuiggegevens
        
        Private statusVoertuigToegevoegdeGegevensField As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens
        
        Private documentenField As Cls_Backend_DataTypes_Rdw_Ed_Documenten
        
        Private meldingSoortField As String
        
        ''' <summary>
        ''' A nullable number next to the string fields meldingSoort and melding. It is Nothing when
        ''' no number is sent, and HasValue separates that case from an actual 0.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)
        
        Private meldingField As String
        
        '''<remarks/>
        Public Property historieId() As Integer
            Get
                ' Returns 0 for an object that was never populated, since Integer cannot express
                ' absence.
                Return Me.historieIdField
            End Get
            Set
                Me.historieIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property bedrijfsnummer() As String
            Get
                Return Me.bedrijfsnummerField
            End Get
            Set
                Me.bedrijfsnummerField = value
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
        Public Property vervaldatumexportkenteken() As String
            Get
                Return Me.vervaldatumexportkentekenField
            End Get
            Set
                Me.vervaldatumexportkentekenField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property kentekengegevens() As Cls_Backend_DataTypes_Rdw_Kentekengegevens
            Get
                ' Returns the nested object by reference, so changes made through it are visible
                ' on this result as well.
                Return Me.kentekengegevensField
            End Get
            Set
                Me.kentekengegevensField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voertuiggegevens() As Cls_Backend_DataTypes_Rdw_Voertuiggegevens
            Get
                Return Me.voertuiggegevensField
            End Get
            Set
                Me.voertuiggegevensField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusVoertuiggegevens() As Cls_Backend_DataTypes_Rdw_StatusVoertuiggegevens
            Get
                Return Me.statusVoertuiggegevensField
            End Get
            Set
                Me.statusVoertuiggegevensField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property statusVoertuigToegevoegdeGegevens() As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens
            Get
                Return Me.statusVoertuigToegevoegdeGegevensField
            End Get
            Set
                Me.statusVoertuigToegevoegdeGegevensField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property documenten() As Cls_Backend_DataTypes_Rdw_Ed_Documenten
            Get
                Return Me.documentenField
            End Get
            Set
                Me.documentenField = value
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
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Ed")>  _
    Public Class Cls_Backend_DataTypes_Rdw_Teller
        
        ''' <summary>
        ''' Nullable, so a missing reading can be told apart from a real stand of 0.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Free text with no check against stand; the class does not interpret the unit.
        ''' </summary>
        Private eenheidField As String
        
        Private statuscodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property stand() As System.Nullable(Of Integer)
            Get
                Return Me.standField
            End Get
            Set
                Me.standField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property eenheid() As String
            Get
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opgaveKentekenUitvoerverklaringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Array handed in through the constructor. Result reads only index 0, and any other
        ''' elements are kept but never exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code inside this assembly can build these arguments. Exception,
        ''' cancelled and userState go to AsyncCompletedEventArgs, which exposes them as Error,
        ''' Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Ed_Result_OpgaveKentekenUitvoerverklaring
            Get
                ' Throws before results is touched: a TargetInvocationException wrapping Error if
                ' the call failed, or an InvalidOperationException if it was cancelled. So a
                ' failed call never quietly yields Nothing.
                Me.RaiseExceptionIfNecessary
                ' A direct cast of element 0. A Nothing element returns Nothing, an element of
                ' another type throws InvalidCastException, and a results array that is Nothing or
                ' empty throws when indexed.
                Return CType(Me.results(0),Backend_Ed_Result_OpgaveKentekenUitvoerverklaring)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class historieLeesAantalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Follows the same construction as the other CompletedEventArgs classes: the base class
        ''' keeps the status, and this class keeps only the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Ed_Result_HistorieLeesAantal
            Get
                ' Check Error and Cancelled on the event arguments before reading Result, to avoid
                ' the exception raised here.
                Me.RaiseExceptionIfNecessary
                ' Gives back the count-only result object, whose aantal may itself still be
                ' Nothing.
                Return CType(Me.results(0),Backend_Ed_Result_HistorieLeesAantal)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class historieLeesOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The results reference is stored without copying, so later changes to that array show up
        ''' through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Ed_Result_HistorieLeesOverzicht
            Get
                ' Reading Result on a cancelled call throws even if results holds data.
                Me.RaiseExceptionIfNecessary
                ' The returned overview may carry a historie array that is Nothing, so check it
                ' before looping.
                Return CType(Me.results(0),Backend_Ed_Result_HistorieLeesOverzicht)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class historieLeesDetailSimpelObjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor, same contract as the others: status goes to the base class, and the
        ''' data stays in results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Ed_Result_HistorieLeesDetailSimpelObject
            Get
                ' Raises the stored error on the reading thread, not inside the event raiser.
                Me.RaiseExceptionIfNecessary
                ' Casts index 0 to Backend_Ed_Result_HistorieLeesDetailSimpelObject. An element of
                ' another type fails here with InvalidCastException.
                Return CType(Me.results(0),Backend_Ed_Result_HistorieLeesDetailSimpelObject)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class historieLeesDetailComplexObjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same pattern again. Only the type Result casts to differs from the sibling classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Ed_Result_HistorieLeesDetailComplexObject
            Get
                ' Guards the cast below, so error and cancellation take precedence over any data
                ' in results.
                Me.RaiseExceptionIfNecessary
                ' Returns the complex-object detail result typed as
                ' Backend_Ed_Result_HistorieLeesDetailComplexObject.
                Return CType(Me.results(0),Backend_Ed_Result_HistorieLeesDetailComplexObject)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class historieLeesDetailJsonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Constructed like the other wrappers, with the raw array kept as passed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Backend_Ed_Result_HistorieLeesDetailJson
            Get
                ' Throws on error or cancellation before the cast is attempted.
                Me.RaiseExceptionIfNecessary
                ' Casts the first element to Backend_Ed_Result_HistorieLeesDetailJson. Nothing
                ' passes through unchanged, while a wrong element type throws
                ' InvalidCastException.
                Return CType(Me.results(0),Backend_Ed_Result_HistorieLeesDetailJson)
            End Get
        End Property
    End Class
    
End Namespace

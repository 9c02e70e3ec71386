Option Strict On
Option Explicit On


Namespace RDC.EKIAPK
    
    ''' <summary>
    ''' Completion data for opvoerenMeldingAfkeuringAPKAsync. Result is only usable when Error is
    ''' Nothing and Cancelled is False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvoerenMeldingAfkeuringAPKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array from the SOAP call. Only element 0 is ever read, and it holds the
        ''' deserialized answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build it. results is stored but not read here,
        ''' because it may be Nothing after a failed or cancelled call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor stores exception, cancelled and userState as Error, Cancelled
            ' and UserState. RaiseExceptionIfNecessary in Result reads Error and Cancelled, so the
            ' state that check tests comes from this call.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept as it is, not copied. Result later casts whatever the
            ' caller placed at index 0 when it built this object.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The getter does the base-class check first and the element lookup second. If the call
        ''' succeeded but results is Nothing, the lookup throws NullReferenceException, and an empty
        ''' array throws IndexOutOfRangeException. Neither case becomes a Nothing result.
        ''' </summary>
        Public ReadOnly Property Result() As opvoerenMeldingAfkeuringAPKAntw
            Get
                ' Runs before the cast. It throws a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when the call was cancelled.
                ' Without it, a failed call would show up as a NullReferenceException on results.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if element 0 is another type, and a Nothing
                ' element comes back as Nothing.
                Return CType(Me.results(0),opvoerenMeldingAfkeuringAPKAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvoerenMeldingGoedkeuringAPKAsync. Every read of Result repeats the
    ''' error and cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvoerenMeldingGoedkeuringAPKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the answer for the goedkeuring call. Each event-args class in this namespace
        ''' declares its own private results field, so no state is shared between them.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The arguments are results, exception, cancelled, userState, in the same order as in
        ''' every class here. The Boolean is the cancellation flag: passing True marks the call as
        ''' cancelled even when results holds a valid answer.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' When exception is set and cancelled is also True, RaiseExceptionIfNecessary tests
            ' Error before Cancelled. The reader of Result then gets a TargetInvocationException,
            ' not an InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Nothing is cached: each read of Result runs the check and the cast again on element 0.
        ''' </summary>
        Public ReadOnly Property Result() As opvoerenMeldingGoedkeuringAPKAntw
            Get
                ' Same guard as for afkeuring: a failed call never reaches the cast.
                Me.RaiseExceptionIfNecessary
                ' Option Strict On forbids an implicit narrowing conversion from Object, which is
                ' why the explicit CType is required here.
                Return CType(Me.results(0),opvoerenMeldingGoedkeuringAPKAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenAPKrapportAsync, with the same Result rules as the classes
    ''' above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenAPKrapportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the APK report request is held at index 0 of this array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only code in this assembly can call this constructor. Any code that raises the
        ''' opvragenAPKrapport completion must build the array with the answer at index 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState is passed through unchanged. A caller that starts several report requests
            ' can match this completion to its request by the object it supplied.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' For example, results = {answer} with exception = Nothing and cancelled = False gives
        ''' Result = answer. The same array with cancelled = True throws InvalidOperationException
        ''' before index 0 is read.
        ''' </summary>
        Public ReadOnly Property Result() As opvragenAPKrapportAntw
            Get
                ' If this check is skipped, a failed request would be reported as an indexing or
                ' cast error and not as the real Error.
                Me.RaiseExceptionIfNecessary
                ' A single-element array is enough. Elements after index 0 are never looked at.
                Return CType(Me.results(0),opvragenAPKrapportAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenKeuringsinstantieAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenKeuringsinstantieCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the keuringsinstantie request is held here.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor only stores its arguments and checks nothing. An error or a missing
        ''' answer shows up only when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Error or Cancelled never throws. This property throws whenever either is set, so
        ''' test them first in a Completed handler.
        ''' </summary>
        Public ReadOnly Property Result() As opvragenKeuringsinstantieAntw
            Get
                ' The check has to run on every read, because the object is built once and its
                ' failure state never changes afterwards.
                Me.RaiseExceptionIfNecessary
                ' For example, element 0 of another type, such as a keurmeester answer, makes this
                ' CType throw InvalidCastException.
                Return CType(Me.results(0),opvragenKeuringsinstantieAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenKeurmeesterAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenKeurmeesterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the keurmeester request is held here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' This has the same structure as the other Result properties. The only difference between
        ''' the classes is the type that element 0 is cast to.
        ''' </summary>
        Public ReadOnly Property Result() As opvragenKeurmeesterAntw
            Get
                ' A cancelled keurmeester request with Error = Nothing ends here with
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' A succeeded request whose element 0 is Nothing returns Nothing. A handler must
                ' still test the answer for Nothing before using it.
                Return CType(Me.results(0),opvragenKeurmeesterAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenMeldingAfkeuringAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenMeldingAfkeuringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the afkeuring query is held here, separate from the array of the
        ''' opvoerenMeldingAfkeuringAPK class above.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Exception and cancelled set up the later RaiseExceptionIfNecessary check, and
            ' userState only passes through.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As opvragenMeldingAfkeuringAntw
            Get
                ' An exception passed to the constructor comes back wrapped, as the InnerException
                ' of a TargetInvocationException, not rethrown as itself.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),opvragenMeldingAfkeuringAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenMeldingGoedkeuringAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenMeldingGoedkeuringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the goedkeuring query is held here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As opvragenMeldingGoedkeuringAntw
            Get
                ' The guard runs before the array is touched, so results may be Nothing whenever
                ' Error or Cancelled is set.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),opvragenMeldingGoedkeuringAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenTechnischeGegevensTbvKeuringsinstantieAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenTechnischeGegevensTbvKeuringsinstantieCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the technical data request is held here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The return type must match the type stored at index 0. If they differ, every successful
        ''' read throws InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As opvragenTechnischeGegevensTbvKeuringsinstantieAntw
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to opvragenTechnischeGegevensTbvKeuringsinstantieAntw, the
                ' type this property returns.
                Return CType(Me.results(0),opvragenTechnischeGegevensTbvKeuringsinstantieAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenTechnischeControlepuntenAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenTechnischeControlepuntenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the technical check points request is held here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As opvragenTechnischeControlepuntenAntw
            Get
                ' With Error set, the guard throws and no cast is tried, whatever element 0 holds.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),opvragenTechnischeControlepuntenAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for wijzigenAdresKeurmeesterAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class wijzigenAdresKeurmeesterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the address change of the keurmeester is held here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A change request still returns an answer object, so the caller reads Result the same way
        ''' as for the query classes.
        ''' </summary>
        Public ReadOnly Property Result() As wijzigenAdresKeurmeesterAntw
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),wijzigenAdresKeurmeesterAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for wijzigenPincodeAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class wijzigenPincodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the PIN code change is held here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As wijzigenPincodeAntw
            Get
                ' The same Error-before-Cancelled order applies here as in every other Result
                ' getter.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),wijzigenPincodeAntw)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for opvragenOpenstaandeSteekproevenAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class opvragenOpenstaandeSteekproevenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The answer for the open sample checks request is held here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A handler that reads Result without first testing Error or Cancelled must be ready for
        ''' either exception type.
        ''' </summary>
        Public ReadOnly Property Result() As opvragenOpenstaandeSteekproevenAntw
            Get
                ' Check Error or Cancelled on the event before reading Result, or catch the
                ' exception it raises here.
                Me.RaiseExceptionIfNecessary
                ' When both checks pass, this returns the value stored at index 0 after converting
                ' it to opvragenOpenstaandeSteekproevenAntw.
                Return CType(Me.results(0),opvragenOpenstaandeSteekproevenAntw)
            End Get
        End Property
    End Class
    
End Namespace

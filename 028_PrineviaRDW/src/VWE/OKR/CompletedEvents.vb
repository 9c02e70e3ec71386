Namespace VWE.OKR

    ''' <summary>
    ''' Handler shape for a finished asynchronous call. The args object carries either the typed
    ''' response or the error and cancel state, and all nine delegates here follow this same form.
    ''' </summary>
    Public Delegate Sub OpvragenBetrouwbaarheidTellerstandRDWCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenBetrouwbaarheidTellerstandRDWCompletedEventArgs)
    Public Delegate Sub OpvragenBetrouwbaarheidTellerstandVWECompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenBetrouwbaarheidTellerstandVWECompletedEventArgs)
    Public Delegate Sub OpvragenRegistratieTellerstandVWECompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenRegistratieTellerstandVWECompletedEventArgs)
    Public Delegate Sub OpvragenTellerrapportRDWCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenTellerrapportRDWCompletedEventArgs)
    Public Delegate Sub OpvragenTellerrapportTransactieVWECompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenTellerrapportTransactieVWECompletedEventArgs)
    Public Delegate Sub OpvragenTellerstandOverzichtRDWCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenTellerstandOverzichtRDWCompletedEventArgs)
    Public Delegate Sub OpvragenTellerstandOverzichtVWECompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenTellerstandOverzichtVWECompletedEventArgs)
    Public Delegate Sub VersturenTellerstandRDWCompletedEventHandler(ByVal sender As Object, ByVal e As VersturenTellerstandRDWCompletedEventArgs)
    Public Delegate Sub VersturenTellerstandRDWv2CompletedEventHandler(ByVal sender As Object, ByVal e As VersturenTellerstandRDWv2CompletedEventArgs)

    ''' <summary>
    ''' Holds the raw out-values array of a completed call, where index 0 is the response object.
    ''' Error, Cancelled and UserState come from the base AsyncCompletedEventArgs.
    ''' </summary>
    Public Class OpvragenBetrouwbaarheidTellerstandRDWCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Stores the array reference exactly as passed in. Only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these args. The
        ''' exception and cancelled flag go to the base class, which exposes them as Error and
        ''' Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenBetrouwbaarheidTellerstandResponse
            Get
                ' Runs before the cast. If Error is set, it throws a TargetInvocationException
                ' that wraps Error; otherwise, if the call was cancelled, it throws
                ' InvalidOperationException. Handlers that must not throw should test Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException when index 0 holds another type, while a
                ' Nothing entry comes back as Nothing. An empty array would fail with
                ' IndexOutOfRangeException.
                Return CType(Me.results(0), OpvragenBetrouwbaarheidTellerstandResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern and the same Result type as the RDW variant above, so one handler body can
    ''' process both completions.
    ''' </summary>
    Public Class OpvragenBetrouwbaarheidTellerstandVWECompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenBetrouwbaarheidTellerstandResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenBetrouwbaarheidTellerstandResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Here Result is typed as VersturenTellerstandResponse, the same type that the RDW send
    ''' completion returns.
    ''' </summary>
    Public Class OpvragenRegistratieTellerstandVWECompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As VersturenTellerstandResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), VersturenTellerstandResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The RDW and the transaction-based VWE report completions both return
    ''' OpvragenTellerrapportResponse.
    ''' </summary>
    Public Class OpvragenTellerrapportRDWCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenTellerrapportResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenTellerrapportResponse)
            End Get
        End Property
    End Class

    Public Class OpvragenTellerrapportTransactieVWECompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenTellerrapportResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenTellerrapportResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The RDW and VWE overview completions share OpvragenTellerstandOverzichtResponse.
    ''' </summary>
    Public Class OpvragenTellerstandOverzichtRDWCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenTellerstandOverzichtResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenTellerstandOverzichtResponse)
            End Get
        End Property
    End Class

    Public Class OpvragenTellerstandOverzichtVWECompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenTellerstandOverzichtResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenTellerstandOverzichtResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is VersturenTellerstandResponse, which carries only kenteken beyond the base response
    ''' fields.
    ''' </summary>
    Public Class VersturenTellerstandRDWCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As VersturenTellerstandResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), VersturenTellerstandResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The v2 completion returns VersturenTellerstandResponseV2, which adds the nested
    ''' tellerstanddata block to the base fields.
    ''' </summary>
    Public Class VersturenTellerstandRDWv2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As VersturenTellerstandResponseV2
            Get
                ' Same guard as in the other classes: a failed or cancelled call throws here, and
                ' no cast is attempted.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), VersturenTellerstandResponseV2)
            End Get
        End Property
    End Class

End Namespace

Namespace VWE.ORV

    ''' <summary>
    ''' Each delegate pairs the sender with the typed args class of one operation. A handler written
    ''' for one operation's args therefore cannot be attached to another operation's event.
    ''' </summary>
    Public Delegate Sub AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompletedEventHandler(ByVal sender As Object, ByVal e As AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompletedEventArgs)
    Public Delegate Sub OpvragenV3CompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenV3CompletedEventArgs)
    Public Delegate Sub OpvragenVerslagOpnameVoorraadCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenVerslagOpnameVoorraadCompletedEventArgs)
    Public Delegate Sub OpvragenVrijwaringsbewijsV2CompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenVrijwaringsbewijsV2CompletedEventArgs)
    Public Delegate Sub RaadplegenInVoorraadOpTeNemenVoertuigCompletedEventHandler(ByVal sender As Object, ByVal e As RaadplegenInVoorraadOpTeNemenVoertuigCompletedEventArgs)
    Public Delegate Sub VersturenV3CompletedEventHandler(ByVal sender As Object, ByVal e As VersturenV3CompletedEventArgs)

    ''' <summary>
    ''' Each args class holds the outcome of one asynchronous call: the results array plus the
    ''' error, cancellation flag and userState. Those last three are passed to
    ''' AsyncCompletedEventArgs, whose UserState lets a handler match a completion to the call that
    ''' started it when several run at once.
    ''' </summary>
    Public Class AanmeldenBedrijfsvoorraadOpBasisVanEigenVoorraadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' The array is stored by reference, and only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        ''' <summary>
        ''' Being Friend, the constructor can only be called from inside this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        ''' <summary>
        ''' Before returning anything, Result calls RaiseExceptionIfNecessary. If Error is set, that
        ''' call throws a TargetInvocationException wrapping it, and if Cancelled is True it throws
        ''' InvalidOperationException. A handler should therefore check Error and Cancelled before
        ''' reading Result.
        ''' </summary>
        Public ReadOnly Property Result() As EigenVoorraadOutput
            Get
                Me.RaiseExceptionIfNecessary
                ' CType on element 0 has three outcomes: Nothing comes back as Nothing, an object
                ' of another type throws InvalidCastException, and an empty array throws
                ' IndexOutOfRangeException. For example, results = {x} with Error Nothing and
                ' Cancelled False returns x cast to EigenVoorraadOutput.
                Return CType(Me.results(0), EigenVoorraadOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class follows the same pattern as above, with the result typed as OpvragenOutputV3.
    ''' </summary>
    Public Class OpvragenV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenOutputV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenOutputV3)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class and OpvragenVrijwaringsbewijsV2CompletedEventArgs both yield
    ''' OpvragenDocumentDataOutput, so one routine can process either result once it has been read.
    ''' </summary>
    Public Class OpvragenVerslagOpnameVoorraadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenDocumentDataOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenDocumentDataOutput)
            End Get
        End Property
    End Class

    Public Class OpvragenVrijwaringsbewijsV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenDocumentDataOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenDocumentDataOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class follows the same pattern, yielding RaadplegingVoorraadOutput. That type has its
    ''' own small shape and is not derived from MessageOutputBase.
    ''' </summary>
    Public Class RaadplegenInVoorraadOpTeNemenVoertuigCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As RaadplegingVoorraadOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), RaadplegingVoorraadOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class follows the same pattern again, with the result typed as VersturenOutputV3.
    ''' </summary>
    Public Class VersturenV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As VersturenOutputV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), VersturenOutputV3)
            End Get
        End Property
    End Class

End Namespace

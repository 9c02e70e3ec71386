Namespace RDC.NAP

    ''' <summary>
    ''' Three delegates, one per asynchronous NAP operation, each paired with its CompletedEventArgs
    ''' class below.
    ''' </summary>
    Public Delegate Sub aanvragenWeblabelCompletedEventHandler(ByVal sender As Object, ByVal e As aanvragenWeblabelCompletedEventArgs)
    Public Delegate Sub opvoerenKilometerstandCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenKilometerstandCompletedEventArgs)
    Public Delegate Sub opvragenTellerRapportCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenTellerRapportCompletedEventArgs)

    ''' <summary>
    ''' Holds the outcome of an asynchronous aanvragenWeblabel call. The constructor is Friend, so
    ''' only this assembly creates it.
    ''' </summary>
    Public Class aanvragenWeblabelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Slot 0 holds the answer, and the other slots are never read.
        ''' </summary>
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        ''' <summary>
        ''' Result throws instead of returning when the call failed or was cancelled, so check Error
        ''' and Cancelled before reading it.
        ''' </summary>
        Public ReadOnly Property Result() As aanvragenWeblabelAntw
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), aanvragenWeblabelAntw)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for opvoerenKilometerstand. Result first rethrows any failure and then casts
    ''' slot 0.
    ''' </summary>
    Public Class opvoerenKilometerstandCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As opvoerenKilometerstandAntw
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), opvoerenKilometerstandAntw)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for opvragenTellerRapport.
    ''' </summary>
    Public Class opvragenTellerRapportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As opvragenTellerRapportAntw
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 holds any other type, this cast throws InvalidCastException.
                Return CType(Me.results(0), opvragenTellerRapportAntw)
            End Get
        End Property
    End Class

End Namespace

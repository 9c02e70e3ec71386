Namespace A2SP.ORB

    ''' <summary>
    ''' Handler signatures for the completion events of the ORB operations. Each receives the sender
    ''' and its matching event-args type.
    ''' </summary>
    Public Delegate Sub bedrijfsvoorraadbewijsOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As bedrijfsvoorraadbewijsOpvragenCompletedEventArgs)
    Public Delegate Sub berekenAantalHistorieEntriesCompletedEventHandler(ByVal sender As Object, ByVal e As berekenAantalHistorieEntriesCompletedEventArgs)
    Public Delegate Sub haalHistorieOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As haalHistorieOverzichtCompletedEventArgs)
    Public Delegate Sub opvoerenCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenCompletedEventArgs)
    Public Delegate Sub opvragenHistorieOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenHistorieOverzichtCompletedEventArgs)
    Public Delegate Sub tellerrapportOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As tellerrapportOpvragenCompletedEventArgs)
    Public Delegate Sub toonHistorieDetailCompletedEventHandler(ByVal sender As Object, ByVal e As toonHistorieDetailCompletedEventArgs)
    Public Delegate Sub vrijwaringsbewijsOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As vrijwaringsbewijsOpvragenCompletedEventArgs)

    ''' <summary>
    ''' Completion data for one asynchronous call. The base class keeps the error, the cancel flag
    ''' and the user state, and this class adds the raw result array.
    ''' </summary>
    Public Class bedrijfsvoorraadbewijsOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Holds the values the asynchronous call returned. Only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        ''' <summary>
        ''' Friend, so only code in this assembly can create it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As String
            Get
                ' Throws InvalidOperationException when the call was cancelled, or
                ' TargetInvocationException wrapping Error when it failed, so check Cancelled and
                ' Error before reading Result.
                Me.RaiseExceptionIfNecessary
                ' CType keeps Nothing as Nothing but throws InvalidCastException if element 0 is
                ' not a String.
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as above, for the counter report: the string in results(0) is exposed only
    ''' after the error and cancel check.
    ''' </summary>
    Public Class tellerrapportOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern again, for the indemnity proof: a cancelled or failed call throws on reading
    ''' Result instead of returning a value.
    ''' </summary>
    Public Class vrijwaringsbewijsOpvragenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

End Namespace

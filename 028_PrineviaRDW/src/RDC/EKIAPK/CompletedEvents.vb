Namespace RDC.EKIAPK

    ''' <summary>
    ''' There is one delegate per asynchronous operation, and each is paired with a matching
    ''' CompletedEventArgs type that carries that operation's answer.
    ''' </summary>
    Public Delegate Sub bevestigenSteekproefCompletedEventHandler(ByVal sender As Object, ByVal e As bevestigenSteekproefCompletedEventArgs)
    Public Delegate Sub opvoerenMeldingAfkeuringAPKCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenMeldingAfkeuringAPKCompletedEventArgs)
    Public Delegate Sub opvoerenMeldingGoedkeuringAPKCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenMeldingGoedkeuringAPKCompletedEventArgs)
    Public Delegate Sub opvragenAPKrapportCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenAPKrapportCompletedEventArgs)
    Public Delegate Sub opvragenKeuringsinstantieCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenKeuringsinstantieCompletedEventArgs)
    Public Delegate Sub opvragenKeurmeesterCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenKeurmeesterCompletedEventArgs)
    Public Delegate Sub opvragenMeldingAfkeuringCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenMeldingAfkeuringCompletedEventArgs)
    Public Delegate Sub opvragenMeldingGoedkeuringCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenMeldingGoedkeuringCompletedEventArgs)
    Public Delegate Sub opvragenOpenstaandeSteekproevenCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenOpenstaandeSteekproevenCompletedEventArgs)
    Public Delegate Sub opvragenTechnischeControlepuntenCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenTechnischeControlepuntenCompletedEventArgs)
    Public Delegate Sub opvragenTechnischeGegevensTbvKeuringsinstantieCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenTechnischeGegevensTbvKeuringsinstantieCompletedEventArgs)
    Public Delegate Sub wijzigenAdresKeurmeesterCompletedEventHandler(ByVal sender As Object, ByVal e As wijzigenAdresKeurmeesterCompletedEventArgs)
    Public Delegate Sub wijzigenPincodeCompletedEventHandler(ByVal sender As Object, ByVal e As wijzigenPincodeCompletedEventArgs)

    ''' <summary>
    ''' Holds the outcome of an asynchronous bevestigenSteekproef call. The constructor is Friend,
    ''' so only code in this assembly creates it.
    ''' </summary>
    Public Class bevestigenSteekproefCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Raw return values of the call. Only slot 0, the answer object, is read.
        ''' </summary>
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        ''' <summary>
        ''' Reading Result rethrows the call's outcome. RaiseExceptionIfNecessary throws
        ''' InvalidOperationException when Cancelled is True, and TargetInvocationException wrapping
        ''' Error when the call failed. Check Cancelled and Error before reading Result.
        ''' </summary>
        Public ReadOnly Property Result() As bevestigenSteekproefAntw
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 holds a different type, the cast throws InvalidCastException. A
                ' Nothing in slot 0 comes back as Nothing.
                Return CType(Me.results(0), bevestigenSteekproefAntw)
            End Get
        End Property
    End Class

End Namespace

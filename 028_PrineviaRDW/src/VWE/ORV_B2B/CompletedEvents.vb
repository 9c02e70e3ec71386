Namespace VWE.ORV_B2B

    ''' <summary>
    ''' There are nine delegates, one for each operation, and each is typed to its own args class,
    ''' so a handler signature fixes which operation it can serve.
    ''' </summary>
    Public Delegate Sub AanmeldenVoorraadOpBasisVanOverdrachtCompletedEventHandler(ByVal sender As Object, ByVal e As AanmeldenVoorraadOpBasisVanOverdrachtCompletedEventArgs)
    Public Delegate Sub IntrekkenOverdrachtDoorErkendBedrijfCompletedEventHandler(ByVal sender As Object, ByVal e As IntrekkenOverdrachtDoorErkendBedrijfCompletedEventArgs)
    Public Delegate Sub OpvragenOpenstaandeOverdrachtenVoorKoperCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenOpenstaandeOverdrachtenVoorKoperCompletedEventArgs)
    Public Delegate Sub OpvragenOpenstaandeOverdrachtenVoorVerkoperCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenOpenstaandeOverdrachtenVoorVerkoperCompletedEventArgs)
    Public Delegate Sub OpvragenOverdrachtVoorKoperCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenOverdrachtVoorKoperCompletedEventArgs)
    Public Delegate Sub OpvragenOverdrachtVoorVerkoperCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenOverdrachtVoorVerkoperCompletedEventArgs)
    Public Delegate Sub RaadplegenErkendBedrijfCompletedEventHandler(ByVal sender As Object, ByVal e As RaadplegenErkendBedrijfCompletedEventArgs)
    Public Delegate Sub RaadplegenOverdrachtDoorErkendBedrijfCompletedEventHandler(ByVal sender As Object, ByVal e As RaadplegenOverdrachtDoorErkendBedrijfCompletedEventArgs)
    Public Delegate Sub VastleggenOverdrachtDoorErkendBedrijfCompletedEventHandler(ByVal sender As Object, ByVal e As VastleggenOverdrachtDoorErkendBedrijfCompletedEventArgs)

    ''' <summary>
    ''' This class wraps the completion of one asynchronous call. The exception, cancellation flag
    ''' and userState go to AsyncCompletedEventArgs, where userState comes back as UserState to tell
    ''' overlapping calls apart. The results array is kept as passed.
    ''' </summary>
    Public Class AanmeldenVoorraadOpBasisVanOverdrachtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        ''' <summary>
        ''' The constructor is Friend, so instances can only be created inside this assembly,
        ''' normally when the call finishes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        ''' <summary>
        ''' Result runs RaiseExceptionIfNecessary first. If Error is set, it throws
        ''' TargetInvocationException with that error as InnerException. If Cancelled is True, it
        ''' throws InvalidOperationException even when results(0) holds an object.
        ''' </summary>
        Public ReadOnly Property Result() As OrvgegevensOutput
            Get
                Me.RaiseExceptionIfNecessary
                ' After those checks, only element 0 is cast. Nothing returns Nothing, a wrong
                ' type throws InvalidCastException, and an empty array throws
                ' IndexOutOfRangeException. For example, Error Nothing, Cancelled False and
                ' results = {o} return o as OrvgegevensOutput.
                Return CType(Me.results(0), OrvgegevensOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class yields OverdrachtgegevensOutput, as do
    ''' RaadplegenOverdrachtDoorErkendBedrijfCompletedEventArgs and
    ''' VastleggenOverdrachtDoorErkendBedrijfCompletedEventArgs. All three completions can therefore
    ''' share code that handles that output.
    ''' </summary>
    Public Class IntrekkenOverdrachtDoorErkendBedrijfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OverdrachtgegevensOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OverdrachtgegevensOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The buyer and seller variants of this query both return OpenstaandeOverdrachtenOutput and
    ''' differ only in which event they belong to.
    ''' </summary>
    Public Class OpvragenOpenstaandeOverdrachtenVoorKoperCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpenstaandeOverdrachtenOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpenstaandeOverdrachtenOutput)
            End Get
        End Property
    End Class

    Public Class OpvragenOpenstaandeOverdrachtenVoorVerkoperCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpenstaandeOverdrachtenOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpenstaandeOverdrachtenOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The two single-transfer queries, for buyer and for seller, share OpvragenOverdrachtOutput in
    ''' the same way.
    ''' </summary>
    Public Class OpvragenOverdrachtVoorKoperCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenOverdrachtOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenOverdrachtOutput)
            End Get
        End Property
    End Class

    Public Class OpvragenOverdrachtVoorVerkoperCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenOverdrachtOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenOverdrachtOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class yields ErkendBedrijfOutput. It is the only operation here with that result type.
    ''' </summary>
    Public Class RaadplegenErkendBedrijfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        ''' <summary>
        ''' As with every class in this file, reading Result on a failed or cancelled call throws,
        ''' so check Error and Cancelled first.
        ''' </summary>
        Public ReadOnly Property Result() As ErkendBedrijfOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ErkendBedrijfOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class follows the same pattern, returning OverdrachtgegevensOutput.
    ''' </summary>
    Public Class RaadplegenOverdrachtDoorErkendBedrijfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OverdrachtgegevensOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OverdrachtgegevensOutput)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class follows the same pattern, also returning OverdrachtgegevensOutput. Only the event
    ''' it is raised for distinguishes it from the previous one.
    ''' </summary>
    Public Class VastleggenOverdrachtDoorErkendBedrijfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OverdrachtgegevensOutput
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OverdrachtgegevensOutput)
            End Get
        End Property
    End Class

End Namespace

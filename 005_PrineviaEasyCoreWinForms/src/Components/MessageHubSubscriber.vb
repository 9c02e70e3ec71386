' Contract for objects that handle any event as a sender plus EventArgs.
Namespace Components
    Public Interface MessageHubSubscriber
        Sub HandleEvent(sender As Object, args As EventArgs)
    End Interface
End Namespace

Namespace RDC.BPM

    ''' <summary>
    ''' Signature for handlers of the asynchronous opvragenBpmGegevens completion event.
    ''' </summary>
    Public Delegate Sub opvragenBpmGegevensCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenBpmGegevensCompletedEventArgs)

End Namespace

Namespace RDC.NAPCheck

    ''' <summary>
    ''' Handler signature for when an asynchronous opvragenNAPBepaling call completes.
    ''' </summary>
    Public Delegate Sub opvragenNAPBepalingCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenNAPBepalingCompletedEventArgs)

End Namespace

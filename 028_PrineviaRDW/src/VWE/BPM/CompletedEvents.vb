Namespace VWE.BPM

    ''' <summary>
    ''' Handler signatures for three completion events, each taking the sender and its own
    ''' CompletedEventArgs type; the Complete and plain Doorverkoop calls get separate delegates and
    ''' argument types.
    ''' </summary>
    Public Delegate Sub getBPMDoorverkoopCompleteCompletedEventHandler(ByVal sender As Object, ByVal e As getBPMDoorverkoopCompleteCompletedEventArgs)
    Public Delegate Sub getBPMDoorverkoopCompletedEventHandler(ByVal sender As Object, ByVal e As getBPMDoorverkoopCompletedEventArgs)
    Public Delegate Sub getIsBPMTeruggaafMogelijkCompletedEventHandler(ByVal sender As Object, ByVal e As getIsBPMTeruggaafMogelijkCompletedEventArgs)

End Namespace

Namespace RDC.DVS

    ''' <summary>
    ''' Handler signature for when an asynchronous documentVerificatieSysteem call completes.
    ''' </summary>
    Public Delegate Sub documentVerificatieSysteemCompletedEventHandler(ByVal sender As Object, ByVal e As documentVerificatieSysteemCompletedEventArgs)

End Namespace

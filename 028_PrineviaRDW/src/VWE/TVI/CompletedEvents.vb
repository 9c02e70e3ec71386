Namespace VWE.TVI

    ''' <summary>
    ''' Handler signatures for the completion events of the asynchronous TVI calls; each gets the
    ''' sender and the CompletedEventArgs that carries that call's result.
    ''' </summary>
    Public Delegate Sub GetTVIExtendedCompletedEventHandler(ByVal sender As Object, ByVal e As GetTVIExtendedCompletedEventArgs)
    Public Delegate Sub GetTVIExtendedV2CompletedEventHandler(ByVal sender As Object, ByVal e As GetTVIExtendedV2CompletedEventArgs)
    Public Delegate Sub GetTVIKentekenStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetTVIKentekenStatusCompletedEventArgs)
    Public Delegate Sub GetTVISimpleCompletedEventHandler(ByVal sender As Object, ByVal e As GetTVISimpleCompletedEventArgs)

End Namespace

Namespace VWE.EDD

    ''' <summary>
    ''' Handler signatures for six completion events, each pairing the sender with its own
    ''' CompletedEventArgs type. The V2 and V3 variants of Opvragen and Versturen have separate
    ''' delegates, so a handler written for one version cannot be attached where the other is
    ''' expected.
    ''' </summary>
    Public Delegate Sub OpvragenV2CompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenV2CompletedEventArgs)
    Public Delegate Sub OpvragenV3CompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenV3CompletedEventArgs)
    Public Delegate Sub OpvragenVrijwaringsbewijsCompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenVrijwaringsbewijsCompletedEventArgs)
    Public Delegate Sub UpdateTransactieMetWOKStatusCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateTransactieMetWOKStatusCompletedEventArgs)
    Public Delegate Sub VersturenV2CompletedEventHandler(ByVal sender As Object, ByVal e As VersturenV2CompletedEventArgs)
    Public Delegate Sub VersturenV3CompletedEventHandler(ByVal sender As Object, ByVal e As VersturenV3CompletedEventArgs)

End Namespace

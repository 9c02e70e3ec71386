Namespace A2SP.ORV

    ''' <summary>
    ''' Handler signatures for the completion events of the ORV operations. Each takes the sender
    ''' and the matching CompletedEventArgs, whose Result should be read only after checking Error
    ''' and Cancelled.
    ''' </summary>
    Public Delegate Sub opvoerenCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenCompletedEventArgs)
    Public Delegate Sub opvragenHistorieOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenHistorieOverzichtCompletedEventArgs)
    Public Delegate Sub raadpleegVoertuigCompletedEventHandler(ByVal sender As Object, ByVal e As raadpleegVoertuigCompletedEventArgs)
    Public Delegate Sub tellerrapportOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As tellerrapportOpvragenCompletedEventArgs)
    Public Delegate Sub toonHistorieDetailCompletedEventHandler(ByVal sender As Object, ByVal e As toonHistorieDetailCompletedEventArgs)
    Public Delegate Sub voorraadbewijsOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As voorraadbewijsOpvragenCompletedEventArgs)
    Public Delegate Sub vrijwaringsbewijsOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As vrijwaringsbewijsOpvragenCompletedEventArgs)
    ''' <summary>
    ''' Separate from the previous handler so each can carry its own event-args type.
    ''' </summary>
    Public Delegate Sub vrijwaringsbewijsOpvragenKentekenCompletedEventHandler(ByVal sender As Object, ByVal e As vrijwaringsbewijsOpvragenKentekenCompletedEventArgs)

End Namespace

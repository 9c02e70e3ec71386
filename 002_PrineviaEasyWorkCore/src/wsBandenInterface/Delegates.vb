' The SOAP proxy's completion delegates, one per operation.
Namespace wsBandenInterface

    ''' <summary>
    ''' Each delegate takes the sender plus a CompletedEventArgs type named after its own operation,
    ''' e.g. GetBandenCompletedEventArgs for GetBanden, so a handler written for one operation's
    ''' event does not match another's.
    ''' </summary>
    Public Delegate Sub GetAlleBreedtesCompletedEventHandler(ByVal sender As Object, ByVal e As GetAlleBreedtesCompletedEventArgs)
    Public Delegate Sub GetAlleCategorienCompletedEventHandler(ByVal sender As Object, ByVal e As GetAlleCategorienCompletedEventArgs)
    Public Delegate Sub GetAlleDiametersCompletedEventHandler(ByVal sender As Object, ByVal e As GetAlleDiametersCompletedEventArgs)
    Public Delegate Sub GetAlleFabrikantenCompletedEventHandler(ByVal sender As Object, ByVal e As GetAlleFabrikantenCompletedEventArgs)
    Public Delegate Sub GetAlleSnelheidsaanduidingenCompletedEventHandler(ByVal sender As Object, ByVal e As GetAlleSnelheidsaanduidingenCompletedEventArgs)
    Public Delegate Sub GetAlleVerhoudingenCompletedEventHandler(ByVal sender As Object, ByVal e As GetAlleVerhoudingenCompletedEventArgs)
    Public Delegate Sub GetBandenCompletedEventHandler(ByVal sender As Object, ByVal e As GetBandenCompletedEventArgs)
    ''' <summary>
    ''' GetBanden and GetBandenEx are separate operations with their own argument types, so a
    ''' handler for one cannot be attached to the other's completion.
    ''' </summary>
    Public Delegate Sub GetBandenExCompletedEventHandler(ByVal sender As Object, ByVal e As GetBandenExCompletedEventArgs)
    Public Delegate Sub GetFilialenCompletedEventHandler(ByVal sender As Object, ByVal e As GetFilialenCompletedEventArgs)
    Public Delegate Sub GetKlantNrCompletedEventHandler(ByVal sender As Object, ByVal e As GetKlantNrCompletedEventArgs)

End Namespace

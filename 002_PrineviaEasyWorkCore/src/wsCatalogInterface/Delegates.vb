' The SOAP proxy's completion delegates, one per operation.
Namespace wsCatalogInterface

    ''' <summary>
    ''' ClearBasket and GetItemsFile complete with the plain AsyncCompletedEventArgs, so no result
    ''' comes back, only error, cancellation and user state.
    ''' </summary>
    Public Delegate Sub ClearBasketCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub GetBasketCompletedEventHandler(ByVal sender As Object, ByVal e As GetBasketCompletedEventArgs)
    Public Delegate Sub GetCatalogURLCompletedEventHandler(ByVal sender As Object, ByVal e As GetCatalogURLCompletedEventArgs)
    Public Delegate Sub GetItemsFileCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

End Namespace

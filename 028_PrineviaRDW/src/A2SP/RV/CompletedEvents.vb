Namespace A2SP.RV

    ''' <summary>
    ''' The handler shape for completion of the vehicle lookup.
    ''' </summary>
    Public Delegate Sub raadpleegVoertuigCompletedEventHandler(ByVal sender As Object, ByVal e As raadpleegVoertuigCompletedEventArgs)

End Namespace

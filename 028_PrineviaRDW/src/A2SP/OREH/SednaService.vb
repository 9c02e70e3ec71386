' Declares four completion handler delegates whose names match those in the ORAD namespace. Here
' they are distinct types, each taking the sender and the OREH args type of the same stem.
Namespace A2SP.OREH

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub berekenAantalHistorieEntriesCompletedEventHandler(ByVal sender As Object, ByVal e As berekenAantalHistorieEntriesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub haalHistorieOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As haalHistorieOverzichtCompletedEventArgs)

    ''' <summary>
    ''' Its args type resolves within this namespace, not ORAD's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvoerenCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub toonHistorieDetailCompletedEventHandler(ByVal sender As Object, ByVal e As toonHistorieDetailCompletedEventArgs)

End Namespace

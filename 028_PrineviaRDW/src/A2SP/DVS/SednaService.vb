' Declares the controleren completion handler delegate: sender plus typed args.
Namespace A2SP.DVS

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub controlerenCompletedEventHandler(ByVal sender As Object, ByVal e As controlerenCompletedEventArgs)

End Namespace

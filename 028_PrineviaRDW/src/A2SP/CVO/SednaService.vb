' Declares the maakFormulier completion handler delegate: sender plus typed args.
Namespace A2SP.CVO

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub maakFormulierCompletedEventHandler(ByVal sender As Object, ByVal e As maakFormulierCompletedEventArgs)

End Namespace

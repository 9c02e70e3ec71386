' Declares six completion handler delegates for this namespace. Each takes the sender and an args
' object typed to one operation, so handlers for the controleren, raadplegen, registreren and the
' three historie operations stay distinct types.
Namespace A2SP.OKR

    ''' <summary>
    ''' The DVS namespace also declares a controlerenCompletedEventHandler. Only the namespace keeps
    ''' the two apart, so code importing both must qualify the name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub controlerenCompletedEventHandler(ByVal sender As Object, ByVal e As controlerenCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieBerekenAantalRegistrerenEntriesCompletedEventHandler(ByVal sender As Object, ByVal e As historieBerekenAantalRegistrerenEntriesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieHaalRegisterenOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As historieHaalRegisterenOverzichtCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieToonRegistrerenDetailCompletedEventHandler(ByVal sender As Object, ByVal e As historieToonRegistrerenDetailCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub raadplegenCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenCompletedEventArgs)

    ''' <summary>
    ''' registreren completes separately from its historie counterparts. Each uses its own args
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub registrerenCompletedEventHandler(ByVal sender As Object, ByVal e As registrerenCompletedEventArgs)

End Namespace

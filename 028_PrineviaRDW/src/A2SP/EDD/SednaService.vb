Option Strict On
Option Explicit On


Namespace A2SP.EDD
    
    Partial Public Class SednaService
        
        ''' <summary>
        ''' historieLeesOverzichtCompleted and the other events of this class are instance events.
        ''' Each SednaService object therefore keeps its own handler list, and handlers added to one
        ''' instance are not called for another.
        ''' </summary>
        Public Event historieLeesOverzichtCompleted As historieLeesOverzichtCompletedEventHandler
        
        ''' <summary>
        ''' historieLeesDetailSimpelObjectResponse, extended in Historiespecial.vb, reads its
        ''' payload as JSON text inside an XML element.
        ''' </summary>
        Public Event historieLeesDetailSimpelObjectCompleted As historieLeesDetailSimpelObjectCompletedEventHandler
        
        Public Event historieLeesDetailComplexObjectCompleted As historieLeesDetailComplexObjectCompletedEventHandler
        
        ''' <summary>
        ''' historieLeesDetailJsonCompleted is a separate event from
        ''' historieLeesDetailSimpelObjectCompleted and historieLeesDetailComplexObjectCompleted. A
        ''' handler attached to one is not called when another is raised.
        ''' </summary>
        Public Event historieLeesDetailJsonCompleted As historieLeesDetailJsonCompletedEventHandler
        
        Public Event historieLeesAantalCompleted As historieLeesAantalCompletedEventHandler
        
        Public Event opgaveKentekenUitvoerverklaringCompleted As opgaveKentekenUitvoerverklaringCompletedEventHandler
    End Class
    
    ''' <summary>
    ''' Each of these six handler types is paired with one event of SednaService above, so a
    ''' signature change touches only that class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieLeesAantalCompletedEventHandler(ByVal sender As Object, ByVal e As historieLeesAantalCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieLeesDetailComplexObjectCompletedEventHandler(ByVal sender As Object, ByVal e As historieLeesDetailComplexObjectCompletedEventArgs)
    
    ''' <summary>
    ''' Because e is typed per operation, a handler reads its results through the members of
    ''' historieLeesDetailJsonCompletedEventArgs. Changing that class's members breaks every handler
    ''' that uses them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieLeesDetailJsonCompletedEventHandler(ByVal sender As Object, ByVal e As historieLeesDetailJsonCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieLeesDetailSimpelObjectCompletedEventHandler(ByVal sender As Object, ByVal e As historieLeesDetailSimpelObjectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub historieLeesOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As historieLeesOverzichtCompletedEventArgs)
    
    ''' <summary>
    ''' These delegates are Public, so code outside this assembly can declare handlers of these
    ''' types. Renaming or re-signing one breaks such code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opgaveKentekenUitvoerverklaringCompletedEventHandler(ByVal sender As Object, ByVal e As opgaveKentekenUitvoerverklaringCompletedEventArgs)
    
End Namespace

Option Strict On
Option Explicit On


Namespace A2SP.B2B
    
    Partial Public Class SednaService
        
        ''' <summary>
        ''' Each event has a handler type with the same stem declared below in this namespace.
        ''' </summary>
        Public Event vrijwaringsbewijsOpvragenCompleted As vrijwaringsbewijsOpvragenCompletedEventHandler
        
        ''' <summary>
        ''' Inside this namespace block, the unqualified zoekenCompletedEventHandler binds to the
        ''' B2B type declared below, because a type in the current namespace takes precedence over
        ''' any imported namespace.
        ''' </summary>
        Public Event zoekenCompleted As zoekenCompletedEventHandler
        
        Public Event detailsOpvragenCompleted As detailsOpvragenCompletedEventHandler
        
        Public Event lijstOpvragenCompleted As lijstOpvragenCompletedEventHandler
        
        Public Event raadplegenBedrijfsnaamCompleted As raadplegenBedrijfsnaamCompletedEventHandler
        
        Public Event raadplegenCompleted As raadplegenCompletedEventHandler
        
        Public Event raadplegenOpstVerkoperCompleted As raadplegenOpstVerkoperCompletedEventHandler
        
        Public Event raadplegenOpstKoperCompleted As raadplegenOpstKoperCompletedEventHandler
        
        ''' <summary>
        ''' A class that holds a WithEvents field of SednaService can bind a method to
        ''' intrekkenCompleted or any other event here with Handles. VB relaxed delegates also let
        ''' that method omit both parameters when it does not need them.
        ''' </summary>
        Public Event intrekkenCompleted As intrekkenCompletedEventHandler
        
        ''' <summary>
        ''' Each event keeps a multicast list of handlers. Attaching the same handler twice makes it
        ''' run twice per raise, and each RemoveHandler call removes only one occurrence.
        ''' </summary>
        Public Event vastleggenCompleted As vastleggenCompletedEventHandler
        
        Public Event raadplegenRecenteKopersCompleted As raadplegenRecenteKopersCompletedEventHandler
    End Class
    
    ''' <summary>
    ''' These handler types belong to the B2B namespace. zoeken also matches a name in APK and
    ''' raadplegen one in OKR, but those are distinct types and do not convert into each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub detailsOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As detailsOpvragenCompletedEventArgs)
    
    ''' <summary>
    ''' Every delegate here declares sender As Object. A handler that needs the service instance
    ''' must cast sender with DirectCast or TryCast, since Option Strict On rules out late binding
    ''' on it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub intrekkenCompletedEventHandler(ByVal sender As Object, ByVal e As intrekkenCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub lijstOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As lijstOpvragenCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub raadplegenBedrijfsnaamCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenBedrijfsnaamCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub raadplegenCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenCompletedEventArgs)
    
    ''' <summary>
    ''' The Koper and Verkoper handler types differ only in their EventArgs class. A method written
    ''' for one cannot be attached to the other unless it declares e as Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub raadplegenOpstKoperCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenOpstKoperCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub raadplegenOpstVerkoperCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenOpstVerkoperCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub raadplegenRecenteKopersCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenRecenteKopersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub vastleggenCompletedEventHandler(ByVal sender As Object, ByVal e As vastleggenCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub vrijwaringsbewijsOpvragenCompletedEventHandler(ByVal sender As Object, ByVal e As vrijwaringsbewijsOpvragenCompletedEventArgs)
    
    ''' <summary>
    ''' This is distinct from Prinevia.RDW.A2SP.APK.zoekenCompletedEventHandler. With both
    ''' namespaces imported, an unqualified name is ambiguous.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub zoekenCompletedEventHandler(ByVal sender As Object, ByVal e As zoekenCompletedEventArgs)

End Namespace

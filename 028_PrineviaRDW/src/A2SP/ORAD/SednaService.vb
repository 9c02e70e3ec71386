' Adds four completion events to the ORAD SednaService and declares their handler delegates in the
' same file, so each event name pairs with the delegate of the same stem. Each delegate takes the
' sender and an args object typed to one operation.
Option Strict On
Option Explicit On


Namespace A2SP.ORAD
    
    Partial Public Class SednaService
        
        Public Event opvoerenCompleted As opvoerenCompletedEventHandler
        
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler
        
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
    End Class
    
    ''' <summary>
    ''' The OREH namespace declares delegates with these same four names. They are separate types,
    ''' so references must be namespace-qualified wherever both namespaces are imported.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub berekenAantalHistorieEntriesCompletedEventHandler(ByVal sender As Object, ByVal e As berekenAantalHistorieEntriesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub haalHistorieOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As haalHistorieOverzichtCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvoerenCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub toonHistorieDetailCompletedEventHandler(ByVal sender As Object, ByVal e As toonHistorieDetailCompletedEventArgs)
    
End Namespace

Option Strict On
Option Explicit On


Namespace A2SP.APK
    
    Partial Public Class SednaSteekproefService
        
        ''' <summary>
        ''' SednaGebrekenService declares these same six events and uses the handler types below.
        ''' </summary>
        Public Event controleerSteekproefCompleted As controleerSteekproefCompletedEventHandler
        
        ''' <summary>
        ''' bevestigSteekproefCompleted, like every event in this class, can be raised only by code
        ''' inside SednaSteekproefService, because VB limits RaiseEvent to the declaring class.
        ''' Raising an event that has no subscribers does nothing, so a caller that never attaches a
        ''' handler gets no notification and no error.
        ''' </summary>
        Public Event bevestigSteekproefCompleted As bevestigSteekproefCompletedEventHandler
        
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
        
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler
        
        ''' <summary>
        ''' Handlers attached to opvragenSteekproefCompleted run one after another in the order they
        ''' were added. If one handler throws, the remaining handlers are skipped for that raise.
        ''' </summary>
        Public Event opvragenSteekproefCompleted As opvragenSteekproefCompletedEventHandler
    End Class
    
    ''' <summary>
    ''' The berekenAantalHistorieEntries, haalHistorieOverzicht and toonHistorieDetail handler names
    ''' also appear in ORAD, OREH and ORV as unrelated types. Qualify them by namespace when several
    ''' are imported.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub berekenAantalHistorieEntriesCompletedEventHandler(ByVal sender As Object, ByVal e As berekenAantalHistorieEntriesCompletedEventArgs)
    
    ''' <summary>
    ''' The e parameter is typed as its own EventArgs class. Under Option Strict On, a method
    ''' attached with AddressOf must therefore declare e as that class or as a wider type such as
    ''' Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub bevestigSteekproefCompletedEventHandler(ByVal sender As Object, ByVal e As bevestigSteekproefCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub controleerSteekproefCompletedEventHandler(ByVal sender As Object, ByVal e As controleerSteekproefCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub haalHistorieOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As haalHistorieOverzichtCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvragenSteekproefCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenSteekproefCompletedEventArgs)
    
    ''' <summary>
    ''' GeneratedCodeAttribute only labels the delegate for tools. It has no effect on how these
    ''' events are raised or handled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub toonHistorieDetailCompletedEventHandler(ByVal sender As Object, ByVal e As toonHistorieDetailCompletedEventArgs)
    
End Namespace

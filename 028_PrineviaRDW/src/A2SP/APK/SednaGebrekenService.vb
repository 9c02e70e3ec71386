' Adds to the SednaGebrekenService partial class one completion event per asynchronous operation.
' Each event is typed by a handler delegate that passes the sender and an args object for that
' operation. This file declares only the opvragenGebrekenlijst delegate. The delegates for the
' Keurmeester, Keuringsinstantie, Goedkeur, Afkeur, aanvraagRapport and zoeken events are declared
' with SednaService in the same namespace.
Option Strict On
Option Explicit On


Namespace A2SP.APK
    
    Partial Public Class SednaGebrekenService
        
        Public Event opvragenGebrekenlijstCompleted As opvragenGebrekenlijstCompletedEventHandler
        
        Public Event controleerSteekproefCompleted As controleerSteekproefCompletedEventHandler
        
        Public Event bevestigSteekproefCompleted As bevestigSteekproefCompletedEventHandler
        
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
        
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        Public Event toonHistorieDetailCompleted As toonHistorieDetailCompletedEventHandler
        
        Public Event opvragenSteekproefCompleted As opvragenSteekproefCompletedEventHandler
        
        ''' <summary>
        ''' From here through opvoerenAfkeur, each event shares its handler type with SednaService.
        ''' Changing one of those delegates therefore changes both classes.
        ''' </summary>
        Public Event opvragenKeurmeesterGegevensCompleted As opvragenKeurmeesterGegevensCompletedEventHandler
        
        Public Event wijzigenKeurmeesterGegevensCompleted As wijzigenKeurmeesterGegevensCompletedEventHandler
        
        Public Event wijzigenKeurmeesterPincodeCompleted As wijzigenKeurmeesterPincodeCompletedEventHandler
        
        Public Event opvragenKeuringsinstantieGegevensCompleted As opvragenKeuringsinstantieGegevensCompletedEventHandler
        
        Public Event opvragenGoedkeurCompleted As opvragenGoedkeurCompletedEventHandler
        
        Public Event opvragenAfkeurCompleted As opvragenAfkeurCompletedEventHandler
        
        Public Event aanvraagRapportCompleted As aanvraagRapportCompletedEventHandler
        
        Public Event zoekenCompleted As zoekenCompletedEventHandler
        
        Public Event opvoerenGoedkeurCompleted As opvoerenGoedkeurCompletedEventHandler
        
        Public Event opvoerenAfkeurCompleted As opvoerenAfkeurCompletedEventHandler
    End Class
    
    ''' <summary>
    ''' Handlers receive the sender and an opvragenGebrekenlijstCompletedEventArgs, so one handler
    ''' cannot be mixed up with another operation's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvragenGebrekenlijstCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenGebrekenlijstCompletedEventArgs)
    
End Namespace

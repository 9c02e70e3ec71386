' Declares the ten completion events of the SednaService partial class and the ten handler
' delegates that type them. Each event pairs with the delegate of the same operation name. Each
' delegate takes the sender and an args object specific to that operation. The delegates sit at
' namespace level, so SednaGebrekenService in the same namespace reuses all ten for its own events
' of the same names.
Option Strict On
Option Explicit On


Namespace A2SP.APK
    
    Partial Public Class SednaService
        
        ''' <summary>
        ''' Every event declared here has a same-named counterpart in SednaGebrekenService, which
        ''' adds further events of its own.
        ''' </summary>
        Public Event opvragenKeuringsinstantieGegevensCompleted As opvragenKeuringsinstantieGegevensCompletedEventHandler

        Public Event opvragenKeurmeesterGegevensCompleted As opvragenKeurmeesterGegevensCompletedEventHandler

        Public Event wijzigenKeurmeesterGegevensCompleted As wijzigenKeurmeesterGegevensCompletedEventHandler

        Public Event wijzigenKeurmeesterPincodeCompleted As wijzigenKeurmeesterPincodeCompletedEventHandler
           
        Public Event zoekenCompleted As zoekenCompletedEventHandler

        Public Event opvoerenGoedkeurCompleted As opvoerenGoedkeurCompletedEventHandler

        Public Event opvoerenAfkeurCompleted As opvoerenAfkeurCompletedEventHandler

        Public Event opvragenAfkeurCompleted As opvragenAfkeurCompletedEventHandler

        Public Event opvragenGoedkeurCompleted As opvragenGoedkeurCompletedEventHandler

        Public Event aanvraagRapportCompleted As aanvraagRapportCompletedEventHandler

    End Class
    
    ''' <summary>
    ''' Renaming or changing the signature of any delegate in this file breaks both SednaService and
    ''' SednaGebrekenService, because each declares an event of that type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub aanvraagRapportCompletedEventHandler(ByVal sender As Object, ByVal e As aanvraagRapportCompletedEventArgs)
    
    ''' <summary>
    ''' All these delegates have the same shape, sender plus args, and differ only in the args type.
    ''' That difference is what gives each handler the typed result of exactly one operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvoerenAfkeurCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenAfkeurCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvoerenGoedkeurCompletedEventHandler(ByVal sender As Object, ByVal e As opvoerenGoedkeurCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvragenAfkeurCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenAfkeurCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvragenGoedkeurCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenGoedkeurCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvragenKeuringsinstantieGegevensCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenKeuringsinstantieGegevensCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvragenKeurmeesterGegevensCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenKeurmeesterGegevensCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub wijzigenKeurmeesterGegevensCompletedEventHandler(ByVal sender As Object, ByVal e As wijzigenKeurmeesterGegevensCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub wijzigenKeurmeesterPincodeCompletedEventHandler(ByVal sender As Object, ByVal e As wijzigenKeurmeesterPincodeCompletedEventArgs)
    
    ''' <summary>
    ''' zoeken gets its own args type too. Both services declare a zoekenCompleted event of this
    ''' delegate type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub zoekenCompletedEventHandler(ByVal sender As Object, ByVal e As zoekenCompletedEventArgs)


End Namespace

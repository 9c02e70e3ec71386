Option Strict On
Option Explicit On


Namespace A2SP.ORV
    
    Partial Public Class SednaService
        
        ''' <summary>
        ''' This namespace declares only these two events and their handler types, unlike ORAD and
        ''' OREH.
        ''' </summary>
        Public Event haalHistorieOverzichtCompleted As haalHistorieOverzichtCompletedEventHandler
        
        ''' <summary>
        ''' One method declared with sender As Object and e As Object can be attached both to this
        ''' event and to the APK event of the same name. Widening delegate relaxation accepts both
        ''' EventArgs classes, even though the two handler types are distinct and do not convert
        ''' into each other.
        ''' </summary>
        Public Event berekenAantalHistorieEntriesCompleted As berekenAantalHistorieEntriesCompletedEventHandler
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub berekenAantalHistorieEntriesCompletedEventHandler(ByVal sender As Object, ByVal e As berekenAantalHistorieEntriesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    Public Delegate Sub haalHistorieOverzichtCompletedEventHandler(ByVal sender As Object, ByVal e As haalHistorieOverzichtCompletedEventArgs)
    
End Namespace

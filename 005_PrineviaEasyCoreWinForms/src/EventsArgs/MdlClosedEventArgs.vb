' Event data carrying a DialogResult, which stays None until a handler or raiser sets it.
Namespace EventsArgs
Public Class MdlClosedEventArgs
Inherits System.EventArgs
Public Sub New()
End Sub
Private _DialogResult As DialogResult = DialogResult.None
Public Property DialogResult As DialogResult
    Get
        Return _DialogResult
    End Get
    Set(value As DialogResult)
        _DialogResult = value
    End Set
End Property
End Class
End Namespace

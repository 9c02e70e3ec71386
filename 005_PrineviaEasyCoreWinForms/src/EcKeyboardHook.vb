''' <summary>
''' Catches key presses sent to this application's windows (a message filter) and raises KeyDown
''' until Unhook; a handled key is not passed on.
''' </summary>
Public Class EcKeyboardHook
    Implements IMessageFilter

    Public Event KeyDown(Key As Keys, ByRef handled As Boolean)

    Public Sub New()
        Application.AddMessageFilter(Me)
    End Sub

    Public Sub Unhook()
        Application.RemoveMessageFilter(Me)
    End Sub

    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Dim handled As Boolean = False
        If m.Msg = &H100 OrElse m.Msg = &H104 Then RaiseEvent KeyDown(CType(m.WParam.ToInt32, Keys), handled)
        Return handled
    End Function
End Class

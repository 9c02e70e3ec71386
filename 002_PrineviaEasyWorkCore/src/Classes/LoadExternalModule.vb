' Carries the settings for loading a module by ID; the constructor defaults to hiding the tab
' automatically and taking focus, with no extra data.
Namespace Classes
Public Class LoadExternalModule

    Public Sub New()
        ModuleID = 0
        AutoHideTab = True
        SetFocus = True
        ExtraData = Nothing
    End Sub

    Public Property ModuleID As Integer
    Public Property AutoHideTab As Boolean
    Public Property SetFocus As Boolean
    Public Property ExtraData As Object

End Class
End Namespace

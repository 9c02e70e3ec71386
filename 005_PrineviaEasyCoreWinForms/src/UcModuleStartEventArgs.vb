''' <summary>
''' Holds a module name and arguments; ToString joins them by a space, trimmed.
''' </summary>
Public Class UcModuleStartEventArgs
    Inherits EventArgs

    Public Property ModuleNaam As String
    Public Property ModuleArgumenten As String

    Public Overrides Function ToString() As String
        Return (ModuleNaam & " " & ModuleArgumenten).Trim
    End Function
End Class

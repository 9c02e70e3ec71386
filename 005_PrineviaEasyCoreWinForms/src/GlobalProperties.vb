''' <summary>
''' Holds one process-wide flag, BlockSetLastEditor, false by default.
''' </summary>
Public Class GlobalProperties

    Public Shared Property BlockSetLastEditor As Boolean = False

End Class

Namespace Utils

Public Class GarbageMan
    ''' <summary>
    ''' Only this class can assign it; Nothing until then.
    ''' </summary>
    Public Shared ReadOnly Property LastExecution As Date?
    Public Shared Property ExecutionTimeout As Integer = 1      'Default is 1 seconds
    Public Shared Property CollectAlways As Boolean = False     'Default is once only

    Public Shared Sub Collect()

    End Sub
End Class

End Namespace

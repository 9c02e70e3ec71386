''' <summary>
''' Helpers shared by the web response classes.
''' </summary>
Public Class IxnotiaShared

    Public Shared Function GetDelimitedString(ByVal delimiter As String, ByVal items() As Object) As String
        Return String.Join(delimiter, items.AsEnumerable())
    End Function

End Class

''' <summary>
''' A command and its parameter, as GetCommandAndParamFromString splits "COMMAND:parameter".
''' </summary>
Public Class CommandAndValue
    Public Property Command As String
    Public Property Parameter As String
End Class

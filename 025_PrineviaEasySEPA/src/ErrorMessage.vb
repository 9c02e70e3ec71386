''' <summary>
''' Result of a SEPA call: ErrorCode 0 means no error, e holds the message.
''' </summary>
Public Class ErrorMessage
    Public Property ErrorCode As Integer
    Public Property e As String = ""
End Class

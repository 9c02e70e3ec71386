''' <summary>
''' Error reply body holding type, title, numeric status, detail, trace id and a list of
''' code-and-description entries.
''' </summary>
Public Class ROB_ErrorResponse

  Public Property type As String
  Public Property title As String
  Public Property status As Integer
  Public Property detail As String
  Public Property traceId As String
  Public Property errors As List(Of _Error)

  Public Class _Error
    Public Property code As String
    Public Property description As String
  End Class

End Class

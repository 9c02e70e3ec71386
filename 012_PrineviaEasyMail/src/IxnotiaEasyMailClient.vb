''' <summary>
''' The SMTP server settings that IxnotiaEasyMailMessage.Send uses. A port of 0 keeps the SmtpClient default.
''' </summary>
Public Class IxnotiaEasyMailClient

    Public Property SmtpServer As String
    Public Property SmtpPort As Integer
    Public Property EnableSSL As Boolean
    Public Property Username As String
    Public Property Password As String
    Public Property Domain As String

End Class

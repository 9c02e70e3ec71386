''' <summary>
''' Holds an API key as a public constant that callers read through the class name.
''' </summary>
Public Class Constants
    Public Const CloudKentekenDataApiKey As String = "YOUR_API_KEY"
End Class

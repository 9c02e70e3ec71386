''' <summary>
''' One address with an optional display name.
''' </summary>
Public Class IxnotiaEasyMailAddress

    Private m_address As String

    Public Property Address As String
        Get
            Return m_address
        End Get
        Set(value As String)
            ' Surrounding spaces are trimmed. Nothing and "" are stored as given.
            m_address = If(String.IsNullOrEmpty(value), value, value.Trim())
        End Set
    End Property

    Public Property DisplayName As String

End Class

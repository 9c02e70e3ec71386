''' <summary>
''' Holds one mail address with an optional display name, which EwMailClient turns into a MimeKit
''' mailbox. The setter trims any non-empty address, so surrounding spaces are dropped before
''' sending.
''' </summary>
Public Class EwMailAddress

    Private m_address As String
    Private m_displayName As String

    Public Property Address() As String
        Get
            Return m_address
        End Get
        Set(ByVal pAddress As String)
            If (Not String.IsNullOrEmpty(pAddress)) Then
                m_address = pAddress.Trim()
            Else
                m_address = pAddress
            End If
        End Set
    End Property

    Public Property DisplayName() As String
        Get
            Return m_displayName
        End Get
        Set(ByVal pDisplayName As String)
            m_displayName = pDisplayName
        End Set
    End Property

End Class

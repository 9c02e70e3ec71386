''' <summary>
''' Carries one attachment as a file name plus its raw bytes, which EwMailClient adds to the
''' outgoing message under that name.
''' </summary>
Public Class EwMailAttachment

    Private m_fileName As String
    Private m_fileBytes As Byte()

    Public Property FileName() As String
        Get
            Return m_fileName
        End Get
        Set(ByVal pFileName As String)
            m_fileName = pFileName
        End Set
    End Property

    Public Property FileBytes() As Byte()
        Get
            Return m_fileBytes
        End Get
        Set(ByVal pFileBytes As Byte())
            m_fileBytes = pFileBytes
        End Set
    End Property

    ''' <summary>
    ''' Only the name is checked here; null or empty bytes still count as valid.
    ''' </summary>
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return Not String.IsNullOrEmpty(m_fileName)
        End Get
    End Property

End Class

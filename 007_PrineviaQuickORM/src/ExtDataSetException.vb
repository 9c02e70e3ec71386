''' <summary>
''' Carries an ExtDataSetExceptionCode beside the usual message and optional inner exception, so a
''' handler can branch on Code rather than on message text.
''' </summary>
Public Class ExtDataSetException
    Inherits Exception

    ''' <summary>
    ''' Stays Unknown when one of the two message-only constructors is used; only the constructors
    ''' that take a code overwrite it.
    ''' </summary>
    Private m_code As ExtDataSetExceptionCode = ExtDataSetExceptionCode.Unknown

    Public ReadOnly Property Code() As ExtDataSetExceptionCode
        Get
            Return m_code
        End Get
    End Property

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    Public Sub New(ByVal code As ExtDataSetExceptionCode, _
                   ByVal message As String)
        MyBase.New(message)
        m_code = code

    End Sub

    Public Sub New(ByVal code As ExtDataSetExceptionCode, _
                   ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
        m_code = code

    End Sub

End Class

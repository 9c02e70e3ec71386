' Base exception whose constructors store their message in a shared field. LastMessage reports the
' most recently constructed message until ClearException empties it.
Namespace EasyException
    ''' <summary>
    ''' EeException is de basisexceptieklasse voor alle 'managed' Easy-exceptions
    ''' </summary>
    Public Class EeException
        Inherits Exception


        ''' <summary>
        ''' Shared by all instances and threads. It is set at construction, whether or not the
        ''' exception is ever thrown.
        ''' </summary>
        Private Shared m_lastMessage As String = ""


        Public Shared ReadOnly Property LastMessage() As String
            Get
                Return m_lastMessage
            End Get
        End Property




        Public Overloads Shared Sub ClearException()
            m_lastMessage = ""
        End Sub


        Public Sub New(ByVal message As String)
            MyBase.New(message)
            m_lastMessage = message
        End Sub


        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
            m_lastMessage = message
        End Sub


    End Class
End Namespace

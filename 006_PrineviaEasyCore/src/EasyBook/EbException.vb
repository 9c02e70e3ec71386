' Exception carrying an EbExceptionCode beside the message; constructors without a code leave Code
' at Unknown, so Save and Delete pass a specific code.
Namespace EasyBook
Public Class EbException
  Inherits EasyException.EeException

  Private m_code As EbExceptionCode = EbExceptionCode.Unknown
  Public ReadOnly Property Code As EbExceptionCode
    Get
      Return m_code
    End Get
  End Property

  Sub New(ByVal message As String)
    MyBase.New(message)
  End Sub

  Sub New(ByVal message As String, ByVal innerException As Exception)
    MyBase.New(message, innerException)
  End Sub

  Sub New(ByVal code As EbExceptionCode, ByVal message As String)
    MyBase.New(message)
    m_code = code
  End Sub

  Sub New(ByVal code As EbExceptionCode, ByVal message As String, ByVal innerException As Exception)
    MyBase.New(message, innerException)
    m_code = code
  End Sub
End Class
End Namespace

''' <summary>
''' Carries the outcome of EwMailMessage.Validate: code 0 with "OK" on success, otherwise the code
''' of the first failed check (10 to 18, or 20) with a Dutch message. ComClass exposes it to COM
''' clients.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(True), _
 ComClass()> _
Public Class EwMailResult

#Region " Private Members "

  Private m_resultCode As Integer
  Private m_message As String

#End Region

#Region " Public Properties "

  <System.Runtime.InteropServices.ComVisibleAttribute(True)> _
  Public Property ResultCode() As Integer
    Get
      Return m_resultCode
    End Get
    Set(ByVal value As Integer)
      m_resultCode = value
    End Set
  End Property

  <System.Runtime.InteropServices.ComVisibleAttribute(True)> _
  Public Property Message() As String
    Get
      Return m_message
    End Get
    Set(ByVal value As String)
      m_message = value
    End Set
  End Property

#End Region

End Class

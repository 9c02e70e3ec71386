Imports System.Xml.Serialization

<ComClass()>
<System.Runtime.InteropServices.ComVisible(True)>
Public Class IxnotiaEasyMailResult

  ''' <summary>
  ''' Zero means success; Send uses 10 to 21 for validation failures, SMTP status values for server
  ''' errors and 100 for other exceptions.
  ''' </summary>
  Private m_resultCode As Integer
  ''' <summary>
  ''' Holds "OK" on success, otherwise a Dutch description that on send failures includes exception
  ''' details and the ST step marker.
  ''' </summary>
  Private m_message As String

 <Runtime.InteropServices.ComVisible(True)>
 Public Property ResultCode As Integer
    Get
      Return m_resultCode
    End Get
    Set(value As Integer)
      m_resultCode = value
    End Set
  End Property
 <Runtime.InteropServices.ComVisible(True)>
 Public Property Message As String
    Get
      Return m_message
    End Get
    Set(value As String)
      m_message = value
    End Set
  End Property

End Class

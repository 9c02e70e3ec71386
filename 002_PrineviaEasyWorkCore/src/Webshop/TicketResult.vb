' Plain property holders for a ticket reply: a GUID, a shop URL, and metadata with error flag,
' error text and messages.
Namespace Webshop
Public Class TicketResult

  Public Property TicketGuid() As String

  Public Property ShopUrl() As String

  Public Property MetaData() As TicketMetaData

End Class

Public Class TicketMetaData

  Public Property Description() As String

  Public Property IsError() As Boolean

  Public Property [Error]() As String

  Public Property Help() As String

  Public Property RequestMethods() As String

  Public Property Message() As String

End Class
End Namespace

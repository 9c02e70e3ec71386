''' <summary>
''' Holds an ID, a name and a value. The Create overloads fill in whatever part is missing: without
''' a value it stays Nothing, and without an ID it is 0. ToString returns only the name, so anything
''' that shows an object's text displays the name.
''' </summary>
Public Class EcListItem

  Private m_id As Integer
  Private m_name As String
  Private m_value As String

  Public Property ID As Integer
    Get
      Return m_id
    End Get
    Set(value As Integer)
      m_id = value
    End Set
  End Property

  Public Property Name As String
    Get
      Return m_name
    End Get
    Set(value As String)
      m_name = value
    End Set
  End Property

  Public Property Value As String
    Get
      Return m_value
    End Get
    Set(value As String)
      m_value = value
    End Set
  End Property

  Public Sub New()

  End Sub

  Public Sub New(id As Integer, name As String, value As String)
    m_id = id
    m_name = name
    m_value = value
  End Sub

  Public Shared Function Create(id As Integer, name As String) As EcListItem

    Return New EcListItem(id, name, Nothing)

  End Function

  Public Shared Function Create(id As Integer, name As String, value As String) As EcListItem

    Return New EcListItem(id, name, value)

  End Function

  Public Shared Function Create(name As String, value As String) As EcListItem

    Return New EcListItem(0, name, value)

  End Function

  Public Overrides Function ToString() As String

    Return m_name

  End Function

End Class

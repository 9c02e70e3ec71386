''' <summary>
''' Pairs a display text with an arbitrary data object. The text starts as the placeholder
''' "&lt;label&gt;" and the data as Nothing until callers assign them.
''' </summary>
Public Class ColomRegelData

  Public Sub New()
    _Omschrijving = "<label>"
    _Data = Nothing
  End Sub

  Public Property Omschrijving As String
    Set(value As String)
      Me._Omschrijving = value
    End Set
    Get
      Return _Omschrijving
    End Get
  End Property
  Private _Omschrijving As String

  Public Property Data As Object
    Set(value As Object)
      Me._Data = value
    End Set
    Get
      Return _Data
    End Get
  End Property
  Private _Data As Object


End Class

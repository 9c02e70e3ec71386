''' <summary>
''' Groups a description with a list of ColomRegelData rows. The constructor creates an empty list,
''' but the setter accepts any list, including Nothing, and replaces it wholesale.
''' </summary>
Public Class ColomData

  Public Sub New()
    _Regels = New List(Of ColomRegelData)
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

  Public Property Regels As List(Of ColomRegelData)
    Set(value As List(Of ColomRegelData))
      Me._Regels = value
    End Set
    Get
      Return _Regels
    End Get
  End Property
  Private _Regels As List(Of ColomRegelData)


End Class

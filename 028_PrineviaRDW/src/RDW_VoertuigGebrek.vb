''' <summary>
''' Describes one defect recorded on a vehicle. Identification and action are stored as given but
''' read back upper-case, and Nothing reads back as Nothing.
''' </summary>
<Serializable()> Public Class RDW_VoertuigGebrek

  Private m_GebrekIdentificatie As String = Nothing

  Public Property GebrekIdentificatie As String
    Get
      If m_GebrekIdentificatie IsNot Nothing Then
        Return m_GebrekIdentificatie.ToUpper
      Else
        Return Nothing
      End If
    End Get
    Set(value As String)
      m_GebrekIdentificatie = value
    End Set
  End Property

  Private m_GebrekActie As String = Nothing

  Public Property GebrekActie As String
    Get
      If m_GebrekActie IsNot Nothing Then
        Return m_GebrekActie.ToUpper
      Else
        Return Nothing
      End If
    End Get
    Set(value As String)
      m_GebrekActie = value
    End Set
  End Property

  Public Property GebrekAantal As Integer = 0
  Public Property GebrekToelichting As String = ""


  ''' <summary>
  ''' MemberwiseClone gives a shallow copy. Every field is a string or Integer, so changing the
  ''' clone's properties leaves the original untouched.
  ''' </summary>
  Public Function Clone() As RDW_VoertuigGebrek
    Return DirectCast(Me.MemberwiseClone(), RDW_VoertuigGebrek)

  End Function

End Class

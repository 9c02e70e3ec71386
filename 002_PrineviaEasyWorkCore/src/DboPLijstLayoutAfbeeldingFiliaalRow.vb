' Maps one database row with four Integer columns onto typed properties. Each getter reads its
' column by name through the base mapper, and each setter writes only on a real change. The
' setters pass the same literal as column name and as property name to NotifyPropertyChanged, so
' renaming a property means changing all three literals inside it.
Imports Prinevia.QuickORM

<Serializable>
Public Class DboPLijstLayoutAfbeeldingFiliaalRow
  Inherits ExtDataRowMapper(Of DboPLijstLayoutAfbeeldingFiliaalRow)

#Region "Columns"
  Public Property plaf_ID() As Integer
    Get
      Return Me.GetIntegerValue("plaf_ID")
    End Get
    Set(ByVal value As Integer)
      ' OverwriteMode forces the write and the change notification even when the stored value
      ' already equals the new one. Without it, an equal value, such as 5 set over 5, is skipped
      ' and raises no event.
      If (Me.GetIntegerValue("plaf_ID") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("plaf_ID", value)
        Me.NotifyPropertyChanged("plaf_ID")
      End If
    End Set
  End Property

  Public Property plaf_LayoutAfbID() As Integer
    Get
      Return Me.GetIntegerValue("plaf_LayoutAfbID")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("plaf_LayoutAfbID") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("plaf_LayoutAfbID", value)
        Me.NotifyPropertyChanged("plaf_LayoutAfbID")
      End If
    End Set
  End Property

  Public Property plaf_Filiaalnr() As Integer
    Get
      Return Me.GetIntegerValue("plaf_Filiaalnr")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("plaf_Filiaalnr") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("plaf_Filiaalnr", value)
        Me.NotifyPropertyChanged("plaf_Filiaalnr")
      End If
    End Set
  End Property

  Public Property plaf_AfbID() As Integer
    Get
      Return Me.GetIntegerValue("plaf_AfbID")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("plaf_AfbID") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("plaf_AfbID", value)
        Me.NotifyPropertyChanged("plaf_AfbID")
      End If
    End Set
  End Property


#End Region

  ''' <summary>
  ''' Creates a new DboPLijstLayoutAfbeeldingFiliaalRow instance.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Creates a new DboPLijstLayoutAfbeeldingFiliaalRow instance.
  ''' </summary>
  Public Sub New(ByVal dr As System.Data.DataRow)
    MyBase.New(dr)
  End Sub

End Class

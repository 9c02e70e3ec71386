' Maps a Guid-keyed row with a name, a description, a Decimal total and an Integer code onto typed
' properties that read and write the wrapped row by column name. Setters skip unchanged values
' unless OverwriteMode is set, and on a write they raise NotifyPropertyChanged with the column
' name.
Imports Prinevia.QuickORM

<Serializable>
Public Class DboSamengesteldArtikelRow
  Inherits ExtDataRowMapper(Of DboSamengesteldArtikelRow)

#Region "Columns"
  Public Property sga_id() As Guid
    Get
      Return Me.GetGUIDValue("sga_id")
    End Get
    Set(ByVal value As Guid)
      ' Guid comparison is by value; assigning the same key again changes nothing and raises no
      ' event.
      If (Me.GetGUIDValue("sga_id") <> value) Or OverwriteMode Then
        Me.SetGUIDValue("sga_id", value)
        Me.NotifyPropertyChanged("sga_id")
      End If
    End Set
  End Property

  Public Property sga_naam() As String
    Get
      Return Me.GetStringValue("sga_naam")
    End Get
    Set(ByVal value As String)
      If Not String.Equals(Me.GetStringValue("sga_naam"), value) Or OverwriteMode Then
        Me.SetStringValue("sga_naam", value)
        Me.NotifyPropertyChanged("sga_naam")
      End If
    End Set
  End Property

  Public Property sga_omschrijving() As String
    Get
      Return Me.GetStringValue("sga_omschrijving")
    End Get
    Set(ByVal value As String)
      If Not String.Equals(Me.GetStringValue("sga_omschrijving"), value) Or OverwriteMode Then
        Me.SetStringValue("sga_omschrijving", value)
        Me.NotifyPropertyChanged("sga_omschrijving")
      End If
    End Set
  End Property

  ''' <summary>
  ''' The total is stored as assigned. Nothing here sums detail rows, so it keeps its value when a
  ''' DboSamengesteldArtikelDetailRow changes.
  ''' </summary>
  Public Property sga_totaalbedrag() As Decimal
    Get
      Return Me.GetDecimalValue("sga_totaalbedrag")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sga_totaalbedrag") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sga_totaalbedrag", value)
        Me.NotifyPropertyChanged("sga_totaalbedrag")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Stored as a plain Integer with no validation, so any code is written whenever it differs.
  ''' </summary>
  Public Property sga_btwcode() As Integer
    Get
      Return Me.GetIntegerValue("sga_btwcode")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sga_btwcode") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sga_btwcode", value)
        Me.NotifyPropertyChanged("sga_btwcode")
      End If
    End Set
  End Property


#End Region

  ''' <summary>
  ''' Creates a new DboSamengesteldArtikelRow instance.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Creates a new DboSamengesteldArtikelRow instance.
  ''' </summary>
  Public Sub New(ByVal dr As System.Data.DataRow)
    MyBase.New(dr)
  End Sub


End Class

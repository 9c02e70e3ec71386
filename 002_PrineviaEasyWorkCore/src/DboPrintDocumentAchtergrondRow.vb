' Maps a row of the PrintDocumentAchtergrond table, a Guid-keyed record holding a name, a byte
' payload, an Integer reference and a date, and offers two ways to fetch such rows. GetCommandByID
' only builds a command for a lookup by key and leaves the connection and execution to the caller.
' GetLaatsteVanSoort runs a query on a given connection and wraps the first result, reaching this
' table through PrintDocument's pd_AchtergrondID.
Imports System.Linq
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.My.Resources

<Serializable>
Public Class DboPrintDocumentAchtergrondRow
  Inherits ExtDataRowMapper(Of DboPrintDocumentAchtergrondRow)

#Region "Columns"
  Public Property pda_ID() As Guid
    Get
      Return Me.GetGUIDValue("pda_ID")
    End Get
    Set(ByVal value As Guid)
      If (Me.GetGUIDValue("pda_ID") <> value) Or OverwriteMode Then
        Me.SetGUIDValue("pda_ID", value)
        Me.NotifyPropertyChanged("pda_ID")
      End If
    End Set
  End Property

  Public Property pda_Naam() As String
    Get
      Return Me.GetStringValue("pda_Naam")
    End Get
    Set(ByVal value As String)
      If Not String.Equals(Me.GetStringValue("pda_Naam"), value) Or OverwriteMode Then
        Me.SetStringValue("pda_Naam", value)
        Me.NotifyPropertyChanged("pda_Naam")
      End If
    End Set
  End Property

  Public Property pda_Inhoud() As Byte()
    Get
      Return Me.GetByteArrayValue("pda_Inhoud")
    End Get
    Set(ByVal value() As Byte)
      ' Unlike the other setters, this one has no equality check, so every assignment writes and
      ' notifies, even when the same array is passed again.
      Me.SetByteArrayValue("pda_Inhoud", value)
      Me.NotifyPropertyChanged("pda_Inhoud")
    End Set
  End Property
  
  Public Property pda_AfbeeldingID() As Integer
    Get
      Return Me.GetIntegerValue("pda_AfbeeldingID")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("pda_AfbeeldingID") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("pda_AfbeeldingID", value)
        Me.NotifyPropertyChanged("pda_AfbeeldingID")
      End If
    End Set
  End Property
  
  Public Property pda_Datum() As Date
    Get
      Return Me.GetDateTimeValue("pda_Datum")
    End Get
    Set(ByVal value As Date)
      If (Me.GetDateTimeValue("pda_Datum") <> value) Or OverwriteMode Then
        Me.SetDateTimeValue("pda_Datum", value)
        Me.NotifyPropertyChanged("pda_Datum")
      End If
    End Set
  End Property


#End Region

  ''' <summary>
  ''' Creates a new DboPrintDocumentAchtergrondRow instance.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Creates a new DboPrintDocumentAchtergrondRow instance.
  ''' </summary>
  Public Sub New(ByVal dr As System.Data.DataRow)
    MyBase.New(dr)
  End Sub

  ''' <summary>
  ''' Creates a new Command with referencing PrintDocumentAchtergrond by ID.
  ''' </summary>
  ''' <param name="id">The id parameter</param>
  Public Shared Function GetCommandByID(ByVal id As Guid) As ExtSqlCommand
    ' The single argument binds positionally to @p0.
    Return ExtSqlCommand.CreateWithParams("SELECT * FROM PrintDocumentAchtergrond WHERE pda_ID = @p0", id)
  End Function
  
  Public Shared Function GetLaatsteVanSoort(ByVal conn As ExtSqlConnection, filiaalnr As Integer, soort As Integer) As DboPrintDocumentAchtergrondRow
    ' Picks the background of the PrintDocument with the highest pd_Documentnr for the given
    ' filiaalnr and soort. With documents 5 and 7 for filiaalnr 1 and soort 2, TOP 1 after the
    ' descending sort yields the row joined to document 7. The XML literal's Value keeps the
    ' multi-line SQL as plain text.
    Dim qry As String = <xml>
      SELECT TOP 1 pda.* FROM PrintDocument pd INNER JOIN PrintDocumentAchtergrond pda ON pda.pda_ID = pd.pd_AchtergrondID
      WHERE pd.pd_Filiaalnr = @filiaalnr AND pd.pd_Soort = @soort
      ORDER BY pd.pd_Documentnr DESC
    </xml>.Value
    Dim cmd = New ExtSqlCommand(qry) With {.Connection = conn}
    cmd.AddSqlParameter("filiaalnr", filiaalnr)
    cmd.AddSqlParameter("soort", soort)
    Dim r As DataRow = cmd.GetFirstDataRow()
    ' When no PrintDocument matches, or its background drops out of the inner join, the function
    ' returns Nothing rather than an empty row.
    If r Is Nothing Then Return Nothing
    Return New DboPrintDocumentAchtergrondRow(r)
  End Function
End Class

' Maps a PrintDocument row: a Guid key, a name, byte content, an optional link to a
' PrintDocumentAchtergrond record, a date and three Integer columns that together select one
' document. Properties read and write the wrapped row by column name, and setters skip unchanged
' values unless OverwriteMode is set. GetCommandByID builds, without running it, a query that
' finds a document by filiaalnr, soort and documentnr.
Imports Prinevia.Common
Imports Prinevia.Generic
Imports Prinevia.QuickORM


<Serializable>
Public Class DboPrintDocumentRow
	Inherits ExtDataRowMapper(Of DboPrintDocumentRow)
	
	#Region "Columns"
		 Public Property pd_ID() As Guid
		Get 
			Return Me.GetGUIDValue("pd_ID")
		End Get
		Set (ByVal value As Guid) 
			If (Me.GetGUIDValue("pd_ID") <> value) Or OverwriteMode  Then
				Me.SetGUIDValue("pd_ID", value)
				Me.NotifyPropertyChanged("pd_ID")
			End If
		End Set
		End Property
	
		 Public Property pd_Naam() As String
		Get 
			Return Me.GetStringValue("pd_Naam")
		End Get
		Set (ByVal value As String) 
			If Not String.Equals(Me.GetStringValue("pd_Naam"), value) Or OverwriteMode Then
				Me.SetStringValue("pd_Naam", value)
				Me.NotifyPropertyChanged("pd_Naam")
			End If
		End Set
		End Property
	
		 Public Property pd_Inhoud() As Byte()
		Get 
			Return Me.GetByteArrayValue("pd_Inhoud")
		End Get
		Set (ByVal value As Byte()) 
			' There is no equality check here, so assigning the same byte array again still writes
			' and raises a notification.
			Me.SetByteArrayValue("pd_Inhoud", value)
			Me.NotifyPropertyChanged("pd_Inhoud")
		End Set
		End Property
	
		 ''' <summary>
		 ''' Nullable, so a document can have no background.
		 ''' DboPrintDocumentAchtergrondRow.GetLaatsteVanSoort joins this column against pda_ID, so
		 ''' a document holding Nothing here never yields a background there.
		 ''' </summary>
		 Public Property pd_AchtergrondID() As System.Nullable(Of Guid)
		Get 
			Return Me.GetNGUIDValue("pd_AchtergrondID")
		End Get
		Set (ByVal value As System.Nullable(Of Guid)) 
			' Nullable.Equals treats two Nothing values as equal and Nothing against any Guid as
			' different, so clearing a set link and setting a first one both count as changes.
			If Not Nullable.Equals(Me.GetNGUIDValue("pd_AchtergrondID"), value) Or OverwriteMode Then
				Me.SetNGUIDValue("pd_AchtergrondID", value)
				Me.NotifyPropertyChanged("pd_AchtergrondID")
			End If
		End Set
		End Property
	
		 Public Property pd_Datum() As Date
		Get 
			Return Me.GetDateTimeValue("pd_Datum")
		End Get
		Set (ByVal value As Date) 
			If (Me.GetDateTimeValue("pd_Datum") <> value) Or OverwriteMode  Then
				Me.SetDateTimeValue("pd_Datum", value)
				Me.NotifyPropertyChanged("pd_Datum")
			End If
		End Set
		End Property
	
		 Public Property pd_Filiaalnr() As Integer
		Get 
			Return Me.GetIntegerValue("pd_Filiaalnr")
		End Get
		Set (ByVal value As Integer) 
			If (Me.GetIntegerValue("pd_Filiaalnr") <> value) Or OverwriteMode  Then
				Me.SetIntegerValue("pd_Filiaalnr", value)
				Me.NotifyPropertyChanged("pd_Filiaalnr")
			End If
		End Set
		End Property
	
		 Public Property pd_Soort() As Integer
		Get 
			Return Me.GetIntegerValue("pd_Soort")
		End Get
		Set (ByVal value As Integer) 
			If (Me.GetIntegerValue("pd_Soort") <> value) Or OverwriteMode  Then
				Me.SetIntegerValue("pd_Soort", value)
				Me.NotifyPropertyChanged("pd_Soort")
			End If
		End Set
		End Property
	
		 Public Property pd_Documentnr() As Integer
		Get 
			Return Me.GetIntegerValue("pd_Documentnr")
		End Get
		Set (ByVal value As Integer) 
			If (Me.GetIntegerValue("pd_Documentnr") <> value) Or OverwriteMode  Then
				Me.SetIntegerValue("pd_Documentnr", value)
				Me.NotifyPropertyChanged("pd_Documentnr")
			End If
		End Set
		End Property
	
	#End Region
	
	''' <summary>
	''' Creates a new DboPrintDocumentRow instance.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub
	
	''' <summary>
	''' Creates a new DboPrintDocumentRow instance.
	''' </summary>
	Public Sub New(ByVal dr As System.Data.DataRow) 
		MyBase.New(dr)
	End Sub
	
	''' <summary>
	''' Creates a new Command with referencing PrintDocument by ID.
	''' </summary>
	Public Shared Function GetCommandByID(ByVal filiaalnr as Integer, soort As Integer, documentnr As Integer) As ExtSqlCommand
		' The lookup is by the three Integer columns, not by pd_ID. The arguments bind in order to
		' @p0, @p1 and @p2, so swapping soort and documentnr at a call site queries a different
		' document without any error.
		Return ExtSqlCommand.CreateWithParams("SELECT * FROM PrintDocument WHERE pd_filiaalnr = @p0 AND pd_soort = @p1 AND pd_documentnr = @p2", filiaalnr, soort, documentnr)
	End Function
End Class

' Maps a poll-status data row onto one typed date-time property, ps_LaatsteKlokWijziging, through
' the ExtDataRowMapper base.
Imports Prinevia.QuickORM

Public Class DboPollDataRow
End Class

<Serializable()> _
Public Class DboPollStatusRow
	Inherits ExtDataRowMapper(Of DboPollStatusRow)

#Region "Public Properties"
	Public Property ps_LaatsteKlokWijziging As DateTime
		Get
			Return GetDateTimeValue("ps_LaatsteKlokWijziging")
		End Get
		Set(value As DateTime)
			' The column is written, and the change announced, only when the new date differs from
			' the stored one, unless OverwriteMode forces both for an equal value.
			If GetDateTimeValue("ps_LaatsteKlokWijziging") <> value Or OverwriteMode Then
				SetDateTimeValue("ps_LaatsteKlokWijziging", value)
				NotifyPropertyChanged("ps_LaatsteKlokWijziging")
			End If
		End Set
	End Property
#End Region

#Region "Constructors"
	Public Sub New()
	End Sub
	Public Sub New(dr As DataRow)
		MyBase.New(dr)
	End Sub
#End Region

End Class

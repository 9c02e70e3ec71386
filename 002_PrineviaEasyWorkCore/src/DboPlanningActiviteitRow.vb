' Wraps rows of the PlanningActiviteit table as typed objects that raise change notifications,
' building on ExtDataRowMapper. Static factories read the table. GetEmptyRow returns a blank row
' with the table's columns, GetActiviteiten lists every activity sorted by name behind an extra
' in-memory "Werkorder" entry, and GetActiviteit fetches a single activity by ID. Each property
' reads and writes the column of the same name in the wrapped DataRow.
Imports System.ComponentModel
Imports Prinevia.QuickORM

<Serializable()>
Public Class DboPlanningActiviteitRow
  Inherits ExtDataRowMapper(Of DboPlanningActiviteitRow)

  Public Shared Function EmptyType() As Type
    Return GetType(DboPlanningActiviteitRow)
  End Function

  Public Shared Function GetEmptyRow(connectionString As String) As DboPlanningActiviteitRow
    ' TOP (0) returns no rows but still fills the DataTable's columns, so NewRow gives a row
    ' shaped like the table that is not yet added to it; Nothing comes back when the table could
    ' not be read.
    Dim sql = "SELECT TOP (0) * FROM PlanningActiviteit"
    Dim cmd = New ExtSqlCommand(sql, False, connectionString)
    Dim dt = cmd.GetDataTable
    If dt IsNot Nothing Then
      Return New DboPlanningActiviteitRow(dt.NewRow)
    End If
    Return Nothing
  End Function

  Public Shared Function GetActiviteiten(dbContext As ExtDbContext) As BindingList(Of DboPlanningActiviteitRow)
    Dim result = New BindingList(Of DboPlanningActiviteitRow)
    Dim sql = "SELECT * FROM PlanningActiviteit ORDER BY pact_Naam"
    Dim dt = dbContext.GetDataTable(New ExtSqlCommand(sql, False))
    If dt IsNot Nothing Then
      ' The extra entry is built on a row of the same table so it has every column, and it gets ID
      ' 0 and UID 0 with both timestamps set to now.
      Dim gemeenteRow = dt.NewRow
      Dim gemeente = New DboPlanningActiviteitRow(gemeenteRow)
      gemeente.pact_Absentie = False
      gemeente.pact_ActiviteitID = 0
      gemeente.pact_Naam = "Werkorder"
      gemeente.pact_Omschrijving = "Werkorder"
      gemeente.TmsCreate = Now()
      gemeente.TmsUpdate = Now()
      gemeente.UID = 0

      ' InsertAt puts the entry at index 0, ahead of the name-sorted database rows, so it is
      ' always first in the list; it exists only in this DataTable and nothing here writes it to
      ' the database.
      dt.Rows.InsertAt(gemeenteRow, 0)

      ' Every row, the inserted one included, is wrapped in order, so the BindingList follows the
      ' table order; if the table could not be read the list is returned empty.
      For Each dr As DataRow In dt.Rows
        Dim actRow = New DboPlanningActiviteitRow(dr)
        result.Add(actRow)
      Next
    End If
    Return result
  End Function

  ''' <summary>
  ''' Returns Nothing when no row has this ID; TOP(1) keeps the lookup to at most one row.
  ''' </summary>
  Public Shared Function GetActiviteit(dbContext As ExtDbContext, activiteitId As Integer) As DboPlanningActiviteitRow
    Dim result As DboPlanningActiviteitRow = Nothing
    Dim dr = dbContext.GetFirstDataRow(ExtSqlCommand.CreateWithParams("SELECT TOP(1) * FROM PlanningActiviteit WHERE pact_ActiviteitID = @p0", activiteitId))
    If dr IsNot Nothing Then
      result = New DboPlanningActiviteitRow(dr)
    End If
    Return result
  End Function

  ''' <summary>
  ''' Each setter compares with the current column value first, so assigning an equal value writes
  ''' nothing and raises no PropertyChanged.
  ''' </summary>
  Public Property pact_ActiviteitID As Int32
    Get
      Return GetIntegerValue("pact_ActiviteitID")
    End Get
    Set(value As Int32)
      If GetIntegerValue("pact_ActiviteitID") <> value Then
        SetIntegerValue("pact_ActiviteitID", value)
        NotifyPropertyChanged("pact_ActiviteitID")
      End If
    End Set
  End Property

  Public Property pact_Naam As String
    Get
      Return GetStringValue("pact_Naam")
    End Get
    Set(value As String)
      If GetStringValue("pact_Naam") <> value Then
        SetStringValue("pact_Naam", value)
        NotifyPropertyChanged("pact_Naam")
      End If
    End Set
  End Property

  Public Property pact_Omschrijving As String
    Get
      Return GetStringValue("pact_Omschrijving")
    End Get
    Set(value As String)
      If GetStringValue("pact_Omschrijving") <> value Then
        SetStringValue("pact_Omschrijving", value)
        NotifyPropertyChanged("pact_Omschrijving")
      End If
    End Set
  End Property

  Public Property pact_Absentie As Boolean
    Get
      Return GetBooleanValue("pact_Absentie")
    End Get
    Set(value As Boolean)
      If GetBooleanValue("pact_Absentie") <> value Then
        SetBooleanValue("pact_Absentie", value)
        NotifyPropertyChanged("pact_Absentie")
      End If
    End Set
  End Property

  Public Property TmsCreate As DateTime
    Get
      Return GetDateTimeValue("TmsCreate")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("TmsCreate") <> value Then
        SetDateTimeValue("TmsCreate", value)
        NotifyPropertyChanged("TmsCreate")
      End If
    End Set
  End Property

  Public Property TmsUpdate As DateTime
    Get
      Return GetDateTimeValue("TmsUpdate")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("TmsUpdate") <> value Then
        SetDateTimeValue("TmsUpdate", value)
        NotifyPropertyChanged("TmsUpdate")
      End If
    End Set
  End Property

  Public Property UID As Int16
    Get
      Return GetShortValue("UID")
    End Get
    Set(value As Int16)
      If GetShortValue("UID") <> value Then
        SetShortValue("UID", value)
        NotifyPropertyChanged("UID")
      End If
    End Set
  End Property

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Properties of the new object read and write through the given row.
  ''' </summary>
  Public Sub New(dr As DataRow)
    MyBase.New(dr)
  End Sub


End Class

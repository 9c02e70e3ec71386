' Maps one row of the Klokken table, a timed work block tied to a work order and a user, onto
' typed properties that read and write named columns through the base mapper's Get/Set helpers.
' The end time is never stored: it is derived from the start time plus the duration in minutes,
' and setting it rewrites the duration. Shared helpers total minutes, cost price or rate over a
' work order, optionally for one user. Two GetBlokken overloads return raw datasets of blocks
' filtered by closed state or by user and date range.
Imports Prinevia.Generic
Imports Prinevia.QuickORM

<Serializable()>
Public Class DboKlokkenRow
  Inherits ExtDataRowMapper(Of DboKlokkenRow)

  Public Shared Function EmptyType() As Type
    Return GetType(DboKlokkenRow)
  End Function

  ''' <summary>
  ''' Each column setter follows one pattern: it writes and notifies only when the stored value
  ''' differs or OverwriteMode is on, so assigning an equal value raises no change notification.
  ''' </summary>
  Public Property klkn_ID As Guid
    Get
      Return GetGUIDValue("klkn_ID")
    End Get
    Set(value As Guid)
      If GetGUIDValue("klkn_ID") <> value OrElse OverwriteMode Then
        SetGUIDValue("klkn_ID", value)
        NotifyPropertyChanged("klkn_ID")
      End If
    End Set
  End Property

  Public Property klkn_Werkordernr As Integer
    Get
      Return GetIntegerValue("klkn_Werkordernr")
    End Get
    Set(value As Integer)
      If GetIntegerValue("klkn_Werkordernr") <> value OrElse OverwriteMode Then
        SetIntegerValue("klkn_Werkordernr", value)
        NotifyPropertyChanged("klkn_Werkordernr")
      End If
    End Set
  End Property

  Public Property klkn_Gebruikernr As Integer
    Get
      Return GetIntegerValue("klkn_Gebruikernr")
    End Get
    Set(value As Integer)
      If GetIntegerValue("klkn_Gebruikernr") <> value OrElse OverwriteMode Then
        SetIntegerValue("klkn_Gebruikernr", value)
        NotifyPropertyChanged("klkn_Gebruikernr")
      End If
    End Set
  End Property

  Public Property klkn_Kenteken As Guid
    Get
      Return GetGUIDValue("klkn_Kenteken")
    End Get
    Set(value As Guid)
      If GetGUIDValue("klkn_Kenteken") <> value OrElse OverwriteMode Then
        SetGUIDValue("klkn_Kenteken", value)
        NotifyPropertyChanged("klkn_Kenteken")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Changing the start also moves the derived end time, so a notification for the end time is
  ''' raised alongside this one.
  ''' </summary>
  Public Property klkn_Starttijd As DateTime
    Get
      Return GetDateTimeValue("klkn_Starttijd")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("klkn_Starttijd") <> value OrElse OverwriteMode Then
        SetDateTimeValue("klkn_Starttijd", value)
        NotifyPropertyChanged("klkn_Starttijd")
        NotifyPropertyChanged("klkn_Eindtijd")
      End If
    End Set
  End Property

  ''' <summary>
  ''' The end time depends on this duration, so both notifications are raised when it changes.
  ''' </summary>
  Public Property klkn_DuurInMinuten As Integer
    Get
      Return GetIntegerValue("klkn_DuurInMinuten")
    End Get
    Set(value As Integer)
      If GetIntegerValue("klkn_DuurInMinuten") <> value OrElse OverwriteMode Then
        SetIntegerValue("klkn_DuurInMinuten", value)
        NotifyPropertyChanged("klkn_DuurInMinuten")
        NotifyPropertyChanged("klkn_Eindtijd")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Derived rather than stored. A 09:00 start with 90 minutes reads back as 10:30.
  ''' </summary>
  Public Property klkn_EindTijd As DateTime
    Get
      Return klkn_Starttijd.AddMinutes(klkn_DuurInMinuten)
    End Get
    Set(value As DateTime)
      ' An end before the start is ignored, leaving the duration unchanged. Otherwise the gap
      ' becomes the duration: 09:00 to 10:30 gives 90. CInt rounds fractional minutes to the
      ' nearest whole number, with halves going to the even one.
      If value >= klkn_Starttijd Then
        klkn_DuurInMinuten = CInt((value - klkn_Starttijd).TotalMinutes)
      End If
    End Set
  End Property

  Public Property klkn_Afgesloten As Boolean
    Get
      Return GetBooleanValue("klkn_Afgesloten")
    End Get
    Set(value As Boolean)
      If GetBooleanValue("klkn_Afgesloten") <> value OrElse OverwriteMode Then
        SetBooleanValue("klkn_Afgesloten", value)
        NotifyPropertyChanged("klkn_Afgesloten")
      End If
    End Set
  End Property

  Public Property klkn_ActiviteitID As Integer
    Get
      Return GetIntegerValue("klkn_ActiviteitID")
    End Get
    Set(value As Integer)
      If GetIntegerValue("klkn_ActiviteitID") <> value OrElse OverwriteMode Then
        SetIntegerValue("klkn_ActiviteitID", value)
        NotifyPropertyChanged("klkn_ActiviteitID")
      End If
    End Set
  End Property

  Public Property klkn_Tarief As Decimal
    Get
      Return GetDecimalValue("klkn_Tarief")
    End Get
    Set(value As Decimal)
      If GetDecimalValue("klkn_Tarief") <> value OrElse OverwriteMode Then
        SetDecimalValue("klkn_Tarief", value)
        NotifyPropertyChanged("klkn_Tarief")
      End If
    End Set
  End Property

  Public Property klkn_Kostprijs As Decimal
    Get
      Return GetDecimalValue("klkn_Kostprijs")
    End Get
    Set(value As Decimal)
      If GetDecimalValue("klkn_Kostprijs") <> value OrElse OverwriteMode Then
        SetDecimalValue("klkn_Kostprijs", value)
        NotifyPropertyChanged("klkn_Kostprijs")
      End If
    End Set
  End Property

#Region "Extra functies"

  ''' <summary>
  ''' Sums the minutes of every block on the work order. SQL SUM over no matching rows yields one
  ''' row with a NULL total, which FixDBNullInt receives with 0 as its fallback. The -1 is returned
  ''' only when GetFirstDataRow yields no row at all.
  ''' </summary>
  Public Shared Function GetGewerkteTijdWerkorder(connectionString As String, werkordernr As Integer) As Integer
    Dim db As New ExtDbContext(connectionString)
    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT SUM(klkn_DuurInMinuten) AS totaal FROM Klokken WHERE klkn_Werkordernr = @p0", werkordernr)
    Dim dr As DataRow = db.GetFirstDataRow(cmd)
    If (dr IsNot Nothing) Then
      Return FixDBNullInt(dr("totaal"), 0)
    End If
    Return -1
  End Function

  ''' <summary>
  ''' Same total as GetGewerkteTijdWerkorder, narrowed to one user's blocks on the work order, with
  ''' the same 0 and -1 results.
  ''' </summary>
  Public Shared Function GetGewerkteTijdWerkorderVoorGebruiker(connectionString As String, werkordernr As Integer, gebruikernr As Integer) As Integer
    Dim db As New ExtDbContext(connectionString)
    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT SUM(klkn_DuurInMinuten) AS totaal FROM Klokken WHERE klkn_Werkordernr = @p0 AND klkn_Gebruikernr = @p1", werkordernr, gebruikernr)
    Dim dr As DataRow = db.GetFirstDataRow(cmd)
    If (dr IsNot Nothing) Then
      Return FixDBNullInt(dr("totaal"), 0)
    End If
    Return -1
  End Function

  ''' <summary>
  ''' Sums klkn_Kostprijs over the work order's blocks. A NULL total is passed to FixDBNullDecimal
  ''' with 0 as its fallback, and -1 is returned when no row comes back.
  ''' </summary>
  Public Shared Function GetGemaakteArbeidskostenWerkorder(connectionString As String, werkordernr As Integer) As Decimal
    Dim db As New ExtDbContext(connectionString)
    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT SUM(klkn_Kostprijs) AS totaal FROM Klokken WHERE klkn_Werkordernr = @p0", werkordernr)
    Dim dr As DataRow = db.GetFirstDataRow(cmd)
    If (dr IsNot Nothing) Then
      Return FixDBNullDecimal(dr("totaal"), 0)
    End If
    Return -1
  End Function

  ''' <summary>
  ''' Cost-price total restricted to a single user on the work order.
  ''' </summary>
  Public Shared Function GetGemaakteArbeidskostenWerkorderVoorGebruiker(connectionString As String, werkordernr As Integer, gebruikernr As Integer) As Decimal
    Dim db As New ExtDbContext(connectionString)
    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT SUM(klkn_Kostprijs) AS totaal FROM Klokken WHERE klkn_Werkordernr = @p0 AND klkn_Gebruikernr = @p1", werkordernr, gebruikernr)
    Dim dr As DataRow = db.GetFirstDataRow(cmd)
    If (dr IsNot Nothing) Then
      Return FixDBNullDecimal(dr("totaal"), 0)
    End If
    Return -1
  End Function

  ''' <summary>
  ''' Sums klkn_Tarief over the work order's blocks, with the same NULL and no-row handling as the
  ''' other totals.
  ''' </summary>
  Public Shared Function GetTotaalTariefWerkorder(connectionString As String, werkordernr As Integer) As Decimal
    Dim db As New ExtDbContext(connectionString)
    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT SUM(klkn_Tarief) AS totaal FROM Klokken WHERE klkn_Werkordernr = @p0", werkordernr)
    Dim dr As DataRow = db.GetFirstDataRow(cmd)
    If (dr IsNot Nothing) Then
      Return FixDBNullDecimal(dr("totaal"), 0)
    End If
    Return -1
  End Function

  ''' <summary>
  ''' Rate total restricted to a single user on the work order.
  ''' </summary>
  Public Shared Function GetTotaalTariefWerkorderVoorGebruiker(connectionString As String, werkordernr As Integer, gebruikernr As Integer) As Decimal
    Dim db As New ExtDbContext(connectionString)
    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT SUM(klkn_Tarief) AS totaal FROM Klokken WHERE klkn_Werkordernr = @p0 AND klkn_Gebruikernr = @p1", werkordernr, gebruikernr)
    Dim dr As DataRow = db.GetFirstDataRow(cmd)
    If (dr IsNot Nothing) Then
      Return FixDBNullDecimal(dr("totaal"), 0)
    End If
    Return -1
  End Function

  Public Shared Function GetBlokken(db As ExtDbContext, actief As Boolean) As ExtDataSet
    ' actief True passes 0, selecting blocks whose klkn_Afgesloten flag is 0, and False passes 1.
    ' IIf evaluates both branches and returns Object, which is fine for these constants.
    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM Klokken WHERE klkn_Afgesloten = @p0", IIf(actief, 0, 1))
    Return db.GetExtDataSet(cmd)
  End Function
  Public Shared Function GetBlokken(db As ExtDbContext, gebruikernr As Integer, van As Date, totenmet As Date) As ExtDataSet
    ' Moving the upper bound to midnight of the following day makes the last day count in full
    ' whatever its time of day. BETWEEN is inclusive, so a block starting exactly at that midnight
    ' also matches. The time part of van is used as given.
    totenmet = totenmet.Date.AddDays(1)
    Dim cmd As ExtSqlCommand
    ' Blocks whose klkn_Afgesloten flag is 0 are returned for the user regardless of their start
    ' time, alongside the blocks inside the range.
    cmd = ExtSqlCommand.CreateWithParams("SELECT * FROM Klokken WHERE klkn_Gebruikernr = @p0 AND (klkn_Starttijd BETWEEN @p1 AND @p2 OR klkn_Afgesloten = 0)", gebruikernr, van, totenmet)
    Return db.GetExtDataSet(cmd)
  End Function

#End Region

  Public Sub New()
  End Sub

  ''' <summary>
  ''' Wraps an existing DataRow, so the properties read and write that row's columns.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
  End Sub


End Class

' Maps two tables, PlanningGebruiker and PlanningHerhaling, onto row objects whose properties read
' and write columns of a linked DataRow through the base mapper, raising a change notification
' only when a value really changes. DboPlanningGebruikerRow either loads the user row for an
' appointment into an updatable dataset or creates and adds a new row there. Changes are then
' written back with Update, or written directly with Save, which tries an UPDATE and falls back to
' an INSERT. DboPlanningHerhalingRow queries recurrence rules and decides, from the period kind,
' interval, weekday flags and nth-weekday setting, whether a check date is an occurrence of a
' series that started on a given date.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM

<Serializable> _
Public Class DboPlanningGebruikerRow : Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboPlanningGebruikerRow)

  ''' <summary>
  ''' Updatable dataset filled by the IDbSession constructors; it stays Nothing for rows built from
  ''' a plain DataRow, and then Update does nothing.
  ''' </summary>
  Private m_Dataset As UpdatableDataSet
  ''' <summary>
  ''' The row this object edits, either the first row of m_Dataset's first table or a new row added
  ''' to that table; the constructors also make it the linked row for the property accessors.
  ''' </summary>
  Private m_AcriveDr As DataRow

  #Region " Static methods and functions"

    ''' <summary>
    ''' Returns the mapped row type, so callers can get it without an instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
      Return GetType(DboPlanningGebruikerRow)
    End Function

    ''' <summary>
    ''' Uses a one-off connection string command rather than a session. TOP (1) without ORDER BY
    ''' returns one of the appointment's rows, not a chosen one, when several users share the
    ''' appointment; Nothing when there is no row.
    ''' </summary>
    Public Shared Function [GetRowByAfspraakID](ByVal connectionString As String, _
afspraakID As System.Guid) As DboPlanningGebruikerRow

      Dim strSEL As String = "SELECT TOP (1) * FROM PlanningGebruiker " & _
                             "WHERE pg_AfspraakID = @afspraakid"

      Dim cmd As New ExtSqlCommand(strSel, False, connectionString)
      cmd.AddSqlParameter( _
        "@afspraakid", afspraakID)
      Dim dr As DataRow = cmd. _
        GetFirstDataRow
      If Not dr Is Nothing Then
        Return New DboPlanningGebruikerRow(dr)
      End If
      Return Nothing

    End Function

    ''' <summary>
    ''' SELECT TOP (0) returns only the column schema, so NewRow gives a detached row with every
    ''' column and no data; it is not added to the table, and Nothing comes back if no table was
    ''' returned.
    ''' </summary>
    Public Shared Function GetEmptyRow(ByVal connectionString As String) As DboPlanningGebruikerRow

      Dim strSEL As String = "SELECT TOP (0) * FROM PlanningGebruiker"

      Dim dt As DataTable = New ExtSqlCommand(strSel, False, connectionString). _
        GetDataTable
      If Not dt Is Nothing Then
        Return New DboPlanningGebruikerRow(dt.NewRow)
      End If
      Return Nothing

    End Function

    ''' <summary>
    ''' Deletes the rows of every user for the appointment, not just one, and reports True when at
    ''' least one row was removed.
    ''' </summary>
    Public Shared Function DeleteRowByAfspraakID(ByVal connectionString As String, _
afspraakID As System.Guid) As Boolean


      Dim strDEL As String = "DELETE FROM PlanningGebruiker " & _
                             "WHERE pg_AfspraakID = @afspraakid"

      Dim cmd As New ExtSqlCommand(strDel, False, connectionString)
      cmd.AddSqlParameter( _
        "@afspraakid", afspraakID)
      Return (cmd.ExecuteNonQuery > 0)

    End Function

    ''' <summary>
    ''' Writes pending changes in m_Dataset back, such as the new row the constructors add; both
    ''' fields must be set, which only the IDbSession constructors do.
    ''' </summary>
    Public Sub Update()
      If Not m_Dataset Is Nothing AndAlso Not m_AcriveDr Is Nothing Then
        m_Dataset.Update()
      End If
    End Sub

    ''' <summary>
    ''' Upsert on the key pair (appointment, user) that bypasses m_Dataset and sends only
    ''' pg_Opmerking plus timestamps through the given session.
    ''' </summary>
    Public Sub Save(ByVal dbContext As IDbSession)

      Dim sQLupdate As String = _
          "
      UPDATE [dbo].[PlanningGebruiker]
      SET 
        [pg_Opmerking] = @pg_Opmerking,
        TmsUpdate = GETDATE()
      WHERE [pg_AfspraakID] = @pg_AfspraakID
      AND [pg_UserID] = @pg_UserID"
      Dim cmdUpdate As DataCommand = New DataCommand()
      cmdUpdate.CommandText = sQLupdate
      cmdUpdate.AddParameter("pg_AfspraakID", pg_AfspraakID)
      cmdUpdate.AddParameter("pg_UserID", pg_UserID)
      cmdUpdate.AddParameter("pg_Opmerking", pg_Opmerking)
      ' Zero affected rows means no row exists yet for this appointment and user, so the same
      ' values are inserted instead.
      If 0 >= dbContext.ExecuteNonQuery(cmdUpdate) Then
        Dim sQLinsert As String = _
            "
INSERT INTO [dbo].[PlanningGebruiker]
           ([pg_AfspraakID]
           ,[pg_UserID]
           ,[pg_Opmerking]
           ,[TmsCreate]
           ,[TmsUpdate])
     VALUES
           (@pg_AfspraakID
           ,@pg_UserID
           ,@pg_Opmerking
           ,@TmsCreate
           ,@TmsUpdate)"

        cmdUpdate = New DataCommand()
        cmdUpdate.CommandText = sQLinsert
        cmdUpdate.AddParameter("pg_AfspraakID", pg_AfspraakID)
        cmdUpdate.AddParameter("pg_UserID", pg_UserID)
        cmdUpdate.AddParameter("pg_Opmerking", pg_Opmerking)
        ' On insert both timestamps come from the client clock via Date.Now, whereas the UPDATE
        ' path stamps TmsUpdate with the server's GETDATE().
        cmdUpdate.AddParameter("TmsCreate", Date.Now)
        cmdUpdate.AddParameter("TmsUpdate", Date.Now)
        dbContext.ExecuteNonQuery(cmdUpdate)
      End If
    End Sub

  #End Region

  #Region " Constructors"

    ''' <summary>
    ''' Loads the row for one appointment and user, or prepares a new one with those keys. The new
    ''' row is added to the dataset table, so a later Update can store it.
    ''' </summary>
    Public Sub New(ByVal dbContext As IDbSession, afspraakID As System.Guid, userID As Integer)

      Dim sSQL As String = "SELECT TOP (1) * FROM PlanningGebruiker " & _
                                              "WHERE pg_AfspraakID = @afspraakid " & _
                                              "AND pg_UserID = @userid"

      Dim cmd As DataCommand = New DataCommand()
      cmd.CommandText = sSQL
      Dim nieuweRecord As Boolean = False
      cmd.AddParameter("@afspraakid", afspraakID)
      cmd.AddParameter("@userid", userID)
      Me.m_Dataset = dbContext.GetUpdatableDataSet(cmd)
      If Not m_Dataset Is Nothing Then
        ' An existing row wins; with no match a new row with the table's schema is created
        ' instead.
        If Me.m_Dataset.FirstTable.Rows.Count > 0 Then
          Me.m_AcriveDr = Me.m_Dataset.FirstTable(0)
        Else
          Me.m_AcriveDr = Me.m_Dataset.FirstTable.NewRow
          nieuweRecord = True
        End If
      End If
      ' Linking the row before the key properties are assigned lets the setters below write into
      ' this row; if the dataset was Nothing, the link is Nothing and nothing else happens.
      Me.m_linkedDataRow = Me.m_AcriveDr

      If nieuweRecord Then

        Me.pg_AfspraakID = afspraakID
        Me.pg_UserID = userID
        Me.pg_Opmerking = ""

        ' Adding the row to the table makes it part of m_Dataset, so Update can include it.
        m_Dataset.FirstTable.Rows.Add(Me.m_AcriveDr)

      End If

    End Sub

    ''' <summary>
    ''' Same load-or-create flow as the constructor above, but matches on the appointment alone, so
    ''' an existing row may belong to any user.
    ''' </summary>
    Public Sub New(ByVal dbContext As IDbSession, afspraakID As System.Guid)

      Dim sSQL As String = "SELECT TOP (1) * FROM PlanningGebruiker " & _
                                              "WHERE pg_AfspraakID = @afspraakid"

      Dim cmd As DataCommand = New DataCommand()
      cmd.CommandText = sSQL
      Dim nieuweRecord As Boolean = False
      cmd.AddParameter("@afspraakid", afspraakID)
      Me.m_Dataset = dbContext.GetUpdatableDataSet(cmd)
      If Not m_Dataset Is Nothing Then
        If Me.m_Dataset.FirstTable.Rows.Count > 0 Then
          Me.m_AcriveDr = Me.m_Dataset.FirstTable(0)
        Else
          Me.m_AcriveDr = Me.m_Dataset.FirstTable.NewRow
          nieuweRecord = True
        End If
      End If
      Me.m_linkedDataRow = Me.m_AcriveDr

      If nieuweRecord Then

        Me.pg_AfspraakID = afspraakID
        ' A newly created row gets user 0 because no user is known here.
        Me.pg_UserID = 0
        Me.pg_Opmerking = ""

        m_Dataset.FirstTable.Rows.Add(Me.m_AcriveDr)

      End If

    End Sub

  #End Region

  #Region " Getters and Setters"

    ''' <summary>
    ''' Each setter first compares with the current column value and only writes and notifies on a
    ''' real change, so assigning the same value raises no PropertyChanged.
    ''' </summary>
    Public Property pg_AfspraakID() As System.Guid
      Get
        Return Me.GetGUIDValue("pg_AfspraakID")
      End Get
      Set(ByVal value As System.Guid)
        If Me.GetGUIDValue("pg_AfspraakID") <> value Then
          Me.SetGUIDValue("pg_AfspraakID", value)
          Me.NotifyPropertyChanged("pg_AfspraakID")
        End If
      End Set
    End Property

    Public Property pg_UserID() As Integer
      Get
        Return Me.GetIntegerValue("pg_UserID")
      End Get
      Set(ByVal value As Integer)
        If Me.GetIntegerValue("pg_UserID") <> value Then
          Me.SetIntegerValue("pg_UserID", value)
          Me.NotifyPropertyChanged("pg_UserID")
        End If
      End Set
    End Property

    Public Property pg_Opmerking() As String
      Get
        Return Me.GetStringValue("pg_Opmerking")
      End Get
      Set(ByVal value As String)
        If Me.GetStringValue("pg_Opmerking") <> value Then
          Me.SetStringValue("pg_Opmerking", value)
          Me.NotifyPropertyChanged("pg_Opmerking")
        End If
      End Set
    End Property

    Public Property TmsCreate() As System.DateTime
      Get
        Return Me.GetDateTimeValue("TmsCreate")
      End Get
      Set(ByVal value As System.DateTime)
        If Me.GetDateTimeValue("TmsCreate") <> value Then
          Me.SetDateTimeValue("TmsCreate", value)
          Me.NotifyPropertyChanged("TmsCreate")
        End If
      End Set
    End Property

    Public Property TmsUpdate() As System.DateTime
      Get
        Return Me.GetDateTimeValue("TmsUpdate")
      End Get
      Set(ByVal value As System.DateTime)
        If Me.GetDateTimeValue("TmsUpdate") <> value Then
          Me.SetDateTimeValue("TmsUpdate", value)
          Me.NotifyPropertyChanged("TmsUpdate")
        End If
      End Set
    End Property

    Public Property Uid() As Short
      Get
        Return Me.GetShortValue("Uid")
      End Get
      Set(ByVal value As Short)
        If Me.GetShortValue("Uid") <> value Then
          Me.SetShortValue("Uid", value)
          Me.NotifyPropertyChanged("Uid")
        End If
      End Set
    End Property

  #End Region

  #Region " Object constructors"

    ''' <summary>
    ''' Builds an object with no linked row and no dataset.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Wraps an existing row; m_Dataset stays Nothing, so Update does nothing and Save must be used
    ''' to persist.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
      MyBase.New(dr)
    End Sub

  #End Region

End Class

<Serializable> _
Public Class DboPlanningHerhalingRow : Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboPlanningHerhalingRow)

  #Region " Static methods and functions"
  ''' <summary>
  ''' Values stored in her_PerPeriode; any other byte matches no branch in AppointmentIsRecurring,
  ''' which then returns False.
  ''' </summary>
  Public Enum PerPeriods
    Dag = 1
    Week = 2
    Maand = 3
    Jaar = 4
  End Enum

  ''' <summary>
  ''' Values stored in her_IedereZoveelste: PerPeriod (0) means the same day of the month or year as
  ''' the start, First to Last (1 to 5) pick the nth chosen weekday.
  ''' </summary>
  Public Enum EveryNths
    PerPeriod
    First
    Second
    Third
    Fourth
    Last
  End Enum
  ''' <summary>
  ''' Numbered 1 to 5 so each value lines up with EveryNths First to Last.
  ''' </summary>
  Public Enum Zoveelste
    eerste = 1
    tweede = 2
    derde = 3
    vierde = 4
    laatste = 5
  End Enum


    Public Shared Function EmptyType() As Type
      Return GetType(DboPlanningHerhalingRow)
    End Function


    ''' <summary>
    ''' Schema-only query gives a detached row with all columns, or Nothing when no table comes
    ''' back.
    ''' </summary>
    Public Shared Function GetEmptyRow(ByVal connectionString As String) As DboPlanningHerhalingRow

      Dim strSEL As String = "SELECT TOP (0) * FROM PlanningHerhaling"

      Dim dt As DataTable = New ExtSqlCommand(strSel, False, connectionString). _
        GetDataTable
      If Not dt Is Nothing Then
        Return New DboPlanningHerhalingRow(dt.NewRow)
      End If
      Return Nothing

    End Function

    ''' <summary>
    ''' Empty dataset carrying only the PlanningHerhaling schema, built from a plain SQL string.
    ''' </summary>
    Public Shared Function GetPlanningHerhalingLeeg(dbContext As QuickORM.ExtDbContext) As ExtDataSet

      Return dbContext.GetExtDataSet("SELECT TOP 0 * FROM PlanningHerhaling")

    End Function

    ''' <summary>
    ''' Picks one of four queries by which optional filters are set; every result is sorted by
    ''' her_EindDatum descending, so the first row is the series that ends last.
    ''' </summary>
    Public Shared Function GetPlanningHerhaling(dbContext As QuickORM.ExtDbContext, _
                                                Optional HerhaalID As System.Guid = Nothing, _
                                                 Optional SearchDate As System.DateTime = Nothing) As ExtDataSet

      Dim cmd As ExtSqlCommand = Nothing

      ' An omitted Date equals Nothing, that is Date.MinValue, so passing Date.MinValue also means
      ' no date filter.
      If SearchDate <> Nothing Then

        If HerhaalID = Nothing Then

          ' Keeps only series whose end date is on or after the search date, that is series still
          ' running then.
          cmd = New QuickORM.ExtSqlCommand("SELECT * FROM PlanningHerhaling WHERE @searchdate <= her_EindDatum ORDER BY her_EindDatum DESC")
          cmd.AddSqlParameter("@searchdate", SearchDate)

        Else

          cmd = New QuickORM.ExtSqlCommand("SELECT * FROM PlanningHerhaling WHERE her_HerhaalID = @herhaalid AND @searchdate <= her_EindDatum ORDER BY her_EindDatum DESC")
          cmd.AddSqlParameter("@herhaalid", HerhaalID)
          cmd.AddSqlParameter("@searchdate", SearchDate)

        End If


      Else

        If HerhaalID = Nothing Then

          cmd = New QuickORM.ExtSqlCommand("SELECT * FROM PlanningHerhaling ORDER BY her_EindDatum DESC")

        Else

          cmd = New QuickORM.ExtSqlCommand("SELECT * FROM PlanningHerhaling WHERE her_HerhaalID = @herhaalid ORDER BY her_EindDatum DESC")
          cmd.AddSqlParameter("@herhaalid", HerhaalID)

        End If
      End If

      Return dbContext.GetExtDataSet(cmd)

    End Function

    ''' <summary>
    ''' Same empty schema dataset as GetPlanningHerhalingLeeg, built through an ExtSqlCommand.
    ''' </summary>
    Public Shared Function GetNewPlanningHerhaling(dbContext As QuickORM.ExtDbContext) As ExtDataSet

      Return dbContext.GetExtDataSet(New QuickORM.ExtSqlCommand("SELECT TOP(0) * FROM PlanningHerhaling"))

    End Function

    ''' <summary>
    ''' Looks up the series by herhaalID, keeping only series not yet ended on controleDatum, then
    ''' applies the rule overload below to its first row. An empty ID, a check date before the start
    ''' or no matching series all give False.
    ''' </summary>
    Public Shared Function AppointmentIsRecurring(dbContext As QuickORM.ExtDbContext, _
                              herhaalID As System.Guid, _
                              controleDatum As Date, startDatum As Date) As Boolean
      Dim bIsRecurring As Boolean = False
      If Not herhaalID = Nothing AndAlso Not herhaalID = System.Guid.Empty Then


        Dim herhalingDataSet As ExtDataSet = GetPlanningHerhaling(dbContext, herhaalID, controleDatum)


        ' The row check needs FirstTable non-empty, otherwise FirstRow would have nothing to wrap.
        If (controleDatum.Date - startDatum.Date).Ticks >= 0 AndAlso Not herhalingDataSet.FirstTable Is Nothing _
                    AndAlso herhalingDataSet.FirstTable.Rows.Count > 0 Then


          bIsRecurring = DboPlanningHerhalingRow.AppointmentIsRecurring(
                        New DboPlanningHerhalingRow(herhalingDataSet.FirstRow), controleDatum, startDatum)

        End If

      End If

      Return bIsRecurring

    End Function


    ''' <summary>
    ''' Decides whether controleDatum is an occurrence of the series, counting from startDatum. Only
    ''' date parts are compared, so times of day play no role.
    ''' </summary>
    Public Shared Function AppointmentIsRecurring(herhaling As DboPlanningHerhalingRow, _
                                                        controleDatum As Date, _
                                                        startDatum As Date) As Boolean
      Dim bVals As Boolean = False

      Dim diff As TimeSpan = controleDatum.Date - startDatum.Date

      ' controle de datum is reeds gepasseerd
      If diff.Ticks < 0 Then Return False

      ' her_PerPeriode is a Byte compared against PerPeriods values; each branch sets bVals only
      ' on a match, so falling through returns False.
      Select Case herhaling.her_PerPeriode

        ' Both dates are cut to midnight, so TotalDays is whole. Example: start on the 1st,
        ' her_Periode 3: the 7th gives 6 Mod 3 = 0 and matches, the 8th gives 7 Mod 3 = 1 and does
        ' not. With her_Periode 0 the Double Mod yields NaN, so no day matches.
        Case Is = PerPeriods.Dag
          ' in een periode bestaat van n dagen kijken of controle datum in verhouding staat n periode
          If CDbl(Math.Ceiling(diff.TotalDays)) Mod herhaling.her_Periode = 0 Then
            bVals = True
          End If

        ' Weeks are whole 7-day blocks from the start date, not calendar weeks. Example: start
        ' Monday the 1st, her_Periode 2: Wednesday the 17th is 16 days, Floor(16 / 7) = 2, 2 Mod 2
        ' = 0, so her_OpWoensdag decides; Wednesday the 10th is block 1 and fails.
        Case PerPeriods.Week

          ' in een periode bestaat van n weken kijken of controle datum in verhouding staat n periode
          If CDbl(Math.Floor( _
                    CDbl(Math.Ceiling(diff.TotalDays)) / 7.0)) _
                  Mod herhaling.her_Periode = 0 Then

            ' Within a matching week block, the weekday flag of the check date alone gives the
            ' result.
            Select Case controleDatum.DayOfWeek
              Case DayOfWeek.Monday
                bVals = herhaling.her_OpMaandag
              Case DayOfWeek.Tuesday
                bVals = herhaling.her_OpDinsdag
              Case DayOfWeek.Wednesday
                bVals = herhaling.her_OpWoensdag
              Case DayOfWeek.Thursday
                bVals = herhaling.her_OpDonderdag
              Case DayOfWeek.Friday
                bVals = herhaling.her_OpVrijdag
              Case DayOfWeek.Saturday
                bVals = herhaling.her_OpZaterdag
              Case DayOfWeek.Sunday
                bVals = herhaling.her_OpZondag
            End Select
          End If

        Case PerPeriods.Maand

          ' Counts calendar months from the start month, across years. Example: start March,
          ' check December, her_Periode 3 gives 9 months, and 9 Mod 3 = 0. This is Integer Mod, so
          ' her_Periode must not be zero.
          If ((controleDatum.Year - startDatum.Year) * 12 + controleDatum.Month - startDatum.Month) _
                                  Mod herhaling.her_Periode = 0 Then

            ' PerPeriod repeats on the start's day of the month, so a start on the 31st matches
            ' only in months that have 31 days.
            If herhaling.her_IedereZoveelste = EveryNths.PerPeriod Then
              If controleDatum.Day = startDatum.Day Then
                bVals = True
              End If
            Else

              ' Only one weekday is used: the first flag set in Monday to Sunday order wins, and
              ' with no flag set Monday is used.
              Dim weekDay As DayOfWeek

              If herhaling.her_OpMaandag Then
                weekDay = DayOfWeek.Monday
              ElseIf herhaling.her_OpDinsdag Then
                weekDay = DayOfWeek.Tuesday
              ElseIf herhaling.her_OpWoensdag Then
                weekDay = DayOfWeek.Wednesday
              ElseIf herhaling.her_OpDonderdag Then
                weekDay = DayOfWeek.Thursday
              ElseIf herhaling.her_OpVrijdag Then
                weekDay = DayOfWeek.Friday
              ElseIf herhaling.her_OpZaterdag Then
                weekDay = DayOfWeek.Saturday
              ElseIf herhaling.her_OpZondag Then
                weekDay = DayOfWeek.Sunday
              Else
                weekDay = DayOfWeek.Monday
              End If

              ' Every nth-weekday rule below needs the check date to be that weekday first.
              If controleDatum.DayOfWeek = weekDay Then

                Select Case CType(herhaling.her_IedereZoveelste, EveryNths)
                  Case EveryNths.First
                    ' The first occurrence of any weekday always falls within days 1 to 7.
                    If controleDatum.Day <= 7 Then
                      bVals = True
                    End If
                  Case EveryNths.Second
                    ' id starts at the 1st of the month and moves to the first day with the chosen
                    ' weekday. Example: the 1st is a Wednesday and the weekday is Friday, so id is
                    ' the 3rd, and Second matches the 10th (a difference of 7).
                    Dim id As Date = controleDatum.AddDays(-controleDatum.Day + 1)
                    id = id.AddDays((weekDay - id.DayOfWeek + 7) Mod 7)
                    If controleDatum.Day - id.Day >= 7 AndAlso controleDatum.Day - id.Day < 14 Then
                      bVals = True
                    End If
                  Case EveryNths.Third
                    ' Same first-occurrence search as for Second; a difference of 14 to 20 days
                    ' means the third. Example: first occurrence on the 3rd, so only the 17th
                    ' matches.
                    Dim id As Date = controleDatum.AddDays(-controleDatum.Day + 1)
                    id = id.AddDays((weekDay - id.DayOfWeek + 7) Mod 7)
                    If controleDatum.Day - id.Day >= 14 AndAlso controleDatum.Day - id.Day < 21 Then
                      bVals = True
                    End If
                  Case EveryNths.Fourth
                    Dim id As Date = controleDatum.AddDays(-controleDatum.Day + 1)
                    id = id.AddDays((weekDay - id.DayOfWeek + 7) Mod 7)
                    ' A difference of 21 to 27 days from the first occurrence means the fourth;
                    ' with the first on the 3rd that is the 24th.
                    If controleDatum.Day - id.Day >= 21 AndAlso controleDatum.Day - id.Day < 28 Then
                      bVals = True
                    End If
                  Case EveryNths.Last
                    ' Matches when fewer than 7 days of the month remain. Example: in a 30-day
                    ' month, day 24 gives 30 - 24 = 6, so it matches; day 23 gives 7 and does not.
                    If Date.DaysInMonth(controleDatum.Year, controleDatum.Month) - controleDatum.Day < 7 Then
                      bVals = True
                    End If
                End Select

              End If

            End If
          End If

        ' The year branch does not read her_Periode; any year where the date rule holds matches.
        Case PerPeriods.Jaar

          ' PerPeriod needs the same day and month as the start, so a start on 29 February matches
          ' only in leap years.
          If herhaling.her_IedereZoveelste = EveryNths.PerPeriod Then
            If controleDatum.Day = startDatum.Day Then
              If controleDatum.Month = startDatum.Month Then
                bVals = True
              End If
            End If
          Else

            Dim weekDay As DayOfWeek

            If herhaling.her_OpMaandag Then
              weekDay = DayOfWeek.Monday
            ElseIf herhaling.her_OpDinsdag Then
              weekDay = DayOfWeek.Tuesday
            ElseIf herhaling.her_OpWoensdag Then
              weekDay = DayOfWeek.Wednesday
            ElseIf herhaling.her_OpDonderdag Then
              weekDay = DayOfWeek.Thursday
            ElseIf herhaling.her_OpVrijdag Then
              weekDay = DayOfWeek.Friday
            ElseIf herhaling.her_OpZaterdag Then
              weekDay = DayOfWeek.Saturday
            ElseIf herhaling.her_OpZondag Then
              weekDay = DayOfWeek.Sunday
            Else
              weekDay = DayOfWeek.Monday
            End If


            If controleDatum.DayOfWeek = weekDay Then
              ' Nth-weekday rules in the year branch apply only in the start month, using the same
              ' nth-weekday tests as the month branch.
              If controleDatum.Month = startDatum.Month Then

                ' her_IedereZoveelste is cast back to EveryNths; values outside 1 to 5 match no
                ' case and leave False.
                Select Case CType(herhaling.her_IedereZoveelste, EveryNths)
                  Case EveryNths.First
                    If controleDatum.Day <= 7 Then
                      bVals = True
                    End If
                  Case EveryNths.Second
                    Dim id As Date = controleDatum.AddDays(-controleDatum.Day + 1)
                    id = id.AddDays((weekDay - id.DayOfWeek + 7) Mod 7)
                    If controleDatum.Day - id.Day >= 7 AndAlso controleDatum.Day - id.Day < 14 Then
                      bVals = True
                    End If
                  Case EveryNths.Third
                    Dim id As Date = controleDatum.AddDays(-controleDatum.Day + 1)
                    id = id.AddDays((weekDay - id.DayOfWeek + 7) Mod 7)
                    If controleDatum.Day - id.Day >= 14 AndAlso controleDatum.Day - id.Day < 21 Then
                      bVals = True
                    End If
                  Case EveryNths.Fourth
                    Dim id As Date = controleDatum.AddDays(-controleDatum.Day + 1)
                    id = id.AddDays((weekDay - id.DayOfWeek + 7) Mod 7)
                    If controleDatum.Day - id.Day >= 21 AndAlso controleDatum.Day - id.Day < 28 Then
                      bVals = True
                    End If
                  Case EveryNths.Last
                    If Date.DaysInMonth(controleDatum.Year, controleDatum.Month) - controleDatum.Day < 7 Then
                      bVals = True
                    End If
                End Select

              End If
            End If

          End If
      End Select

      Return bVals

    End Function

  #End Region

  #Region " Getters and Setters"

    ''' <summary>
    ''' Each setter writes and notifies only when the value differs from the current column value.
    ''' </summary>
    Public Property her_HerhaalID() As System.Guid
      Get
        Return Me.GetGUIDValue("her_HerhaalID")
      End Get
      Set(ByVal value As System.Guid)
        If Me.GetGUIDValue("her_HerhaalID") <> value Then
          Me.SetGUIDValue("her_HerhaalID", value)
          Me.NotifyPropertyChanged("her_HerhaalID")
        End If
      End Set
    End Property

    ''' <summary>
    ''' Holds a PerPeriods value (1 Dag to 4 Jaar) that picks the branch in AppointmentIsRecurring.
    ''' </summary>
    Public Property her_PerPeriode() As Byte
      Get
        Return Me.GetByteValue("her_PerPeriode")
      End Get
      Set(ByVal value As Byte)
        If Me.GetByteValue("her_PerPeriode") <> value Then
          Me.SetByteValue("her_PerPeriode", value)
          Me.NotifyPropertyChanged("her_PerPeriode")
        End If
      End Set
    End Property

    ''' <summary>
    ''' Interval divisor for the Dag, Week and Maand rules: every her_Periode days, week blocks or
    ''' months.
    ''' </summary>
    Public Property her_Periode() As Short
      Get
        Return Me.GetShortValue("her_Periode")
      End Get
      Set(ByVal value As Short)
        If Me.GetShortValue("her_Periode") <> value Then
          Me.SetShortValue("her_Periode", value)
          Me.NotifyPropertyChanged("her_Periode")
        End If
      End Set
    End Property

    Public Property her_OpMaandag() As Boolean
      Get
        Return Me.GetBooleanValue("her_OpMaandag")
      End Get
      Set(ByVal value As Boolean)
        If Me.GetBooleanValue("her_OpMaandag") <> value Then
          Me.SetBooleanValue("her_OpMaandag", value)
          Me.NotifyPropertyChanged("her_OpMaandag")
        End If
      End Set
    End Property

    Public Property her_OpDinsdag() As Boolean
      Get
        Return Me.GetBooleanValue("her_OpDinsdag")
      End Get
      Set(ByVal value As Boolean)
        If Me.GetBooleanValue("her_OpDinsdag") <> value Then
          Me.SetBooleanValue("her_OpDinsdag", value)
          Me.NotifyPropertyChanged("her_OpDinsdag")
        End If
      End Set
    End Property

    Public Property her_OpWoensdag() As Boolean
      Get
        Return Me.GetBooleanValue("her_OpWoensdag")
      End Get
      Set(ByVal value As Boolean)
        If Me.GetBooleanValue("her_OpWoensdag") <> value Then
          Me.SetBooleanValue("her_OpWoensdag", value)
          Me.NotifyPropertyChanged("her_OpWoensdag")
        End If
      End Set
    End Property

    Public Property her_OpDonderdag() As Boolean
      Get
        Return Me.GetBooleanValue("her_OpDonderdag")
      End Get
      Set(ByVal value As Boolean)
        If Me.GetBooleanValue("her_OpDonderdag") <> value Then
          Me.SetBooleanValue("her_OpDonderdag", value)
          Me.NotifyPropertyChanged("her_OpDonderdag")
        End If
      End Set
    End Property

    Public Property her_OpVrijdag() As Boolean
      Get
        Return Me.GetBooleanValue("her_OpVrijdag")
      End Get
      Set(ByVal value As Boolean)
        If Me.GetBooleanValue("her_OpVrijdag") <> value Then
          Me.SetBooleanValue("her_OpVrijdag", value)
          Me.NotifyPropertyChanged("her_OpVrijdag")
        End If
      End Set
    End Property

    Public Property her_OpZaterdag() As Boolean
      Get
        Return Me.GetBooleanValue("her_OpZaterdag")
      End Get
      Set(ByVal value As Boolean)
        If Me.GetBooleanValue("her_OpZaterdag") <> value Then
          Me.SetBooleanValue("her_OpZaterdag", value)
          Me.NotifyPropertyChanged("her_OpZaterdag")
        End If
      End Set
    End Property

    Public Property her_OpZondag() As Boolean
      Get
        Return Me.GetBooleanValue("her_OpZondag")
      End Get
      Set(ByVal value As Boolean)
        If Me.GetBooleanValue("her_OpZondag") <> value Then
          Me.SetBooleanValue("her_OpZondag", value)
          Me.NotifyPropertyChanged("her_OpZondag")
        End If
      End Set
    End Property

    ''' <summary>
    ''' Holds an EveryNths value; 0 (PerPeriod) selects the same-day rule, 1 to 5 the nth chosen
    ''' weekday.
    ''' </summary>
    Public Property her_IedereZoveelste() As Byte
      Get
        Return Me.GetByteValue("her_IedereZoveelste")
      End Get
      Set(ByVal value As Byte)
        If Me.GetByteValue("her_IedereZoveelste") <> value Then
          Me.SetByteValue("her_IedereZoveelste", value)
          Me.NotifyPropertyChanged("her_IedereZoveelste")
        End If
      End Set
    End Property

    ''' <summary>
    ''' GetPlanningHerhaling filters on this column when a search date is given and sorts on it
    ''' descending.
    ''' </summary>
    Public Property her_EindDatum() As System.DateTime
      Get
        Return Me.GetDateTimeValue("her_EindDatum")
      End Get
      Set(ByVal value As System.DateTime)
        If Me.GetDateTimeValue("her_EindDatum") <> value Then
          Me.SetDateTimeValue("her_EindDatum", value)
          Me.NotifyPropertyChanged("her_EindDatum")
        End If
      End Set
    End Property

    Public Property TmsCreate() As System.DateTime
      Get
        Return Me.GetDateTimeValue("TmsCreate")
      End Get
      Set(ByVal value As System.DateTime)
        If Me.GetDateTimeValue("TmsCreate") <> value Then
          Me.SetDateTimeValue("TmsCreate", value)
          Me.NotifyPropertyChanged("TmsCreate")
        End If
      End Set
    End Property

    Public Property TmsUpdate() As System.DateTime
      Get
        Return Me.GetDateTimeValue("TmsUpdate")
      End Get
      Set(ByVal value As System.DateTime)
        If Me.GetDateTimeValue("TmsUpdate") <> value Then
          Me.SetDateTimeValue("TmsUpdate", value)
          Me.NotifyPropertyChanged("TmsUpdate")
        End If
      End Set
    End Property

    Public Property Uid() As Short
      Get
        Return Me.GetShortValue("Uid")
      End Get
      Set(ByVal value As Short)
        If Me.GetShortValue("Uid") <> value Then
          Me.SetShortValue("Uid", value)
          Me.NotifyPropertyChanged("Uid")
        End If
      End Set
    End Property

  #End Region

  #Region " Object constructors"

    ''' <summary>
    ''' Builds an object with no linked row.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Wraps an existing row, for example one from GetEmptyRow or a query result.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
      MyBase.New(dr)
    End Sub

  #End Region

End Class

' Wraps one LINQ to SQL data context for planning appointments, their users, activities and repeat
' rules, plus work-order lookups, all scoped to a branch number. The context, connection string
' and branch are Shared, so every instance reads and writes through the same connection and
' branch, and the last constructor call decides both. Lookups build queries against that context
' and report hits through an optional ByRef RecordStatus, usually returning Nothing when nothing
' matches. Add and delete methods queue changes on the shared context and then call Submit, which
' sends every pending change at once, raises TableChanged per changed row, and rolls pending work
' back on failure. Day views expand repeating appointments in memory through
' CheckReoccurenceViewPlanningAfspraak and AppointmentIsReoccurring.
Imports System.Data.Linq
Imports System.Linq.Expressions
Imports A_Controls_Net
Imports JalvoVio.dbEvtato

Public Class JalvoVio
    ''' <summary>
    ''' Shared across all instances; every branch-filtered query here reads it when the query
    ''' executes, so setting FiliaalNummer on one instance changes the branch for all of them.
    ''' </summary>
    Private Shared g_Filiaalnr As Integer
    Private Shared g_ConnectionString As String
    ''' <summary>
    ''' The single Shared context behind every query and Submit; entities it returns stay tracked,
    ''' so edits a caller makes to them are written by the next Submit from any method.
    ''' </summary>
    Private Shared g_DataContext As New dcEvtatoDataContext
    ''' <summary>
    ''' Held per instance, unlike the Shared fields; used here only for StripTableName calls on
    ''' entity names.
    ''' </summary>
    Private g_GF As New A_GlobalFunctions

#Region "Delegates"
    Public Delegate Sub ErrorSubmitEventHandler(ByVal TableName As String)
    Public Shared Event ErrorSubmit As ErrorSubmitEventHandler

    ''' <summary>
    ''' Raised by Submit after a successful write, once per updated, inserted or deleted row, with
    ''' the lower-cased name from StripTableName and the entity itself; Shared, so handlers attach
    ''' to the class rather than to an instance.
    ''' </summary>
    Public Shared Event TableChanged(ByVal TableName As String, ByVal Table As Object)
    ''' <summary>
    ''' Raised only through RequestUpdateMessage.
    ''' </summary>
    Public Shared Event UpdateRequest(ByRef Reference As String)

    ''' <summary>
    ''' Values match her_IedereZoveelste in a repeat rule: ByNumber means the same day number as the
    ''' start, the others pick the first to fourth or last occurrence of a weekday in the month.
    ''' </summary>
    Public Enum RecoccurenceIndicator As Integer
        ByNumber = 0
        First = 1
        Second = 2
        Third = 3
        Fourth = 4
        Last = 5
    End Enum

    ''' <summary>
    ''' Values match her_PerPeriode; AppointmentIsReoccurring uses her_Periode as the step in days,
    ''' weeks or months, and does not use it for Year.
    ''' </summary>
    Public Enum ReoccurrenceMode As Integer
        Day = 1
        Week = 2
        Month = 3
        Year = 4
    End Enum

    ''' <summary>
    ''' Selects which ends of the new appointment are tested against existing ones; Check_Block
    ''' tests the whole span, so an existing appointment inside it clashes too.
    ''' </summary>
    Public Enum TimeCheckMode As Integer
        Check_Block = 0
        Check_StartTime = 1
        Check_EndTime = 2
    End Enum

    ''' <summary>
    ''' Reported through the ByRef Status arguments; the methods here set NoRecords, Read and
    ''' ReadWrite.
    ''' </summary>
    Public Enum RecordStatus As Integer
        NoRecords = -1
        Read = 1
        Write = 2
        ReadWrite = 3
    End Enum

    ''' <summary>
    ''' LockPlanningAfsrpaak treats any value other than Lock as an unlock.
    ''' </summary>
    Public Enum LockStatus As Integer
        Lock = 10
        Unlock = 20
    End Enum

#End Region

#Region "Properties"
    ''' <summary>
    ''' Exposes the shared context itself; changes made through it are sent by the next Submit of
    ''' any instance.
    ''' </summary>
    Public ReadOnly Property DataConnection As dcEvtatoDataContext
        Get
            Return g_DataContext
        End Get
    End Property

    Public Property FiliaalNummer As Integer
        Get
            Return g_Filiaalnr
        End Get
        Set(value As Integer)
            g_Filiaalnr = value
        End Set
    End Property

    Public ReadOnly Property ConnectionString As String
        Get
            Return g_ConnectionString
        End Get
    End Property

    ''' <summary>
    ''' Read from the shared context's connection rather than from g_ConnectionString.
    ''' </summary>
    Public ReadOnly Property DatabaseName As String
        Get
            Return g_DataContext.Connection.Database
        End Get
    End Property

#End Region
    ''' <summary>
    ''' Builds a SQL Server login string from the arguments and reconnects the shared context only
    ''' when its current string differs, so a second instance with the same settings reuses the open
    ''' connection. Because the fields are Shared, creating an instance also changes the branch for
    ''' every other instance, with FiliaalNr defaulting to 0.
    ''' </summary>
    Public Sub New(ByVal Server As String, ByVal Database As String, ByVal UserID As String, _
                   ByVal Password As String, Optional ByVal FiliaalNr As Integer = 0)

        '1) Connectionstring samenstellen...
        g_ConnectionString = _
        "Data Source=" & Server & ";" & _
        "Initial Catalog=" & Database & ";User ID=" & UserID & ";" & _
        "Password=" & Password & ";Integrated Security=" & "False"

        ' Stored before the connection attempt, so both the string and the branch stay set even
        ' when opening fails below.
        g_Filiaalnr = FiliaalNr

        '2) Nagaan of de datacontext wel aan de juiste database verbonden is...
        If g_DataContext.Connection.ConnectionString <> g_ConnectionString Then
            Try
                ' Closed first because a connection's connection string can only be changed while
                ' the connection is closed.
                g_DataContext.Connection.Close()
                g_DataContext.Connection.ConnectionString = g_ConnectionString
                g_DataContext.Connection.Open()

            Catch ex As Exception
                ' A failed connect is only shown to the user; the constructor still returns
                ' normally and the instance exists.
                MsgBox("Er kan geen verbinding met de database gemaakt worden:" & _
                       vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fout...")

                Return
            End Try
        End If

    End Sub

#Region "Functies & procedures"

#Region "Generic"
    ''' <summary>
    ''' Shared, so any code can trigger UpdateRequest without an instance; Reference is ByVal here,
    ''' so a handler that changes the ByRef event argument does not reach the caller.
    ''' </summary>
    Public Shared Sub RequestUpdateMessage(ByVal Reference As String)
        RaiseEvent UpdateRequest(Reference)

    End Sub
#End Region

#Region "WerkOrder"
    ''' <summary>
    ''' Looks up a work order by number within the current branch; exactly one row yields ReadWrite
    ''' and the entity, while zero or several rows yield NoRecords and Nothing.
    ''' </summary>
    Public Function CheckWerkorder(ByVal Werkordernr As Integer, _
                                   Optional ByRef Status As JalvoVio.RecordStatus = Nothing) _
    As dbEvtato.Data.WerkOrderHeader

        Dim gegevens = From pp In g_DataContext.WerkOrderHeader _
                       Where (pp.woh_Filiaalnr = g_Filiaalnr) _
                       And (pp.woh_Ordernr = Werkordernr)
        If gegevens.Count <> 1 Then
            Status = RecordStatus.NoRecords
            Return Nothing
        Else
            Status = RecordStatus.ReadWrite
            Return gegevens.First()
        End If
    End Function
#End Region

#Region "Planning"
#Region "Planning algemene afspraak"
    ''' <summary>
    ''' The lock is a time stamp in pa_Lock. Returns False when the appointment is not in this
    ''' branch, is held by a stamp younger than 15 minutes, or Submit fails.
    ''' </summary>
    Public Function LockPlanningAfsrpaak(ByVal AfspraakID As Integer, ByVal Action As JalvoVio.LockStatus) As Boolean
        '1) Ophalen of de agendastempel bestaat...
        Dim gegevens = From pp In g_DataContext.PlanningAfspraak _
                                Where (pp.pa_AfspraakID = AfspraakID) _
                                And (pp.pa_Filiaal = g_Filiaalnr)
        ' No row for this ID in this branch, so there is nothing to lock or unlock.
        If gegevens.Count = 0 Then Return False

        'Toegevoegd midden voor het retrieven van de laatste onderliggende waarden
        Dim Afspraak = gegevens.First()
        With Afspraak
            ' Reloads the row from the database, so a stamp set by another client is seen instead
            ' of the value cached in the shared context.
            g_DataContext.Refresh(RefreshMode.OverwriteCurrentValues, Afspraak)

            Select Case Action
                Case LockStatus.Lock
                    If .pa_Lock.HasValue Then
                        ' A stamp at least 15 minutes old counts as abandoned and is taken over;
                        ' for example a stamp at 10:00 checked at 10:20 is older than 10:05 and is
                        ' replaced.
                        If .pa_Lock <= Now.AddMinutes(-15) Then
                            '2a) De excecutie heeft minimum 15 minuten lang gelopen...
                            '    We gaan er van uit dat er een fout is opgetreden zodat we de agendastempel 
                            '    heropnieuw mogen blokkeren....
                            .pa_Lock = Now
                            ' Submit runs with TableChanged suppressed, and it sends every other
                            ' pending change in the shared context along with the stamp.
                            Return Submit(, True)

                        Else
                            '2b) De executie is nog volop aan de gang...Verlaat de functie...
                            Return False

                        End If

                    Else
                        '2c) De excecutie is gestart...
                        .pa_Lock = Now
                        Return Submit(, True)

                    End If

                Case Else
                    ' Unlocking clears the stamp unconditionally, whoever set it.
                    .pa_Lock = Nothing
                    Return Submit(, True)

            End Select

        End With


    End Function

    ''' <summary>
    ''' Reads one appointment row from the view by ID within the branch; exactly one match gives
    ''' Read, anything else gives NoRecords and Nothing.
    ''' </summary>
    Public Function GetViewPlanningAfspraak(ByVal AfspraakID As Integer, _
                                            Optional ByRef Status As JalvoVio.RecordStatus = Nothing) _
    As dbEvtato.Data.View_PlanningAfspraak
        Dim gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                      Where (pp.vpa_AfspraakID = AfspraakID) _
                      And (pp.vpa_Filiaalnr = g_Filiaalnr)

        If gegevens.Count = 1 Then
            Status = RecordStatus.Read
            Return gegevens.First()
        Else
            Status = RecordStatus.NoRecords
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the branch's appointments touching OpDag, ordered by start time, or Nothing when
    ''' none remain. The query is deferred: Count below runs it once and the caller's enumeration
    ''' runs it again.
    ''' </summary>
    Public Function GetViewPlanningAfspraak(ByVal OpDag As Date, _
                                Optional ByVal FetchReoccurring As Boolean = True, _
                                Optional ByRef Status As JalvoVio.RecordStatus = Nothing) _
    As IEnumerable(Of dbEvtato.Data.View_PlanningAfspraak)

        Dim gegevens As IEnumerable(Of dbEvtato.Data.View_PlanningAfspraak)

        If FetchReoccurring Then
            ' Every repeating row is fetched regardless of its date, because whether it falls on
            ' OpDag can only be decided in code.
            gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                       Where (((pp.vpa_StartTijd.Date = OpDag.Date) Or _
                       (pp.vpa_EindTijd.Value.Date = OpDag.Date)) _
                       Or (pp.vpa_HerhalingID > 0)) _
                       And (pp.vpa_Filiaalnr = g_Filiaalnr) _
                       Order By (pp.vpa_StartTijd)

            ' gegevens is typed IEnumerable, so this Where runs in memory on the fetched rows; the
            ' check calls AppointmentIsReoccurring, which queries PlanningHerhaling for each
            ' repeating row.
            gegevens = gegevens.Where(Function(value) CheckReoccurenceViewPlanningAfspraak(value, OpDag))

        Else
            ' Without repeats only rows starting or ending on OpDag are returned, so a repeating
            ' appointment shows only on its own start or end day.
            gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                       Where ((pp.vpa_StartTijd.Date = OpDag.Date) Or _
                       (pp.vpa_EindTijd.Value.Date = OpDag.Date)) _
                       And (pp.vpa_Filiaalnr = g_Filiaalnr) _
                       Order By (pp.vpa_StartTijd)

        End If


        ' An empty result becomes Nothing rather than an empty sequence, so callers must test for
        ' Nothing.
        If gegevens.Count >= 1 Then
            Status = RecordStatus.Read
            Return gegevens
        Else
            Status = RecordStatus.NoRecords
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Same as the overload above, narrowed to one user through vpa_MonteurID.
    ''' </summary>
    Public Function GetViewPlanningAfspraak(ByVal OpDag As Date, ByVal UserID As Integer, _
                                            Optional ByVal FetchReoccurring As Boolean = True, _
                                            Optional ByRef Status As JalvoVio.RecordStatus = Nothing) _
    As IEnumerable(Of dbEvtato.Data.View_PlanningAfspraak)

        Dim gegevens As IEnumerable(Of dbEvtato.Data.View_PlanningAfspraak)

        If FetchReoccurring Then
            gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                       Where (((pp.vpa_StartTijd.Date = OpDag.Date) Or _
                       (pp.vpa_EindTijd.Value.Date = OpDag.Date)) _
                       Or (pp.vpa_HerhalingID > 0)) _
                       And (pp.vpa_Filiaalnr = g_Filiaalnr) _
                       And (pp.vpa_MonteurID = UserID) _
                       Order By (pp.vpa_StartTijd)

            ' Filtered in memory exactly as in the overload without UserID.
            gegevens = gegevens.Where(Function(value) CheckReoccurenceViewPlanningAfspraak(value, OpDag))

        Else
            gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                       Where ((pp.vpa_StartTijd.Date = OpDag.Date) Or _
                       (pp.vpa_EindTijd.Value.Date = OpDag.Date)) _
                       And (pp.vpa_Filiaalnr = g_Filiaalnr) _
                       And (pp.vpa_MonteurID = UserID) _
                       Order By (pp.vpa_StartTijd)

        End If


        If gegevens.Count >= 1 Then
            Status = RecordStatus.Read
            Return gegevens
        Else
            Status = RecordStatus.NoRecords
            Return Nothing
        End If

    End Function


    ''' <summary>
    ''' Decides whether a fetched row belongs on CheckDate. Rows without a repeat rule pass
    ''' unchecked, since the query already limited them to that date. A repeating row passes on its
    ''' own start or end day; on any other day AppointmentIsReoccurring decides, given the row's
    ''' start time as the series start.
    ''' </summary>
    Private Function CheckReoccurenceViewPlanningAfspraak(ByVal Input As dbEvtato.Data.View_PlanningAfspraak, _
                                                          ByVal CheckDate As Date) As Boolean

        Dim bRet As Boolean = False
        With Input
            If .vpa_HerhalingID > 0 Then
                If (.vpa_StartTijd.Date = CheckDate.Date) OrElse _
                    (.vpa_EindTijd.HasValue AndAlso .vpa_EindTijd.Value.Date = CheckDate.Date) Then

                    bRet = True
                Else
                    bRet = AppointmentIsReoccurring(.vpa_HerhalingID, CheckDate, .vpa_StartTijd)
                End If

            Else
                bRet = True
            End If
        End With

        Return bRet
    End Function

    ''' <summary>
    ''' Returns True when the user has no other appointment in the branch that clashes with the
    ''' given times, False otherwise. AfspraakID is excluded, so an appointment being edited never
    ''' clashes with itself. Only the stored start and end of each row are compared, so repeats of a
    ''' series on later days are not seen. When there is a clash and SuggestDate is set,
    ''' SuggestedDate receives a proposed start on the same day, or Date.MinValue if none is found.
    ''' </summary>
    Public Function CheckAvailabilityViewPlanningAfspraak(ByVal AfspraakID As Integer, _
                                            ByVal UserID As Integer, _
                                            ByVal StartTime As Date, _
                                            ByVal EndTime As Date, _
                                            ByVal Mode As TimeCheckMode, _
                                            ByVal SuggestDate As Boolean, _
                                            ByRef SuggestedDate As Date) As Boolean

        Dim gegevens As IQueryable(Of dbEvtato.Data.View_PlanningAfspraak) = Nothing

        Select Case Mode
            Case TimeCheckMode.Check_StartTime
                ' Clash when StartTime lies within an existing appointment, both ends included:
                ' with an existing 9:00 to 10:00, a new start at 10:00 still clashes.
                gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                           Where ((StartTime >= pp.vpa_StartTijd) _
                           And (StartTime <= pp.vpa_EindTijd.Value) _
                           And (pp.vpa_Filiaalnr = g_Filiaalnr) And (pp.vpa_MonteurID = UserID) _
                           And (pp.vpa_AfspraakID <> AfspraakID)) _
                           Order By (pp.vpa_StartTijd)

            Case TimeCheckMode.Check_EndTime
                ' Same test applied to EndTime: with an existing 9:00 to 10:00, a new end at 9:00
                ' clashes.
                gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                           Where ((EndTime >= pp.vpa_StartTijd) _
                           And (EndTime <= pp.vpa_EindTijd.Value) _
                           And (pp.vpa_Filiaalnr = g_Filiaalnr) And (pp.vpa_MonteurID = UserID) _
                           And (pp.vpa_AfspraakID <> AfspraakID)) _
                           Order By (pp.vpa_StartTijd)

            Case Else
                ' Check_Block: the spans overlap when each starts no later than the other ends,
                ' which also catches an existing appointment lying wholly inside the new one;
                ' touching ends count as overlap.
                gegevens = From pp In g_DataContext.View_PlanningAfspraak _
                           Where (((StartTime <= pp.vpa_EindTijd.Value) And (EndTime >= pp.vpa_StartTijd)) _
                           And (pp.vpa_Filiaalnr = g_Filiaalnr) And (pp.vpa_MonteurID = UserID) _
                           And (pp.vpa_AfspraakID <> AfspraakID)) _
                           Order By (pp.vpa_StartTijd)

        End Select

        If Not gegevens Is Nothing Then
            If gegevens.Count > 0 Then
                If SuggestDate Then
                    ' MinValue stays in place when no gap is found, which is how callers can tell
                    ' there is no suggestion.
                    SuggestedDate = Date.MinValue
                    '1b) Lijst samenstellen...
                    Dim Lijst As IEnumerable(Of dbEvtato.Data.View_PlanningAfspraak) = _
                               From pp In g_DataContext.View_PlanningAfspraak _
                               Where (StartTime.Date = pp.vpa_StartTijd.Date) _
                               And (pp.vpa_Filiaalnr = g_Filiaalnr) And (pp.vpa_MonteurID = UserID) _
                               And (pp.vpa_AfspraakID <> AfspraakID) _
                               Order By (pp.vpa_StartTijd)

                    '2) Zoek naar een tussenliggende periode kleiner of gelijk aan de lengte van 
                    '   de te plannen afspraak
                    For i = 0 To (Lijst.Count() - 1)

                        ' The last appointment of the day is handled first: its end is proposed
                        ' when the new duration still fits by 23:59 of the requested day. Either
                        ' way the search stops here, which also keeps Lijst(i + 1) below in range.
                        If i = Lijst.Count - 1 Then
                            If (CDate(Lijst(i).vpa_EindTijd) + (EndTime - StartTime)) <= StartTime.Date.AddMinutes(1439) Then
                                SuggestedDate = Lijst(i).vpa_EindTijd
                                Exit For
                            Else
                                Exit For

                            End If

                        End If

                        ' Only gaps after appointments ending at or before the requested start are
                        ' tried. Example: existing 8:00-9:00, 9:15-10:00 and 11:00-12:00, request
                        ' 9:30-10:00. After 8:00-9:00 the 15 minute gap is too short; 9:15-10:00
                        ' ends after 9:30 and is skipped, so the 10:00-11:00 gap is never tried;
                        ' the last row gives 12:00 because 12:30 is before 23:59.
                        If StartTime >= Lijst(i).vpa_EindTijd Then
                            Dim MinuteDifference As TimeSpan
                            MinuteDifference = (Lijst(i + 1).vpa_StartTijd - _
                                                Lijst(i).vpa_EindTijd).Value

                            ' The gap must be positive and at least as long as the new
                            ' appointment; the suggestion is the end of the appointment before the
                            ' gap.
                            If MinuteDifference.TotalMinutes > 0 AndAlso _
                                MinuteDifference >= (EndTime - StartTime) Then

                                SuggestedDate = Lijst(i).vpa_EindTijd
                                Exit For

                            End If
                        End If
                    Next i

                End If

            End If
        End If

        ' The result depends only on whether the clash query found rows; the suggestion search
        ' does not change it.
        If gegevens Is Nothing Then Return False
        If gegevens.Count < 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Decides whether a repeat rule places an occurrence on ControleDatum for a series starting on
    ''' StartDatum, comparing dates only. Dates before the start, a missing rule, and a rule whose
    ''' end date lies before ControleDatum all give False, the last through the SearchDate filter of
    ''' GetPlanningHerhaling. Only the first returned rule, the one with the latest end date, is
    ''' evaluated.
    ''' </summary>
    Public Function AppointmentIsReoccurring(ByVal HerhaalID As Integer, _
                                             ByVal ControleDatum As Date, _
                                              ByVal StartDatum As Date) As Boolean

        Dim gegevens As IEnumerable(Of dbEvtato.Data.PlanningHerhaling)
        Dim DateDifference As TimeSpan

        Dim bRet As Boolean = False
        ' Zero or negative IDs mean no rule, so nothing repeats.
        If HerhaalID <= 0 Then Return bRet

        gegevens = GetPlanningHerhaling(HerhaalID, ControleDatum)
        ' Both sides are cut to midnight, so the difference is a whole number of days.
        DateDifference = ControleDatum.Date - StartDatum.Date

        If DateDifference.Ticks < 0 Then Return False
        If gegevens Is Nothing Then Return False
        If gegevens.Count <= 0 Then Return False

        With gegevens.First()
            Select Case .her_PerPeriode
                Case ReoccurrenceMode.Day
                    ' Every her_Periode days: with period 3, days 0, 3 and 6 after the start match
                    ' and day 4 does not.
                    If (Math.Ceiling(DateDifference.TotalDays) Mod CDbl(.her_Periode)) = 0 Then
                        bRet = True
                    End If

                Case ReoccurrenceMode.Week
                    ' Weeks are counted in blocks of seven days from the start date, not calendar
                    ' weeks, and the weekday flag of ControleDatum must be set. With period 2, a
                    ' date 4 days after the start is in block 0 and can match; one 11 days after
                    ' is in block 1 and cannot.
                    If ((Math.Floor(Math.Ceiling(DateDifference.TotalDays) / 7)) Mod .her_Periode) = 0 Then
                        Select Case ControleDatum.DayOfWeek
                            Case DayOfWeek.Monday
                                bRet = .her_OpMaandag

                            Case DayOfWeek.Tuesday
                                bRet = .her_OpDinsdag

                            Case DayOfWeek.Wednesday
                                bRet = .her_OpWoensdag

                            Case DayOfWeek.Thursday
                                bRet = .her_OpDonderdag

                            Case DayOfWeek.Friday
                                bRet = .her_OpVrijdag

                            Case DayOfWeek.Saturday
                                bRet = .her_OpZaterdag

                            Case DayOfWeek.Sunday
                                bRet = .her_OpZondag

                        End Select

                    End If

                Case ReoccurrenceMode.Month
                    ' Months are counted from the start across years. A start in March 2026 with
                    ' period 5 matches August 2026 and January 2027.
                    If ((Math.Abs((ControleDatum.Year - StartDatum.Year) * 12 + ControleDatum.Month - StartDatum.Month)) Mod .her_Periode) = 0 Then

                        ' ByNumber needs the same day number as the start; a series starting on
                        ' the 31st therefore gets no occurrence in shorter months.
                        If .her_IedereZoveelste = RecoccurenceIndicator.ByNumber Then
                            'Exacte overeenkomst Datum= startdatum
                            If ControleDatum.Day = StartDatum.Day Then
                                bRet = True
                            End If

                        Else
                            'Indirecte overeenkomst enkel bij voorkomen dag-van-de-week
                            Dim Ch As DayOfWeek
                            ' The first weekday flag set, checked Monday through Sunday, chooses
                            ' the weekday; with no flag set Monday is used.
                            If (.her_OpMaandag) Then
                                Ch = DayOfWeek.Monday

                            ElseIf (.her_OpDinsdag) Then
                                Ch = DayOfWeek.Tuesday

                            ElseIf (.her_OpWoensdag) Then
                                Ch = DayOfWeek.Wednesday

                            ElseIf (.her_OpDonderdag) Then
                                Ch = DayOfWeek.Thursday

                            ElseIf (.her_OpVrijdag) Then
                                Ch = DayOfWeek.Friday

                            ElseIf (.her_OpZaterdag) Then
                                Ch = DayOfWeek.Saturday

                            ElseIf (.her_OpZondag) Then
                                Ch = DayOfWeek.Sunday

                            Else
                                Ch = DayOfWeek.Monday

                            End If

                            If ControleDatum.DayOfWeek = Ch Then
                                Select Case CType(.her_IedereZoveelste, RecoccurenceIndicator)
                                    Case RecoccurenceIndicator.First
                                        ' Days 1 to 7 hold exactly one of each weekday, so this is
                                        ' the first such weekday of the month.
                                        If ControleDatum.Day <= 7 Then
                                            bRet = True

                                        End If

                                    Case RecoccurenceIndicator.Second
                                        Dim MaandBegin As Date = ControleDatum.AddDays(-ControleDatum.Day + 1)
                                        ' MaandBegin becomes the first day of the month with
                                        ' ControleDatum's weekday. Example: the 1st is a Wednesday
                                        ' and ControleDatum is Friday the 10th; the offset is (5 -
                                        ' 3 + 7) Mod 7 = 2, so MaandBegin is the 3rd and the
                                        ' distance of 7 days makes the 10th the second Friday.
                                        MaandBegin = MaandBegin.AddDays((CInt(ControleDatum.DayOfWeek) - CInt(MaandBegin.DayOfWeek) + 7) Mod 7)
                                        If ((ControleDatum.Day - MaandBegin.Day) >= 7) AndAlso ((ControleDatum.Day - MaandBegin.Day) < 14) Then
                                            bRet = True
                                        End If

                                    Case RecoccurenceIndicator.Third
                                        Dim MaandBegin As Date = ControleDatum.AddDays(-ControleDatum.Day + 1)
                                        ' A distance of 14 to 20 days from the first such weekday
                                        ' means the third occurrence.
                                        MaandBegin = MaandBegin.AddDays((CInt(ControleDatum.DayOfWeek) - CInt(MaandBegin.DayOfWeek) + 7) Mod 7)
                                        If ((ControleDatum.Day - MaandBegin.Day) >= 14) AndAlso ((ControleDatum.Day - MaandBegin.Day) < 21) Then
                                            bRet = True
                                        End If

                                    Case RecoccurenceIndicator.Fourth
                                        Dim MaandBegin As Date = ControleDatum.AddDays(-ControleDatum.Day + 1)
                                        MaandBegin = MaandBegin.AddDays((CInt(ControleDatum.DayOfWeek) - CInt(MaandBegin.DayOfWeek) + 7) Mod 7)
                                        ' A distance of 21 to 27 days means the fourth; in a month
                                        ' with five such weekdays the fifth matches neither this
                                        ' nor an earlier case.
                                        If ((ControleDatum.Day - MaandBegin.Day) >= 21) AndAlso ((ControleDatum.Day - MaandBegin.Day) < 28) Then
                                            bRet = True
                                        End If

                                    Case RecoccurenceIndicator.Last
                                        ' Last when fewer than 7 days remain in the month: in a
                                        ' 31-day month the 25th leaves 6 days and matches, the
                                        ' 24th leaves 7 and does not.
                                        If (Date.DaysInMonth(ControleDatum.Year, ControleDatum.Month) - ControleDatum.Day) < 7 Then
                                            bRet = True

                                        End If

                                End Select


                            End If

                        End If

                    End If

                Case ReoccurrenceMode.Year
                    ' Year rules do not use her_Periode, so any year on or after the start can
                    ' match.
                    If .her_IedereZoveelste = RecoccurenceIndicator.ByNumber Then
                        'Exacte overeenkomst Datum= startdatum
                        If (ControleDatum.Day = StartDatum.Day) AndAlso _
                            (ControleDatum.Month = StartDatum.Month) Then
                            bRet = True
                        End If

                    Else
                        'Indirecte overeenkomst enkel bij voorkomen dag-van-de-week
                        Dim Ch As DayOfWeek
                        ' Weekday chosen by the same Monday-first precedence as in the month case.
                        If (.her_OpMaandag) Then
                            Ch = DayOfWeek.Monday

                        ElseIf (.her_OpDinsdag) Then
                            Ch = DayOfWeek.Tuesday

                        ElseIf (.her_OpWoensdag) Then
                            Ch = DayOfWeek.Wednesday

                        ElseIf (.her_OpDonderdag) Then
                            Ch = DayOfWeek.Thursday

                        ElseIf (.her_OpVrijdag) Then
                            Ch = DayOfWeek.Friday

                        ElseIf (.her_OpZaterdag) Then
                            Ch = DayOfWeek.Saturday

                        ElseIf (.her_OpZondag) Then
                            Ch = DayOfWeek.Sunday

                        Else
                            Ch = DayOfWeek.Monday

                        End If

                        ' Weekday matches are confined to the start's month; the ordinal tests
                        ' below then work as in the month case.
                        If (ControleDatum.DayOfWeek = Ch) _
                            AndAlso (ControleDatum.Month = StartDatum.Month) Then

                            Select Case CType(.her_IedereZoveelste, RecoccurenceIndicator)
                                Case RecoccurenceIndicator.First
                                    If ControleDatum.Day <= 7 Then
                                        bRet = True

                                    End If

                                Case RecoccurenceIndicator.Second
                                    Dim MaandBegin As Date = ControleDatum.AddDays(-ControleDatum.Day + 1)
                                    MaandBegin = MaandBegin.AddDays((CInt(ControleDatum.DayOfWeek) - CInt(MaandBegin.DayOfWeek) + 7) Mod 7)
                                    If ((ControleDatum.Day - MaandBegin.Day) >= 7) AndAlso ((ControleDatum.Day - MaandBegin.Day) < 14) Then
                                        bRet = True
                                    End If

                                Case RecoccurenceIndicator.Third
                                    Dim MaandBegin As Date = ControleDatum.AddDays(-ControleDatum.Day + 1)
                                    MaandBegin = MaandBegin.AddDays((CInt(ControleDatum.DayOfWeek) - CInt(MaandBegin.DayOfWeek) + 7) Mod 7)
                                    If ((ControleDatum.Day - MaandBegin.Day) >= 14) AndAlso ((ControleDatum.Day - MaandBegin.Day) < 21) Then
                                        bRet = True
                                    End If

                                Case RecoccurenceIndicator.Fourth
                                    Dim MaandBegin As Date = ControleDatum.AddDays(-ControleDatum.Day + 1)
                                    MaandBegin = MaandBegin.AddDays((CInt(ControleDatum.DayOfWeek) - CInt(MaandBegin.DayOfWeek) + 7) Mod 7)
                                    If ((ControleDatum.Day - MaandBegin.Day) >= 21) AndAlso ((ControleDatum.Day - MaandBegin.Day) < 28) Then
                                        bRet = True
                                    End If

                                Case RecoccurenceIndicator.Last
                                    If (Date.DaysInMonth(ControleDatum.Year, ControleDatum.Month) - ControleDatum.Day) < 7 Then
                                        bRet = True

                                    End If

                            End Select

                        End If

                    End If

            End Select

        End With

        Return bRet
    End Function

    ''' <summary>
    ''' Stamps the current branch on the appointment, queues it and submits; returns the ID read
    ''' from the entity after a successful Submit, or -1. SuppressUpdateEvent is passed to Submit to
    ''' skip TableChanged.
    ''' </summary>
    Public Function AddPlanningAfspraak(ByVal Afspraak As dbEvtato.Data.PlanningAfspraak, _
                                        Optional ByVal SuppressUpdateEvent As Boolean = False) As Integer
        Afspraak.pa_Filiaal = g_Filiaalnr

        g_DataContext.PlanningAfspraak.InsertOnSubmit(Afspraak)
        If Me.Submit(, SuppressUpdateEvent) Then
            Return Afspraak.pa_AfspraakID
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Inserts a user link without any branch stamping and returns Submit's result.
    ''' </summary>
    Public Function AddPlanningGebruiker(ByVal PlanningGebruiker As dbEvtato.Data.PlanningGebruiker) As Boolean
        g_DataContext.PlanningGebruiker.InsertOnSubmit(PlanningGebruiker)
        If (Me.Submit()) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' -1 means no filter for either argument, so both at -1 returns every link; rows are not
    ''' limited to the current branch. Results are ordered by appointment ID, or by user ID once
    ''' UserID is given.
    ''' </summary>
    Public Function GetPlanningGebruiker(Optional ByVal AfspraakID As Integer = -1, Optional ByVal UserID As Integer = -1, _
                                         Optional ByRef Status As JalvoVio.RecordStatus = Nothing) _
    As IQueryable(Of dbEvtato.Data.PlanningGebruiker)

        '1) Ophalen afspraak...
        Dim gegevens As IQueryable(Of dbEvtato.Data.PlanningGebruiker)
        If (AfspraakID = -1) AndAlso (UserID = -1) Then
            gegevens = From pp In g_DataContext.PlanningGebruiker _
                           Order By (pp.pg_AfspraakID)

        ElseIf (Not (AfspraakID = -1)) And (UserID = -1) Then
            gegevens = From pp In g_DataContext.PlanningGebruiker _
                       Where (pp.pg_AfspraakID = AfspraakID) _
                       Order By (pp.pg_AfspraakID)

        ElseIf (AfspraakID = -1) And (Not (UserID = -1)) Then
            gegevens = From pp In g_DataContext.PlanningGebruiker _
                        Where (pp.pg_UserID = UserID) _
                        Order By (pp.pg_UserID)

        Else
            gegevens = From pp In g_DataContext.PlanningGebruiker _
                        Where (pp.pg_AfspraakID = AfspraakID) _
                        And (pp.pg_UserID = UserID) _
                        Order By (pp.pg_UserID)

        End If

        If gegevens.Count >= 1 Then
            Status = RecordStatus.Read
            Return gegevens
        Else
            Status = RecordStatus.NoRecords
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Deletes one user's link to an appointment, or with UserID -1 all links of that appointment,
    ''' and submits. Nothing is deleted when the single-user query does not match exactly one row or
    ''' the appointment has no links.
    ''' </summary>
    Public Function DelPlanningGebruiker(ByVal AfspraakID As Integer, _
                                         Optional ByVal UserID As Integer = -1) As Boolean

        Dim gegevens As IQueryable(Of dbEvtato.Data.PlanningGebruiker)
        If Not (UserID = -1) Then
            gegevens = From pp In g_DataContext.PlanningGebruiker _
                       Where (pp.pg_AfspraakID = AfspraakID) _
                       And (pp.pg_UserID = UserID)
        Else
            gegevens = From pp In g_DataContext.PlanningGebruiker _
                       Where (pp.pg_AfspraakID = AfspraakID)

        End If

        If Not gegevens Is Nothing Then
            ' One user must match exactly one row; UserID -1 deletes every user of the appointment.
            If gegevens.Count = 1 OrElse (UserID = -1 AndAlso gegevens.Count > 1) Then
                Dim sTableName As String = _
                g_GF.StripTableName(gegevens.First().ToString()).ToLower()

                ' DeleteAllOnSubmit queues every matched row; Submit then raises TableChanged once
                ' per deleted row.
                g_DataContext.PlanningGebruiker.DeleteAllOnSubmit(gegevens)

                If Submit() Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Loads the branch's appointment into the ByRef Afspraak and writes nothing. The returned
    ''' entity is tracked by the shared context, so a caller changes its fields and then calls
    ''' Submit to store them.
    ''' </summary>
    Public Function UpdatePlanningAfspraak(ByVal AfspraakID As Integer, _
                                           ByRef Afspraak As dbEvtato.Data.PlanningAfspraak, _
                                           Optional ByRef Status As JalvoVio.RecordStatus = Nothing) _
    As Boolean

        '1) Ophalen afspraak...
        Dim gegevens = From pp In g_DataContext.PlanningAfspraak _
                    Where (pp.pa_AfspraakID = AfspraakID) _
                    And (pp.pa_Filiaal = g_Filiaalnr)
        If gegevens.Count = 1 Then
            Status = RecordStatus.Read
            Afspraak = gegevens.First()
            Return True

        Else
            '2) Geen afspraak gevonden
            Status = RecordStatus.NoRecords
            Afspraak = Nothing
            Return False

        End If

    End Function

    ''' <summary>
    ''' UserID -1 means all users; PlannableOnly adds gebr_Planbaar = True. Results are sorted by
    ''' name and not limited to a branch.
    ''' </summary>
    Public Function GetGebruiker(Optional ByVal UserID As Integer = -1, _
                                 Optional ByVal PlannableOnly As Boolean = False, _
                                 Optional ByRef Status As RecordStatus = Nothing) As IQueryable(Of dbEvtato.Data.Gebruikers)

        Dim gegevens As IQueryable(Of dbEvtato.Data.Gebruikers)
        If PlannableOnly = True Then
            If (Not (UserID = -1)) Then
                gegevens = From pp In g_DataContext.Gebruikers _
                           Where (pp.gebr_UserId = UserID) _
                           AndAlso (pp.gebr_Planbaar = True) _
                           Order By (pp.gebr_Naam)
            Else
                gegevens = From pp In g_DataContext.Gebruikers _
                           Where (pp.gebr_Planbaar = True) _
                           Order By (pp.gebr_Naam)

            End If

        Else
            If (Not (UserID = -1)) Then
                gegevens = From pp In g_DataContext.Gebruikers _
                           Where (pp.gebr_UserId = UserID) _
                           Order By (pp.gebr_Naam)
            Else
                gegevens = From pp In g_DataContext.Gebruikers _
                           Order By (pp.gebr_Naam)

            End If
        End If

        If gegevens.Count >= 1 Then
            Status = RecordStatus.Read
            Return gegevens
        Else
            Status = RecordStatus.NoRecords
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Abcense False applies no absence filter, so both absence and normal activities are returned;
    ''' True returns only absence activities.
    ''' </summary>
    Public Function GetPlanningActiviteit(Optional ByVal ActiviteitID As Integer = -1, _
                                          Optional ByVal Abcense As Boolean = False, _
                                          Optional ByRef Status As RecordStatus = Nothing) _
    As IQueryable(Of dbEvtato.Data.PlanningActiviteit)

        Dim gegevens As IQueryable(Of dbEvtato.Data.PlanningActiviteit)

        If Abcense = False Then
            If Not (ActiviteitID = -1) Then
                gegevens = From pp In g_DataContext.PlanningActiviteit _
                           Where (pp.pact_ActiviteitID = ActiviteitID) _
                           Order By (pp.pact_Naam)
            Else
                gegevens = From pp In g_DataContext.PlanningActiviteit _
                           Order By (pp.pact_Naam)

            End If
        Else
            If Not (ActiviteitID = -1) Then
                gegevens = From pp In g_DataContext.PlanningActiviteit _
                           Where (pp.pact_ActiviteitID = ActiviteitID) _
                           AndAlso (pp.pact_Absentie = Abcense) _
                           Order By (pp.pact_Naam)
            Else
                gegevens = From pp In g_DataContext.PlanningActiviteit _
                           Where (pp.pact_Absentie = Abcense) _
                           Order By (pp.pact_Naam)

            End If
        End If


        If gegevens.Count >= 1 Then
            Status = RecordStatus.Read
            Return gegevens
        Else
            Status = RecordStatus.NoRecords
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns the ID read back from the entity after a successful Submit, or -1; the same entity
    ''' is also the ByRef argument.
    ''' </summary>
    Public Function AddPlanningActiviteit(ByRef PlanningActiviteit As dbEvtato.Data.PlanningActiviteit) As Integer
        g_DataContext.PlanningActiviteit.InsertOnSubmit(PlanningActiviteit)
        If Me.Submit() Then
            Return PlanningActiviteit.pact_ActiviteitID
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' With AutoSubmit False the delete is only queued and True is returned; it is then sent by the
    ''' next Submit from any method, since the context is shared.
    ''' </summary>
    Public Function DelPlanningActiviteit(ByRef PlanningActiviteit As dbEvtato.Data.PlanningActiviteit, _
                                          Optional ByVal AutoSubmit As Boolean = True) As Boolean

        g_DataContext.PlanningActiviteit.DeleteOnSubmit(PlanningActiviteit)
        If (AutoSubmit = True) Then
            If Not Submit() Then
                Return False
            Else
                Return True
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns her_HerhaalID read from the entity after a successful Submit, or -1.
    ''' </summary>
    Public Function AddPlanningHerhaling(ByVal PlanningHerhaling As dbEvtato.Data.PlanningHerhaling) As Integer
        g_DataContext.PlanningHerhaling.InsertOnSubmit(PlanningHerhaling)
        If Me.Submit() Then
            Return PlanningHerhaling.her_HerhaalID
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Queues the delete of exactly one rule by ID, not limited to the branch. With AutoSubmit
    ''' False the delete stays queued but the result is False, unlike DelPlanningActiviteit, which
    ''' returns True in that case.
    ''' </summary>
    Public Function DelPlanningHerhaling(ByVal HerhaalID As Integer, _
                                         Optional ByVal AutoSubmit As Boolean = True) As Boolean

        Dim gegevens As IQueryable(Of dbEvtato.Data.PlanningHerhaling)
        Dim bRet As Boolean = False

        gegevens = From pp In g_DataContext.PlanningHerhaling _
                   Where (pp.her_HerhaalID = HerhaalID)

        If Not gegevens Is Nothing Then
            If gegevens.Count = 1 Then
                Dim sTableName As String = _
                g_GF.StripTableName(gegevens.First().ToString()).ToLower()

                g_DataContext.PlanningHerhaling.DeleteOnSubmit(gegevens.First())

                If AutoSubmit Then
                    If Me.Submit() Then
                        bRet = True
                    End If

                End If

            End If

        End If

        Return bRet
    End Function

    ''' <summary>
    ''' Without SearchDate all rules are considered; with it only rules whose end date is on or
    ''' after that day. HerhaalID -1 means any rule. Sorted by end date, latest first.
    ''' </summary>
    Public Function GetPlanningHerhaling(Optional ByVal HerhaalID As Integer = -1, _
                                         Optional ByVal SearchDate As Date = Nothing, _
                                         Optional ByRef Status As JalvoVio.RecordStatus = Nothing) _
    As IQueryable(Of dbEvtato.Data.PlanningHerhaling)

        Dim gegevens As IQueryable(Of dbEvtato.Data.PlanningHerhaling)
        ' An omitted SearchDate holds the default Date value, which is what Nothing compares to
        ' here.
        If Not SearchDate = Nothing Then
            If HerhaalID = -1 Then
                gegevens = From pp In g_DataContext.PlanningHerhaling _
                           Where (SearchDate.Date <= pp.her_EindDatum.Date) _
                           Order By (pp.her_EindDatum) Descending

            Else
                gegevens = From pp In g_DataContext.PlanningHerhaling _
                           Where pp.her_HerhaalID = HerhaalID _
                           AndAlso (SearchDate.Date <= pp.her_EindDatum.Date) _
                           Order By (pp.her_EindDatum) Descending

            End If

        Else
            If HerhaalID = -1 Then
                gegevens = From pp In g_DataContext.PlanningHerhaling _
                           Order By (pp.her_EindDatum) Descending

            Else
                gegevens = From pp In g_DataContext.PlanningHerhaling _
                           Where pp.her_HerhaalID = HerhaalID _
                           Order By (pp.her_EindDatum) Descending

            End If

        End If

        If gegevens.Count >= 1 Then
            Status = RecordStatus.Read
            Return gegevens
        Else
            Status = RecordStatus.NoRecords
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Unlike the other getters this returns the query even when it is empty, so callers get an
    ''' empty sequence rather than Nothing.
    ''' </summary>
    Public Function GetAVastGeg(Optional ByRef Status As JalvoVio.RecordStatus = Nothing) As IQueryable(Of dbEvtato.Data.AVastGeg)

        Dim gegevens = From pp In g_DataContext.AVastGeg _
                       Order By (pp.cfg_PlanningDuur)
        If gegevens.Count >= 1 Then
            Status = RecordStatus.Read
            Return gegevens

        Else
            Status = RecordStatus.NoRecords
            Return gegevens

        End If

    End Function

    ''' <summary>
    ''' Sends every pending change of the shared context, not only those of the calling method, and
    ''' returns False when SubmitChanges throws or conflicts remain.
    ''' </summary>
    Public Function Submit(Optional ByVal ConflictMode As ConflictMode = ConflictMode.ContinueOnConflict, _
                           Optional ByVal SuppressUpdateEvent As Boolean = False) As Boolean
        '2) Het juiste getabelde raaienveld updaten...
        Dim cs As System.Data.Linq.ChangeSet = g_DataContext.GetChangeSet()
        ' The change set is taken before SubmitChanges because it is empty afterwards; the events
        ' and the rollback below both depend on it.
        Try
            g_DataContext.SubmitChanges(ConflictMode)

            'Enkel belangrijk voor de UpdateEvent...vasrtellen...
            If SuppressUpdateEvent = False Then
                ' Events fire only after the write succeeded, in the order updates, inserts,
                ' deletes, each with the entity as the Table argument.
                For Each change As Object In cs.Updates
                    RaiseEvent TableChanged(g_GF.StripTableName(change.ToString()).ToLower(), change)

                Next

                For Each change As Object In cs.Inserts
                    RaiseEvent TableChanged(g_GF.StripTableName(change.ToString()).ToLower(), change)

                Next

                For Each change As Object In cs.Deletes
                    RaiseEvent TableChanged(g_GF.StripTableName(change.ToString()).ToLower(), change)

                Next
            End If

            Return (If(g_DataContext.ChangeConflicts.Count > 0, False, True))

        Catch ex As Exception
            ' The failed changes are taken back, so that they don't make every later Submit fail too.
            For Each change As Object In cs.Inserts
                g_DataContext.GetTable(change.GetType()).DeleteOnSubmit(change)
            Next
            For Each change As Object In cs.Deletes
                g_DataContext.GetTable(change.GetType()).InsertOnSubmit(change)
            Next
            ' Updated entities are overwritten with the database values, discarding the caller's
            ' unsaved edits to them.
            g_DataContext.Refresh(RefreshMode.OverwriteCurrentValues, cs.Updates)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Queues the delete of the branch's appointment with this ID and submits; returns False when
    ''' it is absent or Submit fails. Linked PlanningGebruiker rows are not touched here.
    ''' </summary>
    Public Function DelPlanningAfspraak(ByVal AfspraakID As Integer) As Boolean

        '1) Nagaan of de afspraak bestaat...
        Dim gegevens = From pp In g_DataContext.PlanningAfspraak _
                       Where (pp.pa_AfspraakID = AfspraakID) _
                       And (pp.pa_Filiaal = g_Filiaalnr)
        Dim bRet As Boolean = False

        If Not gegevens Is Nothing Then
            If gegevens.Count = 1 Then
                Dim sTableName As String = _
                g_GF.StripTableName(gegevens.First().ToString()).ToLower()

                g_DataContext.PlanningAfspraak.DeleteOnSubmit(gegevens.First())

                If Submit() Then
                    bRet = True
                End If

            End If
        End If

        Return bRet
    End Function

#End Region
#End Region

#End Region
End Class

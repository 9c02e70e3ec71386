' Tests of part 015 JalvoVio; Planning015 also serves the tests of 023.
Imports System.Data.SqlClient
Imports JalvoVio
Imports JalvoVio.dbEvtato.Data
Imports Xunit
Imports PlanningDC = JalvoVio.JalvoVio

''' <summary>The planning data of the tests: Jan and Piet plannable, Kees not; Tuesday 10 March 2026 Jan 08:00-09:00 and 10:00-11:30, Piet 09:00-11:00 on "Cursus".</summary>
Public Module Planning015

    Public ReadOnly Dag As New Date(2026, 3, 10)

    Public Sub Sql(cs As String, text As String, ParamArray values As Object())
        Using con As New SqlConnection(cs), cmd As New SqlCommand(text, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Takes no parameters, so callers that need an id build it into the SQL text as an Integer.
    ''' </summary>
    Public Function Scalar(cs As String, text As String) As Object
        Using con As New SqlConnection(cs), cmd As New SqlCommand(text, con)
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Connects JalvoVio to the stand-in; puts the data in once per database.</summary>
    Public Function Connect(db As SqlServerFixture) As PlanningDC
        ' Splits the connection string into the server, catalog, user and password that the
        ' PlanningDC constructor takes.
        Dim b As New SqlConnectionStringBuilder(db.ConnectionString)
        Dim dc As New PlanningDC(b.DataSource, b.InitialCatalog, b.UserID, b.Password)
        ' All planning test classes share one database. If users already exist, an earlier class
        ' has seeded it, and seeding again would duplicate the rows.
        If CInt(Scalar(db.ConnectionString, "SELECT COUNT(*) FROM Gebruikers")) > 0 Then Return dc
        ' A single settings row; J015_4 reads it with First() and changes cfg_PlanningRefreshTime
        ' from 15 to 5.
        Sql(db.ConnectionString, "INSERT INTO AVastGeg (cfg_Key, cfg_PlanningPeriode, cfg_PlanningStartTijd, cfg_PlanningEindTijd, cfg_PlanningDuur, cfg_PlanningOverboekControle, cfg_PlanningRefreshTime, cfg_DefaultLayoutVerkMarge, cfg_DefaultLayoutInkMarge, cfg_DefaultLayoutVerkBtw, cfg_DefaultLayoutInkBtw, cfg_DefaultLayoutAutoOrder, cfg_DefaultLayoutAutoFaktuur, cfg_BackupPath, cfg_BackupTemp, cfg_StandaardPathDoc, cfg_ClieopPath) VALUES (1, 10, '1900-01-01 08:00', '1900-01-01 17:00', 60, 1, 15, 0, 0, 0, 0, 0, 0, '', '', '', '')")
        ' Users 1 and 2 are plannable and user 3 is not, so GetGebruiker(-1, True) returns only
        ' the first two.
        Sql(db.ConnectionString, "INSERT INTO Gebruikers (gebr_UserId, gebr_Naam, gebr_Kleur, gebr_Planbaar) VALUES (1, 'Jan', '255,70,130,180', 1), (2, 'Piet', '255,60,179,113', 1), (3, 'Kees', '255,0,0,0', 0)")
        ' Work order 5001 is the one CheckWerkorder finds and the first seeded appointment points
        ' to.
        Sql(db.ConnectionString, "INSERT INTO WerkOrderHeader (woh_Filiaalnr, woh_Ordernr, woh_Kenteken, woh_Klantnaam) VALUES (0, 5001, '12ABC3', 'J. de Boer')")
        ' The three seeded appointments get ids 1, 2 and 3 in this order on a fresh database.
        ' J015_2 and J015_3 rely on those ids: for example, 2 is user 1's 10:00 to 11:30
        ' appointment.
        Dim cursus = dc.AddPlanningActiviteit(New PlanningActiviteit With {.pact_Naam = "Cursus"})
        Add(dc, 1, Dag.AddHours(8), 60, 5001)
        Add(dc, 1, Dag.AddHours(10), 90)
        Add(dc, 2, Dag.AddHours(9), 120, 0, cursus)
        Return dc
    End Function

    ''' <summary>
    ''' Stores the appointment and then links the mechanic to it through a PlanningGebruiker row,
    ''' returning the new appointment id. A value of 0 for work order, activity or recurrence means
    ''' "none".
    ''' </summary>
    Public Function Add(dc As PlanningDC, monteur As Integer, start As Date, duur As Integer, Optional werkorder As Integer = 0, Optional activiteit As Integer = 0, Optional herhaling As Integer = 0) As Integer
        Dim id = dc.AddPlanningAfspraak(New PlanningAfspraak With {.pa_StartTijd = start, .pa_TijdsDuur = duur, .pa_Werkordernr = werkorder, .pa_Activiteitnr = activiteit, .pa_HerhalingID = herhaling})
        dc.AddPlanningGebruiker(New PlanningGebruiker With {.pg_AfspraakID = id, .pg_UserID = monteur, .pg_Opmerking = ""})
        Return id
    End Function

End Module

''' <summary>The planning tests share one database: JalvoVio keeps one DataContext (and its cache of rows) per process.</summary>
<CollectionDefinition("Planning")>
Public Class PlanningCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class

''' <summary>
''' Tests in one xUnit collection run one after another and share the SqlServerFixture instance.
''' </summary>
<Collection("Planning")>
Public Class P015_JalvoVio

    Private ReadOnly m_db As SqlServerFixture
    Private ReadOnly dc As PlanningDC

    Public Sub New(db As SqlServerFixture)
        m_db = db
        ' xUnit creates a new instance for each test, so Connect runs every time but seeds only
        ' once.
        dc = Planning015.Connect(db)
    End Sub

    ''' <summary>
    ''' A weekly recurrence on Tuesdays, ending 28 days after Dag. Comparing eind to Nothing tests
    ''' for the default Date value, which stands for "no end date given".
    ''' </summary>
    Private Function Weekly(Optional eind As Date = Nothing) As Integer
        Return dc.AddPlanningHerhaling(New PlanningHerhaling With {.her_PerPeriode = PlanningDC.ReoccurrenceMode.Week, .her_Periode = 1, .her_OpDinsdag = True, .her_EindDatum = If(eind = Nothing, Dag.AddDays(28), eind)})
    End Function

    <Fact>
    Public Sub J015_1_AppointmentIsStoredLockedOnceAndDeleted()
        ' The first Lock succeeds and a second Lock on the same fresh lock is refused; Unlock then
        ' frees it.
        Dim id = Planning015.Add(dc, 2, Dag.AddHours(14), 45, 5001, 0, Weekly())
        Assert.True(dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Lock))
        Assert.False(dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Lock))
        Assert.True(dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Unlock))
        Assert.Equal("J. de Boer", dc.CheckWerkorder(5001).woh_Klantnaam)
        Assert.Null(dc.CheckWerkorder(9999))
        Assert.True(dc.AddPlanningGebruiker(New PlanningGebruiker With {.pg_AfspraakID = id, .pg_UserID = 1, .pg_Opmerking = ""}))
        Assert.True(dc.DelPlanningGebruiker(id))
        ' After a second user was added, DelPlanningGebruiker removed both link rows for the
        ' appointment.
        Assert.Equal(0, CInt(Scalar(m_db.ConnectionString, "SELECT COUNT(*) FROM PlanningGebruiker WHERE pg_AfspraakID = " & id)))
        Assert.True(dc.DelPlanningAfspraak(id))
        Assert.Equal(0, CInt(Scalar(m_db.ConnectionString, "SELECT COUNT(*) FROM PlanningAfspraak WHERE pa_AfspraakID = " & id)))
    End Sub

    <Fact>
    Public Sub StaleLockIsTakenOver()
        Dim id = Planning015.Add(dc, 1, Dag.AddHours(16), 30)
        ' A lock set 20 minutes in the past counts as stale, so Lock takes it over and returns
        ' True.
        Sql(m_db.ConnectionString, "UPDATE PlanningAfspraak SET pa_Lock = @p0 WHERE pa_AfspraakID = @p1", Now.AddMinutes(-20), id)
        Assert.True(dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Lock))
        dc.DelPlanningGebruiker(id)
        dc.DelPlanningAfspraak(id)
    End Sub

    <Fact>
    Public Sub LockIsRefusedWhenSubmitFails()
        Dim id = Planning015.Add(dc, 1, Dag.AddDays(2).AddHours(8), 30)
        Dim a As New PlanningActiviteit With {.pact_Naam = "Poetsen"}
        dc.AddPlanningActiviteit(a)
        Try
            ' Another workstation renames the activity, so the edit pending here conflicts on Submit.
            Sql(m_db.ConnectionString, "UPDATE PlanningActiviteit SET pact_Naam = 'Wassen' WHERE pact_ActiviteitID = @p0", a.pact_ActiviteitID)
            a.pact_Omschrijving = "Binnen"
            ' The refused lock leaves pa_Lock NULL in the database.
            Assert.False(dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Lock))
            Assert.IsType(Of DBNull)(Scalar(m_db.ConnectionString, "SELECT pa_Lock FROM PlanningAfspraak WHERE pa_AfspraakID = " & id))
            ' The failed edit is taken back, so it doesn't stop the next Submit.
            Assert.Equal("", a.pact_Omschrijving)
            Assert.True(dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Lock))
        Finally
            ' Reloads the row's current database values into the cached object, so the delete that
            ' follows is not built on stale values.
            dc.DataConnection.Refresh(Data.Linq.RefreshMode.OverwriteCurrentValues, a)
            dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Unlock)
            dc.DelPlanningActiviteit(a)
            dc.DelPlanningGebruiker(id)
            dc.DelPlanningAfspraak(id)
        End Try
    End Sub

    <Fact>
    Public Sub FailedInsertIsTakenBackSoTheNextSubmitWorks()
        Dim id = Planning015.Add(dc, 1, Dag.AddDays(3).AddHours(8), 30)
        ' Jan is on this appointment already, so a second row for him breaks the primary key.
        Assert.False(dc.AddPlanningGebruiker(New PlanningGebruiker With {.pg_AfspraakID = id, .pg_UserID = 1, .pg_Opmerking = ""}))
        Assert.True(dc.AddPlanningGebruiker(New PlanningGebruiker With {.pg_AfspraakID = id, .pg_UserID = 2, .pg_Opmerking = ""}))
        dc.DelPlanningGebruiker(id)
        dc.DelPlanningAfspraak(id)
    End Sub

    <Fact>
    Public Sub AppointmentGoesToTheBranchGivenAtCreation()
        Dim b As New SqlConnectionStringBuilder(m_db.ConnectionString)
        Try
            ' A second PlanningDC is built with branch 2, and the test reads back which branch the
            ' appointment was stored under.
            Dim id = Planning015.Add(New PlanningDC(b.DataSource, b.InitialCatalog, b.UserID, b.Password, 2), 1, Dag.AddHours(17), 30)
            Dim filiaal = CInt(Scalar(m_db.ConnectionString, "SELECT pa_Filiaal FROM PlanningAfspraak WHERE pa_AfspraakID = " & id))
            dc.DelPlanningGebruiker(id)
            Assert.True(dc.DelPlanningAfspraak(id))
            Assert.Equal(2, filiaal)
        Finally
            ' Sets dc back to branch 0 even when an assertion fails, so later tests in the shared
            ' collection keep writing to branch 0.
            dc.FiliaalNummer = 0
        End Try
    End Sub

    <Fact>
    Public Sub J015_2_DayListHoldsTheWeeklyAppointmentOfLastWeek()
        ' The weekly appointment starts seven days before Dag at 14:00 and must appear on Dag. A
        ' user filter of -1 lists it with all three seeded appointments, while user 1 sees only 1
        ' and 2.
        Dim id = Planning015.Add(dc, 2, Dag.AddDays(-7).AddHours(14), 30, 0, 0, Weekly())
        Assert.Equal({id, 1, 3, 2}, BoPlanningAfspraak.GetOpDag(dc.ConnectionString, Dag, 0, -1).Select(Function(a) a.vpa_AfspraakID))
        Assert.Equal({1, 2}, BoPlanningAfspraak.GetOpDag(dc.ConnectionString, Dag, 0, 1).Select(Function(a) a.vpa_AfspraakID))
        ' The day after Dag is not a Tuesday, so the weekly series gives nothing there.
        Assert.Empty(BoPlanningAfspraak.GetOpDag(dc.ConnectionString, Dag.AddDays(1), 0, 2))
        ' Three seeded appointments plus the recurring one make 4.
        Assert.Equal(4, dc.GetViewPlanningAfspraak(Dag).Count())
        dc.DelPlanningGebruiker(id)
        dc.DelPlanningAfspraak(id)
        ' Every second Tuesday, from February: 10 March 2026 is one (the month starts on a Sunday).
        id = Planning015.Add(dc, 2, New Date(2026, 2, 10, 15, 0, 0), 30, 0, 0, dc.AddPlanningHerhaling(New PlanningHerhaling With {.her_PerPeriode = PlanningDC.ReoccurrenceMode.Month, .her_Periode = 1, .her_IedereZoveelste = 2, .her_OpDinsdag = True, .her_EindDatum = Dag.AddDays(28)}))
        Assert.Contains(id, BoPlanningAfspraak.GetOpDag(dc.ConnectionString, Dag, 0, 2).Select(Function(a) a.vpa_AfspraakID))
        dc.DelPlanningGebruiker(id)
        dc.DelPlanningAfspraak(id)
    End Sub

    <Fact>
    Public Sub J015_3_BusyMechanicGetsTheFirstFittingGap()
        Dim suggested As Date
        ' User 1 asks for 10:30 to 11:30 but has 10:00 to 11:30. With suggestions on, the first
        ' free hour is 09:00 to 10:00, between the 08:00 and 10:00 appointments.
        Assert.False(dc.CheckAvailabilityViewPlanningAfspraak(-1, 1, Dag.AddHours(10.5), Dag.AddHours(11.5), PlanningDC.TimeCheckMode.Check_Block, True, suggested))
        Assert.Equal(Dag.AddHours(9), suggested)
        ' User 2 is busy from 09:00 to 11:00, so a two-hour request from 10:00 is moved to 11:00.
        Assert.False(dc.CheckAvailabilityViewPlanningAfspraak(-1, 2, Dag.AddHours(10), Dag.AddHours(12), PlanningDC.TimeCheckMode.Check_Block, True, suggested))
        Assert.Equal(Dag.AddHours(11), suggested)
        Assert.True(dc.CheckAvailabilityViewPlanningAfspraak(-1, 2, Dag.AddHours(12), Dag.AddHours(13), PlanningDC.TimeCheckMode.Check_Block, True, suggested))
        ' The first argument excludes appointment 2 from the check, which is user 1's only
        ' appointment overlapping 10:00 to 11:00, so the slot counts as free.
        Assert.True(dc.CheckAvailabilityViewPlanningAfspraak(2, 1, Dag.AddHours(10), Dag.AddHours(11), PlanningDC.TimeCheckMode.Check_Block, False, suggested))
        ' Jan's 10:00-11:30 lies inside 09:30-12:00.
        Assert.False(dc.CheckAvailabilityViewPlanningAfspraak(-1, 1, Dag.AddHours(9.5), Dag.AddHours(12), PlanningDC.TimeCheckMode.Check_Block, False, suggested))
    End Sub

    <Fact>
    Public Sub J015_4_SettingsAndPlannableUsersAreSubmitted()
        Dim changed As New List(Of String)
        ' TableChanged is Shared, so the handler is removed right after Submit to keep other
        ' tests' changes out of this list.
        Dim handler As PlanningDC.TableChangedEventHandler = Sub(t, o) changed.Add(t)
        AddHandler PlanningDC.TableChanged, handler
        Dim v = dc.GetAVastGeg().First()
        Assert.Equal({"Jan", "Piet"}, dc.GetGebruiker(-1, True).Select(Function(g) g.gebr_Naam))
        v.cfg_PlanningRefreshTime = 5
        Assert.True(dc.Submit())
        RemoveHandler PlanningDC.TableChanged, handler
        ' Only the settings table is reported, by its name in lower case.
        Assert.Equal({"avastgeg"}, changed)
        Assert.Equal(5, CInt(Scalar(m_db.ConnectionString, "SELECT cfg_PlanningRefreshTime FROM AVastGeg")))
    End Sub

    <Fact>
    Public Sub J015_5_ActivityAddedAndDeleted()
        Dim a As New PlanningActiviteit With {.pact_Naam = "Vakantie", .pact_Absentie = True}
        Assert.True(dc.AddPlanningActiviteit(a) > 0)
        Assert.Equal({"Vakantie"}, dc.GetPlanningActiviteit(-1, True).Select(Function(x) x.pact_Naam))
        Assert.True(dc.DelPlanningActiviteit(a))
        ' Once the only absence activity is deleted, GetPlanningActiviteit returns Nothing instead
        ' of an empty list.
        Assert.Null(dc.GetPlanningActiviteit(-1, True))
    End Sub

    <Fact>
    Public Sub J015_6_And_7_ConstantsAndSearch()
        Sql(m_db.ConnectionString, "INSERT INTO CConstanten (cs_DatabaseNaam, cs_TabelNaam, cs_VeldNaam, cs_Omschrijving, cs_Alignment, cs_MaxLength) VALUES (@p0, 'PlanningActiviteit', 'pact_Naam', 'Naam', 2, 50)", dc.DatabaseName)
        ' Clears the Shared cache of constants through reflection, so the row just inserted is
        ' read on the next lookup.
        GetType(Constants).GetField("m_ConstantsDT", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Dim k As New Constants.Constant
        Assert.True(New Constants(dc.DatabaseName, "CConstanten", dc.ConnectionString).GetConstant("PlanningActiviteit", "pact_Naam", k))
        ' The stored alignment value 2 comes back as the enum member Center, and the maximum
        ' length as 50.
        Assert.Equal({"Naam", "Center", "50"}, {k.Omschrijving, CType(k.Alignment, Constants.Constant.Alignments).ToString(), k.MaxLength.ToString()})
        Using f As New frmSearch(dc)
            Dim found = f.Search("PlanningActiviteit", {"pact_naam"}, {"pact_ActiviteitID"}, {"pact_naam"}, "urs*xyz", Nothing)
            Assert.Equal("Cursus", found.Rows.Cast(Of DataRow).Single()("pact_naam"))
            Assert.Equal("1 item gevonden", f.StatusText)
        End Using
    End Sub

    <Theory>
    <InlineData(1, 3, 0, "2026-03-13", True)>
    <InlineData(1, 3, 0, "2026-03-12", False)>
    <InlineData(2, 2, 0, "2026-03-24", True)>
    <InlineData(2, 2, 0, "2026-03-17", False)>
    <InlineData(3, 1, 2, "2026-04-14", True)>
    <InlineData(3, 1, 2, "2026-04-07", False)>
    <InlineData(3, 1, 2, "2026-03-10", True)>
    <InlineData(3, 5, 0, "2027-01-10", True)>
    <InlineData(4, 1, 0, "2027-03-10", True)>
    <InlineData(3, 1, 5, "2026-03-24", False)>
    <InlineData(4, 1, 5, "2026-03-24", False)>
    <InlineData(2, 1, 0, "2026-03-03", False)>
    Public Sub RecurrenceByDayWeekMonthYear(perPeriode As Integer, periode As Integer, zoveelste As Integer, datum As String, expected As Boolean)
        ' Each row gives the period kind, the interval and the "every so many" number, all
        ' Tuesday-based and starting from Dag. For example, kind 1 with interval 3 is expected to
        ' hit three days after Dag but not two days after.
        Dim her = dc.AddPlanningHerhaling(New PlanningHerhaling With {.her_PerPeriode = perPeriode, .her_Periode = periode, .her_IedereZoveelste = zoveelste, .her_OpDinsdag = True, .her_EindDatum = New Date(2030, 1, 1)})
        Assert.Equal(expected, dc.AppointmentIsReoccurring(her, Date.Parse(datum), Dag))
        ' A weekly series that ends ten days after Dag gives no hit fourteen days after it.
        Assert.False(dc.AppointmentIsReoccurring(Weekly(Dag.AddDays(10)), Dag.AddDays(14), Dag))
    End Sub

End Class

' Jobs of part 015 JalvoVio (planning data layer, LINQ to SQL) and the planning data all planning jobs put in first.
Imports System.Data.SqlClient
Imports JalvoVio
Imports JalvoVio.dbEvtato.Data
Imports PlanningDC = JalvoVio.JalvoVio

Partial Public Class HostJobs

    ''' <summary>
    ''' Every seeded appointment time is an offset from this day, e.g. Dag015.AddHours(8) for 08:00.
    ''' This lets J015_2 and J015_3 query that same day by default.
    ''' </summary>
    Friend Shared ReadOnly Dag015 As Date = New Date(2026, 3, 10)

    Friend Shared Sub Sql015(text As String, ParamArray values As Object())
        Using con As New SqlConnection(Setting("EasyWork")), cmd As New SqlCommand(text, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Prints the rows of a query, one line each.</summary>
    Friend Shared Sub Rows015(title As String, sql As String)
        ' The whole result is loaded into a DataTable first. Date cells print to the minute and
        ' other cells use ToString, so a DBNull cell prints as an empty string.
        Console.WriteLine(title & ":")
        Using con As New SqlConnection(Setting("EasyWork")), da As New SqlDataAdapter(sql, con)
            Dim dt As New DataTable
            da.Fill(dt)
            For Each r As DataRow In dt.Rows
                Console.WriteLine("  " & String.Join(" | ", r.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm"), v.ToString()))))
            Next
        End Using
    End Sub

    ''' <summary>Connects the planning as the callers do: JalvoVio.New(server, database, user, password).</summary>
    Friend Shared Function Planning015() As PlanningDC
        ' The EasyWork connection string is split into its parts because the planning context is
        ' built from server, database, user and password rather than from a connection string.
        Dim b As New SqlConnectionStringBuilder(Setting("EasyWork"))
        Return New PlanningDC(b.DataSource, b.InitialCatalog, b.UserID, b.Password)
    End Function

    ''' <summary>
    ''' Puts in the planning settings, mechanics Jan and Piet (plannable) and Kees (not), two work
    ''' orders, two activities and three appointments on Dag015: Jan 08:00 and 10:00 on the work
    ''' orders, Piet 09:00 on a training.
    ''' </summary>
    Friend Shared Function SeedPlanning015() As PlanningDC
        ' Writes the settings row with key 1. Only the time of day of @p0 and @p1 matters; the day
        ' part is a fixed filler, and J015_4 prints both values as HH:mm.
        Sql015("INSERT INTO AVastGeg (cfg_Key, cfg_PlanningPeriode, cfg_PlanningStartTijd, cfg_PlanningEindTijd, cfg_PlanningDuur, cfg_PlanningOverboekControle, cfg_PlanningRefreshTime, cfg_DefaultLayoutVerkMarge, cfg_DefaultLayoutInkMarge, cfg_DefaultLayoutVerkBtw, cfg_DefaultLayoutInkBtw, cfg_DefaultLayoutAutoOrder, cfg_DefaultLayoutAutoFaktuur, cfg_BackupPath, cfg_BackupTemp, cfg_StandaardPathDoc, cfg_ClieopPath) VALUES (1, 10, @p0, @p1, 60, 1, 15, 0, 0, 0, 0, 0, 0, '', '', '', '')",
               New Date(1900, 1, 1, 8, 0, 0), New Date(1900, 1, 1, 17, 0, 0))
        ' Each string splits on '|' into id, short name, full name, ARGB colour text and a
        ' plannable flag. The flag is compared with "1" to give a Boolean, so Kees ("0") is the
        ' one user who is not plannable.
        For Each g In {"1|Jan|Jan Jansen|255,70,130,180|1", "2|Piet|Piet de Vries|255,60,179,113|1", "3|Kees|Kees Balie|255,200,200,200|0"}.Select(Function(x) x.Split("|"c))
            Sql015("INSERT INTO Gebruikers (gebr_UserId, gebr_Naam, gebr_VolledigeNaam, gebr_Kleur, gebr_Planbaar) VALUES (@p0, @p1, @p2, @p3, @p4)", CInt(g(0)), g(1), g(2), g(3), g(4) = "1")
        Next
        ' One multi-row INSERT adds both work orders in branch 0. Numbers 5001 and 5002 are
        ' referenced by the appointments below and by CheckWerkorder in J015_1.
        Sql015("INSERT INTO WerkOrderHeader (woh_Filiaalnr, woh_Ordernr, woh_Kenteken, woh_Automerk, woh_Autotype, woh_Klantnaam) VALUES (0, 5001, '12ABC3', 'Volvo', 'V70', 'J. de Boer'), (0, 5002, 'AB12CD', 'Opel', 'Astra', 'M. Smit')")
        Dim dc = Planning015()
        ' AddPlanningActiviteit returns the new activity id. Only the Cursus id is kept, because
        ' Piet's appointment links to it; Vakantie is the one seeded activity marked as absence.
        Dim cursus = dc.AddPlanningActiviteit(New PlanningActiviteit With {.pact_Naam = "Cursus", .pact_Omschrijving = "Opleiding diagnose"})
        dc.AddPlanningActiviteit(New PlanningActiviteit With {.pact_Naam = "Vakantie", .pact_Omschrijving = "Verlof", .pact_Absentie = True})
        ' Jan (user 1) is busy 08:00–09:00 on 5001 and 10:00–11:30 on 5002. Piet (user 2) is busy
        ' 09:00–11:00 on the Cursus activity, with work order 0.
        AddAfspraak015(dc, 1, Dag015.AddHours(8), 60, 5001, 0, "Grote beurt")
        AddAfspraak015(dc, 1, Dag015.AddHours(10), 90, 5002, 0, "APK")
        AddAfspraak015(dc, 2, Dag015.AddHours(9), 120, 0, cursus, "")
        Return dc
    End Function

    ''' <summary>
    ''' The appointment is stored first because its returned id is needed to link the mechanic
    ''' through PlanningGebruiker. A herhaling of 0 stores the appointment without a repetition.
    ''' </summary>
    Friend Shared Function AddAfspraak015(dc As PlanningDC, monteur As Integer, start As Date, duur As Integer, werkorder As Integer, activiteit As Integer, opmerking As String, Optional herhaling As Integer = 0) As Integer
        Dim id = dc.AddPlanningAfspraak(New PlanningAfspraak With {.pa_StartTijd = start, .pa_TijdsDuur = duur, .pa_Werkordernr = werkorder, .pa_Activiteitnr = activiteit, .pa_Opmerking = opmerking, .pa_HerhalingID = herhaling})
        dc.AddPlanningGebruiker(New PlanningGebruiker With {.pg_AfspraakID = id, .pg_UserID = monteur, .pg_Opmerking = ""})
        Return id
    End Function

    Friend Shared Sub PrintPlanning015()
        ' Both tables are ordered by appointment id, so each link row can be matched to its
        ' appointment by eye.
        Rows015("PlanningAfspraak", "SELECT pa_AfspraakID, pa_Filiaal, pa_StartTijd, pa_TijdsDuur, pa_Werkordernr, pa_Activiteitnr, pa_HerhalingID, pa_Opmerking, pa_Lock FROM PlanningAfspraak ORDER BY pa_AfspraakID")
        Rows015("PlanningGebruiker", "SELECT pg_AfspraakID, pg_UserID, pg_Opmerking FROM PlanningGebruiker ORDER BY pg_AfspraakID")
    End Sub

    ''' <summary>J015-1: stores an appointment for Piet on work order 5002 repeating weekly, locks and releases it, changes and deletes it.</summary>
    Public Shared Sub J015_1(args As String())
        Dim dc = SeedPlanning015()
        ' The handler is attached to a Shared event and is never removed, so it stays attached for
        ' the rest of the process.
        AddHandler PlanningDC.UpdateRequest, Sub(ByRef r As String) Console.WriteLine("UpdateRequest: " & r)
        Dim woh = dc.CheckWerkorder(5002)
        ' If(..., "Nothing") prints the word when CheckWerkorder returns Nothing for an unknown
        ' order number.
        Console.WriteLine("CheckWerkorder(5002): {0} {1}; CheckWerkorder(9999): {2}", woh.woh_Kenteken, woh.woh_Klantnaam, If(dc.CheckWerkorder(9999), "Nothing"))
        ' The repetition is every 1 week, on Tuesday, ending 28 days after Dag015. Its returned id
        ' is passed to the appointment next.
        Dim herhaling = dc.AddPlanningHerhaling(New PlanningHerhaling With {.her_PerPeriode = PlanningDC.ReoccurrenceMode.Week, .her_Periode = 1, .her_OpDinsdag = True, .her_EindDatum = Dag015.AddDays(28)})
        Dim id = AddAfspraak015(dc, 2, Dag015.AddHours(14), 45, 5002, 0, "Banden wisselen", herhaling)
        Console.WriteLine("AddPlanningHerhaling: {0}; AddPlanningAfspraak: {1}", herhaling, id)
        ' The three calls run left to right: lock, a second lock while the first is still held,
        ' then unlock. The middle result shows how a held lock answers.
        Console.WriteLine("lock: {0}; lock again while held: {1}; unlock: {2}", dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Lock), dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Lock), dc.LockPlanningAfsrpaak(id, PlanningDC.LockStatus.Unlock))
        Dim afspraak As PlanningAfspraak = Nothing
        ' The entity is returned through the ByRef argument. The duration change on it is written
        ' only by the Submit that follows.
        dc.UpdatePlanningAfspraak(id, afspraak)
        afspraak.pa_TijdsDuur = 60
        Console.WriteLine("duration 60, Submit: {0}", dc.Submit())
        PlanningDC.RequestUpdateMessage("planningafspraak")
        PrintPlanning015()
        Rows015("PlanningHerhaling", "SELECT her_HerhaalID, her_PerPeriode, her_Periode, her_OpDinsdag, her_EindDatum FROM PlanningHerhaling")
        ' Arguments run left to right: the user link, then the repetition, then the appointment
        ' itself are deleted.
        Console.WriteLine("DelPlanningGebruiker: {0}; DelPlanningHerhaling: {1}; DelPlanningAfspraak: {2}", dc.DelPlanningGebruiker(id), dc.DelPlanningHerhaling(herhaling), dc.DelPlanningAfspraak(id))
        PrintPlanning015()
    End Sub

    ''' <summary>J015-2 [date]: the day's appointments through the stored procedure and the view, a weekly one of a week earlier included.</summary>
    Public Shared Sub J015_2(args As String())
        Dim dc = SeedPlanning015()
        Dim herhaling = dc.AddPlanningHerhaling(New PlanningHerhaling With {.her_PerPeriode = PlanningDC.ReoccurrenceMode.Week, .her_Periode = 1, .her_OpDinsdag = True, .her_EindDatum = Dag015.AddDays(28)})
        ' The weekly appointment starts a week before Dag015 at 14:00, so on Dag015 it can appear
        ' only through its repetition.
        AddAfspraak015(dc, 2, Dag015.AddDays(-7).AddHours(14), 30, 0, 0, "Wekelijks overleg", herhaling)
        Dim dag = If(args.Length > 0, Date.Parse(args(0)), Dag015)
        ' -1 is passed for no single user, as in GetGebruiker(-1, True), and 1 for Jan. This
        ' compares the unfiltered list with Jan's.
        For Each monteur In {-1, 1}
            Console.WriteLine("GetOpDag({0:yyyy-MM-dd}, branch 0, user {1}):", dag, monteur)
            For Each a In BoPlanningAfspraak.GetOpDag(dc.ConnectionString, dag, 0, monteur)
                Console.WriteLine("  {0} {1:HH:mm}-{2:HH:mm} {3} {4} {5}{6}", a.vpa_AfspraakID, a.vpa_StartTijd, a.vpa_EindTijd, a.vpa_MonteurNaam, a.vpa_Kenteken, a.vpa_ActiviteitNaam, If(a.vpa_HerhalingID > 0, " (herhaling)", ""))
            Next
        Next
        ' A Nothing result from the view is replaced by "(none)"; the next line prints 0 in the
        ' same case.
        Console.WriteLine("GetViewPlanningAfspraak({0:yyyy-MM-dd}): {1}", dag, String.Join(", ", If(dc.GetViewPlanningAfspraak(dag)?.Select(Function(v) $"{v.vpa_AfspraakID} {v.vpa_StartTijd:HH:mm} {v.vpa_MonteurNaam}"), {"(none)"})))
        Console.WriteLine("GetViewPlanningAfspraak({0:yyyy-MM-dd}, Piet): {1}", dag.AddDays(1), If(dc.GetViewPlanningAfspraak(dag.AddDays(1), 2)?.Count(), 0))
    End Sub

    ''' <summary>J015-3 [HH:mm] [minutes]: is Jan free at 10:30 for an hour, and which start is suggested?</summary>
    Public Shared Sub J015_3(args As String())
        Dim dc = SeedPlanning015()
        ' With the defaults, 10:30 for 60 minutes gives 10:30–11:30. That overlaps Jan's
        ' 10:00–11:30 APK and Piet's 09:00–11:00 course.
        Dim start = Dag015.Add(TimeSpan.Parse(Arg(args, 0, "10:30"))), duur = CInt(Arg(args, 1, "60"))
        For Each monteur In {1, 2}
            Dim suggested As Date
            ' suggested is filled through ByRef. Date.MinValue is read as there being no free
            ' start that day.
            Dim free = dc.CheckAvailabilityViewPlanningAfspraak(-1, monteur, start, start.AddMinutes(duur), PlanningDC.TimeCheckMode.Check_Block, True, suggested)
            Console.WriteLine("user {0} {1:HH:mm}-{2:HH:mm}: free {3}{4}", monteur, start, start.AddMinutes(duur), free, If(free, "", If(suggested = Date.MinValue, ", no free start that day", $", suggested {suggested:HH:mm}")))
        Next
    End Sub

    ''' <summary>J015-4: planning settings and plannable users; changes them and submits (event TableChanged).</summary>
    Public Shared Sub J015_4(args As String())
        Dim dc = SeedPlanning015()
        AddHandler PlanningDC.TableChanged, Sub(t, o) Console.WriteLine("TableChanged: " & t)
        ' The settings and users come back as entities. The changes to them below are written
        ' together by the one Submit.
        Dim v = dc.GetAVastGeg().First()
        Console.WriteLine("AVastGeg: period {0}, {1:HH:mm}-{2:HH:mm}, duration {3}, refresh {4}, overbooking check {5}", v.cfg_PlanningPeriode, v.cfg_PlanningStartTijd, v.cfg_PlanningEindTijd, v.cfg_PlanningDuur, v.cfg_PlanningRefreshTime, v.cfg_PlanningOverboekControle)
        Console.WriteLine("plannable: {0}; all: {1}", String.Join(", ", dc.GetGebruiker(-1, True).Select(Function(g) g.gebr_Naam)), String.Join(", ", dc.GetGebruiker().Select(Function(g) g.gebr_Naam)))
        v.cfg_PlanningDuur = 30
        ' Kees (id 3), seeded as not plannable, is switched to plannable. The raw SQL reads after
        ' Submit show what was actually stored.
        dc.GetGebruiker(3).First().gebr_Planbaar = True
        Console.WriteLine("Submit: " & dc.Submit())
        Rows015("AVastGeg", "SELECT cfg_PlanningPeriode, cfg_PlanningDuur, cfg_PlanningRefreshTime FROM AVastGeg")
        Rows015("Gebruikers", "SELECT gebr_UserId, gebr_Naam, gebr_Planbaar FROM Gebruikers")
    End Sub

    ''' <summary>J015-5 [name]: adds an activity, renames it, lists and deletes one.</summary>
    Public Shared Sub J015_5(args As String())
        Dim dc = SeedPlanning015()
        Dim a As New PlanningActiviteit With {.pact_Naam = Arg(args, 0, "Schoonmaak"), .pact_Omschrijving = "Werkplaats"}
        Console.WriteLine("AddPlanningActiviteit: " & dc.AddPlanningActiviteit(a))
        ' The same object given to AddPlanningActiviteit is changed afterwards and then submitted.
        ' The row listing shows whether that later change reached the table.
        a.pact_Omschrijving = "Werkplaats vegen"
        Console.WriteLine("Submit: " & dc.Submit())
        Console.WriteLine("activities: {0}; absence only: {1}", String.Join(", ", dc.GetPlanningActiviteit().Select(Function(x) x.pact_ActiviteitID & " " & x.pact_Naam)), String.Join(", ", dc.GetPlanningActiviteit(-1, True).Select(Function(x) x.pact_Naam)))
        ' The first absence-only activity is deleted: in the seed that is Vakantie, because the
        ' activity added above keeps pact_Absentie False.
        Console.WriteLine("DelPlanningActiviteit(Vakantie): " & dc.DelPlanningActiviteit(dc.GetPlanningActiviteit(-1, True).First()))
        Rows015("PlanningActiviteit", "SELECT pact_ActiviteitID, pact_Naam, pact_Omschrijving, pact_Absentie FROM PlanningActiviteit")
    End Sub

    ''' <summary>J015-6: field display constants of PlanningActiviteit from CConstanten.</summary>
    Public Shared Sub J015_6(args As String())
        Dim dc = Planning015()
        ' Two rows are stored for this database name. pact_Onbekend gets none, so the loop also
        ' takes the not-found branch.
        Sql015("INSERT INTO CConstanten (cs_DatabaseNaam, cs_TabelNaam, cs_VeldNaam, cs_Omschrijving, cs_Alignment, cs_MaxLength, cs_FormatString) VALUES (@p0, 'PlanningActiviteit', 'pact_ActiviteitID', 'Nummer', 1, 6, '000000'), (@p0, 'PlanningActiviteit', 'pact_Naam', 'Naam', 0, 50, '')", dc.DatabaseName)
        Dim c As New Constants(dc.DatabaseName, "CConstanten", dc.ConnectionString)
        For Each veld In {"pact_ActiviteitID", "pact_Naam", "pact_Onbekend"}
            Dim k As New Constants.Constant
            If c.GetConstant("PlanningActiviteit", veld, k) Then
                Console.WriteLine("{0}: '{1}', alignment {2}, max length {3}, format '{4}'", veld, k.Omschrijving, CType(k.Alignment, Constants.Constant.Alignments), k.MaxLength, k.FormatString)
            Else
                ' This overload returns the row itself, or Nothing when no constant exists.
                Console.WriteLine("{0}: no constant (row {1})", veld, If(c.GetConstant("PlanningActiviteit", veld), "Nothing"))
            End If
        Next
    End Sub

    ''' <summary>J015-7 [text] [file]: search dialog over the activities: refine with F6, pick with F9; then F4 cancels.</summary>
    Public Shared Sub J015_7(args As String())
        Dim dc = SeedPlanning015()
        ' F9 picks a row and F4 cancels. Each key gets a new dialog.
        For Each key In {9, 4}
            Dim f As New frmSearch(dc)
            ' Must be set up before ShowDialog, which blocks. The timer then ticks on the modal
            ' dialog's message loop and finds the shown form.
            WhenShown015(Of frmSearch)(Sub(s)
                                            s.Controls.Find("txtSearch", True)(0).Text = Arg(args, 0, "Va")
                                            Press015(s, 6)
                                            Console.WriteLine("F6 refine '{0}': {1}", Arg(args, 0, "Va"), s.StatusText)
                                            If args.Length > 1 Then Snap015(s, args(1))
                                            Press015(s, key)
                                        End Sub)
            Dim row As DataRow = Nothing
            ' row is filled through ByRef when a row is picked. It stays Nothing after F4.
            f.ShowDialog("PlanningActiviteit", {"pact_naam", "pact_omschrijving"}, {"pact_ActiviteitID"}, {"pact_naam", "pact_omschrijving"}, "", Nothing, 0, ComponentModel.ListSortDirection.Ascending, row)
            Console.WriteLine("F{0}: {1}", key, If(row Is Nothing, "no row", $"{row("pact_ActiviteitID")} {row("pact_naam")} ({row("pact_omschrijving")})"))
        Next
    End Sub

    ''' <summary>Runs act on the first shown form of type T, from the message loop (for modal dialogs).</summary>
    Friend Shared Sub WhenShown015(Of T As Form)(act As Action(Of T), Optional typeName As String = Nothing)
        ' Polls every 300 ms. The timer is stopped and disposed before act runs, so act runs at
        ' most once; if no matching form is ever shown, the timer keeps ticking.
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (typeName Is Nothing OrElse x.GetType().Name = typeName))
                                If f Is Nothing Then Return
                                tm.Stop()
                                tm.Dispose()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Clicks F-key n on the form's key bar, as the user does.</summary>
    Friend Shared Sub Press015(f As A_Controls_Net.DORDAZA_BaseForm, n As Integer)
        ' The button is searched for by name through the whole key bar. Indexing with (0) throws
        ' if no button with that name exists.
        CType(f.FKeysControl.Controls.Find("btnF" & n, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Saves a picture of the control and its children (Mono's DrawToBitmap leaves the children out).</summary>
    Friend Shared Sub Snap015(c As Control, file As String)
        Using bmp As New Bitmap(c.Width, c.Height), g = Graphics.FromImage(bmp)
            ' Draws the control, then its visible children recursively, each placed by its
            ' location.
            Draw015(c, g, Point.Empty)
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Console.WriteLine("screenshot: " & file)
    End Sub

    Private Shared Sub Draw015(c As Control, g As Graphics, at As Point)
        ' A zero or negative width or height is skipped, because a Bitmap cannot be created with
        ' that size.
        If c.Width <= 0 OrElse c.Height <= 0 Then Return
        Using b As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
            g.DrawImage(b, at)
        End Using
        ' The Controls collection lists the topmost child first. Reverse draws the bottom child
        ' first and the topmost last, so overlaps look as on screen; a child at (10,20) inside a
        ' parent drawn at (5,5) lands at (15,25).
        For Each child In c.Controls.Cast(Of Control)().Where(Function(x) x.Visible).Reverse()
            Draw015(child, g, at + CType(child.Location, Size))
        Next
    End Sub

End Class

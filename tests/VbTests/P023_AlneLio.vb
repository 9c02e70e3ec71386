' Tests of part 023 AlneLio (planning screens), on the data of Planning015.
Imports System.Data.SqlClient
Imports A_Controls_Net
Imports AlneLio
Imports Xunit

''' <summary>The screens run with Dutch regional settings, as the workstations do.</summary>
<Collection("Planning")>
Public Class P023_AlneLio
    Implements IDisposable

    Private ReadOnly m_db As SqlServerFixture
    Private ReadOnly dc As JalvoVio.JalvoVio
    ''' <summary>
    ''' Captured when the instance is built, before the constructor switches to nl-NL, so Dispose
    ''' can put it back; xUnit builds and disposes one instance per test.
    ''' </summary>
    Private ReadOnly m_culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New(db As SqlServerFixture)
        m_db = db
        ' Connects to the planning data shared by the Planning collection.
        dc = Planning015.Connect(db)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-NL")
        ' The pointer rests in a corner, so that no tile of a board an earlier test closed takes a MouseEnter.
        Cursor.Position = New Drawing.Point(Screen.PrimaryScreen.Bounds.Right - 1, Screen.PrimaryScreen.Bounds.Bottom - 1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = m_culture
    End Sub

    ''' <summary>Runs act on the appointment dialog once it is shown (it is modal).</summary>
    Private Shared Sub WhenShown(act As Action(Of frmAfspraak))
        ' ShowDialog blocks, so this is set up before it; the timer finds the first visible
        ' frmAfspraak, stops itself, then acts once.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of frmAfspraak)().FirstOrDefault(Function(x) x.Visible)
                                If d Is Nothing Then Return
                                tm.Stop()
                                act(d)
                            End Sub
        tm.Start()
    End Sub

    Private Shared Sub Press(f As DORDAZA_BaseForm, n As Integer)
        ' Clicks the button named btnF plus the number, so Press(f, 9) acts as F9.
        CType(f.FKeysControl.Controls.Find("btnF" & n, True)(0), Button).PerformClick()
    End Sub

    Private Function Iuc(progId As String, host As Form) As Object
        ' CreateObject makes the control from its ProgID late-bound, so the DB_ properties are set
        ' by name before it is added and shown.
        Dim ctl As Object = CreateObject(progId)
        Dim b As New SqlConnectionStringBuilder(m_db.ConnectionString)
        ctl.DB_Database = b.InitialCatalog
        ctl.DB_User = b.UserID
        ctl.DB_Password = b.Password
        ctl.DB_Server = b.DataSource
        host.Controls.Add(ctl)
        host.Show()
        Return ctl
    End Function

    <Fact>
    Public Sub J023_1_BoardShowsTheDayPerMechanic()
        Using f As New frmPlanning(dc)
            f.Show()
            ' Moves the board to the test day, then presses F12 before the strips are read.
            CType(f.Controls.Find("dtpBegindatumPeriode", True)(0), DateTimePicker).Value = Planning015.Dag
            Press(f, 12)
            Dim strips = f.Controls.Find("flpDagen", True)(0).Controls.OfType(Of ucDayStrip)()
            ' Each strip gives its title and appointment count, one per mechanic in board order,
            ' with Algemeen empty.
            Assert.Equal({"Algemeen 0", "Jan 2", "Piet 1"}, strips.Select(Function(s) s.Title & " " & s.Controls.Find("flpAfspraken", True)(0).Controls.Count))
        End Using
    End Sub

    <Fact>
    Public Sub J023_2_OverbookingIsWarnedWithAFreeStartThenSaved()
        Dim status As String = Nothing
        ' The first F9 only warns and leaves the dialog open, so the status is read between the
        ' presses; the second F9 saves anyway.
        WhenShown(Sub(d)
                      Press(d, 9)
                      status = d.StatusText
                      Press(d, 9)
                  End Sub)
        Dim result As frmAfspraak.ReturnValue
        Using d As New frmAfspraak(dc)
            ' Opens the dialog at 08:00 on the test day for 60 minutes.
            result = d.ShowDialog(Nothing, -1, Planning015.Dag.AddHours(8), -1, 1, 60, "Proefrit", "")
        End Using
        Assert.Equal("De monteur is dan al ingepland; vrij vanaf 11:30 (F9: toch opslaan)", status)
        Assert.True(result.AfspraakID > 0)
        ' The saved appointment is linked to user 1 in PlanningGebruiker.
        Assert.Equal(1, CInt(Scalar(m_db.ConnectionString, "SELECT pg_UserID FROM PlanningGebruiker WHERE pg_AfspraakID = " & result.AfspraakID)))
        ' Both rows are removed, so the shared planning data stays as the other tests in the
        ' collection expect.
        dc.DelPlanningGebruiker(result.AfspraakID)
        dc.DelPlanningAfspraak(result.AfspraakID)
    End Sub

    <Fact>
    Public Sub UnknownWorkOrderIsNotSaved()
        Dim status As String = Nothing
        WhenShown(Sub(d)
                      Press(d, 9)
                      status = d.StatusText
                      ' F5 leaves after the refusal, so ShowDialog answers an AfspraakID of -1.
                      Press(d, 5)
                  End Sub)
        Using d As New frmAfspraak(dc)
            Assert.Equal(-1, d.ShowDialog(Nothing, -1, Planning015.Dag.AddHours(15), 9999, 2, 30, "", "").AfspraakID)
        End Using
        Assert.Equal("Werkorder 9999 bestaat niet", status)
    End Sub

    <Fact>
    Public Sub J023_3_SettingsScreenSavesOnVb6F9()
        Using host As New Form
            Dim ctl = Iuc("AlneLio.iucPlanningsModuleOnderhoud", host)
            Dim asked = False
            ' FormWantsToClose passes allow ByRef; this handler only records that it was raised.
            AddHandler CType(ctl, iucPlanningsModuleOnderhoud).FormWantsToClose, Sub(ByRef allow As Boolean) asked = True
            ctl.ConnectAndShow()
            CType(ctl.Controls(0).Controls.Find("atPeriod", True)(0), A_TextV3).Text = "45"
            ' The host passes F9 by number; the screen saves and then asks to close.
            ctl.VB6_FKeyPressed(9)
            Assert.True(asked)
            Assert.Equal(45, CInt(Scalar(m_db.ConnectionString, "SELECT cfg_PlanningDuur FROM AVastGeg")))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsScreenKeepsAWrongTimeAndClosesOnTheHostsYes()
        Using host As New Form
            Dim ctl = Iuc("AlneLio.iucPlanningsModuleOnderhoud", host)
            Dim asked = 0
            AddHandler CType(ctl, iucPlanningsModuleOnderhoud).FormWantsToClose, Sub(ByRef allow As Boolean)
                                                                                    asked += 1
                                                                                    allow = True
                                                                                End Sub
            ctl.ConnectAndShow()
            Dim frm As Form = ctl.Controls(0)
            Dim van = CType(frm.Controls.Find("atFromTime", True)(0), A_TextV3)
            Dim oud = van.Text
            ' 25:99 is not a valid time, so F9 saves nothing, the stored start stays 08:00 and the
            ' host is not asked.
            van.Text = "25:99"
            ctl.VB6_FKeyPressed(9)
            Assert.Equal(0, asked)
            Assert.Equal(New Date(1900, 1, 1, 8, 0, 0), CDate(Scalar(m_db.ConnectionString, "SELECT cfg_PlanningStartTijd FROM AVastGeg")))
            van.Text = oud
            ' With the old text back, F9 saves and asks once; the handler sets allow True, so the
            ' inner form is disposed.
            ctl.VB6_FKeyPressed(9)
            Assert.Equal(1, asked)
            Assert.True(frm.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub J023_4_ActivityScreenAddsOnF8F9()
        Using host As New Form
            Dim ctl = Iuc("AlneLio.iucOnderhoudActiviteiten", host)
            ' F8 starts a new activity and F9 saves it with the typed name.
            ctl.VB6_FKeyPressed(8)
            CType(ctl.Controls(0).Controls.Find("txtNaam", True)(0), A_TextV3).Text = "Diagnose"
            ctl.VB6_FKeyPressed(9)
            Assert.Equal(1, CInt(Scalar(m_db.ConnectionString, "SELECT COUNT(*) FROM PlanningActiviteit WHERE pact_Naam = 'Diagnose'")))
        End Using
    End Sub

    <Fact>
    Public Sub PeriodsAndFiltersHaveTheIdsTheScreensUse()
        Dim ds As New DataSet, filters As New DataSet
        ' The period and filter lists are XML resources embedded in the AlneLio assembly, read
        ' into data sets.
        ds.ReadXml(GetType(frmPlanning).Assembly.GetManifestResourceStream("AlneLio.Periodes.xml"))
        filters.ReadXml(GetType(frmPlanning).Assembly.GetManifestResourceStream("AlneLio.AfspraakFilter.xml"))
        Assert.Equal(1, ds.Tables(0).Rows(0)("Type"))
        Assert.Equal(3, ds.Tables(0).Select("ID = 4")(0)("Type"))
        Assert.Single(ds.Tables(0).Select("ID = 10"))
        ' The filter IDs run from 10 to 40 in steps of ten, in row order.
        Assert.Equal({"10", "20", "30", "40"}, filters.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("ID")))
    End Sub

End Class

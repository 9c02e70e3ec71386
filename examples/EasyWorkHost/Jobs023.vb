' Jobs of part 023 AlneLio (planning screens); the data comes from SeedPlanning015 (Jobs015.vb).
Imports System.Data.SqlClient
Imports System.Reflection
Imports A_Controls_Net
Imports AlneLio

Partial Public Class HostJobs

    ''' <summary>
    ''' Searches all descendants. (0) throws when no control has the name, and CType throws when the
    ''' control has another type.
    ''' </summary>
    Private Shared Function Find023(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A mouse click on the control, as the user gives it.</summary>
    Private Shared Sub Click023(c As Control, button As MouseButtons)
        ' OnMouseClick is protected, so it is invoked by reflection. It raises MouseClick as a
        ' real click would, here a single click at (5,5) with no wheel delta.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(button, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Answers the next message box with Yes and prints its text.</summary>
    Private Shared Sub Yes023()
        ' Only arms a handler for the next shown form matching MessageBoxForm, so this must be
        ' called before the action that shows the box. Setting DialogResult on a modal form closes
        ' it with that result.
        WhenShown015(Of Form)(Sub(f)
                                  Console.WriteLine("message box '{0}' -> Yes", f.Text)
                                  f.DialogResult = DialogResult.Yes
                              End Sub, "MessageBoxForm")
    End Sub

    ''' <summary>The workstations run with Dutch regional settings (Mono ignores frmPlanning's Application.CurrentCulture).</summary>
    Friend Shared Sub Dutch023()
        ' Only the current thread's culture changes; each job calls this first, before any
        ' planning form is created.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-NL")
    End Sub

    Private Shared Sub Pump023()
        ' Twenty rounds of DoEvents with 10 ms sleeps, about 200 ms in all, let queued messages be
        ' handled before controls are read.
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    Private Shared Sub Board023(title As String, f As Form)
        Console.WriteLine(title & ":")
        ' Each day strip in flpDagen keeps its tiles in its own flpAfspraken, and its labels give
        ' the count and the hours.
        For Each strip In Find023(Of FlowLayoutPanel)(f, "flpDagen").Controls.OfType(Of ucDayStrip)()
            Dim items = Find023(Of FlowLayoutPanel)(strip, "flpAfspraken").Controls.OfType(Of ucAppointment)()
            Console.WriteLine("  {0}: {1} ({2}) {3}", strip.Title, Find023(Of Label)(strip, "lblAantalAfspraken").Text, Find023(Of Label)(strip, "lblUren").Text,
                              String.Join("; ", items.Select(Function(a) $"{a.StartTijd:HH:mm}-{a.EindTijd:HH:mm} {a.Titel} [{a.LabelBoven}]")))
        Next
    End Sub

    Private Shared Function Strip023(f As Form, title As String) As ucDayStrip
        ' Returns the first strip whose title starts with the given text; First throws when no
        ' strip matches.
        Return Find023(Of FlowLayoutPanel)(f, "flpDagen").Controls.OfType(Of ucDayStrip)().First(Function(s) s.Title.StartsWith(title))
    End Function

    Private Shared Function Tile023(strip As ucDayStrip, start As String) As ucAppointment
        ' Tiles are matched by start time formatted as HH:mm, such as 08:00; if two tiles share a
        ' start time, the first one wins.
        Return Find023(Of FlowLayoutPanel)(strip, "flpAfspraken").Controls.OfType(Of ucAppointment)().First(Function(a) a.StartTijd.ToString("HH:mm") = start)
    End Function

    ''' <summary>Prints the fields of the open appointment dialog.</summary>
    Private Shared Sub Afspraak023(d As frmAfspraak)
        ' The text printed after the work order is the first label of the dialog's first top-level
        ' FlowLayoutPanel.
        Console.WriteLine("  dialog: {0} {1}, {2} min, monteur {3}, werkorder {4} {5}, '{6}'", Find023(Of A_TextV3)(d, "atDatum").Text, Find023(Of A_TextV3)(d, "atStartTijd").Text,
                          Find023(Of A_TextV3)(d, "atDuur").Text, Find023(Of A_ComboBox)(d, "acbMonteur").Value, Find023(Of A_TextV3)(d, "atWerkorder").Text,
                          d.Controls.OfType(Of FlowLayoutPanel)().First().Controls.OfType(Of Label)().First().Text, Find023(Of A_TextV3)(d, "atOpmerking").Text)
    End Sub

    ''' <summary>J023-1 [file]: the planning board on 10 March 2026: week, per mechanic (F12), a day on and back, open Jan's 08:00, add one for Piet at 15:00, find AB12 (F6), delete Jan's 10:00.</summary>
    Public Shared Sub J023_1(args As String())
        Dutch023()
        Dim dc = SeedPlanning015()
        Dim f As New frmPlanning(dc)
        AddHandler f.ShowWerkorder, Sub(nr) Console.WriteLine("ShowWerkorder " & nr)
        f.Show()
        ' The period start is set to Dag015, and messages are pumped before the board is read.
        Find023(Of DateTimePicker)(f, "dtpBegindatumPeriode").Value = Dag015
        Pump023()
        Board023("week", f)
        Press015(f, 12)
        Board023("F12, per mechanic", f)
        ' The board moves forward and is printed under the button's own text, then moves back, so
        ' the tiles clicked below are in the original period.
        Find023(Of Button)(f, "btnMaandVooruit").PerformClick()
        Board023(Find023(Of Button)(f, "btnMaandVooruit").Text, f)
        Find023(Of Button)(f, "btnMaandTerug").PerformClick()
        ' The handler is registered before the tile click, so it is in place when the appointment
        ' dialog appears.
        WhenShown015(Of frmAfspraak)(Sub(d)
                                         Console.WriteLine("open Jan's 08:00:")
                                         Afspraak023(d)
                                         Press015(d, 5)
                                     End Sub)
        Click023(Tile023(Strip023(f, "Jan"), "08:00"), MouseButtons.Left)
        WhenShown015(Of frmAfspraak)(Sub(d)
                                         Console.WriteLine("add in Piet's column:")
                                         Find023(Of A_TextV3)(d, "atStartTijd").Text = "15:00"
                                         Find023(Of A_TextV3)(d, "atOpmerking").Text = "Accu vervangen"
                                         Afspraak023(d)
                                         Press015(d, 9)
                                     End Sub)
        ' btnAdd is searched inside the chosen strip, so the new appointment goes into that
        ' column.
        Find023(Of Button)(Strip023(f, "Piet"), "btnAdd").PerformClick()
        WhenShown015(Of JalvoVio.frmSearch)(Sub(s)
                                                 s.Controls.Find("txtSearch", True)(0).Text = "AB12"
                                                 Press015(s, 6)
                                                 Console.WriteLine("F6 find 'AB12': " & s.StatusText)
                                                 ' The appointment dialog that F9 opens in the search
                                                 ' screen is armed here, inside the search handler,
                                                 ' before that F9 is pressed.
                                                 WhenShown015(Of frmAfspraak)(Sub(d)
                                                                                  Afspraak023(d)
                                                                                  Press015(d, 5)
                                                                              End Sub)
                                                 Press015(s, 9)
                                             End Sub)
        ' F6 on the board opens the search screen handled above.
        Press015(f, 6)
        ' Armed before the right click and menu item that delete the 10:00 tile, so any message
        ' box they show is answered Yes.
        Yes023()
        Click023(Tile023(Strip023(f, "Jan"), "10:00"), MouseButtons.Right)
        ' The context-menu item is a non-public property of ucDayStrip. It is read by reflection
        ' and clicked on the same strip after the right click.
        CType(GetType(ucDayStrip).GetProperty("TSMIVerwijderen", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Strip023(f, "Jan")), ToolStripItem).PerformClick()
        Pump023()
        Board023("after add and delete", f)
        ' An optional first argument names the file for a snapshot of the board.
        If args.Length > 0 Then Snap015(f, args(0))
        f.Close()
        PrintPlanning015()
    End Sub

    ''' <summary>J023-2: AddAppointment for Jan at the start of the day (taken: a free start is suggested; saved at 12:00), weekly; ShowAppointment changes it to 45 minutes.</summary>
    Public Shared Sub J023_2(args As String())
        Dutch023()
        Dim dc = SeedPlanning015()
        Dim f As New frmPlanning(dc)
        AddHandler f.AddWerkorder, Sub(nr) Console.WriteLine("AddWerkorder for appointment " & nr)
        f.Show()
        Pump023()
        WhenShown015(Of frmAfspraak)(Sub(d)
                                         Afspraak023(d)
                                         ' Repetition is switched on before saving; the
                                         ' PlanningHerhaling rows printed at the end come from
                                         ' this.
                                         Find023(Of A_DatumHerhaalSelector)(d, "ahsHerhaling").Reocurring = True
                                         ' The first F9 goes out with the start the dialog holds
                                         ' and its status text is printed. The start is then set
                                         ' to 12:00 and F9 is pressed again.
                                         Press015(d, 9)
                                         Console.WriteLine("  F9: " & d.StatusText)
                                         Find023(Of A_TextV3)(d, "atStartTijd").Text = "12:00"
                                         Afspraak023(d)
                                         Press015(d, 9)
                                     End Sub)
        Console.WriteLine("AddAppointment(10-03-2026, work order 5001, Jan, 60 min):")
        ' The arguments are the date, work order 5001, mechanic 1, 60 minutes and two texts,
        ' matching the line printed above.
        f.AddAppointment(Dag015, 5001, 1, 60, "Proefrit", "Na beurt")
        ' The appointment with the highest id for mechanic 1 on that day is taken as the new one;
        ' Max throws if the day has none.
        Dim id = dc.GetViewPlanningAfspraak(Dag015, 1).Max(Function(v) v.vpa_AfspraakID)
        WhenShown015(Of frmAfspraak)(Sub(d)
                                         Afspraak023(d)
                                         Find023(Of A_TextV3)(d, "atDuur").Text = "45"
                                         Press015(d, 9)
                                     End Sub)
        Console.WriteLine("ShowAppointment({0}), duration 45:", id)
        ' Opens the dialog for that id, which the handler armed above sets to 45 minutes and
        ' saves.
        f.ShowAppointment(id)
        f.Close()
        PrintPlanning015()
        Rows015("PlanningHerhaling", "SELECT her_HerhaalID, her_PerPeriode, her_Periode, her_OpDinsdag, her_EindDatum FROM PlanningHerhaling")
        ' Seven days later is the same weekday, so an entry there shows the weekly repetition.
        Console.WriteLine("a week later: {0}", String.Join("; ", JalvoVio.BoPlanningAfspraak.GetOpDag(dc.ConnectionString, Dag015.AddDays(7), 0, 1).Select(Function(a) $"{a.vpa_AfspraakID} {a.vpa_StartTijd:HH:mm} {a.vpa_Tijdsduur} min")))
    End Sub

    ''' <summary>Sets the DB_* properties of an Interop UserControl made by CreateObject, as VB6 does, on a host form.</summary>
    Private Shared Function Iuc023(progId As String) As Object
        ' CreateObject returns a late-bound object, so the DB_* properties and later calls such as
        ' VB6_FKeyPressed are resolved at run time.
        Dim ctl As Object = CreateObject(progId)
        Dim b As New SqlConnectionStringBuilder(Setting("EasyWork"))
        ctl.DB_Database = b.InitialCatalog
        ctl.DB_User = b.UserID
        ctl.DB_Password = b.Password
        ctl.DB_Filliaalnr = 0
        ctl.DB_Server = b.DataSource
        ' The control is docked into a 640x560 host form, which is shown before the control is
        ' returned.
        Dim host As New Form With {.ClientSize = New Size(640, 560)}
        CType(ctl, Control).Dock = DockStyle.Fill
        host.Controls.Add(ctl)
        host.Show()
        Return ctl
    End Function

    ''' <summary>J023-3 [file]: planning settings screen through iucPlanningsModuleOnderhoud: duration 45, from 07:30, Kees plannable, F9.</summary>
    Public Shared Sub J023_3(args As String())
        Dutch023()
        SeedPlanning015()
        Dim ctl = Iuc023("AlneLio.iucPlanningsModuleOnderhoud")
        ' FormWantsToClose passes allow ByRef, and setting it to True lets the close go ahead.
        AddHandler CType(ctl, iucPlanningsModuleOnderhoud).FormWantsToClose, Sub(ByRef allow As Boolean)
                                                                                 Console.WriteLine("FormWantsToClose")
                                                                                 allow = True
                                                                             End Sub
        ctl.ConnectAndShow()
        Pump023()
        ' The control's first child is taken as the screen whose fields are read and set.
        Dim frm As Control = CType(ctl, Control).Controls(0)
        Dim users = Find023(Of ListView)(frm, "ListView1")
        Console.WriteLine("settings: from {0} to {1}, duration {2}, refresh {3}, period {4}; users {5}", Find023(Of A_TextV3)(frm, "atFromTime").Text, Find023(Of A_TextV3)(frm, "atToTime").Text,
                          Find023(Of A_TextV3)(frm, "atPeriod").Text, Find023(Of A_TextV3)(frm, "atRefreshTime").Text, Find023(Of A_ComboBox)(frm, "acbPeriode").Value,
                          String.Join(", ", users.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & If(i.Checked, " (planbaar)", ""))))
        Find023(Of A_TextV3)(frm, "atPeriod").Text = "45"
        Find023(Of A_TextV3)(frm, "atFromTime").Text = "07:30"
        ' First throws if no listed user has that name.
        users.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Kees").Checked = True
        If args.Length > 0 Then Snap015(frm, args(0))
        ' F9 is passed through VB6_FKeyPressed, as a VB6 host passes function keys; the two tables
        ' printed next show what was stored.
        ctl.VB6_FKeyPressed(9)
        Rows015("AVastGeg", "SELECT cfg_PlanningPeriode, cfg_PlanningStartTijd, cfg_PlanningEindTijd, cfg_PlanningDuur, cfg_PlanningRefreshTime FROM AVastGeg")
        Rows015("Gebruikers", "SELECT gebr_UserId, gebr_Naam, gebr_Planbaar FROM Gebruikers")
    End Sub

    ''' <summary>J023-4 [file]: activity maintenance through iucOnderhoudActiviteiten: new (F8, F9), find and change (F6, F9), delete (F4), close (F3).</summary>
    Public Shared Sub J023_4(args As String())
        Dutch023()
        SeedPlanning015()
        Dim ctl = Iuc023("AlneLio.iucOnderhoudActiviteiten")
        ' This handler only prints and leaves allow as it was passed in.
        AddHandler CType(ctl, iucOnderhoudActiviteiten).FormWantsToClose, Sub(ByRef allow As Boolean) Console.WriteLine("FormWantsToClose")
        Pump023()
        ' The cast to DORDAZA_BaseForm throws if the first child is of a different type.
        Dim frm = CType(CType(ctl, Control).Controls(0), DORDAZA_BaseForm)
        ' F8 comes first, then the fields are filled in and F9 is pressed.
        ctl.VB6_FKeyPressed(8)
        Find023(Of A_TextV3)(frm, "txtNaam").Text = "Diagnose"
        Find023(Of A_TextV3)(frm, "txtOmschrijving").Text = "Storing zoeken"
        If args.Length > 0 Then Snap015(frm, args(0))
        ctl.VB6_FKeyPressed(9)
        ' Armed before F6 opens the search screen: the handler searches for Cur, presses F6 there,
        ' and takes the result with F9.
        WhenShown015(Of JalvoVio.frmSearch)(Sub(s)
                                                 s.Controls.Find("txtSearch", True)(0).Text = "Cur"
                                                 Press015(s, 6)
                                                 Press015(s, 9)
                                             End Sub)
        ctl.VB6_FKeyPressed(6)
        Console.WriteLine("F6 found: {0} {1}", Find023(Of A_TextV3)(frm, "txtActiviteitID").Text, Find023(Of A_TextV3)(frm, "txtNaam").Text)
        Find023(Of A_TextV3)(frm, "txtOmschrijving").Text = "Cursus APK"
        ctl.VB6_FKeyPressed(9)
        ' Typing ID 2 and pressing Enter loads that activity into the fields.
        Find023(Of A_TextV3)(frm, "txtActiviteitID").Text = "2"
        Key018(frm, Keys.Enter)
        Console.WriteLine("Enter on 2: {0}", Find023(Of A_TextV3)(frm, "txtNaam").Text)
        ' Armed before F4 deletes the loaded activity, so a message box raised by F4 is answered
        ' Yes.
        Yes023()
        ctl.VB6_FKeyPressed(4)
        ' F3 is pressed last; the FormWantsToClose handler prints if the close request is raised.
        ctl.VB6_FKeyPressed(3)
        Rows015("PlanningActiviteit", "SELECT pact_ActiviteitID, pact_Naam, pact_Omschrijving, pact_Absentie FROM PlanningActiviteit")
    End Sub

End Class

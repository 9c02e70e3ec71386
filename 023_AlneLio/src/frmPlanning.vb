''' <summary>
''' Shows a planning of appointments as a row of ucDayStrip columns in flpDagen, either consecutive
''' days starting from the Monday of the chosen week or one column per user for a single day.
''' Appointments are added or edited in frmAfspraak dialogs. Changes to the date picker, the period
''' and filter combos, the panel size, the refresh timer, g_DC's data notifications and F5 all lead
''' to CreateColumns, which disposes every strip and builds new ones. The flags m_ControlReady and
''' m_PreventColumnUpdate block rebuilding until Load has bound the combos and read the
''' configuration, and they let grouped changes redraw only once. Each dialog path saves the
''' picker's date, lets the dialog move it through DateChanged, and restores it afterwards.
''' Work-order requests from dialogs and strips reach the host through the ShowWerkorder and
''' AddWerkorder events.
''' </summary>
Public Class frmPlanning

    ''' <summary>
    ''' Period type of the selected cbPeriode row. CreateColumns builds day columns for type 1 and
    ''' per-user columns for type 3, and the day/month buttons step by one day for type 3. The
    ''' initial 1 holds only until PopulatePeriodes reads the bound row.
    ''' </summary>
    Dim m_selectedPeriod As Integer = 1
    ''' <summary>
    ''' Period ID from the configuration, read in Load. F12 and a strip's DaySelected with an empty
    ''' date return cbPeriode to this value.
    ''' </summary>
    Dim m_defaultPeriod As Integer
    ''' <summary>
    ''' Column count of the selected period row. CreateColumns uses it for type 1 and replaces it
    ''' with the user count plus one for type 3.
    ''' </summary>
    Dim m_selectedAmount As Integer = 5
    Dim m_lastControlWidth As Integer
    ''' <summary>
    ''' Stays False until the end of Load, and CreateColumns sets it to False while it runs. Redraw
    ''' requests that arrive before the form is set up or during a rebuild (for example the
    ''' SizeChanged raised by removing strips) return at once.
    ''' </summary>
    Dim m_ControlReady As Boolean = False
    ''' <summary>
    ''' Set by ucDayStrip_DaySelected while it changes the combo and the picker, so their change
    ''' handlers skip the rebuild and only the final RedrawColumns draws.
    ''' </summary>
    Dim m_PreventColumnUpdate As Boolean = False
    Dim m_filter As AlneLio.ucDayStrip.FilterCodes = ucDayStrip.FilterCodes.AllAppointments
    ''' <summary>
    ''' Declared WithEvents so the TableChanged and UpdateRequest handlers below can rebuild the
    ''' columns when planning appointments change elsewhere.
    ''' </summary>
    Dim WithEvents g_DC As JalvoVio.JalvoVio
    Dim g_GF As New A_Controls_Net.A_GlobalFunctions
    ''' <summary>
    ''' Configuration row read once in the constructor. AddAppointment takes the planning start time
    ''' from it.
    ''' </summary>
    Private g_AVastGeg As JalvoVio.dbEvtato.Data.AVastGeg

    Public Event ShowWerkorder(WerkorderNummer As Integer)
    Public Event AddWerkorder(AfspraakID As Integer)

    ''' <summary>
    ''' Stopping and restarting the timer around the rebuild restarts the full refresh interval, so
    ''' an automatic refresh never follows a manual or event-driven redraw right away.
    ''' </summary>
    Public Sub RedrawColumns()
        TimerRefresh.Stop()
        Call CreateColumns(m_selectedPeriod, m_selectedAmount, dtpBegindatumPeriode.Value, m_filter)
        TimerRefresh.Start()
    End Sub

    ''' <summary>
    ''' Opens frmAfspraak for a new appointment that may be filled in beforehand. The optional -1
    ''' and empty values mean not given. The dialog's result may ask the host to create a work
    ''' order.
    ''' </summary>
    Public Sub AddAppointment(ByVal Datum As DateTime, Optional ByVal Werkordernummer As Integer = -1,
                              Optional ByVal MonteurID As Integer = -1, Optional ByVal Duur As Integer = -1,
                              Optional ByVal NotitieAlgemeen As String = "", Optional ByVal NotitieMonteur As String = "")
        Dim fraAfspraak As New frmAfspraak(g_DC)
        AddHandler fraAfspraak.ShowWerkorder, AddressOf frmAfspraak_ShowWerkorder
        AddHandler fraAfspraak.DateChanged, AddressOf frmAfspraak_DateChanged
        Dim fraResult As frmAfspraak.ReturnValue
        Dim origDatum As Date

        ' For today the proposed time is the current time plus 30 minutes, e.g. a call at 14:10
        ' proposes 14:40 today. For any other day it is that day at the configured planning start
        ' time.
        If Datum.Date = Now.Date Then
            Datum = Datum.Date.Add(Now.TimeOfDay)
            Datum = Datum.AddMinutes(30) ' Add 30 minuten om binnen de range van de timer te komen; anders wordt de tekst niet ingevuld
        Else
            Datum = Datum.Date.AddHours(g_AVastGeg.cfg_PlanningStartTijd.Hour).AddMinutes(g_AVastGeg.cfg_PlanningStartTijd.Minute)
        End If
        ' The picker is restored to this date after the dialog, because the dialog's DateChanged
        ' event moves it while open. Only the date part is kept, and assigning it triggers a
        ' redraw.
        origDatum = dtpBegindatumPeriode.Value.Date

        ' An appointment ID of -1 is what the add paths pass. The show paths pass an existing ID
        ' instead.
        fraResult = fraAfspraak.ShowDialog(Me, -1, Datum, Werkordernummer, MonteurID, Duur, NotitieAlgemeen, NotitieMonteur)
        If fraResult.AddWerkorder AndAlso fraResult.AfspraakID <> -1 Then
            RaiseEvent AddWerkorder(fraResult.AfspraakID)
        End If

        ' The dialog is disposed before restoring the date, so the DateChanged handler added above
        ' no longer fires into this form.
        fraAfspraak.Dispose()
        dtpBegindatumPeriode.Value = origDatum
    End Sub

    ''' <summary>
    ''' Opens an existing appointment. IDs of 0 or below are ignored.
    ''' </summary>
    Public Sub ShowAppointment(ByVal AfspraakID As Integer)
        If AfspraakID > 0 Then
            Dim fraAfspraak As New frmAfspraak(g_DC)
            AddHandler fraAfspraak.ShowWerkorder, AddressOf frmAfspraak_ShowWerkorder
            AddHandler fraAfspraak.DateChanged, AddressOf frmAfspraak_DateChanged
            Dim fraResult As frmAfspraak.ReturnValue
            Dim origDatum As Date = dtpBegindatumPeriode.Value.Date

            fraResult = fraAfspraak.ShowDialog(Me, AfspraakID, Date.MinValue, -1, -1, -1, "", "")
            If fraResult.AddWerkorder AndAlso fraResult.AfspraakID <> -1 Then
                RaiseEvent AddWerkorder(fraResult.AfspraakID)
            End If

            fraAfspraak.Dispose()
            dtpBegindatumPeriode.Value = origDatum
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the five navigation buttons. Each one only moves the picker, and the
    ''' picker's ValueChanged redraws. The week buttons always step seven days. The month buttons
    ''' step one day when the period type is 3 and one calendar month otherwise. DateAdd clamps to
    ''' the end of a shorter month, so the 31st becomes the 30th.
    ''' </summary>
    Private Sub btnNavigate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaandTerug.Click, btnMaandVooruit.Click, btnVandaag.Click, btnWeekTerug.Click, btnWeekVooruit.Click
        If sender Is btnWeekTerug Then
            dtpBegindatumPeriode.Value = DateAdd(DateInterval.Day, -7, dtpBegindatumPeriode.Value)
        ElseIf sender Is btnWeekVooruit Then
            dtpBegindatumPeriode.Value = DateAdd(DateInterval.Day, 7, dtpBegindatumPeriode.Value)
        ElseIf sender Is btnMaandTerug Then
            If m_selectedPeriod = 3 Then
                dtpBegindatumPeriode.Value = DateAdd(DateInterval.Day, -1, dtpBegindatumPeriode.Value)
            Else
                dtpBegindatumPeriode.Value = DateAdd(DateInterval.Month, -1, dtpBegindatumPeriode.Value)
            End If
        ElseIf sender Is btnMaandVooruit Then
            If m_selectedPeriod = 3 Then
                dtpBegindatumPeriode.Value = DateAdd(DateInterval.Day, 1, dtpBegindatumPeriode.Value)
            Else
                dtpBegindatumPeriode.Value = DateAdd(DateInterval.Month, 1, dtpBegindatumPeriode.Value)
            End If
        ElseIf sender Is btnVandaag Then
            dtpBegindatumPeriode.Value = Today
        End If
    End Sub

    ''' <summary>
    ''' Maps the function-key bar to actions. F4 closes the form, F5 redraws, F6 searches, F8 adds
    ''' an appointment for now and F12 toggles between period ID 4 and the default period.
    ''' </summary>
    Sub frmPlanning_FKeyPressed(ByVal Button As A_Controls_Net.A_FkeysControl.at_FKeysEnum, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.FKeyPressed
        Select Case Button
            Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F4_Sluiten
                Me.Close()
                Exit Sub
            Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F5_Vernieuw
                RedrawColumns()
            Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F6_Zoeken
                FindAppointment()
            Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F8_Toevoegen
                AddAppointment(Now)
            Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F12_Functie  ' Switch between Week and Day Planning
                ' Setting SelectedValue raises SelectedIndexChanged, which calls SelectPeriod and
                ' redraws.
                If cbPeriode.SelectedValue <> 4 Then ' Dag is geen periode
                    cbPeriode.SelectedValue = 4
                Else
                    cbPeriode.SelectedValue = m_defaultPeriod
                End If
        End Select
    End Sub

    ' Refresh Timer is active on the Form. To prevent the Timer from executing when the child (frmAfspraak) is active
    ' the Timer is disabled when the form is closed. The form can only be closed when frmAfspraak is also closed via
    ' a user action. The FormClosing event gets also raised when the programm fires the Form.Close() event. When it is
    ' not a user action, it is most likely fired via de ShowWerkorder-event. Not ideal, but to prevent from the timer
    ' executing when the frmWerkorder is active, the event is used to disable the timer. The form Load routine should reenable
    ' the timer.
    Private Sub frmPlanning_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TimerRefresh.Enabled = False
    End Sub

    ''' <summary>
    ''' The order matters. The filter combo and the culture are set first, then the picker, then the
    ''' periods, and m_ControlReady is set only at the end. Every change event raised during these
    ''' steps therefore skips CreateColumns, and a single RedrawColumns draws the first view.
    ''' </summary>
    Private Sub frmPlanning_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Maak Form klaar
        StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Normal
        gbPlanning.Text = String.Format("Planning (V{0}.{1})",
                                        Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString,
                                        Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString)
        FKeysControl.CaptionButton(A_Controls_Net.A_FkeysControl.at_FKeysEnum.F5_Vernieuw, "F5 (Vernieuw)")
        FKeysControl.CaptionButton(A_Controls_Net.A_FkeysControl.at_FKeysEnum.F8_Toevoegen, "F8 (Toevoegen)")
        FKeysControl.CaptionButton(A_Controls_Net.A_FkeysControl.at_FKeysEnum.F12_Functie, "F12 (Week/Dag)")
        ' The buttons shown are the sum of the enum values, so the bar treats them as combinable
        ' flags.
        FKeysControl.CustomButtons = A_Controls_Net.A_FkeysControl.at_FKeysEnum.F4_Sluiten + A_Controls_Net.A_FkeysControl.at_FKeysEnum.F5_Vernieuw + A_Controls_Net.A_FkeysControl.at_FKeysEnum.F6_Zoeken + A_Controls_Net.A_FkeysControl.at_FKeysEnum.F8_Toevoegen + A_Controls_Net.A_FkeysControl.at_FKeysEnum.F12_Functie

        ' Vul de combo met Afspraakfilters
        Call PopulateAppointmentFilter()

        ' Set current cultural info to Dutch
        Application.CurrentCulture = New System.Globalization.CultureInfo("nl-NL")

        ' Set Data in tweede deel van het scherm
        dtpBegindatumPeriode.Value = Now
        Dim vastGeg As JalvoVio.dbEvtato.Data.AVastGeg
        ' Expects at least one AVastGeg row. The period and the refresh time in minutes come from
        ' it.
        vastGeg = g_DC.GetAVastGeg.FirstOrDefault
        m_defaultPeriod = vastGeg.cfg_PlanningPeriode
        Call PopulatePeriodes(m_defaultPeriod)
        ' Converts minutes to milliseconds, e.g. a setting of 5 gives 5 × 60 × 1000 = 300000 ms.
        TimerRefresh.Interval = vastGeg.cfg_PlanningRefreshTime * 60 * 1000
        vastGeg = Nothing

        m_ControlReady = True
        Call RedrawColumns()
    End Sub

    ''' <summary>
    ''' Binds cbPeriode to the first table of the embedded Periodes.xml. Each row supplies ID,
    ''' Description, Type and Amount. The method selects SelectedID, or ID 10 when no row has that
    ''' ID.
    ''' </summary>
    Private Sub PopulatePeriodes(ByVal SelectedID As Integer)
        Dim ds As New DataSet

        g_GF.GetXMLfromResource(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("AlneLio.Periodes.xml"), ds)
        cbPeriode.DataSource = ds.Tables(0)
        cbPeriode.DisplayMember = "Description"
        cbPeriode.ValueMember = "ID"
        cbPeriode.SelectedValue = SelectedID
        ' SelectedIndex stays -1 when no row has the requested value, so the fallback applies only
        ' then.
        If cbPeriode.SelectedIndex < 0 Then cbPeriode.SelectedValue = 10 ' Default is 10
        ' Type and Amount are read here directly because SelectPeriod ignores selection changes
        ' while the combo is not enabled, and Enabled is set only after these reads.
        m_selectedPeriod = cbPeriode.SelectedItem("Type")     ' Type of Period; DayPeriod = 1, MonthPeriod = 2 
        m_selectedAmount = cbPeriode.SelectedItem("Amount")    ' Number of columns for the period
        cbPeriode.Enabled = True
    End Sub

    ''' <summary>
    ''' Binds the appointment filter combo to the embedded AfspraakFilter.xml table. Its
    ''' SelectedIndexChanged handler only acts once Enabled is set at the end.
    ''' </summary>
    Private Sub PopulateAppointmentFilter()
        Dim ds As New DataSet

        g_GF.GetXMLfromResource(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("AlneLio.AfspraakFilter.xml"), ds)
        cbAppointmentFilter.DataSource = ds.Tables(0)
        cbAppointmentFilter.DisplayMember = "Description"
        cbAppointmentFilter.ValueMember = "ID"
        cbAppointmentFilter.Enabled = True
    End Sub

    Private Sub cbPeriode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbPeriode.SelectedIndexChanged
        SelectPeriod()
    End Sub

    ''' <summary>
    ''' Copies Type and Amount from the selected period row, relabels the day/month buttons to match
    ''' how btnNavigate_Click steps for type 3, and redraws.
    ''' </summary>
    Private Sub SelectPeriod()
        If cbPeriode.Enabled = True Then
            m_selectedPeriod = cbPeriode.SelectedItem("Type")     ' Type of Period; DayPeriod = 1, MonthPeriod = 2
            m_selectedAmount = cbPeriode.SelectedItem("Amount")  ' Number of columns for the period  
            Select Case m_selectedPeriod
                Case 3 ' If Dag is selected
                    btnMaandTerug.Text = "<< Dag"
                    btnMaandVooruit.Text = "Dag >>"
                Case Else
                    btnMaandTerug.Text = "<< Maand"
                    btnMaandVooruit.Text = "Maand >>"
            End Select
            Call RedrawColumns()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every column. It returns without doing anything while m_PreventColumnUpdate is set
    ''' or m_ControlReady is False. A Period value other than 1 or 3 leaves the panel empty.
    ''' </summary>
    Private Sub CreateColumns(ByVal Period As Integer, ByVal Amount As Integer, ByVal selectedDate As Date, ByVal Filter As AlneLio.ucDayStrip.FilterCodes)
        If m_PreventColumnUpdate Then Exit Sub
        If m_ControlReady = False Then Exit Sub

        SuspendLayout()
        m_ControlReady = False

        ' Determine Height of Timeslots (tijdsloten)
        Dim Height As Integer = flpDagen.Height - flpDagen.Padding.Bottom - flpDagen.Padding.Top - 4 - 20 '(border*2 en scroolcontrol = 20 (breedte); 4 (Totaal aan marges)

        ' Maak nieuwe kolommen aan
        Dim Width As Integer
        ' Day columns always begin on the Monday of the selected date's week, whatever weekday was
        ' picked.
        Dim newDate As Date = FindStartofWeek(selectedDate)
        ' Disposing a control removes it from its parent's collection, so index 0 is always the
        ' next remaining strip and the loop ends when the panel is empty.
        Do While flpDagen.Controls.Count > 0
            flpDagen.Controls(0).Dispose()
        Loop
        flpDagen.Controls.Clear()
        Select Case Period
            Case 1
                For ColumnNr As Integer = 1 To Amount
                    ' The fourth argument marks the column whose date is today.
                    Dim newStrip As New ucDayStrip(g_DC, newDate, Filter, newDate.Date = Now.Date, ucDayStrip.StripViews.PerDay)
                    With newStrip
                        .Title = newDate.ToString("dddd dd-MM", New Globalization.CultureInfo("nl-NL"))
                        AddHandler .AppointmentAdd, AddressOf ucDayStrip_AppointmentAdd
                        AddHandler .AppointmentSelected, AddressOf ucDayStrip_AppointmentSelected
                        AddHandler .DaySelected, AddressOf ucDayStrip_DaySelected
                        AddHandler .RightClickAction, AddressOf ucDayStrip_RightClickAction
                        ' Width shares the inner panel width equally, less the strip margins, half
                        ' a pixel and an equal share of 20 pixels. E.g. panel width 1000 with no
                        ' padding, Amount 5 and margins 3+3 gives 200 − 6 − 0.5 − 4 = 189.5, which
                        ' becomes 190 when stored in the Integer.
                        Width = ((flpDagen.Width - flpDagen.Padding.Left - flpDagen.Padding.Right) / Amount) - .Margin.Left - .Margin.Right - 0.5 - (20 / Amount) ' Find Width Width; Remaining Panel Width / Amount - (border*2 en scroolcontrol = 20 (breedte)
                        ' Set Width; Because of rounding off on Width, Columns may overlap or gaps emerge. 
                        'If gaps emerge, increase width till the gaps are gone, else enlarge the width by reducing width, leaving gaps at the end.
                        If Width < .Width Then
                            Width = .Width
                        Else
                            .Width = Width
                        End If
                        flpDagen.Controls.Add(newStrip)
                        ' Height keeps the largest strip height net of margins and padding, so a
                        ' strip taller than the panel sets the height for every column.
                        If (.Height - .Margin.Top - .Margin.Bottom - flpDagen.Padding.Bottom - flpDagen.Padding.Top) > Height Then Height = (.Height - .Margin.Top - .Margin.Bottom - flpDagen.Padding.Bottom - flpDagen.Padding.Top)
                    End With
                    newDate = DateAdd(DateInterval.Day, 1, newDate)
                Next
            ' Per-user view for one date. Amount is recomputed as the user count plus one, because
            ' the first column, titled Algemeen, uses user ID 0 and is followed by one column for
            ' each user returned by GetGebruiker.
            Case 3
                Dim querygebruikers = g_DC.GetGebruiker(-1, True)
                Amount = querygebruikers.Count + 1
                ' Unlike the day view, every per-user strip gets selectedDate itself and True for
                ' the today flag.
                Dim newStrip As New ucDayStrip(g_DC, selectedDate, 0, Filter, True, ucDayStrip.StripViews.PerUser)
                With newStrip
                    .Title = "Algemeen"
                    AddHandler .AppointmentAdd, AddressOf ucDayStrip_AppointmentAdd
                    AddHandler .AppointmentSelected, AddressOf ucDayStrip_AppointmentSelected
                    AddHandler .DaySelected, AddressOf ucDayStrip_DaySelected
                    AddHandler .RightClickAction, AddressOf ucDayStrip_RightClickAction
                    Width = ((flpDagen.Width - flpDagen.Padding.Left - flpDagen.Padding.Right) / Amount) - .Margin.Left - .Margin.Right - 0.5 - (20 / Amount) ' Find Width Width; Remaining Panel Width / Amount - (border*2 en scroolcontrol = 20 (breedte)
                    ' Set Width; Because of rounding off on Width, Columns may overlap or gaps emerge. 
                    'If gaps emerge, increase width till the gaps are gone, else enlarge the width by reducing width, leaving gaps at the end.
                    If Width < .Width Then
                        Width = .Width
                    Else
                        .Width = Width
                    End If
                    flpDagen.Controls.Add(newStrip)
                    If (.Height - .Margin.Top - .Margin.Bottom - flpDagen.Padding.Bottom - flpDagen.Padding.Top) > Height Then Height = (.Height - .Margin.Top - .Margin.Bottom - flpDagen.Padding.Bottom - flpDagen.Padding.Top)
                End With
                For Each gebruiker In querygebruikers
                    newStrip = New ucDayStrip(g_DC, selectedDate, gebruiker.gebr_UserId, Filter, True, ucDayStrip.StripViews.PerUser)
                    With newStrip
                        .Title = gebruiker.gebr_Naam
                        AddHandler .AppointmentAdd, AddressOf ucDayStrip_AppointmentAdd
                        AddHandler .AppointmentSelected, AddressOf ucDayStrip_AppointmentSelected
                        AddHandler .DaySelected, AddressOf ucDayStrip_DaySelected
                        AddHandler .RightClickAction, AddressOf ucDayStrip_RightClickAction
                        Width = ((flpDagen.Width - flpDagen.Padding.Left - flpDagen.Padding.Right) / Amount) - .Margin.Left - .Margin.Right - 0.5 - (20 / Amount) ' Find Width Width; Remaining Panel Width / Amount - (border*2 en scroolcontrol = 20 (breedte)
                        ' Set Width; Because of rounding off on Width, Columns may overlap or gaps emerge. 
                        'If gaps emerge, increase width till the gaps are gone, else enlarge the width by reducing width, leaving gaps at the end.
                        If Width < .Width Then
                            Width = .Width
                        Else
                            .Width = Width
                        End If
                        flpDagen.Controls.Add(newStrip)
                        If (.Height - .Margin.Top - .Margin.Bottom - flpDagen.Padding.Bottom - flpDagen.Padding.Top) > Height Then Height = (.Height - .Margin.Top - .Margin.Bottom - flpDagen.Padding.Bottom - flpDagen.Padding.Top)
                    End With
                Next
        End Select
        ' Set Heights for all Columns
        For Each ctrl As Control In flpDagen.Controls
            ctrl.Height = Height
        Next
        m_ControlReady = True
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' Returns the Monday of the week containing selectedDate and keeps its time of day. Sunday
    ''' goes back six days, Tuesday to Saturday go back DayOfWeek − 1 days (Thursday = 4 goes back
    ''' 3), and Monday is returned unchanged.
    ''' </summary>
    Private Function FindStartofWeek(ByVal selectedDate As Date)
        Select Case selectedDate.DayOfWeek
            Case Date.Now.DayOfWeek.Sunday ' = Zondag
                Return DateAdd(DateInterval.Day, -6, selectedDate)
            Case Is > Date.Now.DayOfWeek.Monday ' Is groter dan Maandag
                Return DateAdd(DateInterval.Day, -(selectedDate.DayOfWeek - 1), selectedDate)
            Case Else
                Return selectedDate
        End Select
    End Function

    Private Sub dtpBegindatumPeriode_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpBegindatumPeriode.ValueChanged
        Call RedrawColumns()
    End Sub

    ''' <summary>
    ''' Handles a strip's request for a new appointment at a clicked time. In the per-user view the
    ''' strip's user ID is passed to the dialog, which is 0 for the Algemeen column. In the day view
    ''' no user is passed.
    ''' </summary>
    Private Sub ucDayStrip_AppointmentAdd([Date] As Date, UserID As Integer, StripView As ucDayStrip.StripViews)
        Dim datumUser As Date
        Dim fraAfspraak As New frmAfspraak(g_DC)

        AddHandler fraAfspraak.ShowWerkorder, AddressOf frmAfspraak_ShowWerkorder
        AddHandler fraAfspraak.DateChanged, AddressOf frmAfspraak_DateChanged

        Dim fraResult As frmAfspraak.ReturnValue
        datumUser = dtpBegindatumPeriode.Value.Date

        ' Unlike AddAppointment, the clicked time is kept. Only a time today is moved 30 minutes
        ' later.
        If [Date].Date = Now.Date Then [Date] = [Date].AddMinutes(30) ' Add 30 minuten om binnen de range van de timer te komen; anders wordt de tekst niet ingevuld

        If StripView = ucDayStrip.StripViews.PerDay Then
            fraResult = fraAfspraak.ShowDialog(Me, -1, [Date], -1, -1, -1, "", "")
            If fraResult.AddWerkorder AndAlso fraResult.AfspraakID <> -1 Then
                RaiseEvent AddWerkorder(fraResult.AfspraakID)
            End If
        Else
            fraResult = fraAfspraak.ShowDialog(Me, -1, [Date], -1, UserID, -1, "", "")
            If fraResult.AddWerkorder AndAlso fraResult.AfspraakID <> -1 Then
                RaiseEvent AddWerkorder(fraResult.AfspraakID)
            End If
        End If

        fraAfspraak.Dispose()
        fraAfspraak = Nothing
        dtpBegindatumPeriode.Value = datumUser
    End Sub

    ''' <summary>
    ''' Opens the clicked appointment and restores the picker's date afterwards, as the other dialog
    ''' paths do.
    ''' </summary>
    Private Sub ucDayStrip_AppointmentSelected(ByVal AfspraakID As Integer, ByVal [Date] As Date)
        Dim fraAfspraak As New frmAfspraak(g_DC)

        AddHandler fraAfspraak.ShowWerkorder, AddressOf frmAfspraak_ShowWerkorder
        AddHandler fraAfspraak.DateChanged, AddressOf frmAfspraak_DateChanged

        Dim fraResult As frmAfspraak.ReturnValue
        Dim datumUser As Date = dtpBegindatumPeriode.Value.Date

        fraResult = fraAfspraak.ShowDialog(Me, AfspraakID, [Date], -1, -1, -1, "", "")
        If fraResult.AddWerkorder AndAlso fraResult.AfspraakID <> -1 Then
            RaiseEvent AddWerkorder(fraResult.AfspraakID)
        End If

        fraAfspraak.Dispose()
        dtpBegindatumPeriode.Value = datumUser
    End Sub

    ''' <summary>
    ''' A strip passing an empty date (Nothing, i.e. Date.MinValue) returns to the default period on
    ''' the current picker date. Any other date switches to the first period row and jumps to that
    ''' day. Both changes are batched under m_PreventColumnUpdate into one redraw.
    ''' </summary>
    Private Sub ucDayStrip_DaySelected(Day As Date)
        m_PreventColumnUpdate = True
        If Day = Nothing Then
            cbPeriode.SelectedValue = m_defaultPeriod
            Day = dtpBegindatumPeriode.Value
        Else
            cbPeriode.SelectedIndex = 0 ' Selecteert met deze code Dag = Type1
            dtpBegindatumPeriode.Value = Day
        End If
        m_PreventColumnUpdate = False
        RedrawColumns()
    End Sub

    ''' <summary>
    ''' Delete acts only on a real appointment (ID above 0) after the user confirms. No is the
    ''' default button. Worksheet forwards only work-order IDs above 0 to the host.
    ''' </summary>
    Private Sub ucDayStrip_RightClickAction(AfspraakID As Integer, WerkorderID As Integer, RightClickAction As ucDayStrip.RightClickActions)
        Select Case RightClickAction
            Case ucDayStrip.RightClickActions.Delete
                If AfspraakID <= 0 Then Exit Sub ' Attempted to delete timeslot instead of an appointment
                If MsgBox("Weet u zeker dat u deze afspraak wilt verwijderen?", vbQuestion + vbYesNo + vbDefaultButton2, "Waarschuwing...") <> vbYes Then Exit Sub
                g_DC.DelPlanningAfspraak(AfspraakID)
            Case ucDayStrip.RightClickActions.Worksheet
                If WerkorderID <= 0 Then Exit Sub ' No worksheet exists
                RaiseEvent ShowWerkorder(WerkorderID)
        End Select
    End Sub

    Private Sub frmAfspraak_ShowWerkorder(ByVal WerkorderNummer As Integer)
        RaiseEvent ShowWerkorder(WerkorderNummer)
    End Sub

    Private Sub frmAfspraak_AddWerkorder(ByVal AfspraakID As Integer)
        RaiseEvent AddWerkorder(AfspraakID)
    End Sub

    ''' <summary>
    ''' Moves the planning to a date chosen inside an open appointment dialog. The dialog's caller
    ''' restores its saved date when the dialog closes.
    ''' </summary>
    Private Sub frmAfspraak_DateChanged(ByVal [Date] As Date)
        dtpBegindatumPeriode.Value = [Date]
    End Sub

    ''' <summary>
    ''' Rebuilds when the planningafspraak table changes. It calls CreateColumns directly, so the
    ''' refresh timer is not restarted.
    ''' </summary>
    Private Sub g_DC_TableChanged(ByVal TableName As String, ByVal Table As Object) Handles g_DC.TableChanged
        Select Case TableName
            Case "planningafspraak"
                Call CreateColumns(m_selectedPeriod, m_selectedAmount, dtpBegindatumPeriode.Value, m_filter)
        End Select
    End Sub

    ''' <summary>
    ''' Same rebuild for an update request that names planningafspraak. Other references are
    ''' ignored.
    ''' </summary>
    Private Sub g_DC_UpdateRequest(ByRef Reference As String) Handles g_DC.UpdateRequest
        Select Case Reference
            Case "planningafspraak"
                Call CreateColumns(m_selectedPeriod, m_selectedAmount, dtpBegindatumPeriode.Value, m_filter)
        End Select
    End Sub

    ''' <summary>
    ''' Searches view_planningafspraak limited to vpa_filiaalnr=0, newest start time first. A chosen
    ''' row moves the planning to its start time and opens that appointment.
    ''' </summary>
    Private Sub FindAppointment()
        Dim fraSearch As New JalvoVio.frmSearch(g_DC, "CConstanten")
        Dim drAfspraakResult As DataRow = Nothing
        ' Order on Afspraak Starttijd Descending
        fraSearch.SortColumnIndex = 2
        fraSearch.SortDirection = ComponentModel.ListSortDirection.Descending
        fraSearch.ShowDialog("view_planningafspraak", {"vpa_starttijd", "vpa_afspraakid", "vpa_kenteken", "vpa_klantnaam", "vpa_werkordernr", "vpa_monteurnaam"},
                             {"vpa_starttijd", "vpa_afspraakid", "vpa_kenteken", "vpa_klantnaam", "vpa_werkordernr", "vpa_opmerkingalgemeen", "vpa_monteurnaam"},
                             "", {"vpa_filiaalnr=0"}, 0, ComponentModel.ListSortDirection.Descending, drAfspraakResult) ' order by starttijd desc    
        If drAfspraakResult IsNot Nothing Then
            dtpBegindatumPeriode.Value = drAfspraakResult("vpa_starttijd")
            ' AppointmentSelected saves the picker's date on entry, which is already the found
            ' appointment's date, so the planning stays there after the dialog closes.
            Call ucDayStrip_AppointmentSelected(drAfspraakResult("vpa_afspraakid"), drAfspraakResult("vpa_starttijd"))
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen filter and shows its description in the status bar. The rebuild runs only
    ''' when SelectedValue is the String from the bound XML column, and that text is converted to a
    ''' FilterCodes value.
    ''' </summary>
    Private Sub cbAppointmentFilter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbAppointmentFilter.SelectedIndexChanged
        If cbAppointmentFilter.Enabled Then
            StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Bewerkingsmodus
            StatusText = cbAppointmentFilter.SelectedItem("Description") + " weergeven"
            If TypeOf (cbAppointmentFilter.SelectedValue) Is String Then
                m_filter = cbAppointmentFilter.SelectedValue
                Call CreateColumns(m_selectedPeriod, m_selectedAmount, dtpBegindatumPeriode.Value, m_filter)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the shared data object. Its events are handled through g_DC, and the configuration row
    ''' is read here for AddAppointment.
    ''' </summary>
    Sub New(ByRef DC As JalvoVio.JalvoVio)
        ' Dit aanroep is vereist voor de designer.
        InitializeComponent()

        ' Voeg toe onder de InitializeComponent() aanroep.
        g_DC = DC
        g_AVastGeg = g_DC.GetAVastGeg.FirstOrDefault
    End Sub

    ''' <summary>
    ''' Rebuilds the columns to fit the new panel size. While Load has not finished or a rebuild is
    ''' running, m_ControlReady makes this return at once.
    ''' </summary>
    Private Sub flpDagen_SizeChanged(sender As System.Object, e As System.EventArgs) Handles flpDagen.SizeChanged
        Call CreateColumns(m_selectedPeriod, m_selectedAmount, dtpBegindatumPeriode.Value, m_filter)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Call AddAppointment(Now, 13885)
    End Sub

    ''' <summary>
    ''' Periodic refresh. The interval comes from the configuration in Load.
    ''' </summary>
    Private Sub TimerRefresh_Tick(sender As System.Object, e As System.EventArgs) Handles TimerRefresh.Tick
        RedrawColumns()
    End Sub

End Class

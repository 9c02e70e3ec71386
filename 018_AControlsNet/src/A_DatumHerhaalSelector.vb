' A user control for choosing how a date repeats: every N days, every N weeks on chosen weekdays,
' monthly on an nth weekday, or yearly on a fixed day or on an nth weekday of a month, with an end
' date. The state lives in pr_Settings and pr_Date. SetControls copies that state into the tab
' pages, and GetControls reads the selected tab back into it. The StartDate and
' ReoccurenceSettings getters call GetControls first, so they return what is on screen, and their
' setters store the value and then call SetControls. On a tab switch, Deselecting reads the tab
' being left and SelectedIndexChanged fills the new one.
Imports System.ComponentModel
Public Class A_DatumHerhaalSelector
    ''' <summary>
    ''' Both tab event handlers turn a tab page's Tag into one of these numbers and compare it with
    ''' PerPeriod, so each tab's Tag has to hold the number of its period.
    ''' </summary>
    Public Enum PerPeriods
        Dag = 1
        Week = 2
        Maand = 3
        Jaar = 4
    End Enum
    ''' <summary>
    ''' Values 1 to 5 equal the IDs in the Zoveelste table, so a combo value converts straight to
    ''' this enum. PerPeriod (0) has no row there. In year mode it means a fixed month and day, and
    ''' month mode turns it into First.
    ''' </summary>
    Public Enum EveryNths
        PerPeriod = 0
        First = 1
        Second = 2
        Third = 3
        Fourth = 4
        Last = 5
    End Enum
    ''' <summary>
    ''' What Period means depends on PerPeriod. It is a count of days, weeks or months for Dag, Week
    ''' and Maand, but a month number for Jaar with an nth weekday. In week mode any mix of weekday
    ''' flags can be set. In nth-weekday mode PickDay leaves exactly one set.
    ''' </summary>
    Public Structure RepeatSettings
        Dim PerPeriod As PerPeriods
        Dim Period As Integer
        Dim OnMonday As Boolean
        Dim OnThuesday As Boolean
        Dim OnWednesday As Boolean
        Dim OnThursday As Boolean
        Dim OnFriday As Boolean
        Dim OnSaturday As Boolean
        Dim OnSunday As Boolean
        Dim EveryNth As EveryNths

    End Structure

    ''' <summary>
    ''' The same month table backs both year-month combos. The second combo is bound through its own
    ''' DataView, so it gets its own binding position and the two selections move independently.
    ''' </summary>
    Private dtMaanden As DataTable
    Private dtDagen As DataTable
    Private g_GF As New A_GlobalFunctions
    ''' <summary>
    ''' The start date without its time. Week mode uses it to pick a default weekday, and the fixed
    ''' yearly option reads its month and day from it and can write them back.
    ''' </summary>
    Private pr_Date As Date
    Private pr_EndDate As Date
    Private pr_Settings As RepeatSettings

    ''' <summary>
    ''' Raised only by GetControls in fixed-yearly mode, and only when the chosen month and day give
    ''' a date different from pr_Date.
    ''' </summary>
    Public Event StartDateChanged(NewDate As Date)
    Public Property StartDate() As Date
        Get
            ' Reading the start date can itself change pr_Date and raise StartDateChanged when the
            ' year tab is in fixed-date mode.
            GetControls()
            Return pr_Date
        End Get
        Set(value As Date)
            ' Dropping the time lets the comparison in GetControls compare dates only.
            pr_Date = value.Date
            SetControls()
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return pr_EndDate
        End Get
        Set(value As Date)
            pr_EndDate = value
            ' Assigning a value below MinDate to a DateTimePicker throws, so the value is raised
            ' to MinDate first.
            If pr_EndDate < dtpEndDate.MinDate Then pr_EndDate = dtpEndDate.MinDate
            dtpEndDate.Value = pr_EndDate
        End Set
    End Property

    Public Property Reocurring() As Boolean
        Get
            ' The repeat flag has no field of its own; the checkbox holds it.
            Return acb_Herhalen.Value
        End Get
        Set(value As Boolean)
            acb_Herhalen.Value = value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the designer's property grid, because the structure is meant to be set from
    ''' code.
    ''' </summary>
    <Browsable(False)>
    Public Property ReoccurenceSettings() As RepeatSettings
        Get
            GetControls()
            Return pr_Settings
        End Get
        Set(value As RepeatSettings)
            ' The whole structure is replaced, and SetControls then selects the tab for its
            ' PerPeriod and fills it.
            pr_Settings = value
            SetControls()
        End Set
    End Property

    Private Sub acb_Herhalen_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles acb_Herhalen.CheckStateChanged
        EnableControls(Checked)
    End Sub

    ''' <summary>
    ''' Called once from the constructor. At that point pr_Date still holds its default, so the
    ''' month table is filled for year 1.
    ''' </summary>
    Private Sub InitControls()
        g_GF.FillMonths(dtMaanden, pr_Date.Year)
        g_GF.FillDays(dtDagen)

        cbJaar_Maand1.DataSource = dtMaanden
        cbJaar_Maand1.ValueMember = "ID"
        cbJaar_Maand1.DisplayMember = "Description"

        cbJaar_Maand2.DataSource = New DataView(dtMaanden)
        cbJaar_Maand2.ValueMember = "ID"
        cbJaar_Maand2.DisplayMember = "Description"

        cbJaar_Dag.DataSource = dtDagen
        cbJaar_Dag.ValueMember = "ID"
        cbJaar_Dag.DisplayMember = "Description"

        ' Each call builds a new table, so the two nth-weekday combos do not share a selection.
        cbJaar_Zoveelste.DataSource = Zoveelste()
        cbJaar_Zoveelste.ValueMember = "ID"
        cbJaar_Zoveelste.DisplayMember = "Description"


        cbMaand_Dag.DataSource = dtDagen
        cbMaand_Dag.ValueMember = "ID"
        cbMaand_Dag.DisplayMember = "Description"

        cbMaand_Zoveelste.DataSource = Zoveelste()
        cbMaand_Zoveelste.ValueMember = "ID"
        cbMaand_Zoveelste.DisplayMember = "Description"

        tbDag_Dagen.Value = 1
        tbJaar_Dag.Value = 1
        tbMaand_Dag.Value = 1
        tbMaand_Maanden.Value = 1
        tbMaand_Maanden2.Value = 1
        tbWeek_Weken.Value = 1
    End Sub

    ''' <summary>
    ''' ByTabChange is True when the call comes from SelectedIndexChanged. The tab is then already
    ''' selected, and only its fields are filled. Otherwise, selecting the tab raises the tab
    ''' events, and they call this method again with True.
    ''' </summary>
    Private Sub SetControls(Optional ByVal ByTabChange As Boolean = False)
        With pr_Settings
            Select Case .PerPeriod
                Case PerPeriods.Dag
                    If Not ByTabChange Then TabControl.SelectedTab = TabPageDay
                    tbDag_Dagen.Value = .Period
                Case PerPeriods.Week
                    If Not ByTabChange Then TabControl.SelectedTab = TabPageWeek
                    tbWeek_Weken.Value = .Period
                    ' If a start date is set and no weekday box is ticked, the start date's
                    ' weekday is ticked and the stored flags are not used. For example, a
                    ' Wednesday start date with empty boxes ticks Woensdag.
                    If pr_Date <> Nothing AndAlso Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then
                        Select Case pr_Date.DayOfWeek
                            Case DayOfWeek.Monday
                                cbWeek_Maandag.Value = True
                            Case DayOfWeek.Tuesday
                                cbWeek_Dinsdag.Value = True
                            Case DayOfWeek.Wednesday
                                cbWeek_Woensdag.Value = True
                            Case DayOfWeek.Thursday
                                cbWeek_Donderdag.Value = True
                            Case DayOfWeek.Friday
                                cbWeek_Vrijdag.Value = True
                            Case DayOfWeek.Saturday
                                cbWeek_Zaterdag.Value = True
                            Case DayOfWeek.Sunday
                                cbWeek_Zondag.Value = True
                        End Select
                    Else
                        ' The new days are ticked first, so clearing the old ones never leaves
                        ' every box empty.
                        If .OnMonday Then cbWeek_Maandag.Value = True
                        If .OnThuesday Then cbWeek_Dinsdag.Value = True
                        If .OnWednesday Then cbWeek_Woensdag.Value = True
                        If .OnThursday Then cbWeek_Donderdag.Value = True
                        If .OnFriday Then cbWeek_Vrijdag.Value = True
                        If .OnSaturday Then cbWeek_Zaterdag.Value = True
                        If .OnSunday Then cbWeek_Zondag.Value = True
                        cbWeek_Maandag.Value = .OnMonday
                        cbWeek_Dinsdag.Value = .OnThuesday
                        cbWeek_Woensdag.Value = .OnWednesday
                        cbWeek_Donderdag.Value = .OnThursday
                        cbWeek_Vrijdag.Value = .OnFriday
                        cbWeek_Zaterdag.Value = .OnSaturday
                        cbWeek_Zondag.Value = .OnSunday
                    End If
                Case PerPeriods.Maand
                    If Not ByTabChange Then TabControl.SelectedTab = TabPageMonth
                    ' The month tab has no fixed-day option, so 0 becomes First. Because With
                    ' works on the field itself, this change stays in pr_Settings.
                    If .EveryNth = EveryNths.PerPeriod Then .EveryNth = EveryNths.First
                    cbMaand_Zoveelste.Value = .EveryNth
                    ' PickDay gives 1 to 7 for Monday to Sunday, taking the first flag that is
                    ' set.
                    cbMaand_Dag.Value = PickDay(pr_Settings)
                    tbMaand_Maanden2.Value = .Period
                Case PerPeriods.Jaar
                    If Not ByTabChange Then TabControl.SelectedTab = TabPageYear
                    If .EveryNth = EveryNths.PerPeriod Then
                        'Op
                        RBJaar1.Checked = True
                        RBJaar2.Checked = Not RBJaar1.Checked
                        ' The fixed yearly date comes from pr_Date, not from Period or the weekday
                        ' flags.
                        cbJaar_Maand1.Value = pr_Date.Month
                        tbJaar_Dag.Value = pr_Date.Day
                    Else
                        'Op de
                        RBJaar2.Checked = True
                        RBJaar1.Checked = Not RBJaar2.Checked
                        ' In this mode Period holds the month number, not a count.
                        cbJaar_Maand2.Value = .Period
                        cbJaar_Zoveelste.Value = .EveryNth
                        cbJaar_Dag.Value = PickDay(pr_Settings)
                    End If

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Only the selected tab is read. Fields that tab does not show keep their old values, such as
    ''' EveryNth on the week tab or the weekday flags on the day tab.
    ''' </summary>
    Private Sub GetControls()
        With pr_Settings
            If TabControl.SelectedTab Is TabPageDay Then
                .PerPeriod = PerPeriods.Dag
                .Period = tbDag_Dagen.Value
            ElseIf TabControl.SelectedTab Is TabPageWeek Then
                .PerPeriod = PerPeriods.Week
                .Period = tbWeek_Weken.Value
                .OnMonday = cbWeek_Maandag.Value
                .OnThuesday = cbWeek_Dinsdag.Value
                .OnWednesday = cbWeek_Woensdag.Value
                .OnThursday = cbWeek_Donderdag.Value
                .OnFriday = cbWeek_Vrijdag.Value
                .OnSaturday = cbWeek_Zaterdag.Value
                .OnSunday = cbWeek_Zondag.Value
            ElseIf TabControl.SelectedTab Is TabPageMonth Then
                .PerPeriod = PerPeriods.Maand
                ' The month tab reads SelectedValue, the Int32 ID from the Zoveelste table, which
                ' converts to EveryNths.
                .EveryNth = cbMaand_Zoveelste.SelectedValue
                ' Clears all seven weekday flags and sets only the one for the chosen day.
                PickDay(pr_Settings, cbMaand_Dag.Value)
                .Period = tbMaand_Maanden2.Value
            ElseIf TabControl.SelectedTab Is TabPageYear Then
                .PerPeriod = PerPeriods.Jaar
                If RBJaar1.Checked Then
                    ' Period is left as it was here; only pr_Date carries the fixed month and day.
                    .EveryNth = EveryNths.PerPeriod
                    ' The day is limited to the last day of the chosen month of pr_Date's year,
                    ' for example month 2 with day 30, because tbJaar_Dag accepts anything from
                    ' 1 to 31.
                    Dim newDate As Date = New Date(pr_Date.Year, cbJaar_Maand1.Value, Math.Min(CInt(tbJaar_Dag.Value), Date.DaysInMonth(pr_Date.Year, CInt(cbJaar_Maand1.Value))))
                    ' Compared with the date-only pr_Date, so the event fires only when the day or
                    ' month really changed.
                    If newDate <> pr_Date Then
                        pr_Date = newDate
                        RaiseEvent StartDateChanged(pr_Date)
                    End If
                Else
                    .EveryNth = cbJaar_Zoveelste.Value
                    ' Period now holds the chosen month, 1 to 12, in place of a count.
                    .Period = cbJaar_Maand2.Value
                    PickDay(pr_Settings, cbJaar_Dag.Value)
                End If
            End If
        End With
    End Sub

    Private Sub EnableControls(Enabled As Boolean)
        ' Every child of GroupBox except Panel1 follows the repeat flag. The end date picker is
        ' set on its own.
        For Each ctrl As Control In GroupBox.Controls
            If ctrl IsNot Panel1 Then
                ctrl.Enabled = Enabled
            End If
        Next
        dtpEndDate.Enabled = Enabled
    End Sub

    Private Sub A_DatumHerhaalSelector_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' The IDs 1 to 5 match EveryNths First to Last. There is no row for PerPeriod.
    ''' </summary>
    Private Function Zoveelste() As DataTable
        Dim dt As New DataTable("zoveelste")
        Dim dr As DataRow
        With dt.Columns
            .Add("ID", Type.GetType("System.Int32"))
            .Add("Description", Type.GetType("System.String"))
        End With
        dr = dt.NewRow
        dr("ID") = 1
        dr("Description") = "eerste"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("ID") = 2
        dr("Description") = "tweede"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("ID") = 3
        dr("Description") = "derde"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("ID") = 4
        dr("Description") = "vierde"
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("ID") = 5
        dr("Description") = "laatste"
        dt.Rows.Add(dr)
        Return dt
    End Function

    ''' <summary>
    ''' Monday is checked first, so with Tuesday and Friday both set the result is 2. With no flag
    ''' set it also gives 1. The numbering runs from 1 for Monday to 7 for Sunday, unlike DayOfWeek,
    ''' where Sunday is 0.
    ''' </summary>
    Private Function PickDay(ByRef Settings As RepeatSettings) As Integer
        If Settings.OnMonday = True Then
            Return 1
        ElseIf Settings.OnThuesday = True Then
            Return 2
        ElseIf Settings.OnWednesday = True Then
            Return 3
        ElseIf Settings.OnThursday = True Then
            Return 4
        ElseIf Settings.OnFriday = True Then
            Return 5
        ElseIf Settings.OnSaturday = True Then
            Return 6
        ElseIf Settings.OnSunday = True Then
            Return 7
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Uses the same 1 to 7 numbering as the function overload, so a value written here and read
    ''' back returns the same day. Any value outside 2 to 7 selects Monday.
    ''' </summary>
    Private Sub PickDay(ByRef Settings As RepeatSettings, DayOfWeek As Integer)
        Settings.OnMonday = False
        Settings.OnThuesday = False
        Settings.OnWednesday = False
        Settings.OnThursday = False
        Settings.OnFriday = False
        Settings.OnSaturday = False
        Settings.OnSunday = False
        Select Case DayOfWeek
            Case 2
                Settings.OnThuesday = True
            Case 3
                Settings.OnWednesday = True
            Case 4
                Settings.OnThursday = True
            Case 5
                Settings.OnFriday = True
            Case 6
                Settings.OnSaturday = True
            Case 7
                Settings.OnSunday = True
            Case Else
                Settings.OnMonday = True
        End Select
    End Sub

    Private Sub dtpEndDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpEndDate.ValueChanged
        ' Keeps pr_EndDate in step with edits made in the picker, with the time removed.
        pr_EndDate = dtpEndDate.Value.Date
    End Sub

    Private Sub TabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl.SelectedIndexChanged
        ' The new tab's Tag becomes the stored period before SetControls(True) fills that tab from
        ' pr_Settings.
        If sender IsNot Nothing Then pr_Settings.PerPeriod = sender.SelectedTab.Tag

        SetControls(True)
    End Sub

    Private Sub TabControl_Deselecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl.Deselecting
        ' The tab being left is read only when it matches the stored period, so a tab change
        ' made by SetControls does not overwrite settings that were just assigned.
        If e.TabPage IsNot Nothing AndAlso pr_Settings.PerPeriod = CInt(e.TabPage.Tag) Then GetControls()
    End Sub

    Public Sub New()
        InitializeComponent()
        InitControls()
        ' Period and PerPeriod are assigned after the tab switch, so the control starts in weekly
        ' mode with a period of 1, whatever the tab events stored.
        TabControl.SelectedTab = TabPageWeek
        pr_Settings.Period = 1
        pr_Settings.PerPeriod = PerPeriods.Week
    End Sub

    Private Sub cbWeek_Maandag_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles cbWeek_Maandag.CheckStateChanged
        ' Each of the seven weekday handlers re-ticks its own box when clearing it would leave
        ' every box empty, so at least one weekday always stays ticked.
        If Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then cbWeek_Maandag.Value = True
    End Sub

    Private Sub cbWeek_Dinsdag_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles cbWeek_Dinsdag.CheckStateChanged
        If Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then cbWeek_Dinsdag.Value = True
    End Sub

    Private Sub cbWeek_Woensdag_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles cbWeek_Woensdag.CheckStateChanged
        If Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then cbWeek_Woensdag.Value = True
    End Sub

    Private Sub cbWeek_Donderdag_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles cbWeek_Donderdag.CheckStateChanged
        If Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then cbWeek_Donderdag.Value = True
    End Sub

    Private Sub cbWeek_Vrijdag_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles cbWeek_Vrijdag.CheckStateChanged
        If Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then cbWeek_Vrijdag.Value = True
    End Sub

    Private Sub cbWeek_Zaterdag_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles cbWeek_Zaterdag.CheckStateChanged
        If Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then cbWeek_Zaterdag.Value = True
    End Sub

    Private Sub cbWeek_Zondag_CheckStateChanged(CheckState As CheckState, Checked As Boolean) Handles cbWeek_Zondag.CheckStateChanged
        ' Because of this rule, SetControls ticks the new days before clearing the old ones.
        ' Otherwise clearing the last old day would tick it again.
        If Not cbWeek_Maandag.Value AndAlso Not cbWeek_Dinsdag.Value AndAlso Not cbWeek_Woensdag.Value AndAlso Not cbWeek_Donderdag.Value AndAlso Not cbWeek_Vrijdag.Value AndAlso Not cbWeek_Zaterdag.Value AndAlso Not cbWeek_Zondag.Value Then cbWeek_Zondag.Value = True
    End Sub
End Class

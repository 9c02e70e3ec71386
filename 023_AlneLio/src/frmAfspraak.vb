Imports A_Controls_Net
Imports JalvoVio.dbEvtato.Data

''' <summary>
''' Plans or edits one appointment: start, duration, mechanic, activity, work order, notes and
''' recurrence. F9 saves (after the availability check when overbooking control is on), F7 goes to
''' the work order, F5 closes. An existing appointment is locked while the dialog is open.
''' </summary>
Public Class frmAfspraak
    Inherits DORDAZA_BaseForm

    ''' <summary>
    ''' Result of ShowDialog; AfspraakID stays -1 unless Save succeeds, and AddWerkorder is set only
    ''' when the checkbox is ticked and no work order number was entered.
    ''' </summary>
    Public Structure ReturnValue
        Dim AfspraakID As Integer
        Dim AddWerkorder As Boolean
    End Structure

    ''' <summary>
    ''' Raised by F7 with the entered number, only when it is above zero, just before the dialog
    ''' closes.
    ''' </summary>
    Public Event ShowWerkorder(ByVal WerkorderNummer As Integer)
    ''' <summary>
    ''' Raised both when the date field is validated and when the recurrence selector moves its
    ''' start date, so listeners see either change.
    ''' </summary>
    Public Event DateChanged(ByVal [Date] As Date)

    Private ReadOnly g_DC As JalvoVio.JalvoVio
    ''' <summary>
    ''' First settings row; it supplies the default duration for new appointments and the switch for
    ''' the overbooking check in Save.
    ''' </summary>
    Private ReadOnly g_AVastGeg As AVastGeg
    ''' <summary>
    ''' Nothing while planning a new appointment; when editing, it holds the loaded record, which
    ''' Save changes in place before submitting.
    ''' </summary>
    Private m_Afspraak As PlanningAfspraak
    ''' <summary>
    ''' True only when this dialog obtained the lock; it decides whether F9 is offered and whether
    ''' the lock is released on close.
    ''' </summary>
    Private m_Locked As Boolean
    ''' <summary>
    ''' Start time of the last clash warning; a second F9 with the same start skips the availability
    ''' check, and any other start checks again.
    ''' </summary>
    Private m_WarnedStart As Date
    ''' <summary>
    ''' Starts at -1 so closing without a successful save reports that no appointment was stored.
    ''' </summary>
    Private m_Result As New ReturnValue With {.AfspraakID = -1}

    Friend WithEvents atDatum, atStartTijd, atDuur, atWerkorder, atOpmerking, atOpmerkingMonteur As A_TextV3
    Friend acbMonteur, acbActiviteit As A_ComboBox
    Friend acbWerkorderAanmaken As A_Checkbox
    Friend WithEvents ahsHerhaling As A_DatumHerhaalSelector
    Friend lblWerkorder As Label

    Public Sub New(ByVal DC As JalvoVio.JalvoVio)
        g_DC = DC
        g_AVastGeg = DC.GetAVastGeg().FirstOrDefault()
        Text = "Afspraak"
        ClientSize = New Size(520, 560)
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        atDatum = NewText("atDatum", "Datum", Enums.ControlStyles.DateField)
        atStartTijd = NewText("atStartTijd", "Starttijd", Enums.ControlStyles.TimeField)
        atDuur = NewText("atDuur", "Duur (minuten)", Enums.ControlStyles.Numeric)
        ' Row ID 0 is the "Algemeen" entry; Save links a mechanic only for IDs above zero, so this
        ' entry stores the appointment without one.
        acbMonteur = NewCombo("acbMonteur", "Monteur", {"Algemeen"}, g_DC.GetGebruiker(-1, True)?.ToList().Select(Function(g) New Object() {g.gebr_UserId, g.gebr_Naam}))
        ' ID 0 "(geen)" is stored as activity 0 when nothing else is chosen.
        acbActiviteit = NewCombo("acbActiviteit", "Activiteit", {"(geen)"}, g_DC.GetPlanningActiviteit()?.ToList().Select(Function(a) New Object() {a.pact_ActiviteitID, a.pact_Naam}))
        atWerkorder = NewText("atWerkorder", "Werkorder", Enums.ControlStyles.Numeric)
        lblWerkorder = New Label With {.AutoSize = True}
        acbWerkorderAanmaken = New A_Checkbox With {.Name = "acbWerkorderAanmaken", .LabelEnabled = True, .LabelWidth = 120, .LabelText = "Werkorder aanmaken", .IconType = Enums.IconTypes.None}
        atOpmerking = NewText("atOpmerking", "Opmerking", Enums.ControlStyles.Standard)
        atOpmerkingMonteur = NewText("atOpmerkingMonteur", "Opmerking monteur", Enums.ControlStyles.Standard)
        ahsHerhaling = New A_DatumHerhaalSelector With {.Name = "ahsHerhaling"}
        ' The order of this array is the top-down order of the fields in the panel.
        panel.Controls.AddRange(New Control() {atDatum, atStartTijd, atDuur, acbMonteur, acbActiviteit, atWerkorder, lblWerkorder, acbWerkorderAanmaken, atOpmerking, atOpmerkingMonteur, ahsHerhaling})
        Controls.Add(panel)
        ' Docking is laid out from the back of the z-order, so bringing the Fill panel to the
        ' front makes it take only the space left by other docked controls.
        panel.BringToFront()
    End Sub

    Private Function NewText(name As String, caption As String, style As Enums.ControlStyles) As A_TextV3
        Return New A_TextV3 With {.Name = name, .LabelEnabled = True, .LabelWidth = 120, .LabelText = caption, .ControlStyle = style, .IconType = Enums.IconTypes.None, .Size = New Size(480, 22)}
    End Function

    ''' <summary>
    ''' Every item in rows must be an {ID, name} pair in column order, because each array is added
    ''' as a whole row; the placeholder row always gets ID 0, and rows may be Nothing.
    ''' </summary>
    Private Function NewCombo(name As String, caption As String, first As String(), rows As IEnumerable(Of Object())) As A_ComboBox
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Naam", GetType(String))
        dt.Rows.Add(0, first(0))
        If rows IsNot Nothing Then
            For Each r In rows.ToList()
                dt.Rows.Add(r)
            Next
        End If
        Return New A_ComboBox With {.Name = name, .LabelEnabled = True, .LabelWidth = 120, .LabelText = caption, .IconType = Enums.IconTypes.None, .Size = New Size(480, 24),
                                    .DisplayMember = "Naam", .ValueMember = "ID", .DataSource = dt}
    End Function

    ''' <summary>
    ''' The arguments are the defaults for a new appointment; for an existing one that loads, the
    ''' stored start, duration, work order, notes, activity, mechanic and recurrence replace them.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal AfspraakID As Integer, ByVal Datum As Date, ByVal Werkordernummer As Integer,
                                         ByVal MonteurID As Integer, ByVal Duur As Integer, ByVal NotitieAlgemeen As String, ByVal NotitieMonteur As String) As ReturnValue
        ' A negative MonteurID is clamped to 0, the "Algemeen" row of the mechanic list.
        Dim start As Date = Datum, monteur As Integer = Math.Max(MonteurID, 0), herhaling As PlanningHerhaling = Nothing
        ' On success the loaded record is read from m_Afspraak below.
        If AfspraakID > 0 AndAlso g_DC.UpdatePlanningAfspraak(AfspraakID, m_Afspraak) Then
            With m_Afspraak
                start = .pa_StartTijd : Duur = .pa_TijdsDuur : Werkordernummer = .pa_Werkordernr : NotitieAlgemeen = .pa_Opmerking
                acbActiviteit.Value = .pa_Activiteitnr
                Dim pg = g_DC.GetPlanningGebruiker(AfspraakID)?.FirstOrDefault()
                ' In a single-line If both statements after Then are conditional, so the note is
                ' only replaced when a mechanic link exists.
                If pg IsNot Nothing Then monteur = pg.pg_UserID : NotitieMonteur = pg.pg_Opmerking
                If .pa_HerhalingID > 0 Then herhaling = g_DC.GetPlanningHerhaling(.pa_HerhalingID)?.FirstOrDefault()
            End With
            ' Editing another workstation's open appointment leaves m_Locked False, which hides F9
            ' and shows the warning below.
            m_Locked = g_DC.LockPlanningAfsrpaak(AfspraakID, JalvoVio.JalvoVio.LockStatus.Lock)
        End If
        atDatum.Value = start.Date
        atStartTijd.Value = start
        ' A duration of zero or less falls back to the configured default.
        atDuur.Value = If(Duur > 0, Duur, g_AVastGeg.cfg_PlanningDuur)
        acbMonteur.Value = monteur
        ' The colon keeps ShowWerkorderInfo inside the If, so the label is filled only for a real
        ' work order number.
        If Werkordernummer > 0 Then atWerkorder.Value = Werkordernummer : ShowWerkorderInfo()
        atOpmerking.Value = NotitieAlgemeen
        atOpmerkingMonteur.Value = NotitieMonteur
        ahsHerhaling.StartDate = start
        ahsHerhaling.Reocurring = herhaling IsNot Nothing
        If herhaling IsNot Nothing Then
            ahsHerhaling.EndDate = herhaling.her_EindDatum
            ahsHerhaling.ReoccurenceSettings = New A_DatumHerhaalSelector.RepeatSettings With {
                .PerPeriod = herhaling.her_PerPeriode, .Period = herhaling.her_Periode, .EveryNth = herhaling.her_IedereZoveelste,
                .OnMonday = herhaling.her_OpMaandag, .OnThuesday = herhaling.her_OpDinsdag, .OnWednesday = herhaling.her_OpWoensdag, .OnThursday = herhaling.her_OpDonderdag,
                .OnFriday = herhaling.her_OpVrijdag, .OnSaturday = herhaling.her_OpZaterdag, .OnSunday = herhaling.her_OpZondag}
        Else
            ' Without a stored recurrence the end date defaults to one month after the start day,
            ' e.g. a start on the 15th ends on the 15th of the next month.
            ahsHerhaling.EndDate = start.Date.AddMonths(1)
        End If
        If m_Afspraak IsNot Nothing AndAlso Not m_Locked Then
            StatusMode = StatusModes.Warning
            StatusText = "Deze afspraak wordt op een andere werkplek bewerkt"
        End If
        ' Blocks until the form closes; Save sets m_Result in the meantime.
        MyBase.ShowDialog(owner)
        Return m_Result
    End Function

    Private Sub frmAfspraak_Load(sender As Object, e As EventArgs) Handles Me.Load
        FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F5Close, "F5 (Sluiten)")
        FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F7, "F7 (Werkorder)")
        FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F9Save, "F9 (Opslaan)")
        ' F9 is offered for new appointments and for existing ones this dialog has locked, never
        ' for one locked elsewhere.
        FKeysControl.CustomButtons = A_FkeysControl.at_FKeysEnum.F5Close Or A_FkeysControl.at_FKeysEnum.F7 Or
            If(m_Afspraak Is Nothing OrElse m_Locked, A_FkeysControl.at_FKeysEnum.F9Save, 0)
    End Sub

    Public Sub frmAfspraak_FKeyPressed(ByVal Button As A_FkeysControl.at_FKeysEnum, ByVal e As KeyEventArgs) Handles Me.FKeyPressed
        Select Case Button
            Case A_FkeysControl.at_FKeysEnum.F5Close
                Close()
            Case A_FkeysControl.at_FKeysEnum.F7
                If CInt(atWerkorder.Value) > 0 Then
                    RaiseEvent ShowWerkorder(CInt(atWerkorder.Value))
                    Close()
                End If
            Case A_FkeysControl.at_FKeysEnum.F9Save
                ' Validating first runs the Validated handlers, so the work order label and the
                ' recurrence start date are current before Save reads the fields.
                ValidateChildren()
                ' On a failed save the dialog stays open so the status warning remains visible.
                If Save() Then Close()
        End Select
    End Sub

    ''' <summary>A clash is reported once, with the first free start; F9 again on the same start saves it.</summary>
    Private Function Save() As Boolean
        ' The date part comes from the date field and the time of day from the time field, so a
        ' date with 09:30 gives that day at 09:30.
        Dim start As Date = CDate(atDatum.Value).Date.Add(CDate(atStartTijd.Value).TimeOfDay)
        Dim duur As Integer = CInt(atDuur.Value), monteur As Integer = CInt(acbMonteur.Value), werkorder As Integer = CInt(atWerkorder.Value)
        Dim id As Integer = If(m_Afspraak Is Nothing, -1, m_Afspraak.pa_AfspraakID)
        ' An unknown work order stops the save before anything is written.
        If werkorder > 0 AndAlso g_DC.CheckWerkorder(werkorder) Is Nothing Then
            StatusMode = StatusModes.Warning
            StatusText = "Werkorder " & werkorder & " bestaat niet"
            Return False
        End If
        Dim suggested As Date
        ' The check runs only with overbooking control on, a real mechanic and a start not yet
        ' warned about; Date.MinValue in suggested means no free start was offered.
        If g_AVastGeg.cfg_PlanningOverboekControle AndAlso monteur > 0 AndAlso start <> m_WarnedStart AndAlso
           Not g_DC.CheckAvailabilityViewPlanningAfspraak(id, monteur, start, start.AddMinutes(duur), JalvoVio.JalvoVio.TimeCheckMode.Check_Block, True, suggested) Then
            ' Remembering this start lets the next F9 on the same start save despite the clash.
            m_WarnedStart = start
            StatusMode = StatusModes.Warning
            StatusText = "De monteur is dan al ingepland" & If(suggested = Date.MinValue, "", "; vrij vanaf " & suggested.ToString("HH:mm")) & " (F9: toch opslaan)"
            Return False
        End If
        ' Each save stores a fresh recurrence row; the old ID is kept so it can be deleted once an
        ' edit has been submitted.
        Dim herhaalID As Integer = 0, oudeHerhaling As Integer = If(m_Afspraak Is Nothing, 0, m_Afspraak.pa_HerhalingID)
        If ahsHerhaling.Reocurring Then
            Dim r = ahsHerhaling.ReoccurenceSettings
            herhaalID = g_DC.AddPlanningHerhaling(New PlanningHerhaling With {
                .her_PerPeriode = r.PerPeriod, .her_Periode = r.Period, .her_IedereZoveelste = r.EveryNth, .her_EindDatum = ahsHerhaling.EndDate,
                .her_OpMaandag = r.OnMonday, .her_OpDinsdag = r.OnThuesday, .her_OpWoensdag = r.OnWednesday, .her_OpDonderdag = r.OnThursday,
                .her_OpVrijdag = r.OnFriday, .her_OpZaterdag = r.OnSaturday, .her_OpZondag = r.OnSunday})
        End If
        ' An edit changes the loaded record in place, so Submit below persists it; a new
        ' appointment gets a new object.
        Dim afspraak As PlanningAfspraak = If(m_Afspraak, New PlanningAfspraak)
        With afspraak
            .pa_StartTijd = start : .pa_TijdsDuur = duur : .pa_Werkordernr = Math.Max(werkorder, 0)
            .pa_Activiteitnr = CInt(acbActiviteit.Value) : .pa_HerhalingID = herhaalID : .pa_Opmerking = "" & atOpmerking.Value
        End With
        If m_Afspraak Is Nothing Then
            id = g_DC.AddPlanningAfspraak(afspraak)
            ' -1 from the add means nothing was stored, so no mechanic link is written and the
            ' dialog stays open.
            If id = -1 Then Return False
        Else
            ' The old recurrence and mechanic links are removed only after Submit succeeds, so a
            ' failed submit leaves them in place.
            If Not g_DC.Submit() Then Return False
            If oudeHerhaling > 0 Then g_DC.DelPlanningHerhaling(oudeHerhaling)
            g_DC.DelPlanningGebruiker(id)
        End If
        ' Mechanic links are rebuilt from the current choice; with "Algemeen" (ID 0) the
        ' appointment keeps none.
        If monteur > 0 Then g_DC.AddPlanningGebruiker(New PlanningGebruiker With {.pg_AfspraakID = id, .pg_UserID = monteur, .pg_Opmerking = "" & atOpmerkingMonteur.Value})
        m_Result = New ReturnValue With {.AfspraakID = id, .AddWerkorder = acbWerkorderAanmaken.Value AndAlso werkorder <= 0}
        JalvoVio.JalvoVio.RequestUpdateMessage("planningafspraak")
        Return True
    End Function

    Private Sub ShowWerkorderInfo()
        Dim woh = g_DC.CheckWerkorder(CInt(atWerkorder.Value))
        ' The plate goes through the @@-@@-@@ mask of IXNOTIA_FormatProvider; an unknown work
        ' order clears the label.
        lblWerkorder.Text = If(woh Is Nothing, "", String.Format(New IXNOTIA_FormatProvider(), "{0:@@-@@-@@}  {1}", woh.woh_Kenteken, woh.woh_Klantnaam))
    End Sub

    Private Sub atWerkorder_Validated(sender As Object, e As EventArgs) Handles atWerkorder.Validated
        ShowWerkorderInfo()
    End Sub

    Private Sub atDatum_Validated(sender As Object, e As EventArgs) Handles atDatum.Validated
        ' Keeps the recurrence start in step with the date field.
        ahsHerhaling.StartDate = CDate(atDatum.Value)
        RaiseEvent DateChanged(CDate(atDatum.Value))
    End Sub

    Private Sub ahsHerhaling_StartDateChanged(NewDate As Date) Handles ahsHerhaling.StartDateChanged
        ' Writes the selector's new start back into the date field, the reverse of
        ' atDatum_Validated.
        atDatum.Value = NewDate
        RaiseEvent DateChanged(NewDate)
    End Sub

    Private Sub frmAfspraak_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Only a lock this dialog took is released.
        If m_Locked Then g_DC.LockPlanningAfsrpaak(m_Afspraak.pa_AfspraakID, JalvoVio.JalvoVio.LockStatus.Unlock)
    End Sub

End Class

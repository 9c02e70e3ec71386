' A WinForms user control that lists one day's appointments as a vertical strip inside a group
' box, either with no user given (-1) or for one user ID. The constructors store the data context,
' date, filter and view, and the Load handler then calls FillDaystrip. FillDaystrip fetches the
' appointments, applies the filter, builds one ucAppointment per match and grows the control's
' height to fit them. Clicks on appointments, the add button, the group box and the context menu
' items are passed to the host only through the public events. Between a right-click and the menu
' item handlers, the clicked appointment's IDs travel in the Tag properties of the context menu
' and its work order item.
Imports JalvoVio
Imports JalvoVio.dbEvtato.Data

Public Class ucDayStrip
    Private m_currentDate As Date
    ''' <summary>
    ''' Passed to GetOpDag as is; the per-day constructor never sets it, so it stays -1 there.
    ''' </summary>
    Private m_UserID As Integer = -1
    Private m_Hilite As Boolean
    Private m_StripView As StripViews = ucDayStrip.StripViews.PerDay
    ''' <summary>
    ''' Read once per appointment in FillDaystrip; only AllAppointments lets every appointment
    ''' through.
    ''' </summary>
    Private m_filter As FilterCodes = FilterCodes.AllAppointments

    Private g_DC As JalvoVio.JalvoVio
    Private g_GF As A_Controls_Net.A_GlobalFunctions = New A_Controls_Net.A_GlobalFunctions()
    ''' <summary>
    ''' First row returned by GetAVastGeg; btnAdd_Click reads the planning start time from it for
    ''' any day other than today.
    ''' </summary>
    Private g_AVastgeg As AVastGeg

    ''' <summary>
    ''' The values are only compared for equality in FillDaystrip.
    ''' </summary>
    Public Enum FilterCodes
        AllAppointments = 10
        WithWorkSheet = 20
        WithActivity = 30
        WithAbcence = 40
    End Enum

    Public Enum StripViews
        PerDay = 0
        PerUser = 1
    End Enum

    Public Enum RightClickActions
        Delete = 0
        Add = 1
        Worksheet = 2
    End Enum

    ''' <summary>
    ''' The date carries a default start time computed in btnAdd_Click.
    ''' </summary>
    Public Event AppointmentAdd(ByVal [Date] As Date, ByVal UserID As Integer, ByVal StripView As StripViews)
    Public Event AppointmentSelected(ByVal AfspraakID As Integer, ByVal [Date] As Date)
    Public Event DaySelected(ByVal Day As Date)
    ''' <summary>
    ''' WerkorderID is the value last stored in the work order menu item's Tag, which is -1 for
    ''' activity appointments.
    ''' </summary>
    Public Event RightClickAction(ByVal AfspraakID As Integer, ByVal WerkorderID As Integer, ByVal RightClickAction As RightClickActions)


    ''' <summary>
    ''' Only Load calls FillDaystrip, so changing this after the control is shown does not refill
    ''' the strip.
    ''' </summary>
    Public Property currentDate() As Date
        Get
            Return m_currentDate
        End Get
        Set(ByVal value As Date)
            m_currentDate = value
        End Set
    End Property

    Property UserID() As Integer
        Get
            Return m_UserID
        End Get
        Set(ByVal value As Integer)
            m_UserID = value
        End Set
    End Property

    ' Property Set Voor groupbox titel
    ' Eerste letter --> uppercase
    Public Property Title() As String
        Get
            Return gbDag.Text
        End Get
        Set(value As String)
            If value <> "" Then
                ' Only the first character is uppercased, e.g. "maandag" becomes "Maandag"; the
                ' rest is kept unchanged.
                gbDag.Text = value.ToUpperInvariant()(0) + value.Substring(1)
            Else
                gbDag.Text = value
            End If
        End Set
    End Property

    ' Wijzig titel van groupbox naar vette tekst
    Public Property titleBold() As Boolean
        Get
            Return m_Hilite
        End Get
        Set(value As Boolean)
            m_Hilite = value
            If m_Hilite Then
                ' Builds a new font from the current one with only the style changed, so family
                ' and size are kept.
                gbDag.Font = New Font(gbDag.Font, FontStyle.Bold)
            Else
                gbDag.Font = New Font(gbDag.Font, FontStyle.Regular)
            End If
        End Set
    End Property

    Public Property StripView() As StripViews
        Get
            Return m_StripView
        End Get
        Set(ByVal value As StripViews)
            m_StripView = value
        End Set
    End Property


    ''' <summary>
    ''' Per-day constructor; everything FillDaystrip needs must be set here, because Load uses these
    ''' fields directly.
    ''' </summary>
    Public Sub New(ByRef DC As JalvoVio.JalvoVio, ByVal selectedDate As Date, ByVal FilterCode As FilterCodes,
                   Optional ByVal textBold As Boolean = False, Optional ByVal StripView As StripViews = ucDayStrip.StripViews.PerDay)

        ' Dit aanroep is vereist voor de Windows Form-ontwerper.
        InitializeComponent()

        ' Voeg acties toe na de InitializeComponent()-aanroep.
        g_DC = DC
        ' Queried again for every strip that is constructed.
        g_AVastgeg = g_DC.GetAVastGeg().FirstOrDefault()

        Me.currentDate = selectedDate
        Me.titleBold = textBold
        Me.m_StripView = StripView
        Me.m_filter = FilterCode


    End Sub

    Public Sub New(ByRef DC As JalvoVio.JalvoVio, ByVal selectedDate As Date, ByVal UserID As Integer, ByVal FilterCode As FilterCodes,
                   Optional ByVal textBold As Boolean = False, Optional ByVal StripView As StripViews = ucDayStrip.StripViews.PerUser)

        ' Dit aanroep is vereist voor de Windows Form-ontwerper.
        InitializeComponent()

        ' Voeg acties toe na de InitializeComponent()-aanroep.
        g_DC = DC
        g_AVastgeg = g_DC.GetAVastGeg().FirstOrDefault()

        Me.currentDate = selectedDate
        Me.titleBold = textBold
        Me.m_StripView = StripView
        Me.m_UserID = UserID
        Me.m_filter = FilterCode


    End Sub

    Private Sub ucDayStrip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs when the control is first shown, so the strip reflects the values passed to
        ' the constructor.
        Select Case Me.m_StripView
            Case Is = ucDayStrip.StripViews.PerDay
                ' Disable toevoegen als de datum in het verleden ligt
                If m_currentDate.Date < Now.Date Then btnAdd.Enabled = False
                FillDaystrip(Me.m_currentDate)

            Case Is = ucDayStrip.StripViews.PerUser
                btnAdd.Enabled = True
                FillDaystrip(Me.m_currentDate, Me.m_UserID)
        End Select

    End Sub

    ' Vul groepbox met alle afspraken voor 1 datum/dag
    Private Sub FillDaystrip(ByVal Day As Date, Optional ByVal UserID As Integer = -1)
        Dim aantal As Integer = 0		' Aantal vullen
        Dim MinimumHeight As Integer    ' Minimale hoogte van de dag
        Dim Uren As Integer = 0

        Me.SuspendLayout()
        ' Starts from the height of everything except the flow panel, plus 2 pixels, and then
        ' grows by each added appointment's height.
        MinimumHeight = Me.Height - flpAfspraken.Height + 2

        ' Haal alle afspraken op van 1 bepaalde dag op
        Dim olsAfspraken As ComponentModel.BindingList(Of BoPlanningAfspraak) = BoPlanningAfspraak.GetOpDag(g_DC.ConnectionString, Day.Date, g_DC.FiliaalNummer, UserID)

        ' A Nothing result and a list that the filter empties both end with "Geen" and "-".
        If olsAfspraken IsNot Nothing Then
            ' Loop alle afspraken af
            For Each afspraak As BoPlanningAfspraak In olsAfspraken
                ' Check filter
                ' Enkel deze weergeven die evenredig zijn met de gevraagde rangschikking
                If m_filter <> FilterCodes.AllAppointments Then
                    ' WithAbcence keeps only appointments marked as an absence.
                    If m_filter = FilterCodes.WithAbcence AndAlso afspraak.vpa_ActiviteitAbsentie = False Then
                        ' Overslaan
                        Continue For
                    ElseIf m_filter = FilterCodes.WithWorkSheet AndAlso afspraak.vpa_Werkordernr <= 0 Then
                        ' Overslaan
                        Continue For
                    ElseIf m_filter = FilterCodes.WithActivity Then
                        ' WithActivity keeps appointments with an activity ID above 0 that are not
                        ' absences.
                        Dim hasActivity As Nullable(Of Boolean) = (afspraak.vpa_ActiviteitID > 0)
                        If hasActivity <> True OrElse afspraak.vpa_ActiviteitAbsentie OrElse Not hasActivity.HasValue Then
                            ' Overslaan
                            Continue For
                        End If
                    End If

                End If

                ' Counts only appointments that passed the filter, so the label shows the shown
                ' count.
                aantal += 1

                ' Maken nieuwe appointment
                Dim appointment As New ucAppointment(g_GF.ARGBStringToColor(afspraak.vpa_MonteurKleurCode))
                appointment.Width = flpAfspraken.Width

                ' Als er een activiteit is, vervangen we het Titel Veld met deze van de activiteit
                ' Anders zal het kenteken onder aan het titel verschijnen
                If afspraak.vpa_ActiviteitID > -1 Then
                    appointment.Titel = afspraak.vpa_ActiviteitNaam
                    appointment.OpmerkingTitel = afspraak.vpa_MonteurNaam & " - " & afspraak.vpa_ActiviteitNaam
                    appointment.LabelBoven = afspraak.vpa_MonteurNaam
                    appointment.LabelOnder = afspraak.vpa_ActiviteitOmschrijving
                    ' -1 means no work order; Afspraak_MouseClick then disables the work order
                    ' menu item, because it needs a Tag above 0.
                    appointment.Tag = -1
                    appointment.Opmerking = String.Concat(afspraak.vpa_OpmerkingAlgemeen, vbNewLine, vbNewLine, afspraak.vpa_OpmerkingMonteur)
                Else
                    ' The licence plate is formatted by the custom provider with the "@@-@@-@@"
                    ' pattern.
                    appointment.Titel = String.Format(New A_Controls_Net.IXNOTIA_FormatProvider(), "{0:@@-@@-@@}", afspraak.vpa_Kenteken)
                    appointment.OpmerkingTitel = afspraak.vpa_MonteurNaam & " - " & String.Format(New A_Controls_Net.IXNOTIA_FormatProvider(), "{0:@@-@@-@@}", afspraak.vpa_Kenteken)
                    appointment.LabelBoven = afspraak.vpa_Klantnaam
                    appointment.LabelOnder = String.Concat(afspraak.vpa_Automerk.ToLowerInvariant(), " ", afspraak.vpa_Autotype.ToLowerInvariant(), " ", afspraak.vpa_AutoKleur.ToLowerInvariant())
                    ' Holds the work order number, which is read back on a right-click.
                    appointment.Tag = afspraak.vpa_Werkordernr
                    appointment.Opmerking = String.Concat(afspraak.vpa_OpmerkingAlgemeen, vbNewLine, vbNewLine, afspraak.vpa_OpmerkingMonteur)
                End If

                appointment.StartTijd = afspraak.vpa_StartTijd
                ' Example: a start of 09:30 with a duration of 45 minutes gives an end of 10:15.
                appointment.EindTijd = afspraak.vpa_StartTijd.AddMinutes(afspraak.vpa_Tijdsduur)
                ' Sums the durations in minutes; they are turned into hours and minutes only when
                ' the label is set.
                Uren += afspraak.vpa_Tijdsduur
                appointment.AfspraakID = afspraak.vpa_AfspraakID

                ' Eventhandler toevoegen voor de click op het control
                AddHandler appointment.MouseClick, AddressOf Afspraak_MouseClick

                ' Control toevoegen aan de dagstrip
                MinimumHeight += appointment.Height
                ' Set on every pass, so after the loop the height matches the last total.
                Me.Height = MinimumHeight
                flpAfspraken.Controls.Add(appointment)
            Next

            If aantal > 0 Then
                lblAantalAfspraken.Text = aantal.ToString
                ' Example: 135 minutes gives 135 \ 60 = 2 and 135 Mod 60 = 15, so the label shows
                ' "02:15".
                lblUren.Text = String.Format("{0:00}:{1:00}", Uren \ 60, Uren Mod 60)
            Else
                lblAantalAfspraken.Text = "Geen"
                lblUren.Text = "-"
            End If
        Else
            lblAantalAfspraken.Text = "Geen"
            lblUren.Text = "-"
        End If

        ' Pairs with the SuspendLayout above, so the added controls are laid out once instead of
        ' once per appointment.
        Me.ResumeLayout()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim defaultDate As Date = m_currentDate
        ' For today the default is the current time of day; for other days it is the configured
        ' planning start, e.g. 08:00 on that date.
        If defaultDate.Date = Now.Date Then
            defaultDate = defaultDate.Date.Add(Now.TimeOfDay)
        Else
            defaultDate = defaultDate.Date.AddHours(g_AVastgeg.cfg_PlanningStartTijd.Hour()).AddMinutes(g_AVastgeg.cfg_PlanningStartTijd.Minute())
        End If

        RaiseEvent AppointmentAdd(defaultDate, m_UserID, m_StripView)

    End Sub


    Private Sub Afspraak_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim appointment As ucAppointment = CType(sender, ucAppointment)

        ' Right click ==> Context menu
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Tag is an Object here, so the comparison is late-bound; only work order numbers
            ' above 0 enable the item.
            TSMIWerkorder.Enabled = appointment.Tag > 0
            TSMIWerkorder.Tag = appointment.Tag
            ' These Tags stay set until the next right-click and are what the menu item handlers
            ' raise.
            ContextMenuStrip.Tag = appointment.AfspraakID
            ContextMenuStrip.Show(sender, e.Location)
        Else

            RaiseEvent AppointmentSelected(appointment.AfspraakID, Me.m_currentDate)
        End If

        appointment = Nothing
    End Sub

    Private Sub gbDag_MouseClick(sender As Object, e As MouseEventArgs) Handles gbDag.MouseClick

        ' Als mode = per gebruiker dan geen datum doorgeven
        If m_StripView = StripViews.PerDay Then
            RaiseEvent DaySelected(m_currentDate.Date)
        Else
            RaiseEvent DaySelected(Nothing)
        End If

    End Sub

    Private Sub TSMIOpenen_Click(sender As Object, e As EventArgs) Handles TSMIOpenen.Click
        ContextMenuStrip.Hide()
        ' Raises the same event as a left-click, with the appointment ID taken from the menu's
        ' Tag.
        RaiseEvent AppointmentSelected(ContextMenuStrip.Tag, Me.m_currentDate)
    End Sub

    Private Sub TSMIVerwijderen_Click(sender As Object, e As EventArgs) Handles TSMIVerwijderen.Click
        ContextMenuStrip.Hide()
        ' Passes both the appointment ID and the work order number from the last right-click, so
        ' the host receives them with the Delete action.
        RaiseEvent RightClickAction(ContextMenuStrip.Tag, TSMIWerkorder.Tag, RightClickActions.Delete)
    End Sub

    Private Sub TSMIWerkorder_Click(sender As Object, e As EventArgs) Handles TSMIWerkorder.Click
        ContextMenuStrip.Hide()
        ' The item can only be clicked when enabled, which is only when the stored work order
        ' number is above 0.
        RaiseEvent RightClickAction(ContextMenuStrip.Tag, TSMIWerkorder.Tag, RightClickActions.Worksheet)
    End Sub

End Class

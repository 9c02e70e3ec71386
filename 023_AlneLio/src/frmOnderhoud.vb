Option Explicit On 
Public Class frmOnderhoud
    Inherits A_Controls_Net.DORDAZA_BaseForm
    ''' <summary>
    ''' Shared data context handed in by the caller; GetData reads users and settings from it and
    ''' StoreData submits changes back through it.
    ''' </summary>
    Private WithEvents g_DC As JalvoVio.JalvoVio
    Private g_GF As New A_Controls_Net.A_GlobalFunctions
    ''' <summary>
    ''' Item positions in ListView1 and ImageList1 match positions in this sequence because
    ''' FillListView adds them in enumeration order, and ItemCheck and MouseClick index it by those
    ''' positions.
    ''' </summary>
    Private m_Gebruikers As IEnumerable(Of JalvoVio.dbEvtato.Data.Gebruikers)
    Private m_AVastGeg As IEnumerable(Of JalvoVio.dbEvtato.Data.AVastGeg)
    Private m_Constants As JalvoVio.Constants

    Public Sub New(ByRef DC As JalvoVio.JalvoVio)
        Me.InitializeComponent()
        Me.g_DC = DC
        ' g_DC must be assigned before this line because the constants are built from its database
        ' name and connection string; A_Control_Load later passes them to each listed control as
        ' it loads.
        m_Constants = New JalvoVio.Constants(g_DC.DatabaseName, "CConstanten", g_DC.ConnectionString)
    End Sub
    Public Sub frmOnderhoud_FKeyPressed(ByVal Button As A_Controls_Net.A_FkeysControl.at_FKeysEnum, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.FKeyPressed
        ' F5 closes without storing, while F9 stores and closes only when every child control
        ' validates, otherwise the form stays open.
        Select Case Button
            Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F5Close
                Me.Close()
            Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F9Save
                If Not Me.ValidateChildren() Then Exit Sub
                Me.StoreData()
                Me.Close()
        End Select
    End Sub
    Private Sub frmOnderhoud_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.None
        Me.FKeysControl.CaptionButton(A_Controls_Net.A_FkeysControl.at_FKeysEnum.F9Save, "F9 (Opslaan)")
        ' Restricts the function-key bar to F5 and F9 before loading data into the controls.
        Me.FKeysControl.CustomButtons = A_Controls_Net.A_FkeysControl.at_FKeysEnum.F5Close Or A_Controls_Net.A_FkeysControl.at_FKeysEnum.F9Save
        Me.GetData()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.FillListView()
    End Sub
    ''' <summary>
    ''' Only the first settings row is read, so at least one row must exist; PopulatePeriodes binds
    ''' the period list before selecting the stored period.
    ''' </summary>
    Private Sub GetData()
        Me.m_Gebruikers = Me.g_DC.GetGebruiker()
        Me.m_AVastGeg = Me.g_DC.GetAVastGeg()
        Me.atFromTime.Value = Me.m_AVastGeg(0).cfg_PlanningStartTijd
        Me.PopulatePeriodes(Me.m_AVastGeg(0).cfg_PlanningPeriode)
        Me.atPeriod.Value = Me.m_AVastGeg(0).cfg_PlanningDuur
        Me.atRefreshTime.Value = Me.m_AVastGeg(0).cfg_PlanningRefreshTime
        Me.atToTime.Value = Me.m_AVastGeg(0).cfg_PlanningEindTijd
        Me.acbWaarschwingOB.Value = Me.m_AVastGeg(0).cfg_PlanningOverboekControle
        Me.FillListView()
    End Sub
    ''' <summary>
    ''' Writes the control values back into the same first settings row that GetData read, then
    ''' submits them.
    ''' </summary>
    Private Sub StoreData()
        Dim idx As Integer = 0
        Me.ValidateChildren()
        Me.m_AVastGeg(idx).cfg_PlanningDuur = CInt(Me.atPeriod.Value)
        Me.m_AVastGeg(idx).cfg_PlanningRefreshTime = CInt(Me.atRefreshTime.Value)
        ' Adds 1899 years to the chosen time, so a value dated 0001-01-01 08:30 is stored as
        ' 1900-01-01 08:30.
        Me.m_AVastGeg(idx).cfg_PlanningEindTijd = CDate(Me.atToTime.Value).AddYears(1899)
        Me.m_AVastGeg(idx).cfg_PlanningStartTijd = CDate(Me.atFromTime.Value).AddYears(1899)
        Me.m_AVastGeg(idx).cfg_PlanningPeriode = CInt(Me.acbPeriode.Value)
        Me.m_AVastGeg(idx).cfg_PlanningOverboekControle = Me.acbWaarschwingOB.Value

        ' ContinueOnConflict is passed through to the context's Submit.
        Me.g_DC.Submit(System.Data.Linq.ConflictMode.ContinueOnConflict, False)
    End Sub
    Private Sub FillListView()
        ' Items and images are cleared together so that Images.Count - 1 is always the image just
        ' added for the current user.
        Me.ListView1.Items.Clear()
        Me.ImageList1.Images.Clear()

        For Each r As JalvoVio.dbEvtato.Data.Gebruikers In Me.m_Gebruikers
            Me.ImageList1.Images.Add(CreateImage(Me.g_GF.ARGBStringToColor(r.gebr_Kleur)))
            ' Setting Checked below also raises ItemCheck, which writes the same value back to the
            ' user.
            With Me.ListView1.Items.Add(r.gebr_Naam, Me.ImageList1.Images.Count - 1)
                .Checked = r.gebr_Planbaar
                .SubItems.Add(r.gebr_VolledigeNaam)
                .Tag = r.gebr_UserId
            End With
        Next
    End Sub
    ''' <summary>
    ''' Builds a 16x16 colour swatch with a black border. The outline is drawn at 15x15 because a
    ''' pen rectangle covers one pixel beyond its width, so it spans pixels 0 through 15.
    ''' </summary>
    Private Function CreateImage(ByVal Color As Color) As Bitmap
        'Get a Bmp and its Graphics object
        Dim newBmp As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(newBmp)
            Using br As New SolidBrush(Color)
                g.FillRectangle(br, 0, 0, 16, 16)
            End Using
            g.DrawRectangle(Pens.Black, 0, 0, 15, 15)
        End Using
        Return newBmp
    End Function

    Private Sub ListView1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.GotFocus
        Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.NormalLight
        Me.StatusText = "Zet een vinkje bij gebruikers die u wilt kunnen inplannen"
    End Sub

    Private Sub ListView1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
        ' ItemCheck fires before the checkbox changes, so NewValue, not the item's current state,
        ' gives the new flag.
        Me.m_Gebruikers(e.Index).gebr_Planbaar = e.NewValue = CheckState.Checked
    End Sub

    Private Sub ListView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.LostFocus
        Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.None
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        Dim SelectedIndex As Integer

        ' Clicks at x 20 or less are left to the checkbox. Further right, the first selected
        ' user's colour is edited, and the same index replaces its swatch in ImageList1.
        If e.X > 20 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                SelectedIndex = Me.ListView1.SelectedItems(0).Index
                Me.ColorDialog1.Color = Me.g_GF.ARGBStringToColor(Me.m_Gebruikers(SelectedIndex).gebr_Kleur)
                If Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.m_Gebruikers(SelectedIndex).gebr_Kleur = Me.g_GF.ARGBColorToString(Me.ColorDialog1.Color)
                    Me.ImageList1.Images(SelectedIndex) = Me.CreateImage(Me.ColorDialog1.Color)
                    Me.ListView1.Refresh()
                End If
            End If
        End If

    End Sub

    Private Sub ListView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Resize
        ' The second column takes the remaining width, less 6 pixels.
        Me.ListView1.Columns(1).Width = (Me.ListView1.Width - Me.ListView1.Columns(0).Width) - 6
    End Sub

    Private Sub A_Control_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles atToTime.Load, atPeriod.Load, atFromTime.Load, acbWaarschwingOB.Load, acbPeriode.Load
        PlanningsModule_GlobalFunctions.FillConstants(Me.m_Constants, CType(sender, Control))
    End Sub
    Private Sub atText_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles atToTime.Validated, atPeriod.Validated, atFromTime.Validated
        Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.None
    End Sub
    Private Sub aText_ValidationError(ByVal Message As String) Handles atToTime.ValidationError, atPeriod.ValidationError, atFromTime.ValidationError
        ' Shows the message in error mode until a later Validated event resets the status.
        Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.ErrorMode
        Me.StatusText = Message
    End Sub
    Private Sub PopulatePeriodes(ByVal SelectedID As Integer)
        Dim ds As New DataSet()
        ' Loads the period list from an embedded XML resource. Its first table supplies the
        ' Description text and ID value.
        Me.g_GF.GetXMLfromResource(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("AlneLio.Periodes.xml"), ds)
        Me.acbPeriode.DataSource = ds.Tables(0)
        Me.acbPeriode.DisplayMember = "Description"
        Me.acbPeriode.ValueMember = "ID"
        Me.acbPeriode.Value = SelectedID
        ' When SelectedID matches no row, SelectedIndex stays below 0 and ID 10 is selected
        ' instead.
        If Me.acbPeriode.SelectedIndex < 0 Then Me.acbPeriode.SelectedValue = 10
        Me.acbPeriode.Enabled = True
    End Sub
End Class

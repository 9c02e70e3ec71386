' A user control that edits a list of RDW_VoertuigGebrek records in the grid gvAPKTCP, which is
' bound to the WithEvents BindingList behind Reparatiepunten. A code for the Meldpunt column is
' picked in one of two ways: through a popup that hosts a ucAPKGebrekenKeuze picker, or, when
' VB6Mode is set, through the modal mdlZoekReferentiepuntenV2 search form. Either way the row's
' GebrekActie is then set from the chosen item's ActieBijGoedkeur or ActieBijAfkeur, depending on
' IsGoedkeur. InitializeControl has to run before the grid is edited, because the popup and search
' handlers use _GebrekKeuze and the service that is shared by every instance. Reading
' Reparatiepunten commits any pending edit, fills in empty actions and removes rows that don't
' qualify, while an icon column and its tooltip show each row's action code.
Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class ucAPKMeldpunten
    Inherits Prinevia.EasyCore.WinForms.UcBaseDevX

    ''' <summary>
    ''' WithEvents lets ListChanged enforce the 20-row cap on adding rows. This same list object is
    ''' the grid's DataSource, so rows removed by the getter or setter also disappear from the grid.
    ''' </summary>
    Private WithEvents m_Reparatiepunten As BindingList(Of RDW_VoertuigGebrek) = Nothing
    Private _GebrekKeuze As ucAPKGebrekenKeuze
    ''' <summary>
    ''' Built once with the control and filled with the picker in InitializeControl. It is attached
    ''' to ripceMeldpunt only outside VB6Mode.
    ''' </summary>
    Private _Popup As New DevExpress.XtraEditors.PopupContainerControl
    Private _ConnectionString As String = ""
    ''' <summary>
    ''' Shared, so every instance of the control uses one service. It is created by the first
    ''' InitializeControl that finds it Nothing and is replaced only through RefreshGebrekService.
    ''' GetActieCode, SwitchIsGoedkeur and SwitchIsGoed all read it.
    ''' </summary>
    Private Shared _APKGebrekService As ApkGebrekService = Nothing

    ''' <summary>
    ''' Read by InitializeControl to decide how ripceMeldpunt is configured, so it must be set
    ''' before that call for the popup or search-form setup to match.
    ''' </summary>
    Public Property VB6Mode As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The picker is built only on the first call. A later call stores the new connection string
    ''' but keeps the existing picker, and keeps the shared service unless it is still Nothing. Call
    ''' RefreshGebrekService to switch the service to the new string.
    ''' </summary>
    Public Sub InitializeControl(connectionString As String)
        _ConnectionString = connectionString
        If _APKGebrekService Is Nothing Then
            RefreshGebrekService()
        End If
        If _GebrekKeuze Is Nothing Then
            _GebrekKeuze = New ucAPKGebrekenKeuze(connectionString)
            ' Gives the picker the current settings. Afterwards, setting VoertuigSoort or
            ' IsGoedkeur forwards all three values again, but assigning ControleDatum alone does
            ' not.
            _GebrekKeuze.SetControleSettings(Me.IsGoedkeur, Me.VoertuigSoort, Me.ControleDatum)
            ' The popup takes the picker's size before the picker is docked to fill it, so it
            ' opens at the picker's natural dimensions.
            _Popup.Width = _GebrekKeuze.Width
            _Popup.Height = _GebrekKeuze.Height
            _GebrekKeuze.Dock = DockStyle.Fill
            _Popup.Controls.Add(_GebrekKeuze)
            ' Outside VB6Mode the cell can be typed in and opens the popup. In VB6Mode the text is
            ' hidden, the dropdown never opens and the button becomes a Close button whose click
            ' opens the search form instead.
            If Me.VB6Mode = False Then
                ripceMeldpunt.TextEditStyle = TextEditStyles.Standard
                ripceMeldpunt.AutoHeight = False
                ripceMeldpunt.PopupControl = _Popup
            Else
                ripceMeldpunt.TextEditStyle = TextEditStyles.HideTextEditor
                ripceMeldpunt.ShowDropDown = ShowDropDown.Never
                ripceMeldpunt.Buttons(0).Kind = ButtonPredefines.Close
            End If
        End If
    End Sub

    ''' <summary>
    ''' With an empty connection string the existing shared service is kept. The picker is reloaded
    ''' in both cases so it reflects the current service state.
    ''' </summary>
    Public Sub RefreshGebrekService()
        If Not String.IsNullOrEmpty(_ConnectionString) Then
            _APKGebrekService = New ApkGebrekService(_ConnectionString)
        End If
        If _GebrekKeuze IsNot Nothing Then
            _GebrekKeuze.Reload()
        End If
    End Sub

    ''' <summary>
    ''' Turns the stored code into display text through the picker. Nothing or DBNull shows as an
    ''' empty cell.
    ''' </summary>
    Private Sub ripceMeldpunt_QueryDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.QueryDisplayTextEventArgs) Handles ripceMeldpunt.QueryDisplayText
        If e.EditValue Is Nothing OrElse IsDBNull(e.EditValue) Then
            e.DisplayText = ""
            Exit Sub
        End If

        e.DisplayText = _GebrekKeuze.GetDisplayText(e.EditValue.ToString)

    End Sub

    ''' <summary>
    ''' Supplies the value written back when the popup commits. If the picker has no code, the cell
    ''' becomes "". In VB6Mode this returns early because no popup is attached there.
    ''' </summary>
    Private Sub ripceMeldpunt_QueryResultValue(sender As Object, e As DevExpress.XtraEditors.Controls.QueryResultValueEventArgs) Handles ripceMeldpunt.QueryResultValue
        If Me.VB6Mode = True Then Exit Sub
        If Not String.IsNullOrEmpty(_GebrekKeuze.GebrekCode) Then
            e.Value = _GebrekKeuze.GebrekCode
            If gvAPKTCP.ActiveEditor IsNot Nothing Then
                ' Marking the editor modified on the new-item row makes the grid treat the pick as
                ' an edit, so the new row is committed instead of dropped.
                If gvAPKTCP.IsNewItemRow(gvAPKTCP.FocusedRowHandle) Then
                    gvAPKTCP.ActiveEditor.IsModified = True
                End If
            End If
            Dim gebrek As RDW_VoertuigGebrek = gvAPKTCP.GetFocusedRow()
            If gebrek IsNot Nothing Then
                If Me.IsGoedkeur Then
                    ' If the picker has no selected item, the ?. operator gives Nothing. The
                    ' Reparatiepunten getter later fills that empty action.
                    gebrek.GebrekActie = _GebrekKeuze.SelectedItem?.ActieBijGoedkeur
                Else
                    gebrek.GebrekActie = _GebrekKeuze.SelectedItem?.ActieBijAfkeur
                End If
            End If

            If gvAPKTCP?.ActiveEditor IsNot Nothing Then
                gvAPKTCP.ActiveEditor.EditValue = _GebrekKeuze.GebrekCode
            End If

        Else
            e.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Seeds the picker before the popup opens. An empty cell passes the typed text as a search,
    ''' while a filled cell preselects its existing code and clears the search.
    ''' </summary>
    Private Sub ripceMeldpunt_QueryPopUp(sender As Object, e As ComponentModel.CancelEventArgs) Handles ripceMeldpunt.QueryPopUp
        If String.IsNullOrEmpty(gvAPKTCP.ActiveEditor.EditValue) Then
            _GebrekKeuze.GebrekCode = ""
            _GebrekKeuze.SearchText = gvAPKTCP.ActiveEditor.Text
        Else
            _GebrekKeuze.SearchText = ""
            _GebrekKeuze.GebrekCode = gvAPKTCP.ActiveEditor.EditValue
        End If
    End Sub

    ''' <summary>
    ''' Opens the popup on the first keystroke in a Meldpunt cell that had no value before editing,
    ''' then sends each changed text to the picker as its search. Focus goes back to the editor so
    ''' typing continues while the popup is open.
    ''' </summary>
    Private Sub ripceMeldpunt_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles ripceMeldpunt.EditValueChanging
        If Me.VB6Mode = True Then Exit Sub
        If gvAPKTCP.ActiveEditor IsNot Nothing AndAlso String.IsNullOrEmpty(gvAPKTCP.ActiveEditor.OldEditValue) = True Then
            If TypeOf gvAPKTCP.FocusedColumn.RealColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit Then
                Dim popup As PopupContainerEdit = gvAPKTCP.ActiveEditor
                If popup IsNot Nothing AndAlso popup.IsPopupOpen = False AndAlso
                        String.IsNullOrEmpty(e.NewValue) = False Then
                    popup.ShowPopup()
                    If gvAPKTCP?.ActiveEditor IsNot Nothing Then
                        gvAPKTCP.ActiveEditor.Focus()
                    End If
                End If
            End If
            _GebrekKeuze.SearchText = e.NewValue
        End If
    End Sub

    ''' <summary>
    ''' If the close-up has already been cancelled, the grid editor is closed as well so the cell
    ''' leaves edit mode.
    ''' </summary>
    Private Sub ripceMeldpunt_QueryCloseUp(sender As Object, e As ComponentModel.CancelEventArgs) Handles ripceMeldpunt.QueryCloseUp
        If e.Cancel = True Then
            gvAPKTCP.HideEditor()
        End If
    End Sub

    ''' <summary>
    ''' Escape drops the edit. Delete only acts on a cell that BlockMeldpuntEditor has locked: it
    ''' clears the code and unlocks typing. Down opens the picker (or the search form in VB6Mode),
    ''' and letters A to Z in VB6Mode open the search form seeded with that letter.
    ''' </summary>
    Private Sub ripceMeldpunt_KeyDown(sender As Object, e As KeyEventArgs) Handles ripceMeldpunt.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                gvAPKTCP.HideEditor()
            Case Keys.Delete
                If ripceMeldpunt.TextEditStyle = TextEditStyles.HideTextEditor Then
                    gvAPKTCP.SetFocusedRowCellValue(colMeldpunt, "")
                    ripceMeldpunt.TextEditStyle = TextEditStyles.Standard
                End If
            Case Keys.Down
                If Me.VB6Mode = False Then
                    Dim edit As PopupContainerEdit = gvAPKTCP.ActiveEditor
                    If edit.IsPopupOpen = False Then
                        edit.ShowPopup()
                    End If
                    If _GebrekKeuze IsNot Nothing Then
                        _GebrekKeuze.Focus()
                    End If
                Else
                    ShowSearchFormVB6()
                    e.Handled = True
                End If
            Case Keys.A To Keys.Z
                If Me.VB6Mode Then
                    ' Keys.A through Keys.Z have the values of uppercase ASCII letters. The offset
                    ' is 97 - 65 = 32, so Keys.B (66) becomes Chr(98), which is "b".
                    Dim offset As Integer = Asc("a") - Asc("A")

                    ShowSearchFormVB6(Chr(e.KeyCode + offset))
                    e.Handled = True
                End If
            Case Else
                ' geen actie
        End Select
    End Sub

    ''' <summary>
    ''' Raised when focus or the focused column changes, so a host can read ShowZoeken again.
    ''' </summary>
    Public Event SearchButtonChanged()

    <System.ComponentModel.BrowsableAttribute(False),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
    Public Property ControleDatum As DateTime = Now()

    ''' <summary>
    ''' Setting the value forwards the full settings to the picker, but only once InitializeControl
    ''' has created it.
    ''' </summary>
    Public Property VoertuigSoort As ApkGebrekVoertuigsoort
        Get
            Return _VoertuigSoort
        End Get
        Set(value As ApkGebrekVoertuigsoort)
            _VoertuigSoort = value
            If _GebrekKeuze IsNot Nothing Then
                _GebrekKeuze.SetControleSettings(IsGoedkeur, VoertuigSoort, ControleDatum)
            End If
        End Set
    End Property
    Private _VoertuigSoort As ApkGebrekVoertuigsoort = ApkGebrekVoertuigsoort.Personenauto

    ''' <summary>
    ''' The pending edit is committed and its row updated before the mode changes. The grid is
    ''' refreshed afterwards so the icon column is recalculated. Existing GebrekActie values are
    ''' left as they are; SwitchIsGoedkeur remaps them.
    ''' </summary>
    Public Property IsGoedkeur As Boolean
        Get
            Return _IsGoedkeur
        End Get
        Set(value As Boolean)
            gvAPKTCP.CloseEditor()
            gvAPKTCP.UpdateCurrentRow()
            _IsGoedkeur = value
            If _GebrekKeuze IsNot Nothing Then
                _GebrekKeuze.SetControleSettings(IsGoedkeur, VoertuigSoort, ControleDatum)
            End If
            gvAPKTCP.RefreshData()
        End Set
    End Property
    Private _IsGoedkeur As Boolean = True

    ''' <summary>
    ''' Reading the list changes it. Pending edits are committed, empty actions get the default REP
    ''' or AFK, ADV/OPM/RAP rows are set to quantity 1, and invalid rows are removed before the list
    ''' is returned.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public Property Reparatiepunten As BindingList(Of RDW_VoertuigGebrek)
        Get
            If m_Reparatiepunten IsNot Nothing Then
                gvAPKTCP.CloseEditor()
                gvAPKTCP.UpdateCurrentRow()
                FixReparatiePunten(Me.IsGoedkeur)
                ' The loop runs backwards so RemoveAt never shifts an index that has not been
                ' visited yet.
                For i As Integer = m_Reparatiepunten.Count - 1 To 0 Step -1
                    Dim rec As RDW_VoertuigGebrek = m_Reparatiepunten(i)
                    If String.IsNullOrEmpty(rec.GebrekActie) Then
                        rec.GebrekActie = GetActieCode(rec.GebrekIdentificatie)
                    End If
                    ' Example: a row with GebrekActie "ADV" and GebrekAantal 0 is set to 1 here,
                    ' so the removal test below keeps it. A "REP" row with quantity 0 is removed.
                    If rec.GebrekActie = "ADV" OrElse rec.GebrekActie = "OPM" OrElse rec.GebrekActie = "RAP" Then
                        rec.GebrekAantal = 1
                    End If
                    ' A row is removed if it has no action, no identification, a quantity of zero
                    ' or less, or no action for its identification in the current mode. The last
                    ' case also covers an identification the service does not know.
                    If String.IsNullOrEmpty(rec.GebrekActie) OrElse
                        String.IsNullOrEmpty(rec.GebrekIdentificatie) OrElse
                        rec.GebrekAantal <= 0 OrElse
                        GetActieCode(rec.GebrekIdentificatie) = "" Then
                        m_Reparatiepunten.RemoveAt(i)
                    End If
                Next
            End If
            Return m_Reparatiepunten
        End Get
        Set(value As BindingList(Of RDW_VoertuigGebrek))
            ' In design mode, Nothing unbinds the grid. At run time, Nothing is replaced by an
            ' empty list so the grid always has a bound list with ListChanged wired up.
            If GlobalFunctions.IsDesignMode Then
                If value Is Nothing Then
                    m_Reparatiepunten = Nothing
                    gcAPKTCP.DataSource = Nothing
                Else
                    m_Reparatiepunten = value
                    For i As Integer = m_Reparatiepunten.Count - 1 To 0 Step -1
                        Dim rec As RDW_VoertuigGebrek = m_Reparatiepunten(i)
                        If String.IsNullOrEmpty(rec.GebrekActie) OrElse
                            String.IsNullOrEmpty(rec.GebrekIdentificatie) OrElse
                            rec.GebrekAantal <= 0 OrElse
                            GetActieCode(rec.GebrekIdentificatie) = "" Then
                            m_Reparatiepunten.RemoveAt(i)
                        End If
                    Next
                    gcAPKTCP.DataSource = m_Reparatiepunten
                End If
            Else
                If value Is Nothing Then
                    m_Reparatiepunten = New BindingList(Of RDW_VoertuigGebrek)
                Else
                    m_Reparatiepunten = value
                End If
                ' Same removal test as the getter, but empty actions are not filled first, so an
                ' incoming row without GebrekActie is dropped.
                For i As Integer = m_Reparatiepunten.Count - 1 To 0 Step -1
                    Dim rec As RDW_VoertuigGebrek = m_Reparatiepunten(i)
                    If String.IsNullOrEmpty(rec.GebrekActie) OrElse
                        String.IsNullOrEmpty(rec.GebrekIdentificatie) OrElse
                        rec.GebrekAantal <= 0 OrElse
                        GetActieCode(rec.GebrekIdentificatie) = "" Then
                        m_Reparatiepunten.RemoveAt(i)
                    End If
                Next
                gcAPKTCP.DataSource = m_Reparatiepunten
            End If
        End Set
    End Property

    ''' <summary>
    ''' True only while the grid is the active child control and the Meldpunt column has focus.
    ''' </summary>
    Public ReadOnly Property ShowZoeken As Boolean
        Get
            If Me.ActiveControl Is gcAPKTCP AndAlso gvAPKTCP.FocusedColumn Is colMeldpunt Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Public entry point for opening the picker: either the active editor's popup or, in VB6Mode,
    ''' the search form.
    ''' </summary>
    Public Sub ShowPopup()
        If Me.VB6Mode = False Then
            Dim edit As PopupContainerEdit = gvAPKTCP.ActiveEditor
            If edit IsNot Nothing AndAlso edit.IsPopupOpen = False Then
                edit.ShowPopup()
            End If
        Else
            ShowSearchFormVB6()
        End If
    End Sub

    ''' <summary>
    ''' Remaps actions on the list itself, without the getter's commit and filtering, and only for
    ''' codes whose two actions differ. Example: with Afkeur "AFK" and Goedkeur "REP", switching to
    ''' goedkeur turns AFK into REP, and switching back turns REP into AFK. Any other code stays as
    ''' it is. IsGoedkeur itself is not changed here.
    ''' </summary>
    Public Sub SwitchIsGoedkeur(naarGoedkeur As Boolean)
        For Each gebrek In m_Reparatiepunten
            If Not String.IsNullOrEmpty(gebrek.GebrekIdentificatie) Then
                Dim info As ApkGebrekInfo = _APKGebrekService.GetGebrekInfo(gebrek.GebrekIdentificatie)
                If info IsNot Nothing AndAlso info.ActieBijAfkeur <> info.ActieBijGoedkeur Then
                    If naarGoedkeur Then
                        If String.IsNullOrEmpty(gebrek.GebrekActie) AndAlso Not String.IsNullOrEmpty(info.ActieBijGoedkeur) Then
                            gebrek.GebrekActie = info.ActieBijGoedkeur
                        ElseIf Not String.IsNullOrEmpty(gebrek.GebrekActie) AndAlso gebrek.GebrekActie.ToUpper = "AFK" AndAlso Not String.IsNullOrEmpty(info.ActieBijGoedkeur) Then
                            gebrek.GebrekActie = info.ActieBijGoedkeur
                        End If
                    Else
                        If String.IsNullOrEmpty(gebrek.GebrekActie) AndAlso Not String.IsNullOrEmpty(info.ActieBijAfkeur) Then
                            gebrek.GebrekActie = info.ActieBijAfkeur
                        ElseIf Not String.IsNullOrEmpty(gebrek.GebrekActie) AndAlso gebrek.GebrekActie.ToUpper = "REP" Then
                            gebrek.GebrekActie = info.ActieBijAfkeur
                        End If
                    End If
                End If
            End If
        Next
        gvAPKTCP.RefreshData()
    End Sub

    ''' <summary>
    ''' Reading Reparatiepunten first commits, fills and filters the list. A single AFK action,
    ''' compared without regard to case, makes the result True.
    ''' </summary>
    Public Function HasAfkeurpunten() As Boolean
        If Reparatiepunten IsNot Nothing Then
            FixReparatiePunten(Me.IsGoedkeur)
            For Each gebrek In m_Reparatiepunten
                If Not String.IsNullOrEmpty(gebrek.GebrekActie) AndAlso gebrek.GebrekActie.ToUpper = "AFK" Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' Gives every row with an empty action the default for the given mode: REP when goedkeur, AFK
    ''' otherwise. Rows that already have an action are left alone.
    ''' </summary>
    Private Sub FixReparatiePunten(goedkeur As Boolean)
        If m_Reparatiepunten IsNot Nothing Then
            For Each gebrek In m_Reparatiepunten
                If String.IsNullOrEmpty(gebrek.GebrekActie) Then
                    If goedkeur Then
                        gebrek.GebrekActie = "REP"
                    Else
                        gebrek.GebrekActie = "AFK"
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the service's action for the current IsGoedkeur mode, or "" when the service has no
    ''' info for the identification.
    ''' </summary>
    Private Function GetActieCode(gebrekIdentificatie As String) As String
        Dim info As ApkGebrekInfo = _APKGebrekService.GetGebrekInfo(gebrekIdentificatie)
        If info IsNot Nothing Then
            If Me.IsGoedkeur Then
                Return info.ActieBijGoedkeur
            Else
                Return info.ActieBijAfkeur
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Caps rows added through the new-item row at 20. Example: with 19 rows the new-item row still
    ''' shows; adding the 20th hides it until a row is deleted.
    ''' </summary>
    Private Sub m_Reparatiepunten_ListChanged(sender As Object, e As ListChangedEventArgs) Handles m_Reparatiepunten.ListChanged
        If m_Reparatiepunten IsNot Nothing Then
            If m_Reparatiepunten.Count < 20 Then
                gvAPKTCP.OptionsBehavior.AllowAddRows = DefaultBoolean.True
                gvAPKTCP.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
            Else
                gvAPKTCP.OptionsBehavior.AllowAddRows = DefaultBoolean.False
                gvAPKTCP.OptionsView.NewItemRowPosition = NewItemRowPosition.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the delete button on the empty new-item row and draws a grey placeholder in empty
    ''' Meldpunt cells outside VB6Mode.
    ''' </summary>
    Private Sub gvAPKTCP_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvAPKTCP.CustomDrawCell
        If e.Column Is colVerwijderen Then
            Dim viewInfo As ButtonEditViewInfo = CType(e.Cell, GridCellInfo).ViewInfo
            Dim gebrek As RDW_VoertuigGebrek = gvAPKTCP.GetRow(e.RowHandle)
            If e.RowHandle = GridControl.NewItemRowHandle AndAlso gebrek Is Nothing Then
                viewInfo.Clear()
                Exit Sub
            End If
            ' Forces the delete button to draw in its Normal state for every data row.
            viewInfo.RightButtons(0).State = DevExpress.Utils.Drawing.ObjectState.Normal
        ElseIf e.Column Is colMeldpunt AndAlso Me.VB6Mode = False Then
            If e.CellValue Is Nothing OrElse String.IsNullOrEmpty(e.CellValue.ToString) Then
                e.DisplayText = "Tik om te zoeken..."
                e.Appearance.ForeColor = Color.Silver
                e.Appearance.Options.UseForeColor = True
            Else
                e.Appearance.Options.UseForeColor = False
                e.Appearance.ForeColor = Color.Black
            End If
        Else
            ' geen actie nodig
        End If
    End Sub

    ''' <summary>
    ''' In VB6Mode, entering the Meldpunt column opens the editor at once. An empty editor is
    ''' flagged as modified so closing it counts as an edit and runs ValidatingEditor, which rejects
    ''' an empty point.
    ''' </summary>
    Private Sub gvAPKTCP_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles gvAPKTCP.FocusedColumnChanged
        RaiseEvent SearchButtonChanged()
        If Me.VB6Mode = True AndAlso e.FocusedColumn Is colMeldpunt Then
            gvAPKTCP.ShowEditor()
            If gvAPKTCP.ActiveEditor IsNot Nothing Then
                If gvAPKTCP.ActiveEditor.EditValue Is Nothing OrElse gvAPKTCP.ActiveEditor.EditValue = "" Then
                    gvAPKTCP.ActiveEditor.IsModified = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Turns the focused-cell highlight back on. Outside VB6Mode, an empty list or a missing
    ''' focused column sends the user to the Aantal column.
    ''' </summary>
    Private Sub gvAPKTCP_GotFocus(sender As Object, e As EventArgs) Handles gvAPKTCP.GotFocus
        gvAPKTCP.OptionsSelection.EnableAppearanceFocusedCell = True
        If Me.VB6Mode = False Then
            If m_Reparatiepunten Is Nothing OrElse m_Reparatiepunten.Count = 0 OrElse gvAPKTCP.FocusedColumn Is Nothing Then
                gvAPKTCP.FocusedColumn = colAantal
            End If
        End If
    End Sub

    ''' <summary>
    ''' New rows start with quantity 1, so they pass the GebrekAantal &gt; 0 check used by
    ''' Reparatiepunten.
    ''' </summary>
    Private Sub gvAPKTCP_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvAPKTCP.InitNewRow
        If gvAPKTCP.GetRow(e.RowHandle) IsNot Nothing Then
            CType(gvAPKTCP.GetRow(e.RowHandle), RDW_VoertuigGebrek).GebrekAantal = 1
        End If
    End Sub

    ''' <summary>
    ''' NoAction leaves the invalid row in place without the grid's own message. ValidateRow reports
    ''' through a column error instead.
    ''' </summary>
    Private Sub gvAPKTCP_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvAPKTCP.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Only the caption of the grid's invalid-value message is changed; its text comes from
    ''' e.ErrorText set in ValidatingEditor.
    ''' </summary>
    Private Sub gvAPKTCP_InvalidValueException(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles gvAPKTCP.InvalidValueException
        e.WindowCaption = "Waarschuwing..."
    End Sub

    ''' <summary>
    ''' While the picker popup is open, focus has moved into the popup, so the edit is kept.
    ''' Otherwise the edit is committed and the focused-cell highlight is turned off.
    ''' </summary>
    Private Sub gvAPKTCP_LostFocus(sender As Object, e As EventArgs) Handles gvAPKTCP.LostFocus
        If gvAPKTCP.ActiveEditor IsNot Nothing Then
            If TypeOf gvAPKTCP.ActiveEditor Is PopupContainerEdit Then
                If DirectCast(gvAPKTCP.ActiveEditor, PopupContainerEdit).IsPopupOpen Then
                    Exit Sub
                End If
            End If
        End If
        gvAPKTCP.CloseEditor()
        gvAPKTCP.UpdateCurrentRow()
        gvAPKTCP.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' A click in the delete column on a negative handle (the new-item row) cancels that row; on
    ''' any other row it deletes the focused row. Focus then returns to Aantal.
    ''' </summary>
    Private Sub gvAPKTCP_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gvAPKTCP.RowCellClick
        If e.Column Is colVerwijderen Then
            If e.RowHandle < 0 Then
                gvAPKTCP.CancelUpdateCurrentRow()
            Else
                gvAPKTCP.DeleteRow(gvAPKTCP.FocusedRowHandle)
            End If
            gvAPKTCP.FocusedColumn = colAantal
        End If
    End Sub

    ''' <summary>
    ''' A Meldpunt value must be non-empty and must not already appear on another row. On a
    ''' duplicate the cell is also cleared.
    ''' </summary>
    Private Sub gvAPKTCP_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gvAPKTCP.ValidatingEditor
        If gvAPKTCP.FocusedColumn Is colMeldpunt Then
            If e.Value Is Nothing OrElse String.IsNullOrEmpty(e.Value) Then
                e.ErrorText = "U dient een punt te kiezen."
                e.Valid = False
            ElseIf CheckPuntKomtAlVoor(e.Value, TryCast(gvAPKTCP.GetFocusedRow(), RDW_VoertuigGebrek)) Then
                e.ErrorText = "Dit punt komt al op de lijst voor."
                e.Valid = False
                gvAPKTCP.SetFocusedRowCellValue(colMeldpunt, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares without regard to case and skips the row being edited. Example: if another row
    ''' holds "ab12", entering "AB12" returns True; the same row's own value does not.
    ''' </summary>
    Private Function CheckPuntKomtAlVoor(gebrekIdentificatie As String, Optional gebrek As RDW_VoertuigGebrek = Nothing) As Boolean
        CheckPuntKomtAlVoor = False
        If Me.m_Reparatiepunten IsNot Nothing Then
            For Each punt In Me.m_Reparatiepunten
                If Not Equals(gebrek, punt) AndAlso punt.GebrekIdentificatie IsNot Nothing AndAlso
                  Not String.IsNullOrEmpty(gebrekIdentificatie) AndAlso
                  punt.GebrekIdentificatie.ToUpper = gebrekIdentificatie.ToUpper Then
                    CheckPuntKomtAlVoor = True
                    Exit For
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' The Down key opens the lookup editor's dropdown.
    ''' </summary>
    Private Sub rilueMeldpunt_KeyDown(sender As Object, e As KeyEventArgs) Handles rilueMeldpunt.KeyDown
        If e.KeyCode = Keys.Down Then
            Dim edit As LookUpEdit = gvAPKTCP.ActiveEditor
            If edit IsNot Nothing Then
                edit.ShowPopup()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the grid's DataSource is cleared from outside, the property is reset. At run time that
    ''' rebinds an empty list. This reads the Reparatiepunten getter, so pending edits are committed
    ''' first.
    ''' </summary>
    Private Sub gcAPKTCP_DataSourceChanged(sender As Object, e As EventArgs) Handles gcAPKTCP.DataSourceChanged
        If gcAPKTCP.DataSource Is Nothing AndAlso Me.Reparatiepunten IsNot Nothing Then
            Me.Reparatiepunten = Nothing
        End If
    End Sub

    Private Sub ucAPKMeldpunten_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' Focus leaving the control changes whether ShowZoeken can be true, so hosts are told.
    ''' </summary>
    Private Sub ucAPKMeldpunten_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        RaiseEvent SearchButtonChanged()
    End Sub

    Private Sub ucAPKMeldpunten_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        RaiseEvent SearchButtonChanged()
    End Sub

    ''' <summary>
    ''' If the popup closes without a cancel, a valid value is committed, the cell is locked and
    ''' editing moves on to Opmerking. A cancelled close drops the edit.
    ''' </summary>
    Private Sub ripceMeldpunt_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles ripceMeldpunt.Closed
        If e.CloseMode <> PopupCloseMode.Cancel Then
            If gvAPKTCP.ValidateEditor Then
                gvAPKTCP.CloseEditor()
                BlockMeldpuntEditor(gvAPKTCP.GetFocusedRowCellValue(colMeldpunt))
                gvAPKTCP.FocusedColumn = colOpmerking
                gvAPKTCP.ShowEditor()
            End If
        Else
            gvAPKTCP.HideEditor()
        End If
    End Sub

    ''' <summary>
    ''' The lock is recalculated before every editor opens, so the Meldpunt editor's style matches
    ''' the current cell value.
    ''' </summary>
    Private Sub gvAPKTCP_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles gvAPKTCP.ShowingEditor
        BlockMeldpuntEditor(gvAPKTCP.GetFocusedRowCellValue(colMeldpunt))
    End Sub

    ''' <summary>
    ''' The lock is recalculated after any cell value changes, such as a Delete that clears the
    ''' code.
    ''' </summary>
    Private Sub gvAPKTCP_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvAPKTCP.CellValueChanged
        BlockMeldpuntEditor(gvAPKTCP.GetFocusedRowCellValue(colMeldpunt))
    End Sub

    ''' <summary>
    ''' Only acts while Meldpunt is focused. VB6Mode always hides the text editor. Otherwise a cell
    ''' that already has a code is locked against typing over it, and Delete unlocks it again.
    ''' </summary>
    Private Sub BlockMeldpuntEditor(value As Object)
        If gvAPKTCP.FocusedColumn Is colMeldpunt Then
            If Me.VB6Mode Then
                ripceMeldpunt.TextEditStyle = TextEditStyles.HideTextEditor
            Else
                If Not String.IsNullOrEmpty(value) Then
                    ripceMeldpunt.TextEditStyle = TextEditStyles.HideTextEditor
                Else
                    ripceMeldpunt.TextEditStyle = TextEditStyles.Standard
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Decides the value the popup hands back: the picker's code, or "" when the close was a
    ''' cancel.
    ''' </summary>
    Private Sub ripceMeldpunt_CloseUp(sender As Object, e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles ripceMeldpunt.CloseUp
        If e.CloseMode <> PopupCloseMode.Cancel Then
            e.Value = _GebrekKeuze.GebrekCode
        Else
            e.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' In VB6Mode the editor's button, which InitializeControl turned into a Close button, opens
    ''' the search form.
    ''' </summary>
    Private Sub ripceMeldpunt_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ripceMeldpunt.ButtonClick
        If Me.VB6Mode Then
            ShowSearchFormVB6()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the form returns OK and the written code passes validation. In every
    ''' case focus finally moves to the next control. The form gets the picker's settings with the
    ''' current time rather than ControleDatum.
    ''' </summary>
    Private Function ShowSearchFormVB6(Optional searchtext As String = "") As Boolean
        ShowSearchFormVB6 = False
        Dim form As New mdlZoekReferentiepuntenV2(_ConnectionString)
        form.SearchText = searchtext
        form.SetControleSettings(_GebrekKeuze.IsGoedkeur, _GebrekKeuze.Voertuigsoort, Now())
        Dim rc As DialogResult = FrmShowUcFunctionKeys.ShowModuleDialog(form, FormBorderStyle.Sizable, False, FormStartPosition.CenterParent, Prinevia.EasyCore.WinForms.Enums.WindowSizeMode.VariableSize, Me, False)
        If rc = DialogResult.OK Then
            ' On the new-item row, AddNewRow first turns it into a real record so the code and the
            ' action below have a row to go into.
            If gvAPKTCP.IsNewItemRow(gvAPKTCP.FocusedRowHandle) Then
                gvAPKTCP.AddNewRow()
            End If
            ' The code is written before validation, so ValidatingEditor can clear a duplicate and
            ' block the action update.
            gvAPKTCP.SetFocusedRowCellValue(colMeldpunt, form.SelectedItem.Code)
            gvAPKTCP.CloseEditor()
            If gvAPKTCP.ValidateEditor() Then
                gvAPKTCP.ClearColumnErrors()
                ShowSearchFormVB6 = True
                Dim gebrek As RDW_VoertuigGebrek = gvAPKTCP.GetFocusedRow()
                If gebrek IsNot Nothing Then
                    If Me.IsGoedkeur Then
                        gebrek.GebrekActie = form.SelectedItem?.ActieBijGoedkeur
                    Else
                        gebrek.GebrekActie = form.SelectedItem?.ActieBijAfkeur
                    End If
                End If
                gvAPKTCP.FocusedColumn = colOpmerking
                gvAPKTCP.ShowEditor()
            End If
        End If
        Me.SelectNextControl(Nothing, True, True, True, True)
    End Function

    ''' <summary>
    ''' Only VB6Mode rejects a row without an identification. The popup path relies on
    ''' ValidatingEditor instead.
    ''' </summary>
    Private Sub gvAPKTCP_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvAPKTCP.ValidateRow
        If e.Row IsNot Nothing Then
            Dim reparatiepunt As RDW_VoertuigGebrek = e.Row
            If Me.VB6Mode AndAlso String.IsNullOrEmpty(reparatiepunt.GebrekIdentificatie) Then
                e.Valid = False
                gvAPKTCP.SetColumnError(colMeldpunt, "Kies een geldig punt.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the status icon: blank with no identification, ok for REP, a red mark for AFK and an
    ''' info icon for any other code. An empty action shows ok in goedkeur mode and a red mark
    ''' otherwise.
    ''' </summary>
    Private Sub gvAPKTCP_CustomUnboundColumnData(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gvAPKTCP.CustomUnboundColumnData
        If e.Column Is colIsGoed Then
            Dim rec As RDW_VoertuigGebrek = e.Row
            Dim ripe As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit = e.Column.ColumnEdit
            If String.IsNullOrEmpty(rec.GebrekIdentificatie) Then
                e.Value = My.Resources.blank
            ElseIf IsGoedkeur Then
                If String.IsNullOrEmpty(rec.GebrekActie) Then
                    e.Value = My.Resources.ok
                ElseIf rec.GebrekActie.ToUpper = "REP" Then
                    e.Value = My.Resources.ok
                ElseIf rec.GebrekActie.ToUpper = "AFK" Then
                    e.Value = My.Resources.exclamation_red
                Else
                    e.Value = My.Resources.information_blue
                End If
            Else
                If String.IsNullOrEmpty(rec.GebrekActie) Then
                    e.Value = My.Resources.exclamation_red
                ElseIf rec.GebrekActie.ToUpper = "REP" Then
                    e.Value = My.Resources.ok
                ElseIf rec.GebrekActie.ToUpper = "AFK" Then
                    e.Value = My.Resources.exclamation_red
                Else
                    e.Value = My.Resources.information_blue
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the icon choice in CustomUnboundColumnData. It only applies to data rows and the
    ''' new-item row; any other handle gives "".
    ''' </summary>
    Private Function GetToolTip(rowHandle As Integer) As String
        GetToolTip = ""
        If rowHandle >= 0 OrElse rowHandle = GridControl.NewItemRowHandle Then
            Dim rec As RDW_VoertuigGebrek = gvAPKTCP.GetRow(rowHandle)
            If rec IsNot Nothing Then
                If IsGoedkeur Then
                    If String.IsNullOrEmpty(rec.GebrekActie) Then
                        GetToolTip = "Gerepareerd"
                    ElseIf rec.GebrekActie.ToUpper = "REP" Then
                        GetToolTip = "Gerepareerd"
                    ElseIf rec.GebrekActie.ToUpper = "AFK" Then
                        GetToolTip = "Afgekeurd - niet toegestaan bij goedkeur"
                    Else
                        GetToolTip = "Advies / opmerking"
                    End If
                Else
                    If String.IsNullOrEmpty(rec.GebrekActie) Then
                        GetToolTip = "Afgekeurd"
                    ElseIf rec.GebrekActie.ToUpper = "REP" Then
                        GetToolTip = "Gerepareerd"
                    ElseIf rec.GebrekActie.ToUpper = "AFK" Then
                        GetToolTip = "Afgekeurd"
                    Else
                        GetToolTip = "Advies / opmerking"
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Gives tooltips for icon cells and the icon column header, and also for the active editor
    ''' while the icon column has focus; ShownEditor connects that editor to this controller.
    ''' </summary>
    Private Sub ToolTipController1_GetActiveObjectInfo(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo
        If e.SelectedControl Is gcAPKTCP Then
            Dim hitInfo As GridHitInfo = gvAPKTCP.CalcHitInfo(e.ControlMousePosition)
            If hitInfo.IsValid AndAlso hitInfo.Column Is colIsGoed Then
                If hitInfo.InRowCell Then
                    e.Info = New ToolTipControlInfo(hitInfo.Column, GetToolTip(hitInfo.RowHandle))
                ElseIf hitInfo.InColumnPanel Then
                    If Me.IsGoedkeur Then
                        e.Info = New ToolTipControlInfo(hitInfo.Column, "Indicatie punt: gerepareerd / opmerking of advies.")
                    Else
                        e.Info = New ToolTipControlInfo(hitInfo.Column, "Keuze punt:  afgekeurd / gerepareerd / opmerking of advies." & vbNewLine & vbNewLine & "Klik op het icoon om te wisselen tussen afgekeurd en gerepareerd.")
                    End If
                End If
            End If
        ElseIf gvAPKTCP.ActiveEditor IsNot Nothing AndAlso e.SelectedControl Is gvAPKTCP.ActiveEditor AndAlso gvAPKTCP.FocusedColumn Is colIsGoed Then
            e.Info = New ToolTipControlInfo(e.SelectedControl, GetToolTip(gvAPKTCP.FocusedRowHandle))
        End If
    End Sub

    ''' <summary>
    ''' A click on the icon toggles the focused row's action.
    ''' </summary>
    Private Sub ripeIcoon_Click(sender As Object, e As EventArgs) Handles ripeIcoon.Click
        SwitchIsGoed(gvAPKTCP.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Space on the icon does the same as a click.
    ''' </summary>
    Private Sub ripeIcoon_KeyDown(sender As Object, e As KeyEventArgs) Handles ripeIcoon.KeyDown
        If e.KeyCode = Keys.Space Then
            SwitchIsGoed(gvAPKTCP.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Changes only while not in goedkeur mode and only for codes whose two actions differ: empty
    ''' becomes the goedkeur action, REP becomes the afkeur action and AFK becomes the goedkeur
    ''' action. Example: with Afkeur "AFK" and Goedkeur "REP", each click flips AFK to REP and back.
    ''' </summary>
    Private Sub SwitchIsGoed(rowHandle As Integer)
        If rowHandle >= 0 OrElse rowHandle = GridControl.NewItemRowHandle Then
            Dim rec As RDW_VoertuigGebrek = gvAPKTCP.GetRow(rowHandle)
            If rec IsNot Nothing Then
                If Not String.IsNullOrEmpty(rec.GebrekIdentificatie) Then
                    Dim info As ApkGebrekInfo = _APKGebrekService.GetGebrekInfo(rec.GebrekIdentificatie)
                    If info IsNot Nothing AndAlso info.ActieBijAfkeur <> info.ActieBijGoedkeur Then
                        If Not IsGoedkeur Then
                            If String.IsNullOrEmpty(rec.GebrekActie) AndAlso Not String.IsNullOrEmpty(info.ActieBijGoedkeur) Then
                                rec.GebrekActie = info.ActieBijGoedkeur
                            ElseIf Not String.IsNullOrEmpty(rec.GebrekActie) AndAlso rec.GebrekActie.ToUpper = "REP" Then
                                rec.GebrekActie = info.ActieBijAfkeur
                            ElseIf Not String.IsNullOrEmpty(rec.GebrekActie) AndAlso rec.GebrekActie.ToUpper = "AFK" AndAlso Not String.IsNullOrEmpty(info.ActieBijGoedkeur) Then
                                rec.GebrekActie = info.ActieBijGoedkeur
                            End If
                        End If
                    End If
                End If
                ' Posts the editor value and redraws the row so the unbound icon and tooltip pick
                ' up the new action, even when nothing changed.
                gvAPKTCP.PostEditor()
                gvAPKTCP.RefreshRow(rowHandle)
            End If
        End If
    End Sub

    Private Sub SetGebrekActie(gebrek As RDW_VoertuigGebrek)

    End Sub

    ''' <summary>
    ''' Attaches the shared tooltip controller to each new editor that has none, so the icon tooltip
    ''' also shows while that editor is active.
    ''' </summary>
    Private Sub gvAPKTCP_ShownEditor(sender As Object, e As EventArgs) Handles gvAPKTCP.ShownEditor
        If gvAPKTCP.ActiveEditor IsNot Nothing AndAlso gvAPKTCP.ActiveEditor.ToolTipController Is Nothing Then
            gvAPKTCP.ActiveEditor.ToolTipController = ToolTipController1
        End If
    End Sub

    ''' <summary>
    ''' In VB6Mode every key code pressed in the grid is passed to _CheckFunctietoets with True.
    ''' </summary>
    Private Sub gcAPKTCP_KeyDown(sender As Object, e As KeyEventArgs) Handles gcAPKTCP.KeyDown
        If Me.VB6Mode Then
            _CheckFunctietoets.Invoke(e.KeyCode, True)
        End If
    End Sub

End Class

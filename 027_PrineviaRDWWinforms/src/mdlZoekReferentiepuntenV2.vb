' A modal search dialog wraps a defect-choice user control, passing it the connection string, the
' check settings and whatever is typed in the search box as filter text. The dialog closes with OK
' only when the control raises ItemSelected while it holds a non-null selection. Escape or the
' cancel function key close it without a selection. SelectedItem and SearchText read and write the
' control directly, so the dialog keeps no state of its own.
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton
Imports Prinevia.RDW.Winforms.ucAPKGebrekenKeuze
Imports Prinevia.EasyCore.WinForms

Public Class mdlZoekReferentiepuntenV2

    Public Sub New(ByVal connectionString As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' The control is created inside InitializeComponent, so it can only be initialized after
        ' that call.
        UcAPKGebrekenKeuze1.Initialize(connectionString)

    End Sub

    Public Sub SetControleSettings(isGoedkeur As Boolean, voertuigSoort As ApkGebrekVoertuigsoort, controleDatum As DateTime)
        UcAPKGebrekenKeuze1.SetControleSettings(isGoedkeur, voertuigSoort, controleDatum)
    End Sub

    Private Sub mdlZoekReferentiepuntenV2__SetFunctietoetsenVoorControl(control As Control) Handles Me._SetFunctietoetsenVoorControl
        ' Only the Escape cancel key is registered for each control the base form asks about.
        _SetFunctietoetsV2(FunctionKeys.Annuleer_Esc, "Annuleer", True, False, control)
    End Sub

    Private Sub mdlZoekReferentiepuntenV2__FunctietoetsIngedrukt(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.Annuleer_Esc
                Me.DialogResult = DialogResult.Cancel
                Me.Close(False)
        End Select
    End Sub

    Private Sub txtSearch_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles txtSearch.EditValueChanging
        ' The event fires before the editor commits, so e.NewValue holds the new text while
        ' txtSearch.Text still holds the old text.
        UcAPKGebrekenKeuze1.SearchText = e.NewValue
    End Sub

    Private Sub UcAPKGebrekenKeuze1_ItemSelected(sender As Object, selectedItem As ApkGebrekInfo) Handles UcAPKGebrekenKeuze1.ItemSelected
        ' The control's own SelectedItem is checked, not the event argument, so an empty selection
        ' keeps the dialog open.
        If UcAPKGebrekenKeuze1.SelectedItem IsNot Nothing Then
            Me.DialogResult = DialogResult.OK
            Me.Close(False)
        End If
    End Sub


    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close(False)
            Case Keys.Down
                ' Down arrow moves focus into the list so that arrow keys browse results.
                UcAPKGebrekenKeuze1.Focus()
        End Select
    End Sub

    Private Sub UcAPKGebrekenKeuze1_KeyDown(sender As Object, e As KeyEventArgs) Handles UcAPKGebrekenKeuze1.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close(False)

        End Select
    End Sub

    Public Property SearchText As String
        Get
            Return UcAPKGebrekenKeuze1.SearchText
        End Get
        Set(value As String)
            UcAPKGebrekenKeuze1.SearchText = value
            ' Reads back from the control so the box shows the value the control actually kept.
            txtSearch.Text = UcAPKGebrekenKeuze1.SearchText
        End Set
    End Property

    Public ReadOnly Property SelectedItem As ApkGebrekInfo
        Get
            Return UcAPKGebrekenKeuze1.SelectedItem
        End Get
    End Property

    Private Sub UcAPKGebrekenKeuze1_PropertyChanged(sender As Object, e As ComponentModel.PropertyChangedEventArgs)

    End Sub

    Private Sub mdlZoekReferentiepuntenV2__Shown() Handles Me._Shown
        ' When one character was preset, for example "a", the caret goes to position 1 with
        ' nothing selected. The next keystroke then appends to that character instead of replacing
        ' it.
        If Not String.IsNullOrEmpty(txtSearch.Text) AndAlso txtSearch.Text.Length = 1 Then
            txtSearch.Select(1, 0)
        End If
    End Sub
End Class

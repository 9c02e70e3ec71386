' Shows a rich-text notepad dialog that loads RTF or plain text into the editor and reports the
' edited RTF with a status when the form closes. ShowKladblok fills the editor and stores the
' editor's resulting RTF as a baseline. The key and function-key handlers set DialogResult and
' then close. FormClosing compares the current RTF to the baseline, records Changed, Unchanged or
' Cancelled in m_Result, and raises Finished. Modal callers get m_Result back from ShowKladblok.
' Modeless callers get Nothing and must rely on Finished.
Partial Public Class FrmKladblokRtf
    Inherits FrmBaseFunctionkeysDevX

    Friend WithEvents reText As Prinevia.EasyCore.WinForms.EasyControls.RichEditControl
    Friend WithEvents pnlNieuweRegelInfo As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents SetFloatingObjectMiddleCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleCenterAlignmentItem
    Friend WithEvents SetFloatingObjectMiddleRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleRightAlignmentItem
    Friend WithEvents SetFloatingObjectBottomLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomLeftAlignmentItem
    Friend WithEvents SetFloatingObjectBottomCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomCenterAlignmentItem
    Friend WithEvents SetFloatingObjectBottomRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomRightAlignmentItem
    Friend WithEvents FloatingObjectBringForwardSubItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringForwardSubItem
    Friend WithEvents FloatingObjectBringForwardItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringForwardItem
    Friend WithEvents FloatingObjectBringToFrontItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringToFrontItem
    Friend WithEvents FloatingObjectBringInFrontOfTextItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringInFrontOfTextItem
    Friend WithEvents FloatingObjectSendBackwardSubItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBackwardSubItem
    Friend WithEvents FloatingObjectSendBackwardItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBackwardItem
    Friend WithEvents FloatingObjectSendToBackItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendToBackItem
    Friend WithEvents FloatingObjectSendBehindTextItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBehindTextItem
    Friend WithEvents RichEditBarController1 As DevExpress.XtraRichEdit.UI.RichEditBarController

    Public Enum KLADBLOKSTATUS
        Cancelled 'Afgebroken
        Changed 'Gewijzigd, op te slaan
        Unchanged 'Ongewijzigd, geen actie
    End Enum
    ''' <summary>
    ''' A new instance starts as Cancelled with empty text, but FormClosing overwrites both fields
    ''' on every close.
    ''' </summary>
    Public Class cKladblokResult
        Public Status As KLADBLOKSTATUS = KLADBLOKSTATUS.Cancelled
        Public Text As String = ""
    End Class

    Public Delegate Sub FinishedEventHandler(ByVal Text As String, ByVal Status As KLADBLOKSTATUS)
    ''' <summary>
    ''' Raised from FormClosing on every close, modal or not, so it is the only way a modeless
    ''' caller learns the outcome.
    ''' </summary>
    Public Event Finished As FinishedEventHandler

    ''' <summary>
    ''' Holds the RTF the editor produced after loading, not the caller's raw input, so later
    ''' comparisons set editor output against editor output.
    ''' </summary>
    Private m_RtfBaseline As String = ""

    Public Function ShowKladblok(Title As String, Text As String, Optional Modal As Boolean = True, Optional AutoClose As Boolean = False, Optional MagWijzigen As Boolean = True) As cKladblokResult
        Me.Text = Title

        m_TextBuffer = Text
        m_AutoClose = AutoClose
        m_MagWijzigen = MagWijzigen

        ' Example: " {\RTF1\ansi..." trims and lowercases to start with "{\rtf1" and is loaded as
        ' RTF, while "Hallo" is loaded as plain text. Null or empty input also takes the RtfText
        ' branch.
        If String.IsNullOrEmpty(Text) OrElse Text.Trim.ToLower.StartsWith("{\rtf1") Then
            reText.RtfText = Text
        Else
            reText.Text = Text
        End If

        ' Read-only mode also hides the info panel, and the F5 and F9 keys are registered only
        ' when editing is allowed.
        If Not m_MagWijzigen Then
            reText.ReadOnly = True
            pnlNieuweRegelInfo.Visible = False
        Else
            reText.ReadOnly = False
            pnlNieuweRegelInfo.Visible = True
        End If

        ' The baseline is taken after loading, so text passed in as plain text still compares
        ' equal when the user makes no edits.
        m_RtfBaseline = reText.RtfText

        ' ShowDialog blocks until FormClosing has filled m_Result, so the returned object already
        ' holds the final status. Show returns at once.
        If Modal Then
            MyBase.ShowDialog(GlobalFunctions.GetGlobalParentForm)
            Return m_Result
        Else
            MyBase.Show()
            Return Nothing
        End If

    End Function

    Private Sub FrmKladblokRtf_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Plain Enter closes with Abort. Only on that path is the user asked whether to save, and
        ' only when the editor's RTF differs from the RTF as first loaded.
        If MyBase.DialogResult = DialogResult.Abort AndAlso reText.RtfText <> m_RtfBaseline Then
            If EcMsgBox.Show("Wilt u de wijzigingen opslaan?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "", Nothing, False) = MsgBoxResult.Yes Then
                m_Result.Status = KLADBLOKSTATUS.Changed
            Else
                m_Result.Status = KLADBLOKSTATUS.Cancelled
            End If
        ElseIf MyBase.DialogResult = DialogResult.Cancel Then
            m_Result.Status = KLADBLOKSTATUS.Cancelled
        ElseIf reText.RtfText <> m_RtfBaseline Then
            m_Result.Status = KLADBLOKSTATUS.Changed
        Else
            m_Result.Status = KLADBLOKSTATUS.Unchanged
        End If

        ' Text is filled even when the status is Cancelled, so callers must check Status before
        ' using it.
        m_Result.Text = reText.RtfText
        RaiseEvent Finished(m_Result.Text, m_Result.Status)
    End Sub

	Private Sub FrmKladblokRtf_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		Select Case e.KeyCode
			Case Keys.Escape
				' Setting Cancel before Close makes FormClosing skip the save prompt and report
				' Cancelled.
				MyBase.DialogResult = DialogResult.Cancel
				Me.Close()

		End Select
	End Sub
	Private Sub FrmKladblokRtf_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
		'Methode niet goed: als je nl. uit het venster klikt, haalt deze direct ook focus, en wordt ook uit de geïnitieerde parent gekliked
		'Daarmee verdwijnt de parent!
		If m_AutoClose Then
		End If
	End Sub

	Private Sub FrmKladblokRtf__SetFunctietoetsenVoorControl(control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
		' F4 is always available. F5 and F9 are added only when editing is allowed, which matches
		' the read-only setup in ShowKladblok.
		_SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", True, True, control)
		If m_MagWijzigen Then
			_SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F5_Verwijder, "", True, True, control)
			_SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F9_Opslaan, "", True, True, control)
		End If
	End Sub

	Private Sub FrmKladblokRtf__FunctietoetsIngedrukt(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control) Handles Me._FunctietoetsIngedrukt
		Select Case functietoets
			Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug
				Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
				Me.Close()
			Case UcFunctieToetsen.FunctionButton.FunctionKeys.F5_Verwijder
				' DefaultButton2 makes No the default answer, so a reflexive Enter keeps the memo.
				If EcMsgBox.Show("Weet u zeker dat u deze memo wilt verwijderen?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Waarschuwing...", Nothing, False) = MsgBoxResult.Yes Then
					' Clearing before closing with OK means FormClosing compares the emptied
					' document against the text as first loaded.
					reText.Text = ""
					Me.DialogResult = System.Windows.Forms.DialogResult.OK
					Me.Close()
				End If
			Case UcFunctieToetsen.FunctionButton.FunctionKeys.F9_Opslaan
				Me.DialogResult = System.Windows.Forms.DialogResult.OK
				Me.Close()
		End Select
	End Sub

	Private Sub FrmKladblokRtf_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		' Moving focus to the editor on first display lets the user type at once and sends Enter
		' presses to reText_KeyDown.
		reText.Focus()
	End Sub

	Private Sub reText_KeyDown(sender As Object, e As KeyEventArgs) Handles reText.KeyDown
		' Handled stops the editor from adding its own paragraph break, so
		' only Shift+Enter inserts a line break at the caret.
		If e.KeyCode = Keys.Enter Then
			e.Handled = True
			If e.Shift Then
				'newline
				reText.Document.InsertText(reText.Document.CaretPosition, Environment.NewLine)
			Else
				' Abort is the only result that makes FormClosing ask whether to save, and it asks
				' only when the RTF differs from the baseline.
				DialogResult = DialogResult.Abort
				Close()
			End If
		End If
	End Sub

End Class

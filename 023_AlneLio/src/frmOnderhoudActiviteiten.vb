Option Explicit On

Imports A_Controls_Net
Imports JalvoVio
Imports JalvoVio.dbEvtato.Data
Imports System.Windows.Forms

Public Class frmOnderhoudActiviteiten

	'************************************************************************************************************

#Region "Module variables"

	Private WithEvents g_DC As JalvoVio.JalvoVio
	Private m_Activity As PlanningActiviteit = Nothing
	Private g_GF As A_Controls_Net.A_GlobalFunctions

	Private g_Constants As JalvoVio.Constants

#End Region


	'************************************************************************************************************

#Region "Form events"

	Public Sub New(ByRef DataConnection As JalvoVio.JalvoVio)

		'  your constructor code goes after this line...
		g_GF = New A_Controls_Net.A_GlobalFunctions

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		g_DC = DataConnection

		' The constants come from the "CConstanten" table of the same database, so g_DC must be
		' assigned first.
		Me.g_Constants = New Constants(g_DC.DatabaseName, "CConstanten", Me.g_DC.ConnectionString)

	End Sub


	Private Sub frmOnderhoudActiviteiten_ControlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ControlGotFocus

		' when selecting the activity number textbox, we want the f6 (search) button to appear
		' otherwise, it is not available
		If sender Is txtActiviteitID Then
			' F6 (search) is only offered while the activity number box has focus. Every other
			' control removes it again.
			Me.FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F6, "F6 (Zoeken)")
			Me.FKeysControl.CustomButtons = Me.FKeysControl.CustomButtons Or A_FkeysControl.at_FKeysEnum.F6
		Else
			Me.FKeysControl.CustomButtons = Me.FKeysControl.CustomButtons And Not A_FkeysControl.at_FKeysEnum.F6
		End If

		' While the selection group is open, F8 (new) is offered. While a record is being edited,
		' F4 (delete) and F9 (save) take its place.
		If gbSelectie.Enabled = True Then
			' enable F8 to create a new activity
			Me.FKeysControl.CustomButtons = _
				(Me.FKeysControl.CustomButtons Or A_FkeysControl.at_FKeysEnum.F8) And Not A_FkeysControl.at_FKeysEnum.F4 And Not A_FkeysControl.at_FKeysEnum.F9
		Else
			' disable F8 to create a new activity
			Me.FKeysControl.CustomButtons = _
				(Me.FKeysControl.CustomButtons And Not A_FkeysControl.at_FKeysEnum.F8) Or _
					A_FkeysControl.at_FKeysEnum.F4 Or _
					A_FkeysControl.at_FKeysEnum.F9
		End If

	End Sub

	''' <summary>
	''' Processes the function keys of the form
	''' </summary>
	Public Sub frmOnderhoudActiviteiten_FKeyPressed(ByVal Button As A_Controls_Net.A_FkeysControl.at_FKeysEnum, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.FKeyPressed

		Select Case Button
			Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F3
				' In selection mode F3 closes the form. In detail mode it discards the edit and
				' returns to selection.
				If txtActiviteitID.Enabled = True Then
					Me.Close()
				Else
					EnableDetail(False, True)
				End If

			Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F4
				' An ID above 0 means the activity is stored and is deleted through the data
				' connection. An ID of 0 is an unsaved new activity, so only the form is reset.
				If m_Activity.pact_ActiviteitID > 0 Then
					If MsgBox("Weet u zeker dat u deze activiteit wilt verwijderen?" & vbCrLf & vbCrLf & "Alle afspraken gebaseerd op deze activiteit worden ook verwijdert!", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Exclamation, "Waarschuwing...") = MsgBoxResult.Yes Then
						g_DC.DelPlanningActiviteit(Me.m_Activity, True)
						EnableDetail(False, True)
					End If
				Else
					If MsgBox("Weet u zeker dat u deze activiteit wilt verwijderen?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Exclamation, "Waarschuwing...") = MsgBoxResult.Yes Then
						EnableDetail(False, True)
					End If
				End If

			Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F6
				If Me.LastActiveControl Is txtActiviteitID Or txtActiviteitID.Enabled = True Then
					FindActivity()
				End If

			Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F9
				' Saving is only possible in detail mode, when the number box is disabled.
				If txtActiviteitID.Enabled = False Then
					StoreData()
				End If

			Case A_Controls_Net.A_FkeysControl.at_FKeysEnum.F8
				AddActivity()

		End Select

	End Sub

#End Region


	'************************************************************************************************************

#Region "Private methodes"

	Private Sub frmOnderhoudActiviteiten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

		Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Normal

		Me.FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F8, "F8 (Nieuw)")
		Me.FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F9, "F9 (Opslaan)")
		' Only F3 is available at start. The focus handler adds the other keys.
		Me.FKeysControl.CustomButtons = A_FkeysControl.at_FKeysEnum.F3

		'Set the constants for this form
		InitializeControlConstants(Me)

		EnableDetail(False, True)

	End Sub


	Private Sub FindActivity()

		'Opens the search form and returns the selected record
		Dim rowData As DataRow = Nothing
		Dim frmSearch As New frmSearch(Me.g_DC, "CConstanten")

		' The leading zeros from the "000000" format are stripped before the text is used as the
		' search value, so "000042" is passed as "42" and "000000" as an empty string.
		frmSearch.ShowDialog("PlanningActiviteit", New String() {"pact_naam", "pact_omschrijving"}, New String() {"pact_ActiviteitID"}, New String() {"pact_ActiviteitID", "pact_naam", "pact_omschrijving"}, txtActiviteitID.Text.TrimStart("0"c), Nothing, 0, System.ComponentModel.ListSortDirection.Ascending, rowData)

		If Not IsNothing(rowData) Then

			txtActiviteitID.Text = rowData("pact_ActiviteitID")

			Call GetData(CType(txtActiviteitID.Value, Integer))

		End If

	End Sub


	''' <summary>
	''' Get an activity from the database
	''' </summary>
	Private Function GetData(ByVal ID As Integer) As Boolean

		' Call datamodule
		Dim _records As System.Linq.IQueryable(Of JalvoVio.dbEvtato.Data.PlanningActiviteit) = Me.g_DC.GetPlanningActiviteit(ID, False, Nothing)

		' If record was found
		If Not (_records Is Nothing) Then

			' Get the record
			m_Activity = _records.FirstOrDefault()

			' EnableDetail is called without validation because validation calls GetData again for
			' the same ID.
			With m_Activity

				' Set controlvalues
				EnableDetail(True, False)

				Me.txtNaam.Value = .pact_Naam
				Me.txtOmschrijving.Value = .pact_Omschrijving
				Me.cbAbsentie.Value = .pact_Absentie

				' Set the focus on first input field
				Me.txtNaam.Focus()

				Return (True)

			End With

			' if the activity was not found
		Else

			' disable detail fields
			EnableDetail(False, True)
			Return (False)

		End If

	End Function


	''' <summary>
	''' Stores the data inside the textboxes
	''' </summary>
	Private Function StoreData() As Boolean

		' Controls are validated first so that pending edits reach their Value before it is
		' copied.
		Me.ValidateChildren()
		' If no object was created, then the information was not filled in
		If m_Activity IsNot Nothing Then

			' An empty name stops the save and leaves the form in detail mode.
			If Not txtNaam.Value <> "" Then
				Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Warning
				Me.StatusText = "De activiteitnaam is verplicht"
				txtNaam.Focus()
				Return False

			Else
				' An ID of 0 marks an activity built by AddActivity, which is added. Any other ID
				' submits the pending changes.
				With m_Activity

					' Set controlvalues
					.pact_Naam = txtNaam.Value
					.pact_Omschrijving = txtOmschrijving.Value
					.pact_Absentie = cbAbsentie.Value

					' if it is a new activity
					If (.pact_ActiviteitID = 0) Then

						' Add the item to the table
						g_DC.AddPlanningActiviteit(Me.m_Activity)

					Else

						' Execute the updates to the database
						g_DC.Submit(System.Data.Linq.ConflictMode.ContinueOnConflict, False)

					End If

					' Set the enabled state of the input fields to disabled
					EnableDetail(False, True)

					Return True

				End With

			End If

		End If

	End Function

	''' <summary>
	''' Clear al the controls on the form
	''' </summary>
	Private Sub ClearControls()

		' Set controlvalues
		Me.txtActiviteitID.Text = ""
		Me.txtNaam.Text = ""
		Me.txtOmschrijving.Text = ""
		Me.cbAbsentie.Value = False

		Me.m_Activity = Nothing
		Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Normal

	End Sub

    ''' <summary>
    ''' Enables or disables the input fields
    ''' </summary>
    ''' <param name="Enable">Optional parameter (default=true), enable or disable the input fields</param>
	Private Function EnableDetail(Optional ByVal Enable As Boolean = True, Optional ByVal DoValidation As Boolean = True) As Boolean

		' Set the enabled state of the input fields
		If Enable Then

			' if validation on the activity number is enabled
			If DoValidation Then

				' If the activity number is > 0 then it is a modification
				If Me.txtActiviteitID.Value > 0 Then

					' Find the activity
					If Me.GetData(CType(Me.txtActiviteitID.Value, Integer)) = True Then

						' if the activity was found, allow the modification
						Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Normal

					Else

						' if the activity was not found, show a warning
						Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Warning
						Me.StatusText = "Activiteit niet gevonden"
						' The groups are not switched, so the user stays in selection with the
						' warning shown.
						Return False

					End If

				Else

					' no activity number, so create a new activity
					Me.AddActivity()
					' AddActivity has already switched to detail mode, so the rest is skipped.
					Return True

				End If

			End If

			Me.gbSelectie.Enabled = False
			Me.gbInstellingen.Enabled = True

		Else

			Me.gbSelectie.Enabled = True
			Me.gbInstellingen.Enabled = False

			' Leaving detail mode clears every field and drops the current activity.
			ClearControls()

			Me.txtActiviteitID.Focus()

		End If

		Return True

	End Function

#End Region

#Region "Init control constants"

	Private Sub Init_A_Control(ByRef Control As Object)

		If TypeOf (Control) Is A_TextV3 Then

			Dim _TextV3 As A_Controls_Net.A_TextV3 = CType(Control, A_Controls_Net.A_TextV3)

			' Only text boxes bound to both a table and a field get their settings from the
			' constants.
			If Not _TextV3.DataTableName = "" AndAlso Not _TextV3.DataFieldName = "" Then
				'Als we hier een foutmelding van een niet gevonden constante hebben
				'Moet er een fout zijn in de constantenscherm

				Dim _Const As New Constants.Constant
				' If no constant is found, the settings from the designer stay in place.
				If Me.g_Constants.GetConstant(_TextV3.DataTableName, _TextV3.DataFieldName, _Const) = True Then
					_TextV3.FilterString = _Const.CustomFilterString
					_TextV3.FormatString = _Const.FormatString
					_TextV3.MaxLength = _Const.MaxLength
					_TextV3.MaxValue = _Const.MaxValue
					_TextV3.MinValue = _Const.MinValue
					_TextV3.ToolTip = _Const.ToolTip
					_TextV3.UseMinMax = _Const.UseMinMaxValues
					' The stored alignment must use the HorizontalAlignment numbering: 0 Left, 1
					' Right, 2 Center.
					_TextV3.TextAlign = CType(_Const.Alignment, HorizontalAlignment)
					_TextV3.Invalidate()
				End If
			End If

		End If

	End Sub

	Private Sub InitializeControlConstants(ByRef control As Control)

		Init_A_Control(control)

		If control.HasChildren Then
			For Each ctrl As Control In control.Controls
				' The recursion is needed because the text boxes sit inside the group boxes, not
				' directly on the form.
				InitializeControlConstants(ctrl)
			Next
		End If

	End Sub

#End Region

#Region "Private methodes"

	Private Sub AddActivity()

		Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Information
		Me.StatusText = "Een nieuwe activiteit toevoegen"

		' ID 0 is what StoreData uses to tell an insert from an update.
		txtActiviteitID.Value = 0

		m_Activity = New PlanningActiviteit
		m_Activity.pact_ActiviteitID = 0

		' DoValidation is False here; with validation and an ID of 0, EnableDetail would call
		' AddActivity again.
		EnableDetail(True, False)

		txtNaam.focus()

	End Sub

	Private Sub txt_Validated(sender As Object, e As EventArgs) Handles _
		txtOmschrijving.Validated, _
		txtNaam.Validated, _
		txtActiviteitID.Validated


	End Sub

	Private Sub txtActiviteitID_ValidationError(Message As String) Handles txtActiviteitID.ValidationError

		Me.StatusMode = A_Controls_Net.DORDAZA_BaseForm.StatusModes.Warning
		Me.StatusText = Message

	End Sub

	Private Sub frmOnderhoudActiviteiten_Shown(sender As Object, e As EventArgs) Handles Me.Shown

		If txtActiviteitID.Enabled = True Then
			' Focus is set again once the form is visible, because focus set during Load may not
			' stick.
			txtActiviteitID.Focus()
		End If

	End Sub

	Private Sub frmOnderhoudActiviteiten_SpecialKeyPressed(Key As Keys) Handles MyBase.SpecialKeyPressed

		' Enter in the number box loads that activity. A value of 0 starts a new one instead.
		If Me.ActiveControl Is txtActiviteitID AndAlso Key = Keys.Enter Then

			txtActiviteitID.Validate()

			EnableDetail(True, True)

		End If

	End Sub

#End Region

End Class

''' <summary>
''' A modal popup that shows a field's current value in a read-only editor above an editable copy,
''' and on confirmation hands back the edited value, optionally also writing it through a
''' caller-supplied SQL command. Callers set FieldType, OldValue and, when StoreValueToDatabase is
''' True, ExtSQLCommand before showing the form, because the editors are only built in the Shown
''' handler. F12 or Enter runs ValidateChildren and then storeValue, which fills NewValue,
''' optionally executes the command and closes the form with OK. F4 or Escape closes it with Cancel,
''' and an exception during storing shows a message and leaves the dialog open.
''' </summary>
Public Class FrmEditPopup
    Inherits FrmBaseFunctionkeysDevX


    Private WithEvents m_TextEditReadonly As EasyControls.TextEdit
    Private WithEvents m_TextEdit As EasyControls.TextEdit
    Private WithEvents m_DateEditReadonly As EasyControls.DateEdit
    Private WithEvents m_DateEdit As EasyControls.DateEdit
    Private WithEvents m_CheckEditReadonly As EasyControls.CheckEdit
    Private WithEvents m_CheckEdit As EasyControls.CheckEdit

    ''' <summary>
    ''' When False, storeValue only fills NewValue and closes with OK, and ExtSQLCommand is never
    ''' touched, so it may stay Nothing.
    ''' </summary>
    Public Property StoreValueToDatabase As Boolean = True

    ''' <summary>
    ''' Copied into both the read-only and the editable editor by setupControls at Shown time, so
    ''' changing it after the form is shown has no effect.
    ''' </summary>
    Private m_OldValue As Object
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property OldValue As Object
        Get
            Return m_OldValue
        End Get
        Set(Value As Object)
            m_OldValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigned in storeValue before the database call, so after a failed execute it already holds
    ''' the edited value even though the dialog did not return OK.
    ''' </summary>
    Public Property NewValue As Object


    ''' <summary>
    ''' Chooses which pair of editors setupControls creates and which editor storeValue reads the
    ''' result from.
    ''' </summary>
    Public Enum FieldTypes
        TextEdit = 1
        CheckEdit = 2
        DateEdit = 3

    End Enum

    Private m_FieldType As FieldTypes = FieldTypes.TextEdit
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property FieldType As FieldTypes
        Get
            Return m_FieldType
        End Get
        Set(Value As FieldTypes)
            m_FieldType = Value
        End Set
    End Property

    ''' <summary>
    ''' Must already contain the update statement; storeValue adds a single parameter named "waarde"
    ''' holding the edited value and runs ExecuteNonQuery on it.
    ''' </summary>
    Private m_ExtSQLCommand As Prinevia.QuickORM.ExtSqlCommand
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.Browsable(False)> _
    Public Property ExtSQLCommand As Prinevia.QuickORM.ExtSqlCommand
        Get
            Return m_ExtSQLCommand
        End Get
        Set(Value As Prinevia.QuickORM.ExtSqlCommand)
            m_ExtSQLCommand = Value
        End Set
    End Property

    ''' <summary>
    ''' Only used for FieldTypes.TextEdit: when set, both text editors receive ConstantsTable and
    ''' ConstantsColumn and are then passed to SetupControl.
    ''' </summary>
    Private m_constantsController As UcBaseConstantsController = Nothing
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ConstantsController As UcBaseConstantsController
        Get
            Return m_constantsController
        End Get
        Set(Value As UcBaseConstantsController)
            m_constantsController = Value
        End Set
    End Property

    Private m_constantsTable As String = ""
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ConstantsTable As String
        Get
            Return m_constantsTable
        End Get
        Set(Value As String)
            m_constantsTable = Value
        End Set
    End Property

    Private m_constantsColumn As String = ""
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ConstantsColumn As String
        Get
            Return m_constantsColumn
        End Get
        Set(Value As String)
            m_constantsColumn = Value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(String), "Tekst invoer...")> _
    Public Property Titel() As String
        Get
            Return Me.Text
        End Get
        Set(Value As String)
            Me.Text = Value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(String), "Scherm uitleg" & vbCrLf & "en informatie.")> _
    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), _
            GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Omschrijving() As String
        Get
            Return LblOmschrijving.Text
        End Get
        Set(Value As String)
            ' Both the literal two characters backslash-n and every underscore become line breaks,
            ' so "Regel1_Regel2" shows as two lines.
            LblOmschrijving.Text = Value.Replace("\n", vbCrLf).Replace("_", vbCrLf)
            ' The label is hidden when the text is empty or only whitespace.
            LblOmschrijving.Visible = (Value.Trim <> "")
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' F4 cancels at once; F12 stores only when ValidateChildren succeeds, so a failed validation
    ''' leaves the dialog open.
    ''' </summary>
    Private Sub FrmEditPopup__FunctietoetsIngedrukt(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal control As System.Windows.Forms.Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk
                If Me.ValidateChildren Then
                    storeValue()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' These overloads centre the popup on its parent; the Point overload instead places it at an
    ''' exact screen position.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As DialogResult
        Me.StartPosition = FormStartPosition.CenterParent
        Return MyBase.ShowDialog(owner)
    End Function

    Public Overloads Function ShowDialog() As System.Windows.Forms.DialogResult
        Me.StartPosition = FormStartPosition.CenterParent
        Return MyBase.ShowDialog
    End Function

    Public Overloads Function ShowDialog(position As System.Drawing.Point) As System.Windows.Forms.DialogResult
        ' Manual is required, otherwise the Location set on the next line is ignored when the form
        ' opens.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = position
        Return MyBase.ShowDialog
    End Function

    Private Sub setupControls()
        Select Case m_FieldType
            Case FieldTypes.TextEdit
                m_TextEditReadonly = New EasyControls.TextEdit
                m_TextEdit = New EasyControls.TextEdit
                ' Table and column are assigned before SetupControl so the controller sees them
                ' when it configures each editor.
                If m_constantsController IsNot Nothing Then
                    m_TextEditReadonly.ConstantsColumn = Me.ConstantsColumn
                    m_TextEditReadonly.ConstantsTable = Me.ConstantsTable
                    m_constantsController.SetupControl(m_TextEditReadonly)
                    m_TextEdit.ConstantsColumn = Me.ConstantsColumn
                    m_TextEdit.ConstantsTable = Me.ConstantsTable
                    m_constantsController.SetupControl(m_TextEdit)
                End If
                ' The read-only copy is skipped by Tab and put in LabelMode so it only displays
                ' the old value for comparison.
                m_TextEditReadonly.TabStop = False
                m_TextEditReadonly.EditValue = Me.OldValue
                m_TextEditReadonly.LabelMode = True
                m_TextEdit.EditValue = Me.OldValue
                m_TextEdit.MandatoryField = True
                m_TextEdit.TabStop = True
                Me.TableLayoutPanel1.Controls.Add(m_TextEditReadonly, 2, 1)
                Me.TableLayoutPanel1.Controls.Add(m_TextEdit, 2, 2)
                m_TextEdit.Focus()
            Case FieldTypes.CheckEdit
                m_CheckEditReadonly = New EasyControls.CheckEdit
                m_CheckEdit = New EasyControls.CheckEdit
                m_CheckEditReadonly.TabStop = False
                ' Keeps the read-only check box from taking focus by mouse as well as by Tab.
                m_CheckEditReadonly.Properties.AllowFocused = False
                m_CheckEditReadonly.EditValue = Me.OldValue
                m_CheckEditReadonly.LabelMode = True
                m_CheckEditReadonly.Text = ""
                m_CheckEditReadonly.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
                m_CheckEditReadonly.Properties.PictureChecked = My.Resources.Resources.checkbox1
                ' Grayed uses the unchecked image, so an indeterminate value looks the same as
                ' unchecked.
                m_CheckEditReadonly.Properties.PictureGrayed = My.Resources.Resources.checkbox_unchecked1
                m_CheckEditReadonly.Properties.PictureUnchecked = My.Resources.Resources.checkbox_unchecked1
                ' UserDefined check style makes the editor draw the Picture images assigned above
                ' instead of the default glyphs.
                m_CheckEditReadonly.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
                m_CheckEdit.EditValue = Me.OldValue
                m_CheckEdit.TabStop = True
                m_CheckEdit.Text = ""
                m_CheckEdit.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
                m_CheckEdit.Properties.PictureChecked = My.Resources.Resources.checkbox1
                m_CheckEdit.Properties.PictureGrayed = My.Resources.Resources.checkbox_unchecked1
                m_CheckEdit.Properties.PictureUnchecked = My.Resources.Resources.checkbox_unchecked1
                m_CheckEdit.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
                Me.TableLayoutPanel1.Controls.Add(m_CheckEditReadonly, 2, 1)
                Me.TableLayoutPanel1.Controls.Add(m_CheckEdit, 2, 2)
                m_CheckEdit.Focus()

            Case FieldTypes.DateEdit
                m_DateEditReadonly = New EasyControls.DateEdit
                m_DateEdit = New EasyControls.DateEdit
                m_DateEditReadonly.TabStop = False
                m_DateEditReadonly.EditValue = Me.OldValue
                m_DateEditReadonly.LabelMode = True
                m_DateEdit.EditValue = Me.OldValue
                ' MandatoryField is set on the editable text and date editors only, not on the
                ' check editor.
                m_DateEdit.MandatoryField = True
                m_DateEdit.TabStop = True
                Me.TableLayoutPanel1.Controls.Add(m_DateEditReadonly, 2, 1)
                Me.TableLayoutPanel1.Controls.Add(m_DateEdit, 2, 2)
                m_DateEdit.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Whichever editor receives focus, the function key bar is reset to F4 "Annuleren" and F12
    ''' "Ok", the same pair set in FrmEditPopup__SetFunctietoetsenVoorControl.
    ''' </summary>
    Private Sub m_Edit_Enter(sender As System.Object, e As System.EventArgs) Handles m_TextEditReadonly.Enter, m_TextEdit.Enter, m_DateEdit.Enter, m_DateEditReadonly.Enter, m_CheckEditReadonly.Enter, m_CheckEdit.Enter
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", True, False, Nothing)
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, "Ok", True, False, Nothing)
    End Sub

    ''' <summary>
    ''' Only the editable editors are wired here: Enter behaves like F12 and Escape like F4.
    ''' </summary>
    Private Sub m_Edit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles m_TextEdit.KeyDown, m_DateEdit.KeyDown, m_CheckEdit.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.ValidateChildren Then
                    storeValue()
                End If
            Case Keys.Escape
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Reads the editor matching m_FieldType into NewValue, optionally passes the same value to the
    ''' SQL command, and only sets DialogResult OK when nothing threw.
    ''' </summary>
    Private Sub storeValue()
        Try
            Select Case m_FieldType
                Case FieldTypes.TextEdit
                    Me.NewValue = m_TextEdit.EditValue
                Case FieldTypes.CheckEdit
                    Me.NewValue = m_CheckEdit.EditValue
                Case FieldTypes.DateEdit
                    Me.NewValue = m_DateEdit.EditValue
            End Select
            ' The parameter value is read from the same editor just used for NewValue, so the
            ' database and the caller receive the same value.
            If Me.StoreValueToDatabase Then
                Select Case m_FieldType
                    Case FieldTypes.TextEdit
                        m_ExtSQLCommand.AddSqlParameter("waarde", m_TextEdit.EditValue)
                    Case FieldTypes.CheckEdit
                        m_ExtSQLCommand.AddSqlParameter("waarde", m_CheckEdit.EditValue)
                    Case FieldTypes.DateEdit
                        m_ExtSQLCommand.AddSqlParameter("waarde", m_DateEdit.EditValue)
                End Select
                m_ExtSQLCommand.ExecuteNonQuery()
            End If
            ' Setting DialogResult closes the modal form and becomes the ShowDialog return value;
            ' it is skipped when an exception occurs.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' DialogResult stays unset here, so the user can correct the value and retry or
            ' cancel.
            EcMsgBox.Show("Er is iets misgegeaan bij het bijwerken:__" + ex.Message, MsgBoxStyle.Exclamation, "", Nothing, False)
        End Try
    End Sub

    Private Sub FrmEditPopup__SetFunctietoetsenVoorControl(control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", True, False, Nothing)
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, "Ok", True, False, Nothing)
    End Sub

    ''' <summary>
    ''' Building the editors on Shown rather than in the constructor lets callers set FieldType,
    ''' OldValue and the constants properties after construction.
    ''' </summary>
    Private Sub FrmEditPopup_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        setupControls()
    End Sub
End Class

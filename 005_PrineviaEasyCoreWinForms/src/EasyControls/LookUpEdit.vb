' Extends the DevExpress lookup editor with default values, mandatory-field validation, a
' read-only label appearance, binding metadata and two ways of filling its dropdown.
' TextItems.AddRange turns a string array into the data source and makes the first string the
' default. Otherwise, when the handle is created, FillAutoDropDown runs a SELECT built from the
' DropDownLink table, key field and value field against DropDownLinkConnectionString. DefaultValue
' is shared by SetDefault, the Delete key and the design-time EditValueChanged handler. Validation
' blocks leaving the editor only when a selectable mandatory field has no value.
Option Strict On
Option Explicit On

Imports Prinevia.QuickORM
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Collections.Specialized
Imports System.ComponentModel

Namespace EasyControls
<ToolboxItem(True), ToolboxBitmap(GetType(DevExpress.XtraEditors.LookUpEdit))> _
Public Class LookUpEdit
    Inherits DevExpress.XtraEditors.LookUpEdit
    Implements UcDefaultInterface, UcBindingInterface, UcLabelModeInterface, UcConstantsInterface

    ''' <summary>
    ''' Defaults are kept as strings so the same text feeds both the DefaultValue attributes and the
    ''' constructor, which splits them on commas; for example "100,22" becomes Size(100, 22) and
    ''' "3,1,3,1" becomes Padding(3, 1, 3, 1).
    ''' </summary>
    Private Const C_DefaultSize As String = "100,22"
    Private Const C_DefaultMinimumSize As String = "0,22"
    Private Const C_DefaultMargin As String = "3,1,3,1"
    Private Const C_EnterMoveNextControl As String = "True"

    Private Const C_Mandatory As String = "False"
    ''' <summary>
    ''' The mandatory flag drives border styling, the Delete-key reset, InvalidValue suppression and
    ''' OnValidatingCore.
    ''' </summary>
    Private m_mandatoryField As Boolean

    ''' <summary>
    ''' FillAutoDropDown raises this after the query result becomes the data source and before the
    ''' row count and popup sizing are set.
    ''' </summary>
    Public Event AutoDropDownFilled(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Overridable ReadOnly Property IsEditor As Boolean
        Get
            Return True
        End Get
    End Property

    Private m_controlGroupController As ucControlGroupController
    <ParenthesizePropertyName(True)> _
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' When the controller changes, the control leaves the old group before joining the new
            ' one. Assigning the same controller again touches neither group.
            If value IsNot m_controlGroupController Then
                If m_controlGroupController IsNot Nothing Then m_controlGroupController.Remove(Me)
                If value IsNot Nothing Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    'UcConstantsInterface implementation
    Private m_constantsController As UcBaseConstantsController
    <ParenthesizePropertyName(True)> _
    Public Property ConstantsController As UcBaseConstantsController Implements UcConstantsInterface.ConstantsController
        Get
            Return m_constantsController
        End Get
        Set(ByVal value As UcBaseConstantsController)
            m_constantsController = value
        End Set
    End Property
    Private m_constantsTable As String
    <ParenthesizePropertyName(True)> _
    Public Property ConstantsTable As String Implements UcConstantsInterface.ConstantsTable
        Get
            Return m_constantsTable
        End Get
        Set(ByVal value As String)
            m_constantsTable = value
        End Set
    End Property
    Private m_constantsColumn As String
    <ParenthesizePropertyName(True)> _
    Public Property ConstantsColumn As String Implements UcConstantsInterface.ConstantsColumn
        Get
            Return m_constantsColumn
        End Get
        Set(ByVal value As String)
            m_constantsColumn = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the data source only when it is a DataTable, as after an auto-link fill. A TextItems
    ''' string array or any other source yields Nothing.
    ''' </summary>
    Public ReadOnly Property DataTable As DataTable
        Get
            If Me.Properties.DataSource Is Nothing Then Return Nothing
            If Not TypeOf Me.Properties.DataSource Is DataTable Then Return Nothing
            Return CType(Me.Properties.DataSource, DataTable)
        End Get
    End Property

    Private m_labelMode As Boolean
    Private m_labelFont As Font
    <ParenthesizePropertyName(True), _
    DefaultValue(GetType(Boolean), "false"), _
    Browsable(False)> _
    Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
        Get
            Return m_labelMode
        End Get
        Set(ByVal value As Boolean)
            ' The early exit stops a repeated True from overwriting the saved originals with the
            ' label styling.
            If m_labelMode = value Then Exit Property
            m_labelMode = value

            Me.SuspendLayout()
            If m_labelMode Then
                ' Originals are saved before the label styling is applied, so leaving label mode
                ' can restore the border, tab stop, first button visibility and null text.
                m_labelMode_BorderStyle = Me.Properties.BorderStyle
                m_labelMode_TabStop = Me.TabStop
                ' Only the first button's visibility is saved and hidden. With no buttons this is
                ' skipped, and leaving label mode then leaves buttons untouched.
                If Me.Properties.Buttons IsNot Nothing AndAlso Me.Properties.Buttons.Count > 0 Then
                    m_labelMode_ButtonVisible = Me.Properties.Buttons(0).Visible
                End If
                m_labelMode_NullText = Me.Properties.NullText

                Me.Properties.BorderStyle = BorderStyles.NoBorder
                Me.Properties.AppearanceReadOnly.BorderColor = Color.Transparent
                Me.Properties.AppearanceReadOnly.Options.UseBorderColor = True
                ' Each switch into label mode creates a bold copy of the read-only font. The copy
                ' is kept in m_labelFont so leaving label mode can dispose it.
                m_labelFont = New Font(Me.Properties.AppearanceReadOnly.Font, FontStyle.Bold)
                Me.Properties.AppearanceReadOnly.Font = m_labelFont
                Me.BackColor = Color.Transparent
                Me.Properties.ReadOnly = True
                Me.Properties.AppearanceFocused.Options.UseBackColor = False
                Me.TabStop = False
                If Me.Properties.Buttons IsNot Nothing AndAlso Me.Properties.Buttons.Count > 0 Then
                    Me.Properties.Buttons(0).Visible = False
                End If
                ' Null text is blanked so an empty label shows nothing instead of the selection
                ' prompt.
                Me.Properties.NullText = ""
            Else
                Me.Properties.ReadOnly = False
                ' Assigning an empty appearance clears everything on AppearanceReadOnly, including
                ' settings made before label mode, because those were never saved.
                Me.Properties.AppearanceReadOnly.Assign(New AppearanceObject(AppearanceDefault.Empty))
                If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
                Me.Properties.BorderStyle = m_labelMode_BorderStyle
                ' Focused back colour is switched on again only if the focused appearance has a
                ' non-empty back colour.
                Me.Properties.AppearanceFocused.Options.UseBackColor = Me.Properties.AppearanceFocused.BackColor <> Nothing
                Me.TabStop = m_labelMode_TabStop
                If Me.Properties.Buttons IsNot Nothing AndAlso Me.Properties.Buttons.Count > 0 Then
                    Me.Properties.Buttons(0).Visible = m_labelMode_ButtonVisible
                End If
                Me.BackColor = Color.Empty
                Me.Properties.NullText = m_labelMode_NullText
            End If
            Me.ResumeLayout()
        End Set
    End Property
    ''' <summary>
    ''' These hold values saved on entering label mode and restored on leaving it. They only carry
    ''' meaning after LabelMode has been set to True at least once.
    ''' </summary>
    Private m_labelMode_BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
    Private m_labelMode_TabStop As Boolean
    Private m_labelMode_ButtonVisible As Boolean
    Private m_labelMode_NullText As String

    ''' <summary>
    ''' FillAutoDropDown queries the database only when all four DropDownLink strings are non-empty
    ''' and DropDownUseAutoLink is True.
    ''' </summary>
    Private m_dropDownLinkValueField As String
    <ParenthesizePropertyName(True)> _
    Public Property DropDownLinkValueField As String
        Get
            Return m_dropDownLinkValueField
        End Get
        Set(ByVal value As String)
            m_dropDownLinkValueField = value
        End Set
    End Property
    Private m_dropDownLinkKeyField As String
    <ParenthesizePropertyName(True)> _
    Public Property DropDownLinkKeyField As String
        Get
            Return m_dropDownLinkKeyField
        End Get
        Set(ByVal value As String)
            m_dropDownLinkKeyField = value
        End Set
    End Property
    Private m_dropDownLinkTable As String
    <ParenthesizePropertyName(True)> _
    Public Property DropDownLinkTable As String
        Get
            Return m_dropDownLinkTable
        End Get
        Set(ByVal value As String)
            m_dropDownLinkTable = value
        End Set
    End Property
    Private m_dropDownLinkConnectionString As String
    <ParenthesizePropertyName(True)> _
    Public Property DropDownLinkConnectionString As String
        Get
            Return m_dropDownLinkConnectionString
        End Get
        Set(ByVal value As String)
            m_dropDownLinkConnectionString = value
        End Set
    End Property
    Private m_dropDownUseAutoLink As Boolean
    <ParenthesizePropertyName(True), DefaultValue(GetType(Boolean), "True")> _
    Public Property DropDownUseAutoLink As Boolean
        Get
            Return m_dropDownUseAutoLink
        End Get
        Set(ByVal value As Boolean)
            m_dropDownUseAutoLink = value
        End Set
    End Property
    Private m_dropDownLinkDataSource As Object
    <ParenthesizePropertyName(True)> _
    Public Property DropDownLinkDataSource As Object
        Get
            Return m_dropDownLinkDataSource
        End Get
        Set(ByVal value As Object)
            m_dropDownLinkDataSource = value
        End Set
    End Property

    <ParenthesizePropertyName(True), DefaultValue(GetType(Boolean), C_Mandatory)> _
    Public Property MandatoryField As Boolean
        Get
            Return m_mandatoryField
        End Get
        Set(ByVal value As Boolean)
            ' A mandatory field gets a blue simple border. Clearing the flag resets the border
            ' colour and switches to the Office2003 style rather than restoring an earlier style.
            m_mandatoryField = value
            If m_mandatoryField Then
                Me.Properties.Appearance.BorderColor = Color.Blue
                Me.Properties.BorderStyle = BorderStyles.Simple
            Else
                Me.Properties.Appearance.BorderColor = Nothing
                Me.Properties.BorderStyle = BorderStyles.Office2003
            End If
        End Set
    End Property

    ' /////////////////////////////////////////////////////////////////////////////
    ' / Collection TextItems
    ' /////////////////////////////////////////////////////////////////////////////
    <Serializable()> _
    Public Class LookUpEditStringCollection
        Inherits StringCollection
        ''' <summary>
        ''' Only this AddRange overload raises the event, so single Add or Insert calls never
        ''' reconfigure the editor.
        ''' </summary>
        Public Event RangeAdded(ByRef value() As String)
        Public Overloads Sub AddRange(ByVal value() As String)
            MyBase.AddRange(value)
            RaiseEvent RangeAdded(value)
        End Sub
    End Class
    Private WithEvents m_textItems As LookUpEditStringCollection
    ''' <summary>
    ''' Content serialization makes the designer persist the string items themselves rather than the
    ''' collection reference.
    ''' </summary>
    <Editor("System.Windows.Forms.Design.StringCollectionEditor, System.Design", "System.Drawing.Design.UITypeEditor, System.Drawing"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TextItems As LookUpEditStringCollection
        Get
            Return m_textItems
        End Get
    End Property
    Private Sub m_textItems_RangeAdded(ByRef value() As String) Handles m_textItems.RangeAdded
        ' At design time, or with a null or empty array, nothing changes. Otherwise the popup
        ' shows every item without header, footer or columns, the array becomes the data source,
        ' and the first string becomes the default. For example {"A","B","C"} gives three rows and
        ' default "A"; the default reaches EditValue only if EditValue is still Nothing.
        If Not DesignMode AndAlso Not value Is Nothing AndAlso value.Count > 0 Then
            Me.Properties.DropDownRows = value.Count
            Me.Properties.ShowFooter = False
            Me.Properties.ShowHeader = False
            Me.Properties.Columns.Clear()
            Me.Properties.DataSource = value
            DefaultValue = value(0)
        End If
    End Sub

    ''' <summary>
    ''' The property is redeclared only to attach the DefaultValue attribute matching the value set
    ''' in the constructor.
    ''' </summary>
    <DefaultValue(GetType(Boolean), C_EnterMoveNextControl)> _
    Public Overloads Property EnterMoveNextControl As Boolean
        Get
            Return MyBase.EnterMoveNextControl
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnterMoveNextControl = value
        End Set
    End Property

    ''' <summary>
    ''' Size is shadowed only to attach the 100 by 22 default, so the designer treats that size as
    ''' unchanged.
    ''' </summary>
    <DefaultValue(GetType(System.Drawing.Size), C_DefaultSize)> _
    Public Shadows Property Size As Size
        Get
            Return MyBase.Size
        End Get
        Set(value As Size)
            MyBase.Size = value
        End Set
    End Property

    <DefaultValue(GetType(Size), C_DefaultMinimumSize)> _
    Public Overloads Property MinimumSize As Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set(ByVal value As Size)
            MyBase.MinimumSize = value
        End Set
    End Property

    <DefaultValue(GetType(Padding), C_DefaultMargin)> _
    Public Overloads Property Margin() As Padding
        Get
            Return MyBase.Margin
        End Get
        Set(ByVal value As Padding)
            MyBase.Margin = value
        End Set
    End Property

    Private m_defaultValue As Object
    Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
        Get
            Return m_defaultValue
        End Get
        Set(ByVal value As Object)
            ' A new default fills EditValue only while the editor is empty, so an existing
            ' selection is never replaced.
            m_defaultValue = value
            If Me.EditValue Is Nothing Then
                Me.EditValue = value
            End If
        End Set
    End Property

    Private Sub LookUpEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Me.CustomDisplayText
        ' Blank display text is replaced with NullText, so the prompt appears even for a value
        ' that renders as empty. In label mode NullText is blank, so the label stays empty.
        If e.DisplayText = "" Then
            e.DisplayText = Me.Properties.NullText
        End If
    End Sub

    Private Sub ctrlEditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EditValueChanged
        ' In the designer, every value picked also becomes the default.
        If DesignMode Then
            DefaultValue = Me.EditValue
        End If
    End Sub

    Private Sub Control_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        ' The constants setup runs before the auto-fill. Both run at handle creation, so link
        ' properties assigned after construction, including designer-set ones, are already in
        ' place.
        If m_constantsController IsNot Nothing Then
            m_constantsController.SetupControl(Me)
        End If
        FillAutoDropDown()

    End Sub

    Private Sub FillAutoDropDown()
        If Not GlobalFunctions.IsDesignMode Then
            ' If any link setting is missing, the editor keeps whatever data source it already has
            ' and no popup settings change.
            If m_dropDownUseAutoLink AndAlso m_dropDownLinkConnectionString <> "" AndAlso m_dropDownLinkKeyField <> "" AndAlso m_dropDownLinkTable <> "" AndAlso m_dropDownLinkValueField <> "" Then
                Me.Properties.DisplayMember = m_dropDownLinkValueField
                Me.Properties.ValueMember = m_dropDownLinkKeyField
                Me.Properties.Columns.Clear()
                Me.Properties.Columns.Add(New LookUpColumnInfo(m_dropDownLinkKeyField, "Waarde"))
                Me.Properties.Columns.Add(New LookUpColumnInfo(m_dropDownLinkValueField, "Omschrijving"))
                ' The query selects the key, then the value, from the table, ordered by key. Field
                ' and table names are inserted exactly as stored.
                Dim sqlCommand = New Prinevia.QuickORM.ExtSqlCommand("SELECT " & m_dropDownLinkKeyField & ", " & m_dropDownLinkValueField & " FROM " & m_dropDownLinkTable & " ORDER BY " & m_dropDownLinkKeyField, False, m_dropDownLinkConnectionString)
                Dim dt As DataTable = sqlCommand.GetDataTable
                ' If no table comes back, the previous data source stays and the event is not
                ' raised, but the popup settings below are still applied.
                If dt IsNot Nothing Then
                    Me.Properties.DataSource = dt
                    RaiseEvent AutoDropDownFilled(Me, EventArgs.Empty)
                    ' Visible rows are capped at 15: a table of 8 rows shows 8, and a table of 40
                    ' shows 15 with scrolling.
                    If dt.Rows.Count < 15 Then
                        Me.Properties.DropDownRows = dt.Rows.Count
                    Else
                        Me.Properties.DropDownRows = 15
                    End If
                End If
                ' BestFit is called last so it measures the newly set columns and data, with as
                ' many rows as will be visible.
                Me.Properties.BestFitRowCount = Me.Properties.DropDownRows
                Me.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
                Me.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Shortcut.None)
                Me.Properties.ShowHeader = True
                Me.Properties.ShowLines = True
                Me.Properties.PopupWidth = 20
                Me.Properties.BestFit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Re-runs the query so the list reflects the table's current contents. The fill clears the
    ''' columns first, so repeated calls do not duplicate them.
    ''' </summary>
    Public Sub DropDownRefresh()
        FillAutoDropDown()
    End Sub


    ''' <summary>
    ''' Fields are initialised before the size, margin and other base properties are set. Each
    ''' default string must parse as integers, or construction throws.
    ''' </summary>
    Public Sub New()
        m_controlGroupController = Nothing
        m_constantsController = Nothing
        m_constantsTable = ""
        m_constantsColumn = ""
        m_labelMode = False
        m_dropDownLinkValueField = ""
        m_dropDownLinkKeyField = ""
        m_dropDownLinkTable = ""
        m_dropDownLinkConnectionString = ""
        m_dropDownUseAutoLink = True
        m_textItems = New LookUpEditStringCollection
        Me.Size = New Size(CInt(C_DefaultSize.Split(","c)(0)), CInt(C_DefaultSize.Split(","c)(1)))
        Me.MinimumSize = New Size(CInt(C_DefaultMinimumSize.Split(","c)(0)), CInt(C_DefaultMinimumSize.Split(","c)(1)))
        Me.Margin = New Padding(CInt(C_DefaultMargin.Split(","c)(0)), CInt(C_DefaultMargin.Split(","c)(1)), CInt(C_DefaultMargin.Split(","c)(2)), CInt(C_DefaultMargin.Split(","c)(3)))
        Me.Properties.AllowFocused = False
        Me.Properties.NullText = "Maak een keuze..."
        Me.EnterMoveNextControl = CBool(C_EnterMoveNextControl)
    End Sub

    ''' <summary>
    ''' Restores the default value and clears any error text left by a failed mandatory check.
    ''' </summary>
    Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
        Me.EditValue = DefaultValue
        Me.ErrorText = String.Empty
    End Sub

    Private Sub Me_InvalidValue(ByVal sender As Object, ByVal e As InvalidValueExceptionEventArgs) Handles Me.InvalidValue
        ' For an optional field, a Nothing or DBNull value is accepted silently instead of raising
        ' the invalid-value error. Mandatory fields keep the base behaviour.
        If Not MandatoryField Then

            If e.Value Is Nothing OrElse System.DBNull.Value.Equals(e.Value) Then
                e.ExceptionMode = ExceptionMode.Ignore
            End If
        End If
    End Sub

    Private Sub LookUpEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Delete resets an optional field to DefaultValue, which is Nothing if no default was ever
        ' set. Mandatory fields ignore the key here.
        If e.KeyCode = Keys.Delete Then
            If Not MandatoryField Then
                Me.EditValue = DefaultValue
            End If
        End If
    End Sub

    Protected Overrides Sub OnValidatingCore(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Only selectable controls are checked, so a disabled or hidden editor never blocks a
        ' focus change.
        If Me.CanSelect Then
            If Me.MandatoryField Then
                ' Cancelling keeps focus in the editor and sets ErrorText, which SetDefault later
                ' clears. The base call below still runs either way.
                If Me.EditValue Is Nothing OrElse System.DBNull.Value.Equals(Me.EditValue) Then
                    e.Cancel = True
                    Me.ErrorText = "Dit is een verplicht veld."
                End If
            End If
        End If
        MyBase.OnValidatingCore(e)
    End Sub

    'UcBindingInterface implementation
    <ParenthesizePropertyName(True)> _
    Public Property BindingField() As String Implements UcBindingInterface.BindingField
    ''' <summary>
    ''' EditValue is named as the bound property, so bound data receives the selected key (or the
    ''' chosen string for TextItems) rather than the display text.
    ''' </summary>
    Public ReadOnly Property BindingProperty() As String Implements UcBindingInterface.BindingProperty
        Get
            Return "EditValue"
        End Get
    End Property
    <ParenthesizePropertyName(True)> _
    Public Property BindingSource() As BindingSource Implements UcBindingInterface.BindingSource
    Public Overrides Function ToString() As String
        Return String.Format("LookUpEdit [Name : {0}]", Me.Name)
    End Function

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        ' The function-keys manager is notified before the base handler raises GotFocus.
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
End Class
End Namespace

' A button edit that stores a database key in KeyValue while showing the matching text from
' another table. Setting KeyValue queries DbComponent for ValueField where KeyField equals the key
' and puts the result into EditValue. After validation, the reverse query turns the typed
' EditValue back into a key. Clicking the button raises SearchValues, then validates and moves
' focus on. Validating rejects a mandatory field with no key and any non-empty value that matches
' no row. The control also has a label mode that saves and restores its editor settings, plus
' group membership, mandatory-field styling and a default value.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Namespace EasyControls
<ToolboxItem(True)> _
<ToolboxBitmap(GetType(DevExpress.XtraEditors.ButtonEdit))> _
Public Class KeyValueSearchEdit
    Inherits ButtonEdit
    Implements INotifyPropertyChanged
    Implements UcLabelModeInterface
    Implements UcDefaultInterface

#Region " Public Constructors "

    ''' <summary>
    ''' EnterMoveNextControl makes the Enter key move focus to the next control.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        NullText = "Zoek de gewenste waarde..."
        m_controlGroupController = Nothing
        m_mandatoryField = False
        m_labelMode = False

        Me.EnterMoveNextControl = True

    End Sub

#End Region

#Region " Private Constants and Properties "

    ''' <summary>
    ''' The key last assigned. EditValue holds the looked-up text derived from it, not the key
    ''' itself.
    ''' </summary>
    Private _keyValue As Object

    Private _TableName As String
    Private _KeyField As String
    Private _ValueField As String
    Private _DbComponent As DbComponent
    Private _NullText As String
    Private _MandatoryDisplayText As String
    Private _ErrorDisplayText As String


#End Region

#Region " Public Properties "

    ''' <summary>
    ''' ID-waarde die achter deze control geplaatst wordt (in de database).
    ''' <para>
    ''' De onderliggende control wordt getoond op basis van de waarde van KeyValue, tenzij deze IsDesignMode is. In dat geval wordt de waarde van NullText getoond.
    ''' </para>
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property KeyValue As Object
        Get
            Return _keyValue
        End Get
        Set(Value As Object)
            ' The key is stored first, then EditValue is derived from it with a query, and only
            ' then is PropertyChanged raised, so listeners see both values already updated.
            _keyValue = Value

            Me.SetEditValueFromKeyValue(Value)

            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("KeyValue"))

        End Set
    End Property

    ''' <summary>
    ''' Naam van de tabel waarin de KeyValue opgezocht wordt.
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property TableName As String
        Get
            Return _TableName
        End Get
        Set(Value As String)
            _TableName = Value
        End Set
    End Property

    ''' <summary>
    ''' Id van de link naar waarden in de andere tabel.
    ''' <para>
    ''' Deze id wordt opgeslagen in de KeyValue van deze control.
    ''' </para>
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property KeyField As String
        Get
            Return _KeyField
        End Get
        Set(Value As String)
            _KeyField = Value
        End Set
    End Property

    ''' <summary>
    ''' Naam van de value in de andere tabel.
    ''' <para>
    ''' Deze waarde wordt geladen achter deze control.
    ''' </para>
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property ValueField As String
        Get
            Return _ValueField
        End Get
        Set(Value As String)
            _ValueField = Value
        End Set
    End Property

    ''' <summary>
    ''' Database waarin de KeyValue opgezocht moet worden.
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property DbComponent As DbComponent
        Get
            Return _DbComponent
        End Get
        Set(Value As DbComponent)
            _DbComponent = Value
        End Set
    End Property

    ''' <summary>
    ''' Text die getoond wordt als de KeyValue niet gevonden is, of null is.
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property NullText As String
        Get
            Return _NullText
        End Get
        Set(Value As String)
            _NullText = Value
        End Set
    End Property

    ''' <summary>
    ''' Tekst die getoond wordt als het veld verplicht is en niet ingevuld is.
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property MandatoryDisplayText As String
        Get
            Return _MandatoryDisplayText
        End Get
        Set(Value As String)
            _MandatoryDisplayText = Value
        End Set
    End Property

    ''' <summary>
    ''' Tekst die getoond wordt als de waarde niet goed is.
    ''' </summary>
    <ParenthesizePropertyName(True)> _
    Public Property ErrorDisplayText As String
        Get
            Return _ErrorDisplayText
        End Get
        Set(Value As String)
            _ErrorDisplayText = Value
        End Set
    End Property

#End Region

#Region " Public Events "

    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Public Event SearchValues As SearchValuesEventHandler

    Public ReadOnly Overridable Property IsEditor As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

#Region " Public Methods "

#End Region

#Region " Private Methods "

    Private Sub KeyValueSearchEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Me.ButtonClick
        DoSearch()
    End Sub

    ''' <summary>
    ''' The shown text is recomputed from KeyValue with a database query each time this event fires.
    ''' EditValue is not used here.
    ''' </summary>
    Private Sub KeyValueSearchEdit_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles Me.CustomDisplayText
        e.DisplayText = GetDisplayText()
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry means the user's typing replaces the current value.
    ''' </summary>
    Private Sub KeyValueSearchEdit_Enter(sender As Object, e As System.EventArgs) Handles Me.Enter
        Me.SelectAll()
    End Sub

    ''' <summary>
    ''' Runs only after Validating has accepted the value. The key found for the typed text is
    ''' assigned through the KeyValue property, which queries EditValue again from that key.
    ''' </summary>
    Private Sub KeyValueSearchEdit_Validated(sender As Object, e As System.EventArgs) Handles Me.Validated
        SetKeyValueFromEditValue()

        ' Zorgen dat de textuele waarde wordt bijgewerkt zodat die in de control kan worden weergegeven.
        Me.UpdateDisplayText()
    End Sub

    ''' <summary>
    ''' SearchValues handlers run synchronously before validation. SelectNextControl is called only
    ''' when DoValidate, which raises Validating, succeeds. It moves forward among tab stops,
    ''' includes nested controls and wraps around.
    ''' </summary>
    Public Sub DoSearch()
        RaiseEvent SearchValues(Me, EventArgs.Empty)

        If Me.DoValidate() Then
            Me.TopLevelControl.SelectNextControl(Me, True, True, True, True)
        End If
    End Sub


    ''' <summary>
    ''' In design mode no query runs. At run time, NullText is returned when no value is found for
    ''' the key.
    ''' </summary>
    Private Function GetDisplayText() As String
        If Me.IsDesignMode Then
            Return NullText
        Else
            Dim value As Object = GetEditValueFromKeyValue(KeyValue)
            If value Is Nothing Then
                Return NullText
            Else
                Return value.ToString()
            End If
        End If
    End Function

    Private Function GetEditValueFromKeyValue(keyValue As Object) As Object
        Dim sqlStatement As String = String.Format("select {0} from {1} where {2} = @p0", ValueField, TableName, KeyField)

        If DbComponent IsNot Nothing AndAlso keyValue IsNot Nothing Then

            If TypeOf (keyValue) Is Integer Then
                Dim dataRow As DataRow = DbComponent.GetFirstDataRow(sqlStatement, CType(keyValue, Integer))
                If dataRow IsNot Nothing Then
                    Return dataRow(0)
                End If
            End If

            If TypeOf (keyValue) Is String Then
                Dim dataRow As DataRow = DbComponent.GetFirstDataRow(sqlStatement, CType(keyValue, String))
                If dataRow IsNot Nothing Then
                    Return dataRow(0)
                End If
            End If

            If TypeOf (keyValue) Is Guid Then
                Dim dataRow As DataRow = DbComponent.GetFirstDataRow(sqlStatement, CType(keyValue, Guid))
                If dataRow IsNot Nothing Then
                    Return dataRow(0)
                End If
            End If

        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' The reverse lookup: it finds KeyField from the row whose ValueField equals the edit value.
    ''' If several rows share that value, the key from the first row returned is used. A missing
    ''' DbComponent, a Nothing value or an unsupported type gives Nothing.
    ''' </summary>
    Private Function GetKeyValueFromEditValue(editValue As Object) As Object
        Dim sqlStatement As String = String.Format("select {0} from {1} where {2} = @p0", KeyField, TableName, ValueField)

        If DbComponent IsNot Nothing AndAlso editValue IsNot Nothing Then

            If TypeOf (editValue) Is Integer Then
                Dim dataRow As DataRow = DbComponent.GetFirstDataRow(sqlStatement, CType(editValue, Integer))
                If dataRow IsNot Nothing Then
                    Return dataRow(0)
                End If
            End If

            If TypeOf (editValue) Is String Then
                Dim dataRow As DataRow = DbComponent.GetFirstDataRow(sqlStatement, CType(editValue, String))
                If dataRow IsNot Nothing Then
                    Return dataRow(0)
                End If
            End If

            If TypeOf (editValue) Is Guid Then
                Dim dataRow As DataRow = DbComponent.GetFirstDataRow(sqlStatement, CType(editValue, Guid))
                If dataRow IsNot Nothing Then
                    Return dataRow(0)
                End If
            End If

        End If

        Return Nothing
    End Function

    Private Sub SetEditValueFromKeyValue(keyValue As Object)

        If keyValue IsNot Nothing Then
            ' Each call writes a trace line, including calls with a Nothing key.
            Trace.WriteLine("KeyValueSearchEdit.SetEditValueFromKeyValue : " & keyValue.ToString())
        Else
            Trace.WriteLine("KeyValueSearchEdit.SetEditValueFromKeyValue : Nothing")
        End If


        Me.EditValue = GetEditValueFromKeyValue(keyValue)

    End Sub

    Private Sub SetKeyValueFromEditValue()
        ' The key is assigned through the property, not the field, so EditValue is derived again
        ' and PropertyChanged is raised.
        Me.KeyValue = GetKeyValueFromEditValue(Me.EditValue)
    End Sub

#End Region

#Region " Protected Methods "

#End Region

#Region " UcLabelModeInterface "

    Private m_labelMode As Boolean
    Private m_labelFont As Font

    ''' <summary>
    ''' These f-fields hold the editor settings captured when label mode is entered, and they are
    ''' written back when label mode is left.
    ''' </summary>
    Private fBorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
    Private fTabStop As Boolean
    Private fButtonVisible As Boolean
    Private fNullText As String
    Private fTextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles


    ''' <summary>
    ''' De KeyValueSearchEdit presenteert zich als een label
    ''' </summary>
    <Browsable(False), _
     ParenthesizePropertyName(True), _
     DefaultValue(GetType(Boolean), "false")> _
    Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
        Get
            Return m_labelMode
        End Get
        Set(Value As Boolean)
            ' Design-time assignments are ignored, so label mode stays off in the designer. The
            ' change check below also stops a second True from overwriting the saved settings with
            ' label-mode settings.
            If Me.IsDesignMode Then Exit Property
            If m_labelMode <> Value Then
                m_labelMode = Value

                Me.SuspendLayout()

                If m_labelMode Then
                    ' Huidige instellingen bewaren om ze later terug te zetten.
                    Me.fBorderStyle = Me.Properties.BorderStyle
                    Me.fTabStop = Me.TabStop
                    ' This needs at least one button in Properties.Buttons, here and again when
                    ' the mode is restored.
                    Me.fButtonVisible = Me.Properties.Buttons(0).Visible
                    Me.fNullText = NullText
                    Me.fTextEditStyle = Me.Properties.TextEditStyle

                    Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
                    Me.Properties.AppearanceReadOnly.BorderColor = Color.Transparent
                    Me.Properties.AppearanceReadOnly.Options.UseBorderColor = True
                    ' A new bold font is created each time label mode is entered, and it is
                    ' disposed when label mode is left.
                    m_labelFont = New Font(Me.Properties.AppearanceReadOnly.Font, FontStyle.Bold)
                    Me.Properties.AppearanceReadOnly.Font = m_labelFont
                    Me.BackColor = Color.Transparent
                    Me.Properties.ReadOnly = True
                    Me.Properties.AppearanceFocused.Options.UseBackColor = False

                    Me.TabStop = False

                    Me.NullText = ""

                    Me.Properties.Buttons(0).Visible = False

                    ' HideTextEditor, together with a hidden button, no tab stop and read-only,
                    ' makes the control draw its text like a label.
                    Me.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                Else
                    Me.Properties.ReadOnly = False
                    ' The read-only appearance is reset to an empty appearance rather than
                    ' restored. The transparent border and bold font set on entry are dropped
                    ' before the font is disposed.
                    Me.Properties.AppearanceReadOnly.Assign(New DevExpress.Utils.AppearanceObject(DevExpress.Utils.AppearanceDefault.Empty))
                    If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
                    Me.Properties.BorderStyle = Me.fBorderStyle
                    ' Focused back colour is re-enabled only when a focused BackColor is actually
                    ' set, that is, when it is not Color.Empty.
                    Me.Properties.AppearanceFocused.Options.UseBackColor = Me.Properties.AppearanceFocused.BackColor <> Nothing

                    Me.TabStop = Me.fTabStop

                    Me.NullText = Me.fNullText

                    Me.Properties.Buttons(0).Visible = Me.fButtonVisible

                    Me.Properties.TextEditStyle = Me.fTextEditStyle

                    ' Nothing sets BackColor to Color.Empty, so the control falls back to its
                    ' default or inherited colour.
                    Me.BackColor = Nothing
                End If

                Me.ResumeLayout()

            End If
        End Set
    End Property


#End Region

#Region " UcControlGroupInterface "

    Private m_controlGroupController As ucControlGroupController

    <ParenthesizePropertyName(True)> _
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(Value As ucControlGroupController)
            ' Same membership sync as above. The ElseIf means assigning the current group again
            ' changes nothing.
            If Value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            ElseIf Value IsNot m_controlGroupController Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
                Value.Add(Me)
            End If
            m_controlGroupController = Value
        End Set
    End Property

#End Region

#Region " UcMandatoryFieldInterface "

    Private m_mandatoryField As Boolean

    <ParenthesizePropertyName(True), DefaultValue(GetType(Boolean), "False")> _
    Public Property MandatoryField As Boolean
        Get
            Return m_mandatoryField
        End Get
        Set(Value As Boolean)
            m_mandatoryField = Value
            ' A mandatory field gets a simple blue border. Entering label mode saves this
            ' BorderStyle and restores it on exit.
            If m_mandatoryField Then
                Me.Properties.Appearance.BorderColor = System.Drawing.Color.Blue
                Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
            Else
                Me.Properties.Appearance.BorderColor = Nothing
                Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
            End If
        End Set
    End Property

#End Region

#Region " UcMaxLength "

    <ParenthesizePropertyName(True), DefaultValue(GetType(Integer), "0")> _
    Public Property MaxLength As Integer
        Get
            ' Passes straight through to Properties.MaxLength, where 0 means no limit.
            Return Me.Properties.MaxLength
        End Get
        Set(value As Integer)
            Me.Properties.MaxLength = value
        End Set
    End Property

#End Region

#Region " INotifyPropertyChanged "

#End Region

#Region " Delegates "

    Public Delegate Sub SearchValuesEventHandler(sender As Object, e As System.EventArgs)
#End Region

#Region " UcDefaultInterface "

    ''' <summary>
    ''' FieldDefaultValue
    ''' </summary>
    Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue

    ''' <summary>
    ''' Method SetDefault: Waarde van deze control op de DefaultValue zetten
    ''' </summary>
    Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
        ' The default is written to EditValue, not KeyValue. The key changes only when Validated
        ' converts the text.
        Me.EditValue = Me.DefaultValue

        If Me.EditValue Is Nothing Then
            KillOldEditValue()
        End If
    End Sub

    Private fOldEditValue As Object

    Public Sub KillOldEditValue()
        fOldEditValue = Nothing
    End Sub

#End Region

    Private Sub KeyValueSearchEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' The key is looked up from the current text. The mandatory check runs only when CanSelect
        ' is True, so a hidden or disabled control is never rejected as empty.
        Dim keyValue As Object = GetKeyValueFromEditValue(Me.EditValue)

        If Me.CanSelect Then
            If Me.MandatoryField AndAlso keyValue Is Nothing Then
                e.Cancel = True
                If String.IsNullOrEmpty(Me.MandatoryDisplayText) Then
                    ' The built-in message is used when MandatoryDisplayText is empty. Setting
                    ' ErrorText shows the editor's error indicator.
                    ErrorText = "Dit is een verplicht veld."
                Else
                    ErrorText = Me.MandatoryDisplayText
                End If
            End If
        End If

        ' An EditValue that is not Nothing but matches no row is rejected even on an optional
        ' field. A Nothing or empty EditValue on an optional field passes.
        If (Not e.Cancel AndAlso keyValue Is Nothing) AndAlso Me.EditValue IsNot Nothing AndAlso Not (TypeOf Me.EditValue Is String AndAlso CStr(Me.EditValue) = "") Then
            ' The built-in invalid-value message is used when ErrorDisplayText is empty.
            If String.IsNullOrEmpty(Me.ErrorDisplayText) Then
                Me.ErrorText = "Ongeldige waarde."
            Else
                Me.ErrorText = Me.ErrorDisplayText
            End If
            e.Cancel = True
        End If
    End Sub

    Protected Overrides Sub OnGotFocus(e As System.EventArgs)
        ' FunctionKeysManager is notified before MyBase.OnGotFocus, so it sees the focus change
        ' before any GotFocus handlers run.
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

End Class
End Namespace

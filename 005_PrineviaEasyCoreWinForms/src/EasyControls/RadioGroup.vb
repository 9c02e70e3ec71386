' Extends the DevExpress radio group with the same group, default-value and label-mode behaviour
' as the other EasyControls editors, plus binding through EditValue and an option to hide the
' focused highlight. The constructor records the focused appearance before anything changes it, so
' NoSelectionHighlite can restore those values later, and then turns AllowFocused off. LabelMode
' saves border style and tab stop when switched on and restores them when switched off. A value
' chosen in the designer becomes DefaultValue, which SetDefault writes back to EditValue.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing

Namespace EasyControls
    ''' <summary>
    ''' Overridden and extended DevExpress.XtraEditors.RadioGroup
    ''' </summary>
    ''' <remarks></remarks>
    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.RadioGroup))>
    Public Class RadioGroup
        Inherits DevExpress.XtraEditors.RadioGroup
        Implements UcDefaultInterface, UcBindingInterface, UcLabelModeInterface

        ''' <summary>
        ''' Focused back colour and its use flag as they were at construction; NoSelectionHighlite
        ''' puts these back when turned off.
        ''' </summary>
        Private m_defaultSelectionBackColor As System.Drawing.Color
        Private m_defaultUseSelectionBackColor As Boolean
        ''' <summary>
        ''' The DefaultValue attributes on MinimumSize and Margin repeat these strings literally
        ''' rather than naming the constants, so the two must be changed together.
        ''' </summary>
        Private Const C_DefaultMinimumSize As String = "0,24"
        Private Const C_DefaultMargin As String = "3,1,3,1"

        Private m_controlGroupController As ucControlGroupController = Nothing
        Private m_labelMode As Boolean = False
        ''' <summary>
        ''' Bold font created when label mode turns on and disposed when it turns off.
        ''' </summary>
        Private m_labelFont As Font

#Region "Component Interfaces"

        Public Overridable ReadOnly Property IsEditor As Boolean
            Get
                Return True
            End Get
        End Property

        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController As ucControlGroupController
            Get
                Return m_controlGroupController
            End Get
            Set(ByVal value As ucControlGroupController)
                ' Nothing removes the control from its current group; a different controller gets
                ' Add(Me) after the old one gets Remove(Me), and reassigning the same one changes
                ' nothing.
                If (value Is Nothing) Then
                    If (m_controlGroupController IsNot Nothing) Then m_controlGroupController.Remove(Me)
                Else
                    If (m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value) Then m_controlGroupController.Remove(Me)
                    If (m_controlGroupController IsNot value) Then value.Add(Me)
                End If
                m_controlGroupController = value
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <Browsable(False)>
        <DefaultValue(GetType(Boolean), "false")>
        Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
            Get
                Return m_labelMode
            End Get
            Set(value As Boolean)
                ' Acts only on a real change, so the Else branch runs only after label mode was on
                ' and amBorderStyle and amTabStop hold the values saved then; scroll bars are not
                ' touched here.
                If (m_labelMode <> value) Then
                    m_labelMode = value
                    'LabelMode: geen kaderlijn, geen background-color, font-style = bold, met option tabstop=false
                    '.BorderColor = Transparant, UseBrderColor = True

                    Me.SuspendLayout()
                    If m_labelMode Then
                        amBorderStyle = Me.Properties.BorderStyle
                        amTabStop = Me.TabStop

                        Me.Properties.BorderStyle = BorderStyles.Simple
                        Me.Properties.AppearanceReadOnly.BorderColor = Color.Transparent
                        Me.Properties.AppearanceReadOnly.Options.UseBorderColor = True
                        ' Derived from the current read-only font, since the read-only appearance
                        ' is what shows once ReadOnly is set below.
                        m_labelFont = New System.Drawing.Font(Me.Properties.AppearanceReadOnly.Font, FontStyle.Bold)
                        Me.Properties.AppearanceReadOnly.Font = m_labelFont
                        Me.BackColor = Color.Transparent
                        Me.Properties.ReadOnly = True
                        ' Turning off the focused back colour overrides a NoSelectionHighlite
                        ' setting while label mode is on.
                        Me.Properties.AppearanceFocused.Options.UseBackColor = False

                        Me.TabStop = False
                    Else
                        Me.Properties.ReadOnly = False
                        ' Resetting AppearanceReadOnly to an empty appearance drops the
                        ' transparent border and the bold font before that font is disposed.
                        Me.Properties.AppearanceReadOnly.Assign(New AppearanceObject(AppearanceDefault.Empty))
                        If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
                        Me.Properties.BorderStyle = amBorderStyle
                        ' Recomputes the flag from whether a focused back colour is set, instead
                        ' of restoring what NoSelectionHighlite had chosen.
                        Me.Properties.AppearanceFocused.Options.UseBackColor = (Me.Properties.AppearanceFocused.BackColor <> Nothing)
                        Me.TabStop = amTabStop

                        Me.BackColor = Color.Empty
                    End If
                    Me.ResumeLayout()
                End If
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Shadows the base property only to attach a DefaultValue equal to the constructor's
        ''' value, so the designer does not serialize it.
        ''' </summary>
        <DefaultValue(GetType(System.Drawing.Size), "0,24")>
        Overloads Property MinimumSize() As System.Drawing.Size
            Get
                Return MyBase.MinimumSize
            End Get
            Set(ByVal value As System.Drawing.Size)
                MyBase.MinimumSize = value
            End Set
        End Property

        <DefaultValue(GetType(Padding), "3,1,3,1")>
        Overloads Property Margin() As Padding
            Get
                Return MyBase.Margin
            End Get
            Set(value As Padding)
                MyBase.Margin = value
            End Set
        End Property

#Region "UcDefaultInterface implementation"
        Private m_defaultValue As Object

        Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
            Get
                Return m_defaultValue
            End Get
            Set(value As Object)
                m_defaultValue = value
            End Set
        End Property

        Private Sub ctrlEditValueChanged(sender As Object, e As EventArgs) Handles Me.EditValueChanged
            ' In the designer the chosen value becomes the default; run-time changes leave
            ' DefaultValue as it was.
            If DesignMode Then
                DefaultValue = EditValue
            End If
        End Sub
#End Region

#Region "No Selection Highlight"
        Private m_noSelectionHighLite As Boolean = False

        <ParenthesizePropertyName(True)>
        Public Property NoSelectionHighlite As Boolean
            Get
                Return m_noSelectionHighLite
            End Get
            Set(value As Boolean)
                m_noSelectionHighLite = value
                ' The current BackColor is copied into the focused appearance, so a focused group
                ' looks unfocused; it is a snapshot and does not follow later BackColor changes.
                If (value) Then
                    Me.Properties.AppearanceFocused.BackColor = Me.BackColor
                    Me.Properties.AppearanceFocused.Options.UseBackColor = True
                Else
                    ' Restores the values recorded in the constructor, not whatever the focused
                    ' appearance held before the flag was set.
                    Me.Properties.AppearanceFocused.BackColor = m_defaultSelectionBackColor
                    Me.Properties.AppearanceFocused.Options.UseBackColor = m_defaultUseSelectionBackColor
                End If
            End Set
        End Property

#End Region


#Region "Initialisation"

        Public Sub New()
            ' Each constant is split on commas and converted implicitly: "0,24" gives minimum
            ' height 24, and "3,1,3,1" gives margins left 3, top 1, right 3, bottom 1.
            MyBase.MinimumSize = New System.Drawing.Size(C_DefaultMinimumSize.Split(CChar(","))(0), C_DefaultMinimumSize.Split(CChar(","))(1))
            MyBase.Margin = New Padding(C_DefaultMargin.Split(CChar(","))(0), C_DefaultMargin.Split(CChar(","))(1), C_DefaultMargin.Split(CChar(","))(2), C_DefaultMargin.Split(CChar(","))(3))


            ' Recorded before any highlight setting changes the focused appearance, so these are
            ' the control's initial values.
            m_defaultSelectionBackColor = Me.Properties.AppearanceFocused.BackColor
            m_defaultUseSelectionBackColor = Me.Properties.AppearanceFocused.Options.UseBackColor
            Me.Properties.AllowFocused = False
        End Sub

        Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
            ' Writes the design-time value back; ErrorText is left as it is.
            EditValue = DefaultValue
        End Sub


        Protected Overrides Sub OnGotFocus(e As System.EventArgs)
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

#End Region

#Region "UcBindingInterface - Implementation"
        Dim _BindingField As String
        <ParenthesizePropertyName(True)>
        Public Property BindingField() As String Implements UcBindingInterface.BindingField
            Get
                Return _BindingField
            End Get
            Set(ByVal value As String)
                _BindingField = value
            End Set
        End Property

        ''' <summary>
        ''' BindingField and BindingSource are only stored; this class creates no binding from them.
        ''' </summary>
        Dim _BindingSource As BindingSource
        <ParenthesizePropertyName(True)>
        Public Property BindingSource() As BindingSource Implements UcBindingInterface.BindingSource
            Get
                Return _BindingSource
            End Get
            Set(ByVal value As BindingSource)
                _BindingSource = value
            End Set
        End Property

        ''' <summary>
        ''' Fixed name of the property a binding for BindingField targets.
        ''' </summary>
        Public ReadOnly Property BindingProperty() As String Implements UcBindingInterface.BindingProperty
            Get
                Return "EditValue"
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Saved by LabelMode on entry and restored on exit.
        ''' </summary>
        Private amBorderStyle As BorderStyles
        Private amTabStop As Boolean

    End Class

End Namespace

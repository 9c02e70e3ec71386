' Keeps a list of controls and pushes one shared set of Enabled, Visible, TabStop and LabelMode
' values onto all of them. Each property setter marks the settings as changed when the value
' differs, then calls SetAttributes. SetAttributes applies the settings to every listed control
' only while that mark is set, clears it and raises PropertiesChanged. Controls added with Add
' receive the settings only at the next SetAttributes call that finds the mark set.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports System.Reflection

<ToolboxBitmap(GetType(DevExpress.XtraGrid.Blending.XtraGridBlending))>
Public Class ucControlGroupController
	Inherits System.ComponentModel.Component

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New(ByVal container As IContainer)
		' Runs the parameterless constructor of this class so InitializeComponent is called, then
		' registers with the container when one is given.
		MyClass.New()
		If container IsNot Nothing Then
			container.Add(Me)
		End If
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	'Component overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Component Designer
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
	End Sub

	Dim m_controls As New List(Of Control)
    ''' <summary>
    ''' Starts True, so the first SetAttributes call applies the settings even if no property was
    ''' ever assigned.
    ''' </summary>
    Dim m_propertiesChanged As Boolean = True

    Public Event PropertiesChanged(sender As ucControlGroupController)
    Public Event DefaultsSet(sender As ucControlGroupController)

    ''' <summary>
    ''' Default copies each control's own DefaultTabStop property, read by reflection; True and
    ''' False force TabStop to that value.
    ''' </summary>
    Public Enum enumTabStopModes
        [Default]
        [True]
        [False]
    End Enum

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> ReadOnly Property Controls() As List(Of Control)
		Get
            Return m_controls
		End Get
	End Property

    Dim m_visible As Boolean = True
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Property Visible() As Boolean
		Get
			Return m_visible
		End Get
		Set(ByVal value As Boolean)
            ' Assigning the current value does not set the mark, so the following SetAttributes
            ' call does nothing unless an earlier change is still pending.
            If m_visible <> value Then
                m_propertiesChanged = True
            End If
			m_visible = value
            SetAttributes()
		End Set
	End Property

    Dim m_enabled As Boolean = True
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Property Enabled() As Boolean
		Get
			Return m_enabled
		End Get
		Set(ByVal value As Boolean)
            If m_enabled <> value Then
                m_propertiesChanged = True
            End If
			m_enabled = value
            SetAttributes()
		End Set
	End Property

    Dim m_tabstop As enumTabStopModes = enumTabStopModes.Default
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Property TabStop() As enumTabStopModes
        Get
            Return m_tabstop
        End Get
        Set(ByVal value As enumTabStopModes)
            If m_tabstop <> value Then
                m_propertiesChanged = True
            End If
            m_tabstop = value
            SetAttributes()
        End Set
    End Property

    Dim m_labelMode As Boolean
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Property LabelMode() As Boolean
        Get
            Return m_labelMode
        End Get
        Set(ByVal value As Boolean)
            If m_labelMode <> value Then
                m_propertiesChanged = True
            End If
            m_labelMode = value
            SetAttributes()
        End Set
    End Property

    ''' <summary>
    ''' The control is not given the current settings here. List allows duplicates, so a control
    ''' added twice is processed twice.
    ''' </summary>
    Public Sub Add(ByRef control As Control)
		Try
			m_controls.Add(control)
		Catch ex As Exception
		End Try
	End Sub

	Public Sub Remove(ByRef control As Control)
		Try
			m_controls.Remove(control)
		Catch ex As Exception
		End Try
	End Sub

	Public Sub SetAttributes()
		' For example, setting Enabled to False twice applies the settings and raises the event
		' once; the second call finds the mark cleared and returns at once.
		If m_propertiesChanged Then
			For Each control As Control In m_controls
                SetAttributesForControl(control)
            Next
            m_propertiesChanged = False
            RaiseEvent PropertiesChanged(Me)
        End If
    End Sub

    Private Sub SetAttributesForControl(ByVal control As Control, Optional ByVal setTabstop As Boolean = True)
        control.Enabled = m_enabled
        control.Visible = m_visible
        Select Case m_tabstop
            Case enumTabStopModes.Default
                Dim PropInfo As PropertyInfo = control.GetType().GetProperty("DefaultTabStop")
                ' A control type without a public DefaultTabStop property keeps its current
                ' TabStop.
                If PropInfo IsNot Nothing Then
                    control.TabStop = CType(PropInfo.GetValue(control, Nothing), Boolean)
                End If
            Case enumTabStopModes.False
                control.TabStop = False
            Case enumTabStopModes.True
                control.TabStop = True
        End Select
        ' LabelMode reaches only controls that implement UcLabelModeInterface; other controls
        ' ignore it.
        If TypeOf control Is UcLabelModeInterface Then
            DirectCast(control, UcLabelModeInterface).LabelMode = m_labelMode
        End If
    End Sub

    Public Sub SetDefaultValues()
        For Each control As Control In m_controls
            If (TypeOf control Is UcDefaultInterface) Then
                DirectCast(control, UcDefaultInterface).SetDefault()
            End If
        Next
        ' DefaultsSet is raised even when no listed control implements UcDefaultInterface.
        RaiseEvent DefaultsSet(Me)
    End Sub

    ''' <summary>
    ''' The value is not stored and does not touch the change mark or raise events. It is written by
    ''' reflection to each control that has a ShowExpanded property, such as
    ''' ucCollapsibleSummaryGroup.
    ''' </summary>
    WriteOnly Property ShowExpanded() As Boolean
        Set(ByVal value As Boolean)
            For Each c As Control In m_controls
                Dim PropInfo As PropertyInfo = c.GetType().GetProperty("ShowExpanded")
                If PropInfo IsNot Nothing Then
                    PropInfo.SetValue(c, value, Nothing)
                End If
            Next
        End Set
    End Property

    Public Sub RaisePropertiesChanged()
        ' Raises the event without applying settings or clearing the change mark.
        RaiseEvent PropertiesChanged(Me)
    End Sub

End Class

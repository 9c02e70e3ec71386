Imports DevExpress.XtraEditors
Imports System.ComponentModel

''' <summary>
''' User control with a control which has a top panel and bottom panel.
''' The user can click on the expand control to enlarge the user
''' control to show the hidden bottom panel.
''' </summary>
''' <remarks></remarks>
<ToolboxItem(True), System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.GroupControl)), Designer(GetType(CollapsibleSummaryGroupControlDesigner))>
Public Class ucCollapsibleSummaryGroup
	Inherits DevExpress.XtraEditors.XtraUserControl

    Public Event _ExpandedChanged(isExpanded As Boolean)

    ''' <summary>
    ''' Shadows the inherited ActiveControl and returns whichever panel is currently shown, not the
    ''' control that has focus.
    ''' </summary>
    ReadOnly Property ActiveControl() As Control
        Get
            If ShowExpanded Then
                Return pcExpanded
            Else
                Return pcSummary
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the value indicating that the top or bottom panel
    ''' of this collapsible summary group is shown or not.
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(Boolean), "True"), ParenthesizePropertyName(True)>
    Public Property ShowExpanded() As Boolean
        Get
            ' The check box holds the inverse state: checked means collapsed, so only the summary
            ' panel is shown.
            Return Not ceCollapse.Checked
        End Get
        Set(expanded As Boolean)
            ceCollapse.Checked = Not expanded
        End Set
    End Property

    ''' <summary>
    ''' Determines if the user can change the expanded state or not.
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(Boolean), "True"), ParenthesizePropertyName(True)>
    Public Property AllowExpansionChange() As Boolean
        Get
            Return ceCollapse.Enabled
        End Get
        Set(allow As Boolean)
            ' Disabling the check box also blocks header clicks, which test this property before
            ' toggling.
            ceCollapse.Enabled = allow
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the caption image of this collapsible summary group.
    ''' </summary>
    ''' <value>A Bitmap containing the image to display next to the caption text.</value>
    ''' <returns>A Bitmap containing the image to display next to the caption text.</returns>
    ''' <remarks></remarks>
    <ParenthesizePropertyName(True)>
    Public Property CaptionImage() As Bitmap
        Get
            Return gcHeader.CaptionImage
        End Get
        Set(image As Bitmap)
            gcHeader.CaptionImage = image
        End Set
    End Property

    Private m_Caption As String = "CollapsableSummaryGroup"
    ''' <summary>
    ''' Gets or sets the caption of this collapsible summary group.
    ''' </summary>
    ''' <value>String containing the text to show in the caption.</value>
    ''' <returns>String containing the text to show in the caption.</returns>
    ''' <remarks></remarks>
    <ParenthesizePropertyName(True)>
    Public Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(caption As String)
            m_Caption = caption
            ' In the designer the caption gets a suffix naming the panel being edited; at run time
            ' it shows the plain caption.
            If Me.DesignMode Then
                gcHeader.Text = m_Caption & " " & CType(IIf(ceCollapse.Checked, "(Boven paneel - Beknopt)", "(Onder paneel - Uitgebreid)"), String)
            Else
                gcHeader.Text = m_Caption
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets the top panel of this collapsible summary group.
    ''' </summary>
    ''' <value>PanelControl containing the top panel</value>
    ''' <returns>PanelControl containing the top panel</returns>
    ''' <remarks>Place controls on this panel, they will show when the bottom panel 
    ''' of this collapsible summary group is hidden.</remarks>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property TopPanel() As EasyControls.PanelControl
        Get
            Return pcSummary
        End Get
    End Property

    ''' <summary>
    ''' Gets the botton panel of this collapsible summary group.
    ''' </summary>
    ''' <value>PanelControl containing the bottom panel.</value>
    ''' <returns>PanelControl containing the bottom panel.</returns>
    ''' <remarks>Place controls on this panel, they will show when the bottom panel 
    ''' of this collapsible summary group is visible.</remarks>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property BottomPanel() As EasyControls.PanelControl
        Get
            Return pcExpanded
        End Get
    End Property

	''' <summary>
	''' Hides the inherited CanFocus. Only calls made through this type get False; calls through
	''' Control still reach the base.
	''' </summary>
	Public ReadOnly Property CanFocus() As Boolean
		Get
			Return False
		End Get
	End Property

	Private Sub ceCollapse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceCollapse.CheckedChanged
        ' Collapsing to the summary goes ahead only when the child controls validate, else the
        ' check box is put back; expanding always goes ahead.
        If Not ceCollapse.Checked OrElse ValidateChildren() Then
            setVisibility(Not ceCollapse.Checked)
            ' With nested search and no wrap, focus goes to the first tab stop inside the panel
            ' just shown.
            If Not GlobalFunctions.IsDesignMode() AndAlso TopLevelControl IsNot Nothing Then
                If ceCollapse.Checked AndAlso TopLevelControl IsNot Nothing Then
                    TopLevelControl.SelectNextControl(pcSummary, True, True, True, False)
                Else
                    TopLevelControl.SelectNextControl(pcExpanded, True, True, True, False)
                End If
            End If
        Else
            ceCollapse.Checked = False
        End If
    End Sub

	Private Sub ucCollapsibleSummaryGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		' Applies the designer-set state. This first run-time call only records the state, so no
		' _ExpandedChanged is raised on load.
		setVisibility(Not ceCollapse.Checked)
	End Sub

	Private Sub setVisibility(ByVal expanded As Boolean)
		' Static local, kept per instance across calls; Nothing until the first run-time call.
		Static PreviousValue
		Dim TopWinControl As Control = ParentForm
		If TopWinControl Is Nothing Then
			TopWinControl = Me
		End If
        ' Redraw is held on the whole form, or on this control when it is not yet on a form, so
        ' swapping the two panels does not flicker.
        GlobalFunctions.SuspendRedraw(TopWinControl)
        pcExpanded.Visible = expanded
        pcSummary.Visible = Not expanded
        If Me.DesignMode Then
            gcHeader.Text = m_Caption & " " & CType(IIf(ceCollapse.Checked, "(Boven paneel - Beknopt)", "(Onder paneel - Uitgebreid)"), String)
        Else
            ' The event fires only on a real change, so repeated calls with the same state raise
            ' it once.
            If PreviousValue IsNot Nothing AndAlso CBool(PreviousValue) <> expanded Then
                RaiseEvent _ExpandedChanged(expanded)
            End If
            PreviousValue = expanded
        End If
		GlobalFunctions.ResumeRedraw(TopWinControl)
	End Sub

	Private Sub gcHeader_CustomDrawCaption(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.GroupCaptionCustomDrawEventArgs) Handles gcHeader.CustomDrawCaption
        ' Runs once, on the first caption draw: caps the header at caption height plus 2 pixels.
        ' Width 0 leaves the width unlimited.
        If gcHeader.MaximumSize.Height = 0 Then
            gcHeader.MaximumSize = New System.Drawing.Size(0, e.CaptionBounds.Height + 2)
        End If
    End Sub

    ''' <summary>
    ''' When the contructor is called, initialize the usercontrol.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        InitializeComponent()
	End Sub

	Private Sub gcHeader_GroupControlClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcHeader.GroupControlClicked
		If AllowExpansionChange Then
			ceCollapse.Checked = Not ceCollapse.Checked
			' CheckedChanged also calls setVisibility; the change check keeps this repeat from
			' raising the event twice.
			setVisibility(Not ceCollapse.Checked)
		End If
	End Sub
End Class

Public Class CollapsibleSummaryGroupControlDesigner
	Inherits System.Windows.Forms.Design.ParentControlDesigner

	Public Overrides Sub Initialize(component As IComponent)
		MyBase.Initialize(component)
		' Exposes both panels as design surfaces so controls can be dropped onto them and
		' serialized under these names.
		Dim collsummaryGroup As ucCollapsibleSummaryGroup = CType(component, ucCollapsibleSummaryGroup)
		EnableDesignMode(collsummaryGroup.TopPanel, "TopPanel")
		EnableDesignMode(collsummaryGroup.BottomPanel, "BottomPanel")
	End Sub
End Class

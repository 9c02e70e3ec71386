' A user control with a header and a content panel that the user can collapse and expand. The
' toggle's Checked flag means collapsed. ShowExpanded, a toggle change, a header click and Load
' all pass through setVisibility, which shows or hides pcExpanded to match. ControlGroupController
' keeps this panel registered with at most one controller through its Add and Remove calls. The
' designer class at the end lets child controls be dropped straight into the inner panel at design
' time.
Imports DevExpress.XtraEditors

<System.ComponentModel.ToolboxItem(True), System.Drawing.ToolboxBitmap(GetType(GroupControl)),
 System.ComponentModel.Designer(GetType(CollapsibleGroupPanelControlDesigner))>
Public Class ucCollapsibleGroupPanel
    Private m_controlGroupController As ucControlGroupController = Nothing

    Private m_Caption As String = "CollapsableGroupPanel"

    <System.ComponentModel.ParenthesizePropertyName(True),
          System.ComponentModel.DefaultValue(GetType(Boolean), "True")>
    Public Property ShowExpanded() As Boolean
        Get
            Return Not ceCollapse.Checked
        End Get
        Set(value As Boolean)
            ' Setting Checked fires CheckedChanged only when the value changes, so setVisibility
            ' is also called here to apply the state when the value stays the same.
            ceCollapse.Checked = Not value
            setVisibility(Not ceCollapse.Checked)
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal Value As ucControlGroupController)
            ' Clearing the property unregisters from the old controller. Giving it the same
            ' controller again skips Add, so the panel is not registered twice. Giving it a new
            ' controller removes the panel from the old one first.
            If Value Is Nothing Then
                If Not m_controlGroupController Is Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            ElseIf Not Value Is m_controlGroupController Then
                If Not m_controlGroupController Is Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
                Value.Add(Me)
            End If
            m_controlGroupController = Value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property IconCollapse() As Image
        Get
            Return ceCollapse.Properties.PictureUnchecked
        End Get
        Set(ByVal Value As Image)
            ' A null value restores the built-in image, so the toggle always has a picture. The
            ' unchecked picture shows while the panel is expanded.
            If Value Is Nothing Then
                ceCollapse.Properties.PictureUnchecked = My.Resources.navigate_up2_yellow_16x16
            Else
                ceCollapse.Properties.PictureUnchecked = Value
            End If
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property IconExpand() As Image
        Get
            Return ceCollapse.Properties.PictureChecked
        End Get
        Set(ByVal Value As Image)
            If Value Is Nothing Then
                ceCollapse.Properties.PictureChecked = My.Resources.navigate_down2_yellow_16x16
            Else
                ceCollapse.Properties.PictureChecked = Value
            End If
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property CaptionImage() As Bitmap
        Get
            Return gcHeader.CaptionImage
        End Get
        Set(ByVal Value As Bitmap)
            gcHeader.CaptionImage = Value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal Value As String)
            m_Caption = Value
            ' At design time the caption gets a suffix for the collapsed or expanded state, so the
            ' designer can see which way the panel is set.
            If MyBase.DesignMode() Then
                gcHeader.Text = m_Caption & " " & IIf(ceCollapse.Checked, "(Ingeklapt)", "(Uitgeklapt)").ToString
            Else
                gcHeader.Text = m_Caption
            End If
        End Set
    End Property

    ''' <summary>
    ''' Content serialization makes the designer save the controls placed inside the panel, not only
    ''' the property itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Panel() As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
        Get
            Return pcExpanded
        End Get
    End Property

    Private Sub ceCollapse_CheckedChanged(sender As Object, e As EventArgs) Handles ceCollapse.CheckedChanged
        setVisibility(Not ceCollapse.Checked)
    End Sub

    Private Sub ucCollapsibleGroupPanel_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus

    End Sub

    Private Sub ucCollapsibleGroupPanel_Load(sender As Object, e As EventArgs) Handles Me.Load
        setVisibility(Not ceCollapse.Checked)
    End Sub

    ''' <summary>
    ''' SuspendLayout and ResumeLayout group the visibility change into a single layout pass.
    ''' </summary>
    Private Sub setVisibility(expanded As Boolean)
        SuspendLayout()
        pcExpanded.Visible = expanded
        If MyBase.DesignMode() Then
            gcHeader.Text = m_Caption & " " & IIf(ceCollapse.Checked, "(Ingeklapt)", "(Uitgeklapt)").ToString
        End If
        ' When the panel is shown, focus moves to the first control in its Controls collection, if
        ' there is one.
        If pcExpanded.Visible AndAlso pcExpanded.Controls.Count >= 1 Then
            pcExpanded.Controls(0).Focus()
        End If
        ResumeLayout()
    End Sub

    Private Sub gcHeader_CustomDrawCaption(sender As Object, e As GroupCaptionCustomDrawEventArgs) Handles gcHeader.CustomDrawCaption
        ' On the first draw, the header height is capped to the caption plus two pixels. For
        ' example, a 20-pixel caption gives a maximum of 22. A width of 0 leaves the width
        ' unbounded. A nonzero height afterwards stops this from running again.
        If gcHeader.MaximumSize.Height = 0 Then
            gcHeader.MaximumSize = New Size(0, e.CaptionBounds.Height + 2)
        End If
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub gcHeader_GroupControlClicked(sender As Object, e As EventArgs) Handles gcHeader.GroupControlClicked
        ceCollapse.Checked = Not ceCollapse.Checked
        setVisibility(Not ceCollapse.Checked)
    End Sub
End Class

Public Class CollapsibleGroupPanelControlDesigner
    Inherits System.Windows.Forms.Design.ParentControlDesigner

    Public Overrides Sub Initialize(component As System.ComponentModel.IComponent)
        MyBase.Initialize(component)
        Dim ctrl As ucCollapsibleGroupPanel = CType(component, ucCollapsibleGroupPanel)
        ' The inner panel is registered with the name "Panel" as a design surface, so it can hold
        ' controls dropped onto it in the designer.
        EnableDesignMode(ctrl.Panel, "Panel")
    End Sub
End Class

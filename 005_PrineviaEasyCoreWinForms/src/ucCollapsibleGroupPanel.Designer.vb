<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCollapsibleGroupPanel
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCollapsibleGroupPanel))
        Me.tlpControl = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.gcHeader = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.ceCollapse = New DevExpress.XtraEditors.CheckEdit()
        Me.pcExpanded = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.tlpControl.SuspendLayout
        CType(Me.gcHeader,System.ComponentModel.ISupportInitialize).BeginInit
        Me.gcHeader.SuspendLayout
        CType(Me.ceCollapse.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.pcExpanded,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'tlpControl
        '
        Me.tlpControl.AutoSize = true
        Me.tlpControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpControl.ColumnCount = 1
        Me.tlpControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpControl.ControlGroupController = Nothing
        Me.tlpControl.Controls.Add(Me.gcHeader, 0, 0)
        Me.tlpControl.Controls.Add(Me.pcExpanded, 0, 1)
        Me.tlpControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpControl.Location = New System.Drawing.Point(0, 0)
        Me.tlpControl.Name = "tlpControl"
        Me.tlpControl.RowCount = 2
        Me.tlpControl.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpControl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.tlpControl.Size = New System.Drawing.Size(150, 44)
        Me.tlpControl.TabIndex = 0
        '
        'gcHeader
        '
        Me.gcHeader.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gcHeader.AppearanceCaption.Options.UseFont = true
        Me.gcHeader.CaptionImage = CType(resources.GetObject("gcHeader.CaptionImage"),System.Drawing.Image)
        Me.gcHeader.ControlGroupController = Nothing
        Me.gcHeader.Controls.Add(Me.ceCollapse)
        Me.gcHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcHeader.Location = New System.Drawing.Point(0, 0)
        Me.gcHeader.Name = "gcHeader"
        Me.gcHeader.Size = New System.Drawing.Size(150, 22)
        Me.gcHeader.TabIndex = 0
        Me.gcHeader.Text = "CollapsableGroupPanel"
        '
        'ceCollapse
        '
        Me.ceCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ceCollapse.Location = New System.Drawing.Point(127, 1)
        Me.ceCollapse.Name = "ceCollapse"
        Me.ceCollapse.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Transparent
        Me.ceCollapse.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.ceCollapse.Properties.Caption = ""
        Me.ceCollapse.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.ceCollapse.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ceCollapse.Properties.PictureChecked = Global.Prinevia.EasyCore.WinForms.My.Resources.Resources.navigate_down2_yellow_16x16
        Me.ceCollapse.Properties.PictureUnchecked = Global.Prinevia.EasyCore.WinForms.My.Resources.Resources.navigate_up2_yellow_16x16
        Me.ceCollapse.Size = New System.Drawing.Size(21, 20)
        Me.ceCollapse.TabIndex = 1
        Me.ceCollapse.TabStop = false
        '
        'pcExpanded
        '
        Me.pcExpanded.ControlGroupController = Nothing
        Me.pcExpanded.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcExpanded.Location = New System.Drawing.Point(0, 22)
        Me.pcExpanded.Margin = New System.Windows.Forms.Padding(0)
        Me.pcExpanded.MinimumSize = New System.Drawing.Size(0, 22)
        Me.pcExpanded.Name = "pcExpanded"
        Me.pcExpanded.Size = New System.Drawing.Size(150, 22)
        Me.pcExpanded.TabIndex = 2
        '
        'ucCollapsibleGroupPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.tlpControl)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(150, 0)
        Me.Name = "ucCollapsibleGroupPanel"
        Me.Size = New System.Drawing.Size(150, 44)
        Me.tlpControl.ResumeLayout(false)
        CType(Me.gcHeader,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcHeader.ResumeLayout(false)
        CType(Me.ceCollapse.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pcExpanded,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents tlpControl As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents gcHeader As Prinevia.EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents pcExpanded As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents ceCollapse As DevExpress.XtraEditors.CheckEdit
End Class

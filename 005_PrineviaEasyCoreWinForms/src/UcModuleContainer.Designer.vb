<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcModuleContainer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcModuleContainer))
        Me.GroupControl1 = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.cc = New System.Windows.Forms.ContainerControl()
        Me.TabControl1 = New Prinevia.EasyCore.WinForms.EasyControls.TabControl()
        Me.DockPanelMenu = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.nbcMenu = New Prinevia.EasyCore.WinForms.EasyControls.NavBarControl()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.cc.SuspendLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanelMenu.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.nbcMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.CaptionImage = CType(resources.GetObject("GroupControl1.CaptionImage"), System.Drawing.Image)
        Me.GroupControl1.ControlGroupController = Nothing
        Me.GroupControl1.Controls.Add(Me.cc)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1128, 684)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "GroupControl1"
        '
        'cc
        '
        Me.cc.Controls.Add(Me.TabControl1)
        Me.cc.Controls.Add(Me.DockPanelMenu)
        Me.cc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cc.Location = New System.Drawing.Point(2, 21)
        Me.cc.Name = "cc"
        Me.cc.Size = New System.Drawing.Size(1124, 661)
        Me.cc.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.AppearancePage.HeaderActive.Options.UseFont = True
        Me.TabControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TabControl1.ControlGroupController = Nothing
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(200, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(924, 661)
        Me.TabControl1.TabIndex = 1
        '
        'DockPanelMenu
        '
        Me.DockPanelMenu.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanelMenu.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanelMenu.ID = New System.Guid("bf4d0ef0-9ce2-4719-abcb-e2e109275a8b")
        Me.DockPanelMenu.Location = New System.Drawing.Point(0, 0)
        Me.DockPanelMenu.Name = "DockPanelMenu"
        Me.DockPanelMenu.Options.AllowDockBottom = False
        Me.DockPanelMenu.Options.AllowDockFill = False
        Me.DockPanelMenu.Options.AllowDockRight = False
        Me.DockPanelMenu.Options.AllowDockTop = False
        Me.DockPanelMenu.Options.AllowFloating = False
        Me.DockPanelMenu.Options.FloatOnDblClick = False
        Me.DockPanelMenu.Options.ShowCloseButton = False
        Me.DockPanelMenu.Options.ShowMaximizeButton = False
        Me.DockPanelMenu.OriginalSize = New System.Drawing.Size(200, 200)
        Me.DockPanelMenu.Size = New System.Drawing.Size(200, 661)
        Me.DockPanelMenu.Text = "Menu"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.nbcMenu)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 28)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(194, 630)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'nbcMenu
        '
        Me.nbcMenu.ActiveGroup = Nothing
        Me.nbcMenu.ControlGroupController = Nothing
        Me.nbcMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbcMenu.Location = New System.Drawing.Point(0, 0)
        Me.nbcMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.nbcMenu.Name = "nbcMenu"
        Me.nbcMenu.OptionsNavPane.ExpandedWidth = 194
        Me.nbcMenu.Size = New System.Drawing.Size(194, 630)
        Me.nbcMenu.TabIndex = 2
        Me.nbcMenu.Text = "Lijst keuze"
        Me.nbcMenu.View = New DevExpress.XtraNavBar.ViewInfo.SkinExplorerBarViewInfoRegistrator()
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me.cc
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanelMenu})
        '
        'UcModuleContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "UcModuleContainer"
        Me.Size = New System.Drawing.Size(1128, 684)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.cc.ResumeLayout(False)
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanelMenu.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.nbcMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As EasyControls.GroupControl
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents cc As ContainerControl
    Friend WithEvents TabControl1 As EasyControls.TabControl
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents nbcMenu As EasyControls.NavBarControl
    Protected Friend WithEvents DockPanelMenu As DevExpress.XtraBars.Docking.DockPanel
End Class

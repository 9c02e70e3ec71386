<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucInfoPanelSmall
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlContent = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.tlpContent = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.lblLinksTitel = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksRegel1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksRegel2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksTotaal = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksResultaat2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksResultaat1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.igaLinksPercentage = New Prinevia.EasyCore.WinForms.ucInfoGradientArrow()
        Me.pnlTitlebar = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.lblTitle = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.tlpMain.SuspendLayout()
        CType(Me.pnlContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlContent.SuspendLayout()
        Me.tlpContent.SuspendLayout()
        CType(Me.pnlTitlebar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitlebar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.pnlContent, 0, 1)
        Me.tlpMain.Controls.Add(Me.pnlTitlebar, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(19, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(185, 170)
        Me.tlpMain.TabIndex = 0
        '
        'pnlContent
        '
        Me.pnlContent.ControlGroupController = Nothing
        Me.pnlContent.Controls.Add(Me.tlpContent)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 23)
        Me.pnlContent.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(185, 147)
        Me.pnlContent.TabIndex = 0
        '
        'tlpContent
        '
        Me.tlpContent.ColumnCount = 2
        Me.tlpContent.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpContent.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpContent.ControlGroupController = Nothing
        Me.tlpContent.Controls.Add(Me.lblLinksTitel, 0, 0)
        Me.tlpContent.Controls.Add(Me.lblLinksRegel1, 0, 1)
        Me.tlpContent.Controls.Add(Me.lblLinksRegel2, 0, 2)
        Me.tlpContent.Controls.Add(Me.lblLinksTotaal, 1, 3)
        Me.tlpContent.Controls.Add(Me.lblLinksResultaat2, 1, 2)
        Me.tlpContent.Controls.Add(Me.lblLinksResultaat1, 1, 1)
        Me.tlpContent.Controls.Add(Me.igaLinksPercentage, 1, 4)
        Me.tlpContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpContent.Location = New System.Drawing.Point(2, 2)
        Me.tlpContent.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpContent.Name = "tlpContent"
        Me.tlpContent.RowCount = 5
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpContent.Size = New System.Drawing.Size(181, 143)
        Me.tlpContent.TabIndex = 1
        '
        'lblLinksTitel
        '
        Me.lblLinksTitel.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinksTitel.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblLinksTitel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.tlpContent.SetColumnSpan(Me.lblLinksTitel, 2)
        Me.lblLinksTitel.ControlGroupController = Nothing
        Me.lblLinksTitel.DefaultValue = "<>"
        Me.lblLinksTitel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLinksTitel.Location = New System.Drawing.Point(15, 0)
        Me.lblLinksTitel.Margin = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.lblLinksTitel.Name = "lblLinksTitel"
        Me.lblLinksTitel.Size = New System.Drawing.Size(24, 22)
        Me.lblLinksTitel.TabIndex = 0
        Me.lblLinksTitel.Text = "<>"
        '
        'lblLinksRegel1
        '
        Me.lblLinksRegel1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblLinksRegel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLinksRegel1.ControlGroupController = Nothing
        Me.lblLinksRegel1.DefaultValue = "<>"
        Me.lblLinksRegel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLinksRegel1.Location = New System.Drawing.Point(15, 26)
        Me.lblLinksRegel1.Margin = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.lblLinksRegel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblLinksRegel1.Name = "lblLinksRegel1"
        Me.lblLinksRegel1.Size = New System.Drawing.Size(18, 16)
        Me.lblLinksRegel1.TabIndex = 0
        Me.lblLinksRegel1.Text = "<>"
        '
        'lblLinksRegel2
        '
        Me.lblLinksRegel2.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblLinksRegel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLinksRegel2.ControlGroupController = Nothing
        Me.lblLinksRegel2.DefaultValue = "<>"
        Me.lblLinksRegel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLinksRegel2.Location = New System.Drawing.Point(15, 42)
        Me.lblLinksRegel2.Margin = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.lblLinksRegel2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblLinksRegel2.Name = "lblLinksRegel2"
        Me.lblLinksRegel2.Size = New System.Drawing.Size(18, 16)
        Me.lblLinksRegel2.TabIndex = 0
        Me.lblLinksRegel2.Text = "<>"
        '
        'lblLinksTotaal
        '
        Me.lblLinksTotaal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLinksTotaal.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinksTotaal.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblLinksTotaal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblLinksTotaal.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLinksTotaal.ControlGroupController = Nothing
        Me.lblLinksTotaal.DefaultValue = "<>"
        Me.lblLinksTotaal.Location = New System.Drawing.Point(146, 58)
        Me.lblLinksTotaal.Margin = New System.Windows.Forms.Padding(0, 0, 13, 0)
        Me.lblLinksTotaal.Name = "lblLinksTotaal"
        Me.lblLinksTotaal.Size = New System.Drawing.Size(22, 22)
        Me.lblLinksTotaal.TabIndex = 0
        Me.lblLinksTotaal.Text = "<>"
        '
        'lblLinksResultaat2
        '
        Me.lblLinksResultaat2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLinksResultaat2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblLinksResultaat2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblLinksResultaat2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLinksResultaat2.ControlGroupController = Nothing
        Me.lblLinksResultaat2.DefaultValue = "<>"
        Me.lblLinksResultaat2.Location = New System.Drawing.Point(150, 42)
        Me.lblLinksResultaat2.Margin = New System.Windows.Forms.Padding(0, 0, 13, 0)
        Me.lblLinksResultaat2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblLinksResultaat2.Name = "lblLinksResultaat2"
        Me.lblLinksResultaat2.Size = New System.Drawing.Size(18, 16)
        Me.lblLinksResultaat2.TabIndex = 0
        Me.lblLinksResultaat2.Text = "<>"
        '
        'lblLinksResultaat1
        '
        Me.lblLinksResultaat1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLinksResultaat1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblLinksResultaat1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblLinksResultaat1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLinksResultaat1.ControlGroupController = Nothing
        Me.lblLinksResultaat1.DefaultValue = "<>"
        Me.lblLinksResultaat1.Location = New System.Drawing.Point(150, 26)
        Me.lblLinksResultaat1.Margin = New System.Windows.Forms.Padding(0, 0, 13, 0)
        Me.lblLinksResultaat1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblLinksResultaat1.Name = "lblLinksResultaat1"
        Me.lblLinksResultaat1.Size = New System.Drawing.Size(18, 16)
        Me.lblLinksResultaat1.TabIndex = 0
        Me.lblLinksResultaat1.Text = "<>"
        '
        'igaLinksPercentage
        '
        Me.igaLinksPercentage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.igaLinksPercentage.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.igaLinksPercentage.Appearance.Options.UseBackColor = True
        Me.igaLinksPercentage.Location = New System.Drawing.Point(84, 80)
        Me.igaLinksPercentage.Margin = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.igaLinksPercentage.MaximumSize = New System.Drawing.Size(85, 63)
        Me.igaLinksPercentage.MinimumSize = New System.Drawing.Size(85, 63)
        Me.igaLinksPercentage.Name = "igaLinksPercentage"
        Me.igaLinksPercentage.Percentage = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.igaLinksPercentage.Size = New System.Drawing.Size(85, 63)
        Me.igaLinksPercentage.TabIndex = 2
        Me.igaLinksPercentage.UseDirection = True
        '
        'pnlTitlebar
        '
        Me.pnlTitlebar.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlTitlebar.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlTitlebar.Appearance.Options.UseBackColor = True
        Me.pnlTitlebar.ControlGroupController = Nothing
        Me.pnlTitlebar.Controls.Add(Me.lblTitle)
        Me.pnlTitlebar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitlebar.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitlebar.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTitlebar.MaximumSize = New System.Drawing.Size(0, 24)
        Me.pnlTitlebar.MinimumSize = New System.Drawing.Size(0, 24)
        Me.pnlTitlebar.Name = "pnlTitlebar"
        Me.pnlTitlebar.Size = New System.Drawing.Size(185, 24)
        Me.pnlTitlebar.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTitle.ControlGroupController = Nothing
        Me.lblTitle.DefaultValue = "<>"
        Me.lblTitle.Location = New System.Drawing.Point(16, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(152, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "<>"
        '
        'ucInfoPanelSmall
        '
        Me.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.tlpMain)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximumSize = New System.Drawing.Size(204, 189)
        Me.MinimumSize = New System.Drawing.Size(204, 189)
        Me.Name = "ucInfoPanelSmall"
        Me.Padding = New System.Windows.Forms.Padding(19, 0, 0, 19)
        Me.Size = New System.Drawing.Size(204, 189)
        Me.tlpMain.ResumeLayout(False)
        CType(Me.pnlContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlContent.ResumeLayout(False)
        Me.tlpContent.ResumeLayout(False)
        Me.tlpContent.PerformLayout()
        CType(Me.pnlTitlebar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitlebar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlContent As EasyControls.PanelControl
    Friend WithEvents pnlTitlebar As EasyControls.PanelControl
    Friend WithEvents lblTitle As EasyControls.LabelControl
    Friend WithEvents lblLinksRegel1 As EasyControls.LabelControl
    Friend WithEvents lblLinksTitel As EasyControls.LabelControl
    Friend WithEvents tlpContent As EasyControls.TableLayoutPanel
    Friend WithEvents lblLinksRegel2 As EasyControls.LabelControl
    Friend WithEvents lblLinksTotaal As EasyControls.LabelControl
    Friend WithEvents lblLinksResultaat2 As EasyControls.LabelControl
    Friend WithEvents lblLinksResultaat1 As EasyControls.LabelControl
    Friend WithEvents igaLinksPercentage As ucInfoGradientArrow
End Class

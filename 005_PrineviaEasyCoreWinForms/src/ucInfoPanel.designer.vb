<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucInfoPanel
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucInfoPanel))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlContent = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.tlpContent = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.tlpRight = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.lblRechtsTotaal = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblRechtsRegel2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblRechtsResultaat2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblRechtsRegel1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblRechtsResultaat1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblRechtsTitel = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.igaRechtsPercentage = New Prinevia.EasyCore.WinForms.ucInfoGradientArrow()
        Me.pbRechtsDetails = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        Me.tlpLeft = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.lblLinksTitel = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksRegel1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksRegel2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksTotaal = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksResultaat2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblLinksResultaat1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.igaLinksPercentage = New Prinevia.EasyCore.WinForms.ucInfoGradientArrow()
        Me.pbLinksDetails = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        Me.Line1 = New Prinevia.EasyCore.WinForms.EasyControls.Line()
        Me.pnlTitlebar = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.pbDisplayMode = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        Me.lblTitle = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.tlpMain.SuspendLayout()
        CType(Me.pnlContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlContent.SuspendLayout()
        Me.tlpContent.SuspendLayout()
        Me.tlpRight.SuspendLayout()
        CType(Me.pbRechtsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpLeft.SuspendLayout()
        CType(Me.pbLinksDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTitlebar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitlebar.SuspendLayout()
        CType(Me.pbDisplayMode, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpMain.Size = New System.Drawing.Size(380, 170)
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
        Me.pnlContent.Size = New System.Drawing.Size(380, 147)
        Me.pnlContent.TabIndex = 0
        '
        'tlpContent
        '
        Me.tlpContent.ColumnCount = 3
        Me.tlpContent.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpContent.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpContent.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpContent.ControlGroupController = Nothing
        Me.tlpContent.Controls.Add(Me.tlpRight, 2, 0)
        Me.tlpContent.Controls.Add(Me.tlpLeft, 0, 0)
        Me.tlpContent.Controls.Add(Me.Line1, 1, 0)
        Me.tlpContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpContent.Location = New System.Drawing.Point(2, 2)
        Me.tlpContent.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpContent.Name = "tlpContent"
        Me.tlpContent.RowCount = 1
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpContent.Size = New System.Drawing.Size(376, 143)
        Me.tlpContent.TabIndex = 0
        '
        'tlpRight
        '
        Me.tlpRight.ColumnCount = 2
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpRight.ControlGroupController = Nothing
        Me.tlpRight.Controls.Add(Me.lblRechtsTotaal, 1, 3)
        Me.tlpRight.Controls.Add(Me.lblRechtsRegel2, 0, 2)
        Me.tlpRight.Controls.Add(Me.lblRechtsResultaat2, 1, 2)
        Me.tlpRight.Controls.Add(Me.lblRechtsRegel1, 0, 1)
        Me.tlpRight.Controls.Add(Me.lblRechtsResultaat1, 1, 1)
        Me.tlpRight.Controls.Add(Me.lblRechtsTitel, 0, 0)
        Me.tlpRight.Controls.Add(Me.igaRechtsPercentage, 0, 4)
        Me.tlpRight.Controls.Add(Me.pbRechtsDetails, 1, 0)
        Me.tlpRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpRight.Location = New System.Drawing.Point(200, 0)
        Me.tlpRight.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpRight.Name = "tlpRight"
        Me.tlpRight.RowCount = 5
        Me.tlpRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpRight.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpRight.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpRight.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRight.Size = New System.Drawing.Size(176, 143)
        Me.tlpRight.TabIndex = 3
        '
        'lblRechtsTotaal
        '
        Me.lblRechtsTotaal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRechtsTotaal.Appearance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRechtsTotaal.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblRechtsTotaal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblRechtsTotaal.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblRechtsTotaal.ControlGroupController = Nothing
        Me.lblRechtsTotaal.DefaultValue = "<>"
        Me.lblRechtsTotaal.Location = New System.Drawing.Point(139, 58)
        Me.lblRechtsTotaal.Margin = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.lblRechtsTotaal.Name = "lblRechtsTotaal"
        Me.lblRechtsTotaal.Size = New System.Drawing.Size(22, 22)
        Me.lblRechtsTotaal.TabIndex = 0
        Me.lblRechtsTotaal.Text = "<>"
        '
        'lblRechtsRegel2
        '
        Me.lblRechtsRegel2.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblRechtsRegel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblRechtsRegel2.ControlGroupController = Nothing
        Me.lblRechtsRegel2.DefaultValue = "<>"
        Me.lblRechtsRegel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRechtsRegel2.Location = New System.Drawing.Point(0, 42)
        Me.lblRechtsRegel2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRechtsRegel2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblRechtsRegel2.Name = "lblRechtsRegel2"
        Me.lblRechtsRegel2.Size = New System.Drawing.Size(18, 16)
        Me.lblRechtsRegel2.TabIndex = 0
        Me.lblRechtsRegel2.Text = "<>"
        '
        'lblRechtsResultaat2
        '
        Me.lblRechtsResultaat2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRechtsResultaat2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblRechtsResultaat2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblRechtsResultaat2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblRechtsResultaat2.ControlGroupController = Nothing
        Me.lblRechtsResultaat2.DefaultValue = "<>"
        Me.lblRechtsResultaat2.Location = New System.Drawing.Point(143, 42)
        Me.lblRechtsResultaat2.Margin = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.lblRechtsResultaat2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblRechtsResultaat2.Name = "lblRechtsResultaat2"
        Me.lblRechtsResultaat2.Size = New System.Drawing.Size(18, 16)
        Me.lblRechtsResultaat2.TabIndex = 0
        Me.lblRechtsResultaat2.Text = "<>"
        '
        'lblRechtsRegel1
        '
        Me.lblRechtsRegel1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblRechtsRegel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblRechtsRegel1.ControlGroupController = Nothing
        Me.lblRechtsRegel1.DefaultValue = "<>"
        Me.lblRechtsRegel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRechtsRegel1.Location = New System.Drawing.Point(0, 26)
        Me.lblRechtsRegel1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRechtsRegel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblRechtsRegel1.Name = "lblRechtsRegel1"
        Me.lblRechtsRegel1.Size = New System.Drawing.Size(18, 16)
        Me.lblRechtsRegel1.TabIndex = 0
        Me.lblRechtsRegel1.Text = "<>"
        '
        'lblRechtsResultaat1
        '
        Me.lblRechtsResultaat1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRechtsResultaat1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblRechtsResultaat1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblRechtsResultaat1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblRechtsResultaat1.ControlGroupController = Nothing
        Me.lblRechtsResultaat1.DefaultValue = "<>"
        Me.lblRechtsResultaat1.Location = New System.Drawing.Point(143, 26)
        Me.lblRechtsResultaat1.Margin = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.lblRechtsResultaat1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblRechtsResultaat1.Name = "lblRechtsResultaat1"
        Me.lblRechtsResultaat1.Size = New System.Drawing.Size(18, 16)
        Me.lblRechtsResultaat1.TabIndex = 0
        Me.lblRechtsResultaat1.Text = "<>"
        '
        'lblRechtsTitel
        '
        Me.lblRechtsTitel.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRechtsTitel.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblRechtsTitel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblRechtsTitel.ControlGroupController = Nothing
        Me.lblRechtsTitel.DefaultValue = "<>"
        Me.lblRechtsTitel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRechtsTitel.Location = New System.Drawing.Point(0, 0)
        Me.lblRechtsTitel.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRechtsTitel.Name = "lblRechtsTitel"
        Me.lblRechtsTitel.Size = New System.Drawing.Size(24, 22)
        Me.lblRechtsTitel.TabIndex = 0
        Me.lblRechtsTitel.Text = "<>"
        '
        'igaRechtsPercentage
        '
        Me.igaRechtsPercentage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.igaRechtsPercentage.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.igaRechtsPercentage.Appearance.Options.UseBackColor = True
        Me.tlpRight.SetColumnSpan(Me.igaRechtsPercentage, 2)
        Me.igaRechtsPercentage.Location = New System.Drawing.Point(77, 80)
        Me.igaRechtsPercentage.Margin = New System.Windows.Forms.Padding(0, 0, 13, 0)
        Me.igaRechtsPercentage.MaximumSize = New System.Drawing.Size(86, 63)
        Me.igaRechtsPercentage.MinimumSize = New System.Drawing.Size(86, 63)
        Me.igaRechtsPercentage.Name = "igaRechtsPercentage"
        Me.igaRechtsPercentage.Percentage = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.igaRechtsPercentage.ReverseColors = False
        Me.igaRechtsPercentage.Size = New System.Drawing.Size(86, 63)
        Me.igaRechtsPercentage.TabIndex = 2
        Me.igaRechtsPercentage.UseDirection = True
        '
        'pbRechtsDetails
        '
        Me.pbRechtsDetails.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pbRechtsDetails.ControlGroupController = Nothing
        Me.pbRechtsDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbRechtsDetails.Enabled = False
        Me.pbRechtsDetails.Image = CType(resources.GetObject("pbRechtsDetails.Image"), System.Drawing.Image)
        Me.pbRechtsDetails.Location = New System.Drawing.Point(145, 5)
        Me.pbRechtsDetails.Margin = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.pbRechtsDetails.MaximumSize = New System.Drawing.Size(16, 16)
        Me.pbRechtsDetails.MinimumSize = New System.Drawing.Size(16, 16)
        Me.pbRechtsDetails.Name = "pbRechtsDetails"
        Me.pbRechtsDetails.Size = New System.Drawing.Size(16, 16)
        Me.pbRechtsDetails.TabIndex = 3
        Me.pbRechtsDetails.TabStop = False
        '
        'tlpLeft
        '
        Me.tlpLeft.ColumnCount = 2
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLeft.ControlGroupController = Nothing
        Me.tlpLeft.Controls.Add(Me.lblLinksTitel, 0, 0)
        Me.tlpLeft.Controls.Add(Me.lblLinksRegel1, 0, 1)
        Me.tlpLeft.Controls.Add(Me.lblLinksRegel2, 0, 2)
        Me.tlpLeft.Controls.Add(Me.lblLinksTotaal, 0, 3)
        Me.tlpLeft.Controls.Add(Me.lblLinksResultaat2, 1, 2)
        Me.tlpLeft.Controls.Add(Me.lblLinksResultaat1, 1, 1)
        Me.tlpLeft.Controls.Add(Me.igaLinksPercentage, 0, 4)
        Me.tlpLeft.Controls.Add(Me.pbLinksDetails, 1, 0)
        Me.tlpLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLeft.Location = New System.Drawing.Point(0, 0)
        Me.tlpLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpLeft.Name = "tlpLeft"
        Me.tlpLeft.RowCount = 5
        Me.tlpLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpLeft.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpLeft.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpLeft.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeft.Size = New System.Drawing.Size(176, 143)
        Me.tlpLeft.TabIndex = 2
        '
        'lblLinksTitel
        '
        Me.lblLinksTitel.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinksTitel.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblLinksTitel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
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
        Me.tlpLeft.SetColumnSpan(Me.lblLinksTotaal, 2)
        Me.lblLinksTotaal.ControlGroupController = Nothing
        Me.lblLinksTotaal.DefaultValue = "<>"
        Me.lblLinksTotaal.Location = New System.Drawing.Point(154, 58)
        Me.lblLinksTotaal.Margin = New System.Windows.Forms.Padding(0)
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
        Me.lblLinksResultaat2.Location = New System.Drawing.Point(158, 42)
        Me.lblLinksResultaat2.Margin = New System.Windows.Forms.Padding(0)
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
        Me.lblLinksResultaat1.Location = New System.Drawing.Point(158, 26)
        Me.lblLinksResultaat1.Margin = New System.Windows.Forms.Padding(0)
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
        Me.tlpLeft.SetColumnSpan(Me.igaLinksPercentage, 2)
        Me.igaLinksPercentage.Location = New System.Drawing.Point(90, 80)
        Me.igaLinksPercentage.Margin = New System.Windows.Forms.Padding(0)
        Me.igaLinksPercentage.MaximumSize = New System.Drawing.Size(86, 63)
        Me.igaLinksPercentage.MinimumSize = New System.Drawing.Size(86, 63)
        Me.igaLinksPercentage.Name = "igaLinksPercentage"
        Me.igaLinksPercentage.Percentage = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.igaLinksPercentage.ReverseColors = False
        Me.igaLinksPercentage.Size = New System.Drawing.Size(86, 63)
        Me.igaLinksPercentage.TabIndex = 2
        Me.igaLinksPercentage.UseDirection = True
        '
        'pbLinksDetails
        '
        Me.pbLinksDetails.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pbLinksDetails.ControlGroupController = Nothing
        Me.pbLinksDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbLinksDetails.Enabled = False
        Me.pbLinksDetails.Image = CType(resources.GetObject("pbLinksDetails.Image"), System.Drawing.Image)
        Me.pbLinksDetails.Location = New System.Drawing.Point(160, 5)
        Me.pbLinksDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.pbLinksDetails.MaximumSize = New System.Drawing.Size(16, 16)
        Me.pbLinksDetails.MinimumSize = New System.Drawing.Size(16, 16)
        Me.pbLinksDetails.Name = "pbLinksDetails"
        Me.pbLinksDetails.Size = New System.Drawing.Size(16, 16)
        Me.pbLinksDetails.TabIndex = 3
        Me.pbLinksDetails.TabStop = False
        '
        'Line1
        '
        Me.Line1.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.Line1.Appearance.Options.UseBackColor = True
        Me.Line1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Line1.FadedTips = False
        Me.Line1.Horizontal = False
        Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Line1.Location = New System.Drawing.Point(183, 0)
        Me.Line1.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(10, 143)
        Me.Line1.TabIndex = 1
        '
        'pnlTitlebar
        '
        Me.pnlTitlebar.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlTitlebar.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlTitlebar.Appearance.Options.UseBackColor = True
        Me.pnlTitlebar.ControlGroupController = Nothing
        Me.pnlTitlebar.Controls.Add(Me.pbDisplayMode)
        Me.pnlTitlebar.Controls.Add(Me.lblTitle)
        Me.pnlTitlebar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitlebar.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitlebar.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTitlebar.MaximumSize = New System.Drawing.Size(0, 24)
        Me.pnlTitlebar.MinimumSize = New System.Drawing.Size(0, 24)
        Me.pnlTitlebar.Name = "pnlTitlebar"
        Me.pnlTitlebar.Size = New System.Drawing.Size(380, 24)
        Me.pnlTitlebar.TabIndex = 1
        '
        'pbDisplayMode
        '
        Me.pbDisplayMode.BackColor = System.Drawing.Color.Transparent
        Me.pbDisplayMode.ControlGroupController = Nothing
        Me.pbDisplayMode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbDisplayMode.Image = Global.Prinevia.EasyCore.WinForms.My.Resources.Resources.nav_plain_green_euro_18x18
        Me.pbDisplayMode.Location = New System.Drawing.Point(345, 2)
        Me.pbDisplayMode.Margin = New System.Windows.Forms.Padding(0)
        Me.pbDisplayMode.Name = "pbDisplayMode"
        Me.pbDisplayMode.Size = New System.Drawing.Size(20, 20)
        Me.pbDisplayMode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbDisplayMode.TabIndex = 1
        Me.pbDisplayMode.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTitle.ControlGroupController = Nothing
        Me.lblTitle.DefaultValue = "<>"
        Me.lblTitle.Location = New System.Drawing.Point(16, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(318, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "<>"
        '
        'ucInfoPanel
        '
        Me.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.tlpMain)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximumSize = New System.Drawing.Size(399, 189)
        Me.MinimumSize = New System.Drawing.Size(399, 189)
        Me.Name = "ucInfoPanel"
        Me.Padding = New System.Windows.Forms.Padding(19, 0, 0, 19)
        Me.Size = New System.Drawing.Size(399, 189)
        Me.tlpMain.ResumeLayout(False)
        CType(Me.pnlContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlContent.ResumeLayout(False)
        Me.tlpContent.ResumeLayout(False)
        Me.tlpRight.ResumeLayout(False)
        Me.tlpRight.PerformLayout()
        CType(Me.pbRechtsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpLeft.ResumeLayout(False)
        Me.tlpLeft.PerformLayout()
        CType(Me.pbLinksDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTitlebar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitlebar.ResumeLayout(False)
        CType(Me.pbDisplayMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlContent As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents pnlTitlebar As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents lblTitle As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Private WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpContent As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Private WithEvents tlpLeft As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents lblLinksTitel As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblLinksRegel1 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblLinksRegel2 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblLinksTotaal As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblLinksResultaat2 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblLinksResultaat1 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblRechtsTitel As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblRechtsRegel1 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblRechtsRegel2 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblRechtsResultaat1 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblRechtsResultaat2 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblRechtsTotaal As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents igaLinksPercentage As Prinevia.EasyCore.WinForms.ucInfoGradientArrow
    Friend WithEvents igaRechtsPercentage As Prinevia.EasyCore.WinForms.ucInfoGradientArrow
    Friend WithEvents Line1 As Prinevia.EasyCore.WinForms.EasyControls.Line
    Private WithEvents tlpRight As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Private WithEvents pbDisplayMode As Prinevia.EasyCore.WinForms.EasyControls.PictureBox
    Friend WithEvents pbRechtsDetails As Prinevia.EasyCore.WinForms.EasyControls.PictureBox
    Friend WithEvents pbLinksDetails As Prinevia.EasyCore.WinForms.EasyControls.PictureBox

End Class

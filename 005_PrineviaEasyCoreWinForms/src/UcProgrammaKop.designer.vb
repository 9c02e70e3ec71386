<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcProgrammaKop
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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.lblFiliaal = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSessie = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.btnInformation = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.ToolTipController1 = New Prinevia.EasyCore.WinForms.EasyControls.ToolTipController()
        Me.btnDownload = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.btnEWSupport = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.btnMelding = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.bwUpdateFlash = New System.ComponentModel.BackgroundWorker()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.PanelControl1.Appearance.BackColor2 = System.Drawing.SystemColors.Window
        Me.PanelControl1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(3, 4)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1378, 41)
        Me.PanelControl1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.lblFiliaal, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSessie, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnInformation, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDownload, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEWSupport, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnMelding, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1374, 37)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblFiliaal
        '
        Me.lblFiliaal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFiliaal.ControlGroupController = Nothing
        Me.lblFiliaal.DefaultValue = "Filiaalnaam"
        Me.lblFiliaal.Location = New System.Drawing.Point(534, 5)
        Me.lblFiliaal.MinimumSize = New System.Drawing.Size(0, 27)
        Me.lblFiliaal.Name = "lblFiliaal"
        Me.lblFiliaal.Size = New System.Drawing.Size(74, 27)
        Me.lblFiliaal.StyleController = Me.StyleController1
        Me.lblFiliaal.TabIndex = 4
        Me.lblFiliaal.Text = "Filiaalnaam"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold)
        Me.StyleController1.Appearance.Options.UseFont = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.Logo
        Me.PictureBox1.InitialImage = My.Resources.Resources.Logo
        Me.PictureBox1.Location = New System.Drawing.Point(1219, 4)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(152, 29)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'lblSessie
        '
        Me.lblSessie.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSessie.ControlGroupController = Nothing
        Me.lblSessie.DefaultValue = "[Sessie]"
        Me.lblSessie.Location = New System.Drawing.Point(3, 5)
        Me.lblSessie.MinimumSize = New System.Drawing.Size(0, 27)
        Me.lblSessie.Name = "lblSessie"
        Me.lblSessie.Size = New System.Drawing.Size(54, 27)
        Me.lblSessie.StyleController = Me.StyleController1
        Me.lblSessie.TabIndex = 3
        Me.lblSessie.Text = "[Sessie]"
        '
        'btnInformation
        '
        Me.btnInformation.AllowFocus = False
        Me.btnInformation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnInformation.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnInformation.Appearance.Options.UseBackColor = True
        Me.btnInformation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnInformation.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.btnInformation.ControlGroupController = Nothing
        Me.btnInformation.ImageOptions.Image = My.Resources.Resources.information_24x24
        Me.btnInformation.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnInformation.Location = New System.Drawing.Point(1148, 3)
        Me.btnInformation.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.btnInformation.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnInformation.MinimumSize = New System.Drawing.Size(0, 27)
        Me.btnInformation.Name = "btnInformation"
        Me.btnInformation.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnInformation.Size = New System.Drawing.Size(28, 30)
        Me.btnInformation.TabIndex = 5
        Me.btnInformation.TabStop = False
        Me.btnInformation.ToolTipController = Me.ToolTipController1
        Me.btnInformation.Visible = False
        '
        'ToolTipController1
        '
        Me.ToolTipController1.AllowHtmlText = True
        Me.ToolTipController1.Appearance.BackColor = System.Drawing.Color.White
        Me.ToolTipController1.Appearance.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ToolTipController1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ToolTipController1.Appearance.Options.UseBackColor = True
        Me.ToolTipController1.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'btnDownload
        '
        Me.btnDownload.AllowFocus = False
        Me.btnDownload.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnDownload.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnDownload.Appearance.Options.UseBackColor = True
        Me.btnDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDownload.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.btnDownload.ControlGroupController = Nothing
        Me.btnDownload.ImageOptions.Image = My.Resources.Resources.download_24x24
        Me.btnDownload.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnDownload.Location = New System.Drawing.Point(1084, 3)
        Me.btnDownload.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.btnDownload.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnDownload.MinimumSize = New System.Drawing.Size(0, 27)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnDownload.Size = New System.Drawing.Size(28, 30)
        Me.btnDownload.TabIndex = 5
        Me.btnDownload.TabStop = False
        Me.btnDownload.ToolTipController = Me.ToolTipController1
        Me.btnDownload.Visible = False
        '
        'btnEWSupport
        '
        Me.btnEWSupport.AllowFocus = False
        Me.btnEWSupport.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnEWSupport.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnEWSupport.Appearance.Options.UseBackColor = True
        Me.btnEWSupport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEWSupport.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.btnEWSupport.ControlGroupController = Nothing
        Me.btnEWSupport.ImageOptions.Image = My.Resources.Resources.moneybag_euro_24x24
        Me.btnEWSupport.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnEWSupport.Location = New System.Drawing.Point(1180, 3)
        Me.btnEWSupport.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.btnEWSupport.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnEWSupport.MinimumSize = New System.Drawing.Size(0, 27)
        Me.btnEWSupport.Name = "btnEWSupport"
        Me.btnEWSupport.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnEWSupport.Size = New System.Drawing.Size(28, 30)
        Me.btnEWSupport.TabIndex = 5
        Me.btnEWSupport.TabStop = False
        Me.btnEWSupport.Visible = False
        '
        'btnMelding
        '
        Me.btnMelding.AllowFocus = False
        Me.btnMelding.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnMelding.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.btnMelding.Appearance.Options.UseBackColor = True
        Me.btnMelding.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMelding.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.btnMelding.ControlGroupController = Nothing
        Me.btnMelding.ImageOptions.Image = My.Resources.Resources.sign_warning_24x24
        Me.btnMelding.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnMelding.Location = New System.Drawing.Point(1116, 3)
        Me.btnMelding.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.btnMelding.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnMelding.MinimumSize = New System.Drawing.Size(0, 27)
        Me.btnMelding.Name = "btnMelding"
        Me.btnMelding.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnMelding.Size = New System.Drawing.Size(28, 30)
        Me.btnMelding.TabIndex = 5
        Me.btnMelding.TabStop = False
        Me.btnMelding.ToolTipController = Me.ToolTipController1
        Me.btnMelding.Visible = False
        '
        'bwUpdateFlash
        '
        '
        'UcProgrammaKop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelControl1)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UcProgrammaKop"
        Me.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Size = New System.Drawing.Size(1384, 49)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Protected WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TableLayoutPanel1 As EasyControls.TableLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblFiliaal As EasyControls.LabelControl
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblSessie As EasyControls.LabelControl
    Friend WithEvents btnInformation As EasyControls.SimpleButton
    Friend WithEvents btnDownload As EasyControls.SimpleButton
    Friend WithEvents ToolTipController1 As EasyControls.ToolTipController
    Friend WithEvents bwUpdateFlash As ComponentModel.BackgroundWorker
    Friend WithEvents btnEWSupport As EasyControls.SimpleButton
    Friend WithEvents btnMelding As EasyControls.SimpleButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcVoortgangsIndicator
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Overrides is used to clean up the component list.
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
        Me.pnlMain = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.lblMelding = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.tlpMain = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.lblProgress1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblProgress2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.mpbcProgress1 = New Prinevia.EasyCore.WinForms.EasyControls.MarqueeProgressBarControl()
        Me.pbcProgress2 = New Prinevia.EasyCore.WinForms.EasyControls.ProgressBarControl()
        Me.pbcProgress1 = New Prinevia.EasyCore.WinForms.EasyControls.ProgressBarControl()
        Me.mpbcProgress2 = New Prinevia.EasyCore.WinForms.EasyControls.MarqueeProgressBarControl()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        CType(Me.mpbcProgress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbcProgress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbcProgress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mpbcProgress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.AutoSize = True
        Me.pnlMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlMain.ControlGroupController = Nothing
        Me.pnlMain.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlMain.Controls.Add(Me.tlpMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.pnlMain.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlMain.MinimumSize = New System.Drawing.Size(120, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(715, 76)
        Me.pnlMain.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.lblMelding, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(711, 24)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'lblMelding
        '
        Me.lblMelding.Appearance.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Bold)
        Me.lblMelding.Appearance.Options.UseFont = True
        Me.lblMelding.AutoEllipsis = True
        Me.lblMelding.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblMelding.ControlGroupController = Nothing
        Me.lblMelding.DefaultValue = "Melding..."
        Me.lblMelding.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMelding.Location = New System.Drawing.Point(3, 1)
        Me.lblMelding.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.lblMelding.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lblMelding.Name = "lblMelding"
        Me.lblMelding.Size = New System.Drawing.Size(705, 22)
        Me.lblMelding.TabIndex = 0
        Me.lblMelding.Text = "Melding..."
        '
        'tlpMain
        '
        Me.tlpMain.AutoSize = True
        Me.tlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ControlGroupController = Nothing
        Me.tlpMain.Controls.Add(Me.lblProgress1, 0, 0)
        Me.tlpMain.Controls.Add(Me.lblProgress2, 0, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpMain.Location = New System.Drawing.Point(2, 2)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(711, 48)
        Me.tlpMain.TabIndex = 1
        '
        'lblProgress1
        '
        Me.lblProgress1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblProgress1.Appearance.Options.UseFont = True
        Me.lblProgress1.ControlGroupController = Nothing
        Me.lblProgress1.DefaultValue = "Progress1"
        Me.lblProgress1.Location = New System.Drawing.Point(3, 1)
        Me.lblProgress1.Name = "lblProgress1"
        Me.lblProgress1.Size = New System.Drawing.Size(66, 22)
        Me.lblProgress1.TabIndex = 3
        Me.lblProgress1.Text = "Progress1"
        '
        'lblProgress2
        '
        Me.lblProgress2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblProgress2.Appearance.Options.UseFont = True
        Me.lblProgress2.ControlGroupController = Nothing
        Me.lblProgress2.DefaultValue = "Progress2"
        Me.lblProgress2.Location = New System.Drawing.Point(3, 25)
        Me.lblProgress2.Name = "lblProgress2"
        Me.lblProgress2.Size = New System.Drawing.Size(66, 22)
        Me.lblProgress2.TabIndex = 3
        Me.lblProgress2.Text = "Progress2"
        '
        'mpbcProgress1
        '
        Me.mpbcProgress1.Dock = System.Windows.Forms.DockStyle.Top
        Me.mpbcProgress1.EditValue = 0
        Me.mpbcProgress1.Location = New System.Drawing.Point(74, 3)
        Me.mpbcProgress1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Me.mpbcProgress1.Name = "mpbcProgress1"
        Me.mpbcProgress1.Properties.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.mpbcProgress1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.mpbcProgress1.Size = New System.Drawing.Size(344, 18)
        Me.mpbcProgress1.TabIndex = 1
        '
        'pbcProgress2
        '
        Me.pbcProgress2.ControlGroupController = Nothing
        Me.pbcProgress2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbcProgress2.Location = New System.Drawing.Point(422, 27)
        Me.pbcProgress2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Me.pbcProgress2.Name = "pbcProgress2"
        Me.pbcProgress2.Properties.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.pbcProgress2.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbcProgress2.Size = New System.Drawing.Size(287, 18)
        Me.pbcProgress2.TabIndex = 2
        '
        'pbcProgress1
        '
        Me.pbcProgress1.ControlGroupController = Nothing
        Me.pbcProgress1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbcProgress1.Location = New System.Drawing.Point(422, 3)
        Me.pbcProgress1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Me.pbcProgress1.Name = "pbcProgress1"
        Me.pbcProgress1.Properties.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.pbcProgress1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbcProgress1.Size = New System.Drawing.Size(287, 18)
        Me.pbcProgress1.TabIndex = 2
        '
        'mpbcProgress2
        '
        Me.mpbcProgress2.Dock = System.Windows.Forms.DockStyle.Top
        Me.mpbcProgress2.EditValue = 0
        Me.mpbcProgress2.Location = New System.Drawing.Point(74, 27)
        Me.mpbcProgress2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Me.mpbcProgress2.Name = "mpbcProgress2"
        Me.mpbcProgress2.Properties.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.mpbcProgress2.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.mpbcProgress2.Size = New System.Drawing.Size(344, 18)
        Me.mpbcProgress2.TabIndex = 1
        '
        'UcVoortgangsIndicator
        '
        Me.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.pnlMain)
        Me.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MinimumSize = New System.Drawing.Size(715, 0)
        Me.Name = "UcVoortgangsIndicator"
        Me.Size = New System.Drawing.Size(715, 112)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.mpbcProgress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbcProgress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbcProgress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mpbcProgress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As EasyControls.PanelControl
    Friend WithEvents lblMelding As EasyControls.LabelControl
    Friend WithEvents mpbcProgress1 As EasyControls.MarqueeProgressBarControl
    Friend WithEvents pbcProgress2 As EasyControls.ProgressBarControl
    Friend WithEvents pbcProgress1 As EasyControls.ProgressBarControl
    Friend WithEvents mpbcProgress2 As EasyControls.MarqueeProgressBarControl
    Friend WithEvents TableLayoutPanel1 As EasyControls.TableLayoutPanel
    Friend WithEvents lblProgress2 As EasyControls.LabelControl
    Friend WithEvents lblProgress1 As EasyControls.LabelControl
    Friend WithEvents tlpMain As EasyControls.TableLayoutPanel
End Class

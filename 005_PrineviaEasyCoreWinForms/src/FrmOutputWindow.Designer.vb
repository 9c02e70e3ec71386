<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOutputWindow
    Inherits FrmBaseFunctionkeysDevX

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOutputWindow))
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.tlpMain = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.pbIcon = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        Me.lblInfo = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.Controls.Add(Me.tlpMain)
        Me.PcTop.Size = New System.Drawing.Size(828, 469)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 471)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(828, 36)
        '
        'ScResultaatTekst
        '
        Me.ScResultaatTekst.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.Appearance.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceDisabled.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceDisabled.Options.UseTextOptions = True
        Me.ScResultaatTekst.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceDropDown.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceDropDownHeader.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceFocused.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceReadOnly.Options.UseFont = True
        '
        'txtOutput
        '
        Me.txtOutput.BackColor = System.Drawing.SystemColors.Window
        Me.tlpMain.SetColumnSpan(Me.txtOutput, 2)
        Me.txtOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutput.Location = New System.Drawing.Point(3, 51)
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutput.Size = New System.Drawing.Size(818, 411)
        Me.txtOutput.TabIndex = 0
        Me.txtOutput.TabStop = False
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ControlGroupController = Nothing
        Me.tlpMain.Controls.Add(Me.txtOutput, 0, 1)
        Me.tlpMain.Controls.Add(Me.pbIcon, 0, 0)
        Me.tlpMain.Controls.Add(Me.lblInfo, 1, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(2, 2)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Size = New System.Drawing.Size(824, 465)
        Me.tlpMain.TabIndex = 1
        '
        'pbIcon
        '
        Me.pbIcon.ControlGroupController = Nothing
        Me.pbIcon.Location = New System.Drawing.Point(4, 4)
        Me.pbIcon.Margin = New System.Windows.Forms.Padding(4)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(40, 40)
        Me.pbIcon.TabIndex = 1
        Me.pbIcon.TabStop = False
        Me.pbIcon.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblInfo.ControlGroupController = Nothing
        Me.lblInfo.DefaultValue = "Info"
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfo.Location = New System.Drawing.Point(51, 1)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(770, 22)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "Info"
        Me.lblInfo.Visible = False
        '
        'FrmOutputWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 509)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmOutputWindow"
        Me.Text = "FrmOutputWindow"
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents tlpMain As EasyControls.TableLayoutPanel
    Friend WithEvents pbIcon As EasyControls.PictureBox
    Friend WithEvents lblInfo As EasyControls.LabelControl
End Class

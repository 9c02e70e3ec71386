<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditPopup
#Region "Form override"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region
#Region "Windows Form Designer generated code"
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelControl1 As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents TableLayoutPanel1 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.PanelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
        Me.LabelControl3 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl
        Me.lblVeldnaam = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl
        Me.LblOmschrijving = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl
        Me.LabelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl
        Me.LabelControl2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.AutoSize = True
        Me.PcTop.Controls.Add(Me.PanelControl1)
        Me.PcTop.Size = New System.Drawing.Size(399, 80)
        '
        'ScStandaardTekst
        '
        Me.ScStandaardTekst.Appearance.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDisabled.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDown.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDownHeader.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceFocused.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceReadOnly.Options.UseFont = True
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
        'PanelControl1
        '
        Me.PanelControl1.AutoSize = True
        Me.PanelControl1.ControlGroupController = Nothing
        Me.PanelControl1.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(395, 76)
        Me.PanelControl1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl3, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVeldnaam, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblOmschrijving, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(391, 72)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.ControlGroupController = Nothing
        Me.LabelControl3.DefaultValue = ":"
        Me.LabelControl3.Location = New System.Drawing.Point(98, 49)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl3.StyleController = Me.ScStandaardTekst
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = ":"
        '
        'lblVeldnaam
        '
        Me.lblVeldnaam.ControlGroupController = Nothing
        Me.lblVeldnaam.DefaultValue = "Nieuwe waarde"
        Me.lblVeldnaam.Location = New System.Drawing.Point(3, 49)
        Me.lblVeldnaam.Name = "lblVeldnaam"
        Me.lblVeldnaam.Size = New System.Drawing.Size(89, 22)
        Me.lblVeldnaam.StyleController = Me.ScStandaardTekst
        Me.lblVeldnaam.TabIndex = 7
        Me.lblVeldnaam.Text = "Nieuwe waarde"
        '
        'LblOmschrijving
        '
        Me.LblOmschrijving.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.TableLayoutPanel1.SetColumnSpan(Me.LblOmschrijving, 3)
        Me.LblOmschrijving.ControlGroupController = Nothing
        Me.LblOmschrijving.DefaultValue = "Scherm uitleg en informatie."
        Me.LblOmschrijving.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblOmschrijving.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LblOmschrijving.LineVisible = True
        Me.LblOmschrijving.Location = New System.Drawing.Point(3, 1)
        Me.LblOmschrijving.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.LblOmschrijving.Name = "LblOmschrijving"
        Me.LblOmschrijving.Padding = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.LblOmschrijving.Size = New System.Drawing.Size(385, 23)
        Me.LblOmschrijving.StyleController = Me.ScStandaardTekst
        Me.LblOmschrijving.TabIndex = 6
        Me.LblOmschrijving.Text = "Scherm uitleg en informatie."
        '
        'LabelControl1
        '
        Me.LabelControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl1.ControlGroupController = Nothing
        Me.LabelControl1.DefaultValue = "Huidige waarde"
        Me.LabelControl1.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(89, 22)
        Me.LabelControl1.StyleController = Me.ScStandaardTekst
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Huidige waarde"
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.ControlGroupController = Nothing
        Me.LabelControl2.DefaultValue = ":"
        Me.LabelControl2.Location = New System.Drawing.Point(98, 25)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl2.StyleController = Me.ScStandaardTekst
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = ":"
        '
        'FrmEditPopup
        '
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(403, 120)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmEditPopup"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Tekst invoer..."
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        Me.PcTop.PerformLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents LblOmschrijving As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblVeldnaam As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl3 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl2 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl1 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
End Class

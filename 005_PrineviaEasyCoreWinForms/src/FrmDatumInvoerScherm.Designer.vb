<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDatumInvoerScherm
    Inherits FrmBaseFunctionkeysDevX

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatumInvoerScherm))
        Me.PanelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.LabelControl3 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblVeldnaam = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LblOmschrijving = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.deWaarde = New Prinevia.EasyCore.WinForms.EasyControls.DateEdit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.deWaarde.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deWaarde.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.AutoSize = True
        Me.PcTop.Controls.Add(Me.PanelControl1)
        Me.PcTop.Size = New System.Drawing.Size(512, 67)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 69)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(512, 36)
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
        Me.PanelControl1.Size = New System.Drawing.Size(508, 63)
        Me.PanelControl1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVeldnaam, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblOmschrijving, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.deWaarde, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(504, 59)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl3.ControlGroupController = Nothing
        Me.LabelControl3.DefaultValue = ":"
        Me.LabelControl3.Location = New System.Drawing.Point(40, 30)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl3.StyleController = Me.ScStandaardTekst
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = ":"
        '
        'lblVeldnaam
        '
        Me.lblVeldnaam.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVeldnaam.ControlGroupController = Nothing
        Me.lblVeldnaam.DefaultValue = "Tekst"
        Me.lblVeldnaam.Location = New System.Drawing.Point(3, 30)
        Me.lblVeldnaam.Name = "lblVeldnaam"
        Me.lblVeldnaam.Size = New System.Drawing.Size(31, 22)
        Me.lblVeldnaam.StyleController = Me.ScStandaardTekst
        Me.lblVeldnaam.TabIndex = 7
        Me.lblVeldnaam.Text = "Tekst"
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
        Me.LblOmschrijving.Size = New System.Drawing.Size(498, 23)
        Me.LblOmschrijving.StyleController = Me.ScStandaardTekst
        Me.LblOmschrijving.TabIndex = 6
        Me.LblOmschrijving.Text = "Scherm uitleg en informatie."
        '
        'deWaarde
        '
        Me.deWaarde.AllowMouseWheel = True
        Me.deWaarde.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.deWaarde.ConstantsColumn = Nothing
        Me.deWaarde.ConstantsController = Nothing
        Me.deWaarde.ConstantsTable = Nothing
        Me.deWaarde.ControlGroupController = Nothing
        Me.deWaarde.DateTimeNullable = Nothing
        Me.deWaarde.DefaultValue = Nothing
        Me.deWaarde.EditValue = Nothing
        Me.deWaarde.Location = New System.Drawing.Point(51, 30)
        Me.deWaarde.Name = "deWaarde"
        Me.deWaarde.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.deWaarde.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.deWaarde.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.deWaarde.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.deWaarde.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.deWaarde.Properties.MaskSettings.Set("useAdvancingCaret", True)
        Me.deWaarde.Size = New System.Drawing.Size(268, 22)
        Me.deWaarde.TabIndex = 9
        '
        'FrmDatumInvoerScherm
        '
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(516, 107)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("FrmDatumInvoerScherm.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmDatumInvoerScherm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Datum invoer..."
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
        CType(Me.deWaarde.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deWaarde.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelControl1 As EasyControls.PanelControl
    Friend WithEvents TableLayoutPanel1 As EasyControls.TableLayoutPanel
    Friend WithEvents LblOmschrijving As EasyControls.LabelControl
    Friend WithEvents lblVeldnaam As EasyControls.LabelControl
    Friend WithEvents LabelControl3 As EasyControls.LabelControl
    Friend WithEvents deWaarde As EasyControls.DateEdit

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAfbeeldingSelectie
    Inherits Prinevia.EasyCore.WinForms.FrmBaseFunctionkeysDevX

    'Form overrides dispose to clean up the component list.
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
        Me.PanelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.LblOmschrijving = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.UcImageSelector1 = New ucImageSelector()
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
        Me.PcTop.Location = New System.Drawing.Point(0, 0)
        Me.PcTop.Size = New System.Drawing.Size(659, 485)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 485)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(659, 36)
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
        Me.PanelControl1.Size = New System.Drawing.Size(655, 481)
        Me.PanelControl1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.LblOmschrijving, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UcImageSelector1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(651, 477)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LblOmschrijving
        '
        Me.LblOmschrijving.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LblOmschrijving.ControlGroupController = Nothing
        Me.LblOmschrijving.DefaultValue = "Scherm uitleg en informatie."
        Me.LblOmschrijving.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblOmschrijving.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LblOmschrijving.LineVisible = True
        Me.LblOmschrijving.Location = New System.Drawing.Point(3, 1)
        Me.LblOmschrijving.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.LblOmschrijving.Name = "LblOmschrijving"
        Me.LblOmschrijving.Padding = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.LblOmschrijving.Size = New System.Drawing.Size(645, 23)
        Me.LblOmschrijving.StyleController = Me.ScStandaardTekst
        Me.LblOmschrijving.TabIndex = 6
        Me.LblOmschrijving.Text = "Scherm uitleg en informatie."
        '
        'UcImageSelector1
        '
        Me.UcImageSelector1.Appearance.Options.UseFont = True
        Me.UcImageSelector1.Context = Nothing
        Me.UcImageSelector1.ControlGroupController = Nothing
        Me.UcImageSelector1.DefaultValue = Nothing
        Me.UcImageSelector1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcImageSelector1.GroupCaption = "Afbeeldingen"
        Me.UcImageSelector1.Location = New System.Drawing.Point(6, 30)
        Me.UcImageSelector1.Margin = New System.Windows.Forms.Padding(6)
        Me.UcImageSelector1.Name = "UcImageSelector1"
        Me.UcImageSelector1.ReadOnly = False
        Me.UcImageSelector1.SelectedImage = Nothing
        Me.UcImageSelector1.ShowImageOnClick = False
        Me.UcImageSelector1.Size = New System.Drawing.Size(639, 441)
        Me.UcImageSelector1.TabIndex = 7
        Me.UcImageSelector1.UcFunctieToetsen = Nothing
        '
        'FrmAfbeeldingSelectie
        '
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(659, 521)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmAfbeeldingSelectie"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Afbeelding selectie..."
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        Me.PcTop.PerformLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelControl1 As EasyControls.PanelControl
    Friend WithEvents TableLayoutPanel1 As EasyControls.TableLayoutPanel
    Friend WithEvents LblOmschrijving As EasyControls.LabelControl
    Friend WithEvents UcImageSelector1 As ucImageSelector
End Class

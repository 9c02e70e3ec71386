<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcBaseFunctionkeysDevX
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

  'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.ScStandaardTekst = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.ScResultaatTekst = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.scBoldKlein = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.PcTop = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
    Me.UcFunctieToetsen = New Prinevia.EasyCore.WinForms.UcFunctieToetsen()
    CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ScStandaardTekst
    '
    Me.ScStandaardTekst.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.ScStandaardTekst.AppearanceFocused.Options.UseBackColor = True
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
    'scBoldKlein
    '
    Me.scBoldKlein.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.scBoldKlein.Appearance.Options.UseFont = True
    Me.scBoldKlein.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.scBoldKlein.AppearanceDisabled.Options.UseFont = True
    Me.scBoldKlein.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.scBoldKlein.AppearanceDropDown.Options.UseFont = True
    Me.scBoldKlein.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.scBoldKlein.AppearanceDropDownHeader.Options.UseFont = True
    Me.scBoldKlein.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.scBoldKlein.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.scBoldKlein.AppearanceFocused.Options.UseBackColor = True
    Me.scBoldKlein.AppearanceFocused.Options.UseFont = True
    Me.scBoldKlein.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.scBoldKlein.AppearanceReadOnly.Options.UseFont = True
    '
    'PcTop
    '
    Me.PcTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.PcTop.ControlGroupController = Nothing
    Me.PcTop.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PcTop.Location = New System.Drawing.Point(0, 0)
    Me.PcTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.PcTop.Name = "PcTop"
    Me.PcTop.Padding = New System.Windows.Forms.Padding(2)
    Me.PcTop.Size = New System.Drawing.Size(1017, 667)
    Me.PcTop.TabIndex = 4
    '
    'UcFunctieToetsen
    '
    Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
    Me.UcFunctieToetsen.Appearance.Options.UseFont = True
    Me.UcFunctieToetsen.AutoSize = True
    Me.UcFunctieToetsen.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 667)
    Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.UcFunctieToetsen.Name = "UcFunctieToetsen"
    Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
    Me.UcFunctieToetsen.Size = New System.Drawing.Size(1017, 37)
    Me.UcFunctieToetsen.TabIndex = 3
    Me.UcFunctieToetsen.TabStop = False
    Me.UcFunctieToetsen.VerbergAlsNietActief = True
    '
    'UcBaseFunctionkeysDevX
    '
    Me.Appearance.BackColor = System.Drawing.SystemColors.Window
    Me.Appearance.Options.UseBackColor = True
    Me.Appearance.Options.UseFont = True
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.Controls.Add(Me.PcTop)
    Me.Controls.Add(Me.UcFunctieToetsen)
    Me.DoubleBuffered = True
    Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
    Me.Name = "UcBaseFunctionkeysDevX"
    Me.Size = New System.Drawing.Size(1017, 704)
    CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Public WithEvents ScStandaardTekst As DevExpress.XtraEditors.StyleController
  Public WithEvents ScResultaatTekst As DevExpress.XtraEditors.StyleController
  Public WithEvents PcTop As EasyControls.PanelControl
  Public WithEvents UcFunctieToetsen As UcFunctieToetsen
  Public WithEvents scBoldKlein As DevExpress.XtraEditors.StyleController
End Class

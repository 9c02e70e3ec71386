<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmZoekScherm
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
    Friend WithEvents TlpZoekregel As EasyControls.TableLayoutPanel
    Friend WithEvents TxtZoekterm As EasyControls.TextEdit
    Friend WithEvents LblZoekterm As EasyControls.LabelControl
    Protected WithEvents GvZoekresultaten As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents GcZoekresultaten As EasyControls.GridControl
    Friend WithEvents GcZoeken As EasyControls.GroupControl
    Friend WithEvents LblOmschrijving As EasyControls.LabelControl
    Friend WithEvents TlpIndeling As EasyControls.TableLayoutPanel
    Friend WithEvents LblResultaat As EasyControls.LabelControl
    Public WithEvents RiCheckEditReadOnly As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ceAlleenActief As EasyControls.CheckEdit

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZoekScherm))
        Me.GcZoeken = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.TlpIndeling = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.GcZoekresultaten = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.GvZoekresultaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RiCheckEditReadOnly = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LblOmschrijving = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TlpZoekregel = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.TxtZoekterm = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LblZoekterm = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LblResultaat = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.ceAlleenActief = New Prinevia.EasyCore.WinForms.EasyControls.CheckEdit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GcZoeken, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GcZoeken.SuspendLayout()
        Me.TlpIndeling.SuspendLayout()
        CType(Me.GcZoekresultaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GvZoekresultaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RiCheckEditReadOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlpZoekregel.SuspendLayout()
        CType(Me.TxtZoekterm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAlleenActief.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.Controls.Add(Me.GcZoeken)
        Me.PcTop.Size = New System.Drawing.Size(830, 472)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 474)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(830, 36)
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
        'GcZoeken
        '
        Me.GcZoeken.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GcZoeken.AppearanceCaption.Options.UseFont = True
        Me.GcZoeken.CaptionImage = CType(resources.GetObject("GcZoeken.CaptionImage"), System.Drawing.Image)
        Me.GcZoeken.ControlGroupController = Nothing
        Me.GcZoeken.Controls.Add(Me.TlpIndeling)
        Me.GcZoeken.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GcZoeken.Location = New System.Drawing.Point(2, 2)
        Me.GcZoeken.Name = "GcZoeken"
        Me.GcZoeken.Size = New System.Drawing.Size(826, 468)
        Me.GcZoeken.TabIndex = 1
        Me.GcZoeken.Text = "Onderwerp"
        '
        'TlpIndeling
        '
        Me.TlpIndeling.ColumnCount = 1
        Me.TlpIndeling.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpIndeling.ControlGroupController = Nothing
        Me.TlpIndeling.Controls.Add(Me.GcZoekresultaten, 0, 2)
        Me.TlpIndeling.Controls.Add(Me.LblOmschrijving, 0, 0)
        Me.TlpIndeling.Controls.Add(Me.TlpZoekregel, 0, 1)
        Me.TlpIndeling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlpIndeling.Location = New System.Drawing.Point(2, 21)
        Me.TlpIndeling.Name = "TlpIndeling"
        Me.TlpIndeling.RowCount = 3
        Me.TlpIndeling.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TlpIndeling.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TlpIndeling.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpIndeling.Size = New System.Drawing.Size(822, 445)
        Me.TlpIndeling.TabIndex = 0
        '
        'GcZoekresultaten
        '
        Me.GcZoekresultaten.ControlGroupController = Nothing
        Me.GcZoekresultaten.DefaultValue = Nothing
        Me.GcZoekresultaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GcZoekresultaten.EnableAppearanceFocusedRow = True
        Me.GcZoekresultaten.Location = New System.Drawing.Point(0, 81)
        Me.GcZoekresultaten.MainView = Me.GvZoekresultaten
        Me.GcZoekresultaten.Margin = New System.Windows.Forms.Padding(0)
        Me.GcZoekresultaten.Name = "GcZoekresultaten"
        Me.GcZoekresultaten.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RiCheckEditReadOnly})
        Me.GcZoekresultaten.Size = New System.Drawing.Size(822, 364)
        Me.GcZoekresultaten.TabIndex = 4
        Me.GcZoekresultaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GvZoekresultaten})
        '
        'GvZoekresultaten
        '
        Me.GvZoekresultaten.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GvZoekresultaten.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GvZoekresultaten.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GvZoekresultaten.Appearance.Empty.Options.UseBackColor = True
        Me.GvZoekresultaten.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GvZoekresultaten.Appearance.EvenRow.Options.UseBackColor = True
        Me.GvZoekresultaten.Appearance.FocusedCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GvZoekresultaten.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GvZoekresultaten.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GvZoekresultaten.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GvZoekresultaten.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GvZoekresultaten.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.GvZoekresultaten.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GvZoekresultaten.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GvZoekresultaten.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GvZoekresultaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GvZoekresultaten.GridControl = Me.GcZoekresultaten
        Me.GvZoekresultaten.Name = "GvZoekresultaten"
        Me.GvZoekresultaten.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GvZoekresultaten.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GvZoekresultaten.OptionsBehavior.Editable = False
        Me.GvZoekresultaten.OptionsCustomization.AllowFilter = False
        Me.GvZoekresultaten.OptionsCustomization.AllowGroup = False
        Me.GvZoekresultaten.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GvZoekresultaten.OptionsMenu.EnableColumnMenu = False
        Me.GvZoekresultaten.OptionsMenu.EnableFooterMenu = False
        Me.GvZoekresultaten.OptionsMenu.EnableGroupPanelMenu = False
        Me.GvZoekresultaten.OptionsNavigation.UseTabKey = False
        Me.GvZoekresultaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GvZoekresultaten.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GvZoekresultaten.OptionsView.EnableAppearanceEvenRow = True
        Me.GvZoekresultaten.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GvZoekresultaten.OptionsView.ShowGroupPanel = False
        Me.GvZoekresultaten.OptionsView.ShowIndicator = False
        '
        'RiCheckEditReadOnly
        '
        Me.RiCheckEditReadOnly.AllowFocused = False
        Me.RiCheckEditReadOnly.AutoHeight = False
        Me.RiCheckEditReadOnly.Caption = "Check"
        Me.RiCheckEditReadOnly.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.RiCheckEditReadOnly.Name = "RiCheckEditReadOnly"
        Me.RiCheckEditReadOnly.PictureChecked = My.Resources.Resources.checkbox1
        Me.RiCheckEditReadOnly.PictureGrayed = My.Resources.Resources.checkbox_unchecked1
        Me.RiCheckEditReadOnly.PictureUnchecked = My.Resources.Resources.checkbox_unchecked1
        '
        'LblOmschrijving
        '
        Me.LblOmschrijving.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Vertical]
        Me.LblOmschrijving.ControlGroupController = Nothing
        Me.LblOmschrijving.DefaultValue = "Zoekscherm uitleg" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en informatie."
        Me.LblOmschrijving.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblOmschrijving.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LblOmschrijving.LineVisible = True
        Me.LblOmschrijving.Location = New System.Drawing.Point(3, 1)
        Me.LblOmschrijving.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.LblOmschrijving.Name = "LblOmschrijving"
        Me.LblOmschrijving.Padding = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.LblOmschrijving.Size = New System.Drawing.Size(816, 39)
        Me.LblOmschrijving.StyleController = Me.ScStandaardTekst
        Me.LblOmschrijving.TabIndex = 5
        Me.LblOmschrijving.Text = "Zoekscherm uitleg" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en informatie."
        '
        'TlpZoekregel
        '
        Me.TlpZoekregel.ColumnCount = 4
        Me.TlpZoekregel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpZoekregel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpZoekregel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpZoekregel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 335.0!))
        Me.TlpZoekregel.ControlGroupController = Nothing
        Me.TlpZoekregel.Controls.Add(Me.TxtZoekterm, 1, 0)
        Me.TlpZoekregel.Controls.Add(Me.LblZoekterm, 0, 0)
        Me.TlpZoekregel.Controls.Add(Me.LblResultaat, 3, 0)
        Me.TlpZoekregel.Controls.Add(Me.ceAlleenActief, 2, 0)
        Me.TlpZoekregel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlpZoekregel.Location = New System.Drawing.Point(3, 43)
        Me.TlpZoekregel.Name = "TlpZoekregel"
        Me.TlpZoekregel.RowCount = 1
        Me.TlpZoekregel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpZoekregel.Size = New System.Drawing.Size(816, 35)
        Me.TlpZoekregel.TabIndex = 6
        '
        'TxtZoekterm
        '
        Me.TxtZoekterm.AllowMouseWheel = True
        Me.TxtZoekterm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtZoekterm.BindingField = Nothing
        Me.TxtZoekterm.BindingSource = Nothing
        Me.TxtZoekterm.ConstantsColumn = ""
        Me.TxtZoekterm.ConstantsController = Nothing
        Me.TxtZoekterm.ConstantsTable = ""
        Me.TxtZoekterm.ControlGroupController = Nothing
        Me.TxtZoekterm.DefaultTabStop = False
        Me.TxtZoekterm.DefaultValue = Nothing
        Me.TxtZoekterm.Location = New System.Drawing.Point(80, 6)
        Me.TxtZoekterm.MaxLength = 128
        Me.TxtZoekterm.Name = "TxtZoekterm"
        Me.TxtZoekterm.Properties.MaxLength = 128
        Me.TxtZoekterm.Size = New System.Drawing.Size(316, 22)
        Me.TxtZoekterm.TabIndex = 0
        '
        'LblZoekterm
        '
        Me.LblZoekterm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblZoekterm.ControlGroupController = Nothing
        Me.LblZoekterm.DefaultValue = "Zoeken naar"
        Me.LblZoekterm.Location = New System.Drawing.Point(3, 6)
        Me.LblZoekterm.Name = "LblZoekterm"
        Me.LblZoekterm.Size = New System.Drawing.Size(71, 22)
        Me.LblZoekterm.StyleController = Me.ScStandaardTekst
        Me.LblZoekterm.TabIndex = 1
        Me.LblZoekterm.Text = "Zoeken naar"
        '
        'LblResultaat
        '
        Me.LblResultaat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblResultaat.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LblResultaat.Appearance.Options.UseForeColor = True
        Me.LblResultaat.ControlGroupController = Nothing
        Me.LblResultaat.DefaultValue = "Geen gegevens gevonden."
        Me.LblResultaat.Location = New System.Drawing.Point(546, 5)
        Me.LblResultaat.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.LblResultaat.Name = "LblResultaat"
        Me.LblResultaat.Size = New System.Drawing.Size(171, 22)
        Me.LblResultaat.StyleController = Me.ScResultaatTekst
        Me.LblResultaat.TabIndex = 2
        Me.LblResultaat.Text = "Geen gegevens gevonden."
        Me.LblResultaat.Visible = False
        '
        'ceAlleenActief
        '
        Me.ceAlleenActief.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ceAlleenActief.BindingField = Nothing
        Me.ceAlleenActief.BindingSource = Nothing
        Me.ceAlleenActief.ControlGroupController = Nothing
        Me.ceAlleenActief.DefaultValue = False
        Me.ceAlleenActief.Location = New System.Drawing.Point(402, 5)
        Me.ceAlleenActief.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.ceAlleenActief.Name = "ceAlleenActief"
        Me.ceAlleenActief.NoSelectionHighlite = True
        Me.ceAlleenActief.Properties.AllowFocused = False
        Me.ceAlleenActief.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Window
        Me.ceAlleenActief.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ceAlleenActief.Properties.Caption = "Alleen actief tonen"
        Me.ceAlleenActief.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.ceAlleenActief.Properties.PictureChecked = My.Resources.Resources.checkbox1
        Me.ceAlleenActief.Properties.PictureGrayed = My.Resources.Resources.checkbox_unchecked1
        Me.ceAlleenActief.Properties.PictureUnchecked = My.Resources.Resources.checkbox_unchecked1
        Me.ceAlleenActief.Size = New System.Drawing.Size(138, 22)
        Me.ceAlleenActief.TabIndex = 3
        Me.ceAlleenActief.TabStop = False
        Me.ceAlleenActief.Visible = False
        '
        'FrmZoekScherm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(834, 512)
        Me.MinimumSize = New System.Drawing.Size(850, 550)
        Me.Name = "FrmZoekScherm"
        Me.Text = "Zoeken..."
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GcZoeken, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GcZoeken.ResumeLayout(False)
        Me.TlpIndeling.ResumeLayout(False)
        Me.TlpIndeling.PerformLayout()
        CType(Me.GcZoekresultaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GvZoekresultaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RiCheckEditReadOnly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlpZoekregel.ResumeLayout(False)
        Me.TlpZoekregel.PerformLayout()
        CType(Me.TxtZoekterm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAlleenActief.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

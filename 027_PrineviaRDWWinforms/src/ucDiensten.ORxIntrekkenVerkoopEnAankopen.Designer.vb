Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    Friend WithEvents tpORxIntrekkenOpenstaandeVerkoop As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel56 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl52 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel58 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LabelControl228 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl232 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxIntrekkenVerkoop_Kenteken As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl235 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl272 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxIntrekkenVerkoop_Meldcode As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxIntrekkenVerkoop_Verwerk As EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents GroupControl53 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents GridView46 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tpORxOpvragenOpenstaandeInkopen As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel57 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl51 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl54 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents GridView52 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl58 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel59 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents ORxOpvragenOpenstaandeAankopen_Kenteken As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl114 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl119 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxOpvragenOpenstaandeAankopen_Verwerk As EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents tpORxOpvragenOpenstaandeDocumentnummers As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpORxAanvragenTenaamstellingscodes As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpORxOpvragenVoorraadstatus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel60 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl55 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents GridView50 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl56 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel61 As EasyCore.WinForms.EasyControls.TableLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Me.tpORxIntrekkenOpenstaandeVerkoop.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxIntrekkenOpenstaandeVerkoop.Controls.Add(Me.TableLayoutPanel56)
        Me.tpORxIntrekkenOpenstaandeVerkoop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxIntrekkenOpenstaandeVerkoop.Name = "tpORxIntrekkenOpenstaandeVerkoop"
        Me.tpORxIntrekkenOpenstaandeVerkoop.Size = New System.Drawing.Size(832, 643)
        Me.tpORxIntrekkenOpenstaandeVerkoop.Text = "ORx IntOpnVerk"
        Me.TableLayoutPanel56.ColumnCount = 1
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel56.ControlGroupController = Nothing
        Me.TableLayoutPanel56.Controls.Add(Me.GroupControl52, 0, 0)
        Me.TableLayoutPanel56.Controls.Add(Me.GroupControl53, 0, 1)
        Me.TableLayoutPanel56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel56.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel56.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel56.Name = "TableLayoutPanel56"
        Me.TableLayoutPanel56.RowCount = 2
        Me.TableLayoutPanel56.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel56.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel56.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel56.TabIndex = 4
        Me.GroupControl52.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl52.AppearanceCaption.Options.UseFont = True
        Me.GroupControl52.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl52.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl52.ControlGroupController = Nothing
        Me.GroupControl52.Controls.Add(Me.TableLayoutPanel58)
        Me.GroupControl52.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl52.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl52.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl52.Name = "GroupControl52"
        Me.GroupControl52.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl52.TabIndex = 1
        Me.GroupControl52.Text = "ORx Intrekken verkoop"
        Me.TableLayoutPanel58.ColumnCount = 8
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ControlGroupController = Nothing
        Me.TableLayoutPanel58.Controls.Add(Me.LabelControl228, 1, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.LabelControl232, 0, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.ORxIntrekkenVerkoop_Kenteken, 2, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.LabelControl235, 5, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.LabelControl272, 4, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.ORxIntrekkenVerkoop_Meldcode, 6, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.ORxIntrekkenVerkoop_Verwerk, 7, 0)
        Me.TableLayoutPanel58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel58.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel58.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel58.Name = "TableLayoutPanel58"
        Me.TableLayoutPanel58.RowCount = 1
        Me.TableLayoutPanel58.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel58.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel58.TabIndex = 2
        Me.LabelControl228.ControlGroupController = Nothing
        Me.LabelControl228.DefaultValue = ":"
        Me.LabelControl228.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl228.Name = "LabelControl228"
        Me.LabelControl228.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl228.StyleController = Me.ScStandaardTekst
        Me.LabelControl228.TabIndex = 0
        Me.LabelControl228.Text = ":"
        Me.LabelControl232.ControlGroupController = Nothing
        Me.LabelControl232.DefaultValue = "Kenteken"
        Me.LabelControl232.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl232.Name = "LabelControl232"
        Me.LabelControl232.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl232.StyleController = Me.ScStandaardTekst
        Me.LabelControl232.TabIndex = 2
        Me.LabelControl232.Text = "Kenteken"
        Me.ORxIntrekkenVerkoop_Kenteken.AllowMouseWheel = True
        Me.ORxIntrekkenVerkoop_Kenteken.BindingField = Nothing
        Me.ORxIntrekkenVerkoop_Kenteken.BindingSource = Nothing
        Me.ORxIntrekkenVerkoop_Kenteken.ConstantsColumn = ""
        Me.ORxIntrekkenVerkoop_Kenteken.ConstantsController = Nothing
        Me.ORxIntrekkenVerkoop_Kenteken.ConstantsTable = ""
        Me.ORxIntrekkenVerkoop_Kenteken.ControlGroupController = Nothing
        Me.ORxIntrekkenVerkoop_Kenteken.DefaultTabStop = False
        Me.ORxIntrekkenVerkoop_Kenteken.DefaultValue = Nothing
        Me.ORxIntrekkenVerkoop_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Kenteken
        Me.ORxIntrekkenVerkoop_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxIntrekkenVerkoop_Kenteken.MaxLength = 6
        Me.ORxIntrekkenVerkoop_Kenteken.Name = "ORxIntrekkenVerkoop_Kenteken"
        Me.ORxIntrekkenVerkoop_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxIntrekkenVerkoop_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxIntrekkenVerkoop_Kenteken.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.ORxIntrekkenVerkoop_Kenteken.Properties.MaskSettings.Set("allowBlankInput", True)
        Me.ORxIntrekkenVerkoop_Kenteken.Properties.MaskSettings.Set("mask", "[0-9A-Z]{6}")
        Me.ORxIntrekkenVerkoop_Kenteken.Properties.MaxLength = 6
        Me.ORxIntrekkenVerkoop_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxIntrekkenVerkoop_Kenteken.TabIndex = 1
        Me.LabelControl235.ControlGroupController = Nothing
        Me.LabelControl235.DefaultValue = ":"
        Me.LabelControl235.Location = New System.Drawing.Point(347, 1)
        Me.LabelControl235.Name = "LabelControl235"
        Me.LabelControl235.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl235.StyleController = Me.ScStandaardTekst
        Me.LabelControl235.TabIndex = 1
        Me.LabelControl235.Text = ":"
        Me.LabelControl272.ControlGroupController = Nothing
        Me.LabelControl272.DefaultValue = "Meldcode"
        Me.LabelControl272.Location = New System.Drawing.Point(250, 1)
        Me.LabelControl272.Name = "LabelControl272"
        Me.LabelControl272.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl272.StyleController = Me.ScStandaardTekst
        Me.LabelControl272.TabIndex = 3
        Me.LabelControl272.Text = "Meldcode"
        Me.ORxIntrekkenVerkoop_Meldcode.AllowMouseWheel = True
        Me.ORxIntrekkenVerkoop_Meldcode.BindingField = Nothing
        Me.ORxIntrekkenVerkoop_Meldcode.BindingSource = Nothing
        Me.ORxIntrekkenVerkoop_Meldcode.ConstantsColumn = ""
        Me.ORxIntrekkenVerkoop_Meldcode.ConstantsController = Nothing
        Me.ORxIntrekkenVerkoop_Meldcode.ConstantsTable = ""
        Me.ORxIntrekkenVerkoop_Meldcode.ControlGroupController = Nothing
        Me.ORxIntrekkenVerkoop_Meldcode.DefaultTabStop = False
        Me.ORxIntrekkenVerkoop_Meldcode.DefaultValue = Nothing
        Me.ORxIntrekkenVerkoop_Meldcode.Location = New System.Drawing.Point(358, 1)
        Me.ORxIntrekkenVerkoop_Meldcode.MaxLength = 4
        Me.ORxIntrekkenVerkoop_Meldcode.Name = "ORxIntrekkenVerkoop_Meldcode"
        Me.ORxIntrekkenVerkoop_Meldcode.Properties.MaxLength = 4
        Me.ORxIntrekkenVerkoop_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.ORxIntrekkenVerkoop_Meldcode.TabIndex = 4
        Me.ORxIntrekkenVerkoop_Verwerk.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.ORxIntrekkenVerkoop_Verwerk.ControlGroupController = Nothing
        Me.ORxIntrekkenVerkoop_Verwerk.Location = New System.Drawing.Point(729, 1)
        Me.ORxIntrekkenVerkoop_Verwerk.Name = "ORxIntrekkenVerkoop_Verwerk"
        Me.ORxIntrekkenVerkoop_Verwerk.Size = New System.Drawing.Size(96, 22)
        Me.ORxIntrekkenVerkoop_Verwerk.StyleController = Me.ScStandaardTekst
        Me.ORxIntrekkenVerkoop_Verwerk.TabIndex = 17
        Me.ORxIntrekkenVerkoop_Verwerk.Text = "Intrekken"
        Me.ORxIntrekkenVerkoop_Verwerk.Visible = False
        Me.GroupControl53.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl53.AppearanceCaption.Options.UseFont = True
        Me.GroupControl53.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl53.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl53.ControlGroupController = Nothing
        Me.GroupControl53.Controls.Add(Me.gcORxIntrekkenVerkoop)
        Me.GroupControl53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl53.Location = New System.Drawing.Point(0, 52)
        Me.GroupControl53.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl53.Name = "GroupControl53"
        Me.GroupControl53.Size = New System.Drawing.Size(832, 591)
        Me.GroupControl53.TabIndex = 0
        Me.GroupControl53.Text = "Resultaat ORx Intrekken verkoop"
        Me.gcORxIntrekkenVerkoop.ControlGroupController = Nothing
        Me.gcORxIntrekkenVerkoop.DefaultValue = Nothing
        Me.gcORxIntrekkenVerkoop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxIntrekkenVerkoop.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxIntrekkenVerkoop.Location = New System.Drawing.Point(2, 21)
        Me.gcORxIntrekkenVerkoop.MainView = Me.GridView45
        Me.gcORxIntrekkenVerkoop.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxIntrekkenVerkoop.Name = "gcORxIntrekkenVerkoop"
        Me.gcORxIntrekkenVerkoop.Size = New System.Drawing.Size(828, 568)
        Me.gcORxIntrekkenVerkoop.TabIndex = 0
        Me.gcORxIntrekkenVerkoop.TabStop = False
        Me.gcORxIntrekkenVerkoop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView45, Me.GridView46})
        Me.GridView45.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView45.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(230, 236, 242)
        Me.GridView45.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView45.Appearance.Empty.Options.UseBackColor = True
        Me.GridView45.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(231, 242, 254)
        Me.GridView45.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView45.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView45.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView45.GridControl = Me.gcORxIntrekkenVerkoop
        Me.GridView45.Name = "GridView45"
        Me.GridView45.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView45.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView45.OptionsBehavior.Editable = False
        Me.GridView45.OptionsCustomization.AllowFilter = False
        Me.GridView45.OptionsCustomization.AllowGroup = False
        Me.GridView45.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView45.OptionsMenu.EnableColumnMenu = False
        Me.GridView45.OptionsMenu.EnableFooterMenu = False
        Me.GridView45.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView45.OptionsNavigation.UseTabKey = False
        Me.GridView45.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView45.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView45.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView45.OptionsView.ShowColumnHeaders = False
        Me.GridView45.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView45.OptionsView.ShowGroupPanel = False
        Me.GridView45.OptionsView.ShowIndicator = False
        Me.GridView46.GridControl = Me.gcORxIntrekkenVerkoop
        Me.GridView46.Name = "GridView46"
        Me.tpORxOpvragenOpenstaandeInkopen.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxOpvragenOpenstaandeInkopen.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxOpvragenOpenstaandeInkopen.Controls.Add(Me.TableLayoutPanel57)
        Me.tpORxOpvragenOpenstaandeInkopen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxOpvragenOpenstaandeInkopen.Name = "tpORxOpvragenOpenstaandeInkopen"
        Me.tpORxOpvragenOpenstaandeInkopen.Size = New System.Drawing.Size(832, 643)
        Me.tpORxOpvragenOpenstaandeInkopen.Text = "ORx OpvOpnInk"
        Me.TableLayoutPanel57.ColumnCount = 1
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel57.ControlGroupController = Nothing
        Me.TableLayoutPanel57.Controls.Add(Me.GroupControl51, 0, 1)
        Me.TableLayoutPanel57.Controls.Add(Me.GroupControl54, 0, 2)
        Me.TableLayoutPanel57.Controls.Add(Me.GroupControl58, 0, 0)
        Me.TableLayoutPanel57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel57.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel57.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel57.Name = "TableLayoutPanel57"
        Me.TableLayoutPanel57.RowCount = 3
        Me.TableLayoutPanel57.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel57.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel57.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel57.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel57.TabIndex = 9
        Me.GroupControl51.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl51.AppearanceCaption.Options.UseFont = True
        Me.GroupControl51.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl51.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl51.ControlGroupController = Nothing
        Me.GroupControl51.Controls.Add(Me.ORxOpvragenOpenstaandeAankopen_Overzicht)
        Me.GroupControl51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl51.Location = New System.Drawing.Point(0, 50)
        Me.GroupControl51.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl51.Name = "GroupControl51"
        Me.GroupControl51.Size = New System.Drawing.Size(832, 146)
        Me.GroupControl51.TabIndex = 4
        Me.GroupControl51.Text = "ORx Overzicht aankopen"
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.ControlGroupController = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.DefaultValue = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.EnableAppearanceFocusedRow = True
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.Location = New System.Drawing.Point(2, 21)
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.MainView = Me.GridView47
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.Margin = New System.Windows.Forms.Padding(0)
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.Name = "ORxOpvragenOpenstaandeAankopen_Overzicht"
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.Size = New System.Drawing.Size(828, 123)
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.TabIndex = 6
        Me.ORxOpvragenOpenstaandeAankopen_Overzicht.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView47})
        Me.GridView47.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView47.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(230, 236, 242)
        Me.GridView47.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView47.Appearance.Empty.Options.UseBackColor = True
        Me.GridView47.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(231, 242, 254)
        Me.GridView47.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView47.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.GridView47.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView47.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.GridView47.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridView47.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView47.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31})
        Me.GridView47.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView47.GridControl = Me.ORxOpvragenOpenstaandeAankopen_Overzicht
        Me.GridView47.Name = "GridView47"
        Me.GridView47.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView47.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView47.OptionsCustomization.AllowFilter = False
        Me.GridView47.OptionsCustomization.AllowGroup = False
        Me.GridView47.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView47.OptionsMenu.EnableColumnMenu = False
        Me.GridView47.OptionsMenu.EnableFooterMenu = False
        Me.GridView47.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView47.OptionsNavigation.UseTabKey = False
        Me.GridView47.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView47.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView47.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView47.OptionsView.ShowGroupPanel = False
        Me.GridView47.OptionsView.ShowIndicator = False
        Me.GridView47.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn26, DevExpress.Data.ColumnSortOrder.Descending)})
        Me.GridColumn23.Caption = "Kenteken"
        Me.GridColumn23.FieldName = "apkf_Kenteken"
        Me.GridColumn23.MaxWidth = 75
        Me.GridColumn23.MinWidth = 75
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowEdit = False
        Me.GridColumn23.OptionsColumn.AllowFocus = False
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 0
        Me.GridColumn24.Caption = "Meldcode"
        Me.GridColumn24.MaxWidth = 75
        Me.GridColumn24.MinWidth = 75
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 1
        Me.GridColumn25.Caption = "Referentie"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 2
        Me.GridColumn25.Width = 200
        Me.GridColumn26.Caption = "Datum"
        Me.GridColumn26.DisplayFormat.FormatString = "dd-MM-yyyy"
        Me.GridColumn26.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn26.FieldName = "apkf_Afmelddatum"
        Me.GridColumn26.MaxWidth = 90
        Me.GridColumn26.MinWidth = 90
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowEdit = False
        Me.GridColumn26.OptionsColumn.AllowFocus = False
        Me.GridColumn26.ToolTip = "Transactiedatum"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 3
        Me.GridColumn26.Width = 90
        Me.GridColumn27.Caption = "Verkopernr."
        Me.GridColumn27.MaxWidth = 90
        Me.GridColumn27.MinWidth = 90
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.ToolTip = "Bedrijfsnummer verkoper"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 4
        Me.GridColumn27.Width = 90
        Me.GridColumn28.Caption = "Aankopernr."
        Me.GridColumn28.MaxWidth = 90
        Me.GridColumn28.MinWidth = 90
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.ToolTip = "Bedrijfsnummer aankoper"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 5
        Me.GridColumn28.Width = 90
        Me.GridColumn29.Caption = "Meldingsnr."
        Me.GridColumn29.MaxWidth = 90
        Me.GridColumn29.MinWidth = 90
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.ToolTip = "Meldingsnummer"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 6
        Me.GridColumn29.Width = 90
        Me.GridColumn30.Caption = "Meldingsoort"
        Me.GridColumn30.MaxWidth = 90
        Me.GridColumn30.MinWidth = 90
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 7
        Me.GridColumn30.Width = 90
        Me.GridColumn31.Caption = "Melding"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 8
        Me.GridColumn31.Width = 256
        Me.RepositoryItemCheckEdit2.AllowFocused = False
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit2.ImageOptions.ImageChecked = My.Resources.ok_orange
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.ReadOnly = True
        Me.RepositoryItemCheckEdit2.ValueChecked = CType(1, Short)
        Me.RepositoryItemCheckEdit2.ValueUnchecked = CType(0, Short)
        Me.GroupControl54.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl54.AppearanceCaption.Options.UseFont = True
        Me.GroupControl54.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl54.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl54.ControlGroupController = Nothing
        Me.GroupControl54.Controls.Add(Me.gcORxOpvragenOpenstaandeAankopen)
        Me.GroupControl54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl54.Location = New System.Drawing.Point(0, 200)
        Me.GroupControl54.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl54.Name = "GroupControl54"
        Me.GroupControl54.Size = New System.Drawing.Size(832, 443)
        Me.GroupControl54.TabIndex = 3
        Me.GroupControl54.Text = "Resultaat ORx Opvragen status aankoop"
        Me.gcORxOpvragenOpenstaandeAankopen.ControlGroupController = Nothing
        Me.gcORxOpvragenOpenstaandeAankopen.DefaultValue = Nothing
        Me.gcORxOpvragenOpenstaandeAankopen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxOpvragenOpenstaandeAankopen.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxOpvragenOpenstaandeAankopen.Location = New System.Drawing.Point(2, 21)
        Me.gcORxOpvragenOpenstaandeAankopen.MainView = Me.GridView48
        Me.gcORxOpvragenOpenstaandeAankopen.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxOpvragenOpenstaandeAankopen.Name = "gcORxOpvragenOpenstaandeAankopen"
        Me.gcORxOpvragenOpenstaandeAankopen.Size = New System.Drawing.Size(828, 420)
        Me.gcORxOpvragenOpenstaandeAankopen.TabIndex = 7
        Me.gcORxOpvragenOpenstaandeAankopen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView48, Me.GridView52})
        Me.GridView48.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView48.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(230, 236, 242)
        Me.GridView48.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView48.Appearance.Empty.Options.UseBackColor = True
        Me.GridView48.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(231, 242, 254)
        Me.GridView48.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView48.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView48.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView48.GridControl = Me.gcORxOpvragenOpenstaandeAankopen
        Me.GridView48.Name = "GridView48"
        Me.GridView48.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView48.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView48.OptionsBehavior.Editable = False
        Me.GridView48.OptionsCustomization.AllowFilter = False
        Me.GridView48.OptionsCustomization.AllowGroup = False
        Me.GridView48.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView48.OptionsMenu.EnableColumnMenu = False
        Me.GridView48.OptionsMenu.EnableFooterMenu = False
        Me.GridView48.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView48.OptionsNavigation.UseTabKey = False
        Me.GridView48.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView48.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView48.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView48.OptionsView.ShowColumnHeaders = False
        Me.GridView48.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView48.OptionsView.ShowGroupPanel = False
        Me.GridView48.OptionsView.ShowIndicator = False
        Me.GridView52.GridControl = Me.gcORxOpvragenOpenstaandeAankopen
        Me.GridView52.Name = "GridView52"
        Me.GroupControl58.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl58.AppearanceCaption.Options.UseFont = True
        Me.GroupControl58.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl58.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl58.ControlGroupController = Nothing
        Me.GroupControl58.Controls.Add(Me.TableLayoutPanel59)
        Me.GroupControl58.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl58.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl58.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl58.Name = "GroupControl58"
        Me.GroupControl58.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl58.TabIndex = 1
        Me.GroupControl58.Text = "ORx Opvragen aankopen"
        Me.TableLayoutPanel59.ColumnCount = 4
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.ControlGroupController = Nothing
        Me.TableLayoutPanel59.Controls.Add(Me.ORxOpvragenOpenstaandeAankopen_Kenteken, 2, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.LabelControl114, 1, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.LabelControl119, 0, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.ORxOpvragenOpenstaandeAankopen_Verwerk, 3, 0)
        Me.TableLayoutPanel59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel59.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel59.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel59.Name = "TableLayoutPanel59"
        Me.TableLayoutPanel59.RowCount = 1
        Me.TableLayoutPanel59.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel59.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel59.TabIndex = 0
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.AllowMouseWheel = True
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.BindingField = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.BindingSource = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.ConstantsColumn = ""
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.ConstantsController = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.ConstantsTable = ""
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.ControlGroupController = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.DefaultTabStop = False
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.DefaultValue = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Kenteken
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.MaxLength = 6
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Name = "ORxOpvragenOpenstaandeAankopen_Kenteken"
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Properties.MaskSettings.Set("allowBlankInput", True)
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Properties.MaskSettings.Set("mask", "[0-9A-Z]{6}")
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Properties.MaxLength = 6
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxOpvragenOpenstaandeAankopen_Kenteken.TabIndex = 0
        Me.LabelControl114.ControlGroupController = Nothing
        Me.LabelControl114.DefaultValue = ":"
        Me.LabelControl114.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl114.Name = "LabelControl114"
        Me.LabelControl114.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl114.StyleController = Me.ScStandaardTekst
        Me.LabelControl114.TabIndex = 5
        Me.LabelControl114.Text = ":"
        Me.LabelControl119.ControlGroupController = Nothing
        Me.LabelControl119.DefaultValue = "Kenteken"
        Me.LabelControl119.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl119.Name = "LabelControl119"
        Me.LabelControl119.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl119.StyleController = Me.ScStandaardTekst
        Me.LabelControl119.TabIndex = 2
        Me.LabelControl119.Text = "Kenteken"
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.ControlGroupController = Nothing
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.Location = New System.Drawing.Point(752, 1)
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.Name = "ORxOpvragenOpenstaandeAankopen_Verwerk"
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.Size = New System.Drawing.Size(73, 22)
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.TabIndex = 2
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.Text = "Opvragen"
        Me.ORxOpvragenOpenstaandeAankopen_Verwerk.Visible = False
        Me.tpORxOpvragenOpenstaandeDocumentnummers.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxOpvragenOpenstaandeDocumentnummers.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxOpvragenOpenstaandeDocumentnummers.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxOpvragenOpenstaandeDocumentnummers.Name = "tpORxOpvragenOpenstaandeDocumentnummers"
        Me.tpORxOpvragenOpenstaandeDocumentnummers.Size = New System.Drawing.Size(832, 643)
        Me.tpORxOpvragenOpenstaandeDocumentnummers.Text = "ORx OpvDocnrs"
        Me.tpORxAanvragenTenaamstellingscodes.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxAanvragenTenaamstellingscodes.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxAanvragenTenaamstellingscodes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxAanvragenTenaamstellingscodes.Name = "tpORxAanvragenTenaamstellingscodes"
        Me.tpORxAanvragenTenaamstellingscodes.Size = New System.Drawing.Size(832, 643)
        Me.tpORxAanvragenTenaamstellingscodes.Text = "ORx AanvTC"
        Me.tpORxOpvragenVoorraadstatus.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxOpvragenVoorraadstatus.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxOpvragenVoorraadstatus.Controls.Add(Me.TableLayoutPanel60)
        Me.tpORxOpvragenVoorraadstatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxOpvragenVoorraadstatus.Name = "tpORxOpvragenVoorraadstatus"
        Me.tpORxOpvragenVoorraadstatus.Size = New System.Drawing.Size(832, 643)
        Me.tpORxOpvragenVoorraadstatus.Text = "ORx OpvrVrrdStat"
        Me.TableLayoutPanel60.ColumnCount = 1
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel60.ControlGroupController = Nothing
        Me.TableLayoutPanel60.Controls.Add(Me.GroupControl55, 0, 1)
        Me.TableLayoutPanel60.Controls.Add(Me.GroupControl56, 0, 0)
        Me.TableLayoutPanel60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel60.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel60.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel60.Name = "TableLayoutPanel60"
        Me.TableLayoutPanel60.RowCount = 2
        Me.TableLayoutPanel60.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel60.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel60.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel60.TabIndex = 9
        Me.GroupControl55.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl55.AppearanceCaption.Options.UseFont = True
        Me.GroupControl55.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl55.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl55.ControlGroupController = Nothing
        Me.GroupControl55.Controls.Add(Me.gcORxOpvragenVoorraadstatus)
        Me.GroupControl55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl55.Location = New System.Drawing.Point(0, 52)
        Me.GroupControl55.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl55.Name = "GroupControl55"
        Me.GroupControl55.Size = New System.Drawing.Size(832, 591)
        Me.GroupControl55.TabIndex = 3
        Me.GroupControl55.Text = "Resultaat ORx  Opvragen voorraadstatus"
        Me.gcORxOpvragenVoorraadstatus.ControlGroupController = Nothing
        Me.gcORxOpvragenVoorraadstatus.DefaultValue = Nothing
        Me.gcORxOpvragenVoorraadstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxOpvragenVoorraadstatus.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxOpvragenVoorraadstatus.Location = New System.Drawing.Point(2, 21)
        Me.gcORxOpvragenVoorraadstatus.MainView = Me.GridView49
        Me.gcORxOpvragenVoorraadstatus.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxOpvragenVoorraadstatus.Name = "gcORxOpvragenVoorraadstatus"
        Me.gcORxOpvragenVoorraadstatus.Size = New System.Drawing.Size(828, 568)
        Me.gcORxOpvragenVoorraadstatus.TabIndex = 7
        Me.gcORxOpvragenVoorraadstatus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView49, Me.GridView50})
        Me.GridView49.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView49.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(230, 236, 242)
        Me.GridView49.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView49.Appearance.Empty.Options.UseBackColor = True
        Me.GridView49.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(231, 242, 254)
        Me.GridView49.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView49.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView49.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView49.GridControl = Me.gcORxOpvragenVoorraadstatus
        Me.GridView49.Name = "GridView49"
        Me.GridView49.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView49.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView49.OptionsBehavior.Editable = False
        Me.GridView49.OptionsCustomization.AllowFilter = False
        Me.GridView49.OptionsCustomization.AllowGroup = False
        Me.GridView49.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView49.OptionsMenu.EnableColumnMenu = False
        Me.GridView49.OptionsMenu.EnableFooterMenu = False
        Me.GridView49.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView49.OptionsNavigation.UseTabKey = False
        Me.GridView49.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView49.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView49.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView49.OptionsView.ShowColumnHeaders = False
        Me.GridView49.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView49.OptionsView.ShowGroupPanel = False
        Me.GridView49.OptionsView.ShowIndicator = False
        Me.GridView50.GridControl = Me.gcORxOpvragenVoorraadstatus
        Me.GridView50.Name = "GridView50"
        Me.GroupControl56.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl56.AppearanceCaption.Options.UseFont = True
        Me.GroupControl56.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl56.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl56.ControlGroupController = Nothing
        Me.GroupControl56.Controls.Add(Me.TableLayoutPanel61)
        Me.GroupControl56.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl56.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl56.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl56.Name = "GroupControl56"
        Me.GroupControl56.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl56.TabIndex = 1
    End Sub
End Class

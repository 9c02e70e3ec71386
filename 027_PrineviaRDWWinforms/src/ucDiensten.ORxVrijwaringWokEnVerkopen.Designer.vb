Imports System.Data.Odbc
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports Prinevia.QuickORM
Imports Prinevia.Rdw.Site
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports Prinevia.Common
Imports Prinevia.EasyCore
Imports DevExpress.Spreadsheet.Drawings
Imports Prinevia.KentekenCard
Imports DevExpress.Data.Mask

Partial Public Class ucDiensten

    Inherits UcBaseFunctionkeysDevX

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Me.tpORxVrijBewijs.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxVrijBewijs.Controls.Add(Me.TableLayoutPanel34)
        Me.tpORxVrijBewijs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxVrijBewijs.Name = "tpORxVrijBewijs"
        Me.tpORxVrijBewijs.Size = New System.Drawing.Size(832, 643)
        Me.tpORxVrijBewijs.Text = "ORx VrijBw"
        '
        'TableLayoutPanel34
        '
        Me.TableLayoutPanel34.ColumnCount = 1
        Me.TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel34.ControlGroupController = Nothing
        Me.TableLayoutPanel34.Controls.Add(Me.GroupControl34, 0, 1)
        Me.TableLayoutPanel34.Controls.Add(Me.GroupControl35, 0, 0)
        Me.TableLayoutPanel34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel34.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel34.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel34.Name = "TableLayoutPanel34"
        Me.TableLayoutPanel34.RowCount = 2
        Me.TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel34.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel34.TabIndex = 5
        '
        'GroupControl34
        '
        Me.GroupControl34.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl34.AppearanceCaption.Options.UseFont = True
        Me.GroupControl34.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl34.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl34.ControlGroupController = Nothing
        Me.GroupControl34.Controls.Add(Me.gcORxVrijwaring)
        Me.GroupControl34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl34.Location = New System.Drawing.Point(0, 52)
        Me.GroupControl34.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl34.Name = "GroupControl34"
        Me.GroupControl34.Size = New System.Drawing.Size(832, 591)
        Me.GroupControl34.TabIndex = 3
        Me.GroupControl34.Text = "Resultaat ORx Opvragen vrijwaringsbewijs"
        '
        'gcORxVrijwaring
        '
        Me.gcORxVrijwaring.ControlGroupController = Nothing
        Me.gcORxVrijwaring.DefaultValue = Nothing
        Me.gcORxVrijwaring.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxVrijwaring.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxVrijwaring.Location = New System.Drawing.Point(2, 21)
        Me.gcORxVrijwaring.MainView = Me.GridView29
        Me.gcORxVrijwaring.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxVrijwaring.Name = "gcORxVrijwaring"
        Me.gcORxVrijwaring.Size = New System.Drawing.Size(828, 568)
        Me.gcORxVrijwaring.TabIndex = 7
        Me.gcORxVrijwaring.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView29, Me.GridView30})
        '
        'GridView29
        '
        Me.GridView29.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView29.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView29.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView29.Appearance.Empty.Options.UseBackColor = True
        Me.GridView29.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView29.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView29.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView29.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView29.GridControl = Me.gcORxVrijwaring
        Me.GridView29.Name = "GridView29"
        Me.GridView29.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView29.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView29.OptionsBehavior.Editable = False
        Me.GridView29.OptionsCustomization.AllowFilter = False
        Me.GridView29.OptionsCustomization.AllowGroup = False
        Me.GridView29.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView29.OptionsMenu.EnableColumnMenu = False
        Me.GridView29.OptionsMenu.EnableFooterMenu = False
        Me.GridView29.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView29.OptionsNavigation.UseTabKey = False
        Me.GridView29.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView29.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView29.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView29.OptionsView.ShowColumnHeaders = False
        Me.GridView29.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView29.OptionsView.ShowGroupPanel = False
        Me.GridView29.OptionsView.ShowIndicator = False
        '
        'GridView30
        '
        Me.GridView30.GridControl = Me.gcORxVrijwaring
        Me.GridView30.Name = "GridView30"
        '
        'GroupControl35
        '
        Me.GroupControl35.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl35.AppearanceCaption.Options.UseFont = True
        Me.GroupControl35.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl35.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl35.ControlGroupController = Nothing
        Me.GroupControl35.Controls.Add(Me.TableLayoutPanel35)
        Me.GroupControl35.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl35.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl35.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl35.Name = "GroupControl35"
        Me.GroupControl35.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl35.TabIndex = 1
        Me.GroupControl35.Text = "ORx Opvragen vrijwaringsbewijs"
        '
        'TableLayoutPanel35
        '
        Me.TableLayoutPanel35.ColumnCount = 4
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel35.ControlGroupController = Nothing
        Me.TableLayoutPanel35.Controls.Add(Me.ORxVrijwaring_Kenteken, 2, 0)
        Me.TableLayoutPanel35.Controls.Add(Me.LabelControl142, 1, 0)
        Me.TableLayoutPanel35.Controls.Add(Me.LabelControl143, 0, 0)
        Me.TableLayoutPanel35.Controls.Add(Me.ORxVrijwaring_Verwerk, 3, 0)
        Me.TableLayoutPanel35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel35.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel35.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel35.Name = "TableLayoutPanel35"
        Me.TableLayoutPanel35.RowCount = 1
        Me.TableLayoutPanel35.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel35.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel35.TabIndex = 0
        '
        'ORxVrijwaring_Kenteken
        '
        Me.ORxVrijwaring_Kenteken.AllowMouseWheel = True
        Me.ORxVrijwaring_Kenteken.BindingField = Nothing
        Me.ORxVrijwaring_Kenteken.BindingSource = Nothing
        Me.ORxVrijwaring_Kenteken.ConstantsColumn = ""
        Me.ORxVrijwaring_Kenteken.ConstantsController = Nothing
        Me.ORxVrijwaring_Kenteken.ConstantsTable = ""
        Me.ORxVrijwaring_Kenteken.ControlGroupController = Nothing
        Me.ORxVrijwaring_Kenteken.DefaultTabStop = False
        Me.ORxVrijwaring_Kenteken.DefaultValue = Nothing
        Me.ORxVrijwaring_Kenteken.DisplayFormat = EcGlobals.EcDisplayFormat.Kenteken2008
        Me.ORxVrijwaring_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxVrijwaring_Kenteken.MaxLength = 6
        Me.ORxVrijwaring_Kenteken.Name = "ORxVrijwaring_Kenteken"
        Me.ORxVrijwaring_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxVrijwaring_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxVrijwaring_Kenteken.Properties.MaxLength = 6
        Me.ORxVrijwaring_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxVrijwaring_Kenteken.TabIndex = 0
        '
        'LabelControl142
        '
        Me.LabelControl142.ControlGroupController = Nothing
        Me.LabelControl142.DefaultValue = ":"
        Me.LabelControl142.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl142.Name = "LabelControl142"
        Me.LabelControl142.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl142.StyleController = Me.ScStandaardTekst
        Me.LabelControl142.TabIndex = 5
        Me.LabelControl142.Text = ":"
        '
        'LabelControl143
        '
        Me.LabelControl143.ControlGroupController = Nothing
        Me.LabelControl143.DefaultValue = "Kenteken"
        Me.LabelControl143.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl143.Name = "LabelControl143"
        Me.LabelControl143.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl143.StyleController = Me.ScStandaardTekst
        Me.LabelControl143.TabIndex = 2
        Me.LabelControl143.Text = "Kenteken"
        '
        'ORxVrijwaring_Verwerk
        '
        Me.ORxVrijwaring_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxVrijwaring_Verwerk.ControlGroupController = Nothing
        Me.ORxVrijwaring_Verwerk.Location = New System.Drawing.Point(752, 1)
        Me.ORxVrijwaring_Verwerk.Name = "ORxVrijwaring_Verwerk"
        Me.ORxVrijwaring_Verwerk.Size = New System.Drawing.Size(73, 22)
        Me.ORxVrijwaring_Verwerk.TabIndex = 2
        Me.ORxVrijwaring_Verwerk.Text = "Opvragen"
        Me.ORxVrijwaring_Verwerk.Visible = False
        '
        'tpORxWok
        '
        Me.tpORxWok.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxWok.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxWok.Controls.Add(Me.TableLayoutPanel43)
        Me.tpORxWok.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxWok.Name = "tpORxWok"
        Me.tpORxWok.Size = New System.Drawing.Size(832, 643)
        Me.tpORxWok.Text = "ORx Wok"
        '
        'TableLayoutPanel43
        '
        Me.TableLayoutPanel43.ColumnCount = 1
        Me.TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel43.ControlGroupController = Nothing
        Me.TableLayoutPanel43.Controls.Add(Me.GroupControl43, 0, 1)
        Me.TableLayoutPanel43.Controls.Add(Me.GroupControl44, 0, 0)
        Me.TableLayoutPanel43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel43.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel43.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel43.Name = "TableLayoutPanel43"
        Me.TableLayoutPanel43.RowCount = 2
        Me.TableLayoutPanel43.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel43.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel43.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel43.TabIndex = 7
        '
        'GroupControl43
        '
        Me.GroupControl43.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl43.AppearanceCaption.Options.UseFont = True
        Me.GroupControl43.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl43.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl43.ControlGroupController = Nothing
        Me.GroupControl43.Controls.Add(Me.gcORxWok)
        Me.GroupControl43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl43.Location = New System.Drawing.Point(0, 52)
        Me.GroupControl43.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl43.Name = "GroupControl43"
        Me.GroupControl43.Size = New System.Drawing.Size(832, 591)
        Me.GroupControl43.TabIndex = 3
        Me.GroupControl43.Text = "Resultaat ORx Opvragen VRW status"
        '
        'gcORxWok
        '
        Me.gcORxWok.ControlGroupController = Nothing
        Me.gcORxWok.DefaultValue = Nothing
        Me.gcORxWok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxWok.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxWok.Location = New System.Drawing.Point(2, 21)
        Me.gcORxWok.MainView = Me.GridView37
        Me.gcORxWok.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxWok.Name = "gcORxWok"
        Me.gcORxWok.Size = New System.Drawing.Size(828, 568)
        Me.gcORxWok.TabIndex = 7
        Me.gcORxWok.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView37, Me.GridView38})
        '
        'GridView37
        '
        Me.GridView37.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView37.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView37.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView37.Appearance.Empty.Options.UseBackColor = True
        Me.GridView37.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView37.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView37.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView37.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView37.GridControl = Me.gcORxWok
        Me.GridView37.Name = "GridView37"
        Me.GridView37.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView37.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView37.OptionsBehavior.Editable = False
        Me.GridView37.OptionsCustomization.AllowFilter = False
        Me.GridView37.OptionsCustomization.AllowGroup = False
        Me.GridView37.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView37.OptionsMenu.EnableColumnMenu = False
        Me.GridView37.OptionsMenu.EnableFooterMenu = False
        Me.GridView37.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView37.OptionsNavigation.UseTabKey = False
        Me.GridView37.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView37.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView37.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView37.OptionsView.ShowColumnHeaders = False
        Me.GridView37.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView37.OptionsView.ShowGroupPanel = False
        Me.GridView37.OptionsView.ShowIndicator = False
        '
        'GridView38
        '
        Me.GridView38.GridControl = Me.gcORxWok
        Me.GridView38.Name = "GridView38"
        '
        'GroupControl44
        '
        Me.GroupControl44.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl44.AppearanceCaption.Options.UseFont = True
        Me.GroupControl44.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl44.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl44.ControlGroupController = Nothing
        Me.GroupControl44.Controls.Add(Me.TableLayoutPanel44)
        Me.GroupControl44.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl44.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl44.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl44.Name = "GroupControl44"
        Me.GroupControl44.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl44.TabIndex = 1
        Me.GroupControl44.Text = "ORx Opvragen VRW status"
        '
        'TableLayoutPanel44
        '
        Me.TableLayoutPanel44.ColumnCount = 4
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel44.ControlGroupController = Nothing
        Me.TableLayoutPanel44.Controls.Add(Me.ORxWok_Kenteken, 2, 0)
        Me.TableLayoutPanel44.Controls.Add(Me.LabelControl182, 1, 0)
        Me.TableLayoutPanel44.Controls.Add(Me.LabelControl183, 0, 0)
        Me.TableLayoutPanel44.Controls.Add(Me.ORxWok_Verwerk, 3, 0)
        Me.TableLayoutPanel44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel44.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel44.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel44.Name = "TableLayoutPanel44"
        Me.TableLayoutPanel44.RowCount = 1
        Me.TableLayoutPanel44.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel44.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel44.TabIndex = 0
        '
        'ORxWok_Kenteken
        '
        Me.ORxWok_Kenteken.AllowMouseWheel = True
        Me.ORxWok_Kenteken.BindingField = Nothing
        Me.ORxWok_Kenteken.BindingSource = Nothing
        Me.ORxWok_Kenteken.ConstantsColumn = ""
        Me.ORxWok_Kenteken.ConstantsController = Nothing
        Me.ORxWok_Kenteken.ConstantsTable = ""
        Me.ORxWok_Kenteken.ControlGroupController = Nothing
        Me.ORxWok_Kenteken.DefaultTabStop = False
        Me.ORxWok_Kenteken.DefaultValue = Nothing
        Me.ORxWok_Kenteken.DisplayFormat = EcGlobals.EcDisplayFormat.Kenteken2008
        Me.ORxWok_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxWok_Kenteken.MaxLength = 6
        Me.ORxWok_Kenteken.Name = "ORxWok_Kenteken"
        Me.ORxWok_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxWok_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxWok_Kenteken.Properties.MaxLength = 6
        Me.ORxWok_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxWok_Kenteken.TabIndex = 0
        '
        'LabelControl182
        '
        Me.LabelControl182.ControlGroupController = Nothing
        Me.LabelControl182.DefaultValue = ":"
        Me.LabelControl182.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl182.Name = "LabelControl182"
        Me.LabelControl182.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl182.StyleController = Me.ScStandaardTekst
        Me.LabelControl182.TabIndex = 5
        Me.LabelControl182.Text = ":"
        '
        'LabelControl183
        '
        Me.LabelControl183.ControlGroupController = Nothing
        Me.LabelControl183.DefaultValue = "Kenteken"
        Me.LabelControl183.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl183.Name = "LabelControl183"
        Me.LabelControl183.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl183.StyleController = Me.ScStandaardTekst
        Me.LabelControl183.TabIndex = 2
        Me.LabelControl183.Text = "Kenteken"
        '
        'ORxWok_Verwerk
        '
        Me.ORxWok_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxWok_Verwerk.ControlGroupController = Nothing
        Me.ORxWok_Verwerk.Location = New System.Drawing.Point(752, 1)
        Me.ORxWok_Verwerk.Name = "ORxWok_Verwerk"
        Me.ORxWok_Verwerk.Size = New System.Drawing.Size(73, 22)
        Me.ORxWok_Verwerk.TabIndex = 2
        Me.ORxWok_Verwerk.Text = "Opvragen"
        Me.ORxWok_Verwerk.Visible = False
        '
        'tpORxOpvragenOpenstaandeVerkopen
        '
        Me.tpORxOpvragenOpenstaandeVerkopen.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxOpvragenOpenstaandeVerkopen.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxOpvragenOpenstaandeVerkopen.Controls.Add(Me.TableLayoutPanel54)
        Me.tpORxOpvragenOpenstaandeVerkopen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxOpvragenOpenstaandeVerkopen.Name = "tpORxOpvragenOpenstaandeVerkopen"
        Me.tpORxOpvragenOpenstaandeVerkopen.Size = New System.Drawing.Size(832, 643)
        Me.tpORxOpvragenOpenstaandeVerkopen.Text = "Orx OpvOpnVerk"
        '
        'TableLayoutPanel54
        '
        Me.TableLayoutPanel54.ColumnCount = 1
        Me.TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel54.ControlGroupController = Nothing
        Me.TableLayoutPanel54.Controls.Add(Me.GroupControl57, 0, 1)
        Me.TableLayoutPanel54.Controls.Add(Me.GroupControl49, 0, 2)
        Me.TableLayoutPanel54.Controls.Add(Me.GroupControl50, 0, 0)
        Me.TableLayoutPanel54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel54.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel54.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel54.Name = "TableLayoutPanel54"
        Me.TableLayoutPanel54.RowCount = 3
        Me.TableLayoutPanel54.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel54.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel54.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel54.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel54.TabIndex = 8
        '
        'GroupControl57
        '
        Me.GroupControl57.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl57.AppearanceCaption.Options.UseFont = True
        Me.GroupControl57.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl57.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl57.ControlGroupController = Nothing
        Me.GroupControl57.Controls.Add(Me.ORxOpvragenOpenstaandeVerkopen_Overzicht)
        Me.GroupControl57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl57.Location = New System.Drawing.Point(0, 50)
        Me.GroupControl57.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl57.Name = "GroupControl57"
        Me.GroupControl57.Size = New System.Drawing.Size(832, 146)
        Me.GroupControl57.TabIndex = 4
        Me.GroupControl57.Text = "ORx Overzicht verkopen"
        '
        'ORxOpvragenOpenstaandeVerkopen_Overzicht
        '
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.ControlGroupController = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.DefaultValue = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.EnableAppearanceFocusedRow = True
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.Location = New System.Drawing.Point(2, 21)
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.MainView = Me.GridView51
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.Margin = New System.Windows.Forms.Padding(0)
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.Name = "ORxOpvragenOpenstaandeVerkopen_Overzicht"
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.Size = New System.Drawing.Size(828, 123)
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.TabIndex = 6
        Me.ORxOpvragenOpenstaandeVerkopen_Overzicht.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView51})
        '
        'GridView51
        '
        Me.GridView51.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView51.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView51.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView51.Appearance.Empty.Options.UseBackColor = True
        Me.GridView51.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView51.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView51.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GridView51.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView51.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridView51.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridView51.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView51.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn19, Me.GridColumn16, Me.GridColumn15, Me.GridColumn17, Me.GridColumn18, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22})
        Me.GridView51.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView51.GridControl = Me.ORxOpvragenOpenstaandeVerkopen_Overzicht
        Me.GridView51.Name = "GridView51"
        Me.GridView51.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView51.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView51.OptionsCustomization.AllowFilter = False
        Me.GridView51.OptionsCustomization.AllowGroup = False
        Me.GridView51.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView51.OptionsMenu.EnableColumnMenu = False
        Me.GridView51.OptionsMenu.EnableFooterMenu = False
        Me.GridView51.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView51.OptionsNavigation.UseTabKey = False
        Me.GridView51.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView51.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView51.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView51.OptionsView.ShowGroupPanel = False
        Me.GridView51.OptionsView.ShowIndicator = False
        Me.GridView51.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn15, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Kenteken"
        Me.GridColumn13.FieldName = "apkf_Kenteken"
        Me.GridColumn13.MaxWidth = 75
        Me.GridColumn13.MinWidth = 75
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.AllowFocus = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Meldcode"
        Me.GridColumn19.MaxWidth = 75
        Me.GridColumn19.MinWidth = 75
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 1
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Referentie"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 2
        Me.GridColumn16.Width = 200
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Datum"
        Me.GridColumn15.DisplayFormat.FormatString = "dd-MM-yyyy"
        Me.GridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn15.FieldName = "apkf_Afmelddatum"
        Me.GridColumn15.MaxWidth = 90
        Me.GridColumn15.MinWidth = 90
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.AllowFocus = False
        Me.GridColumn15.ToolTip = "Transactiedatum"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 3
        Me.GridColumn15.Width = 90
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Verkopernr."
        Me.GridColumn17.MaxWidth = 90
        Me.GridColumn17.MinWidth = 90
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.ToolTip = "Bedrijfsnummer verkoper"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 4
        Me.GridColumn17.Width = 90
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Aankopernr."
        Me.GridColumn18.MaxWidth = 90
        Me.GridColumn18.MinWidth = 90
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.ToolTip = "Bedrijfsnummer aankoper"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 5
        Me.GridColumn18.Width = 90
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Meldingsnr."
        Me.GridColumn20.MaxWidth = 90
        Me.GridColumn20.MinWidth = 90
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.ToolTip = "Meldingsnummer"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 6
        Me.GridColumn20.Width = 90
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Meldingsoort"
        Me.GridColumn21.MaxWidth = 90
        Me.GridColumn21.MinWidth = 90
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 7
        Me.GridColumn21.Width = 90
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Melding"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 8
        Me.GridColumn22.Width = 256
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AllowFocused = False
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.CheckStyle = CType(16, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepositoryItemCheckEdit1.ImageOptions.ImageChecked = My.Resources.Resources.ok_orange
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.ReadOnly = True
        Me.RepositoryItemCheckEdit1.ValueChecked = CType(1S, Short)
        Me.RepositoryItemCheckEdit1.ValueUnchecked = CType(0S, Short)
        '
        'GroupControl49
        '
        Me.GroupControl49.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl49.AppearanceCaption.Options.UseFont = True
        Me.GroupControl49.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl49.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl49.ControlGroupController = Nothing
        Me.GroupControl49.Controls.Add(Me.gcORxOpvragenOpenstaandeVerkopen)
        Me.GroupControl49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl49.Location = New System.Drawing.Point(0, 200)
        Me.GroupControl49.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl49.Name = "GroupControl49"
        Me.GroupControl49.Size = New System.Drawing.Size(832, 443)
        Me.GroupControl49.TabIndex = 3
        Me.GroupControl49.Text = "Resultaat ORx Opvragen status verkoop"
        '
        'gcORxOpvragenOpenstaandeVerkopen
        '
        Me.gcORxOpvragenOpenstaandeVerkopen.ControlGroupController = Nothing
        Me.gcORxOpvragenOpenstaandeVerkopen.DefaultValue = Nothing
        Me.gcORxOpvragenOpenstaandeVerkopen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxOpvragenOpenstaandeVerkopen.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxOpvragenOpenstaandeVerkopen.Location = New System.Drawing.Point(2, 21)
        Me.gcORxOpvragenOpenstaandeVerkopen.MainView = Me.GridView43
        Me.gcORxOpvragenOpenstaandeVerkopen.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxOpvragenOpenstaandeVerkopen.Name = "gcORxOpvragenOpenstaandeVerkopen"
        Me.gcORxOpvragenOpenstaandeVerkopen.Size = New System.Drawing.Size(828, 420)
        Me.gcORxOpvragenOpenstaandeVerkopen.TabIndex = 7
        Me.gcORxOpvragenOpenstaandeVerkopen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView43, Me.GridView44})
        '
        'GridView43
        '
        Me.GridView43.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView43.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView43.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView43.Appearance.Empty.Options.UseBackColor = True
        Me.GridView43.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView43.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView43.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView43.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView43.GridControl = Me.gcORxOpvragenOpenstaandeVerkopen
        Me.GridView43.Name = "GridView43"
        Me.GridView43.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView43.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView43.OptionsBehavior.Editable = False
        Me.GridView43.OptionsCustomization.AllowFilter = False
        Me.GridView43.OptionsCustomization.AllowGroup = False
        Me.GridView43.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView43.OptionsMenu.EnableColumnMenu = False
        Me.GridView43.OptionsMenu.EnableFooterMenu = False
        Me.GridView43.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView43.OptionsNavigation.UseTabKey = False
        Me.GridView43.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView43.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView43.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView43.OptionsView.ShowColumnHeaders = False
        Me.GridView43.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView43.OptionsView.ShowGroupPanel = False
        Me.GridView43.OptionsView.ShowIndicator = False
        '
        'GridView44
        '
        Me.GridView44.GridControl = Me.gcORxOpvragenOpenstaandeVerkopen
        Me.GridView44.Name = "GridView44"
        '
        'GroupControl50
        '
        Me.GroupControl50.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl50.AppearanceCaption.Options.UseFont = True
        Me.GroupControl50.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl50.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl50.ControlGroupController = Nothing
        Me.GroupControl50.Controls.Add(Me.TableLayoutPanel55)
        Me.GroupControl50.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl50.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl50.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl50.Name = "GroupControl50"
        Me.GroupControl50.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl50.TabIndex = 1
        Me.GroupControl50.Text = "ORx Opvragen verkopen"
        '
        'TableLayoutPanel55
        '
        Me.TableLayoutPanel55.ColumnCount = 4
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel55.ControlGroupController = Nothing
        Me.TableLayoutPanel55.Controls.Add(Me.ORxOpvragenOpenstaandeVerkopen_Kenteken, 2, 0)
        Me.TableLayoutPanel55.Controls.Add(Me.LabelControl47, 1, 0)
        Me.TableLayoutPanel55.Controls.Add(Me.LabelControl48, 0, 0)
        Me.TableLayoutPanel55.Controls.Add(Me.ORxOpvragenOpenstaandeVerkopen_Verwerk, 3, 0)
        Me.TableLayoutPanel55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel55.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel55.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel55.Name = "TableLayoutPanel55"
        Me.TableLayoutPanel55.RowCount = 1
        Me.TableLayoutPanel55.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel55.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel55.TabIndex = 0
        '
        'ORxOpvragenOpenstaandeVerkopen_Kenteken
        '
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.AllowMouseWheel = True
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.BindingField = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.BindingSource = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.ConstantsColumn = ""
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.ConstantsController = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.ConstantsTable = ""
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.ControlGroupController = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.DefaultTabStop = False
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.DefaultValue = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.DisplayFormat = EcGlobals.EcDisplayFormat.Kenteken2008
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.MaxLength = 6
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Name = "ORxOpvragenOpenstaandeVerkopen_Kenteken"
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Properties.MaskSettings.Set("allowBlankInput", True)
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Properties.MaskSettings.Set("mask", "[0-9A-Z]{6}")
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Properties.MaxLength = 6
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxOpvragenOpenstaandeVerkopen_Kenteken.TabIndex = 0
        '
        'LabelControl47
        '
        Me.LabelControl47.ControlGroupController = Nothing
        Me.LabelControl47.DefaultValue = ":"
        Me.LabelControl47.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl47.StyleController = Me.ScStandaardTekst
        Me.LabelControl47.TabIndex = 5
        Me.LabelControl47.Text = ":"
        '
        'LabelControl48
        '
        Me.LabelControl48.ControlGroupController = Nothing
        Me.LabelControl48.DefaultValue = "Kenteken"
        Me.LabelControl48.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl48.StyleController = Me.ScStandaardTekst
        Me.LabelControl48.TabIndex = 2
        Me.LabelControl48.Text = "Kenteken"
        '
        'ORxOpvragenOpenstaandeVerkopen_Verwerk
        '
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.ControlGroupController = Nothing
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.Location = New System.Drawing.Point(752, 1)
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.Name = "ORxOpvragenOpenstaandeVerkopen_Verwerk"
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.Size = New System.Drawing.Size(73, 22)
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.TabIndex = 2
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.Text = "Opvragen"
        Me.ORxOpvragenOpenstaandeVerkopen_Verwerk.Visible = False
        '
        'tpORxIntrekkenOpenstaandeVerkoop
        '
        Me.tpORxIntrekkenOpenstaandeVerkoop.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
    End Sub
End Class

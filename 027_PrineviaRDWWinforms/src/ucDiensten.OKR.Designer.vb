Imports Prinevia.EasyCore.WinForms

Partial Class ucDiensten

  Inherits UcBaseFunctionkeysDevX

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponentPart19()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
    Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 570.0!))
    Me.TableLayoutPanel28.ControlGroupController = Nothing
    Me.TableLayoutPanel28.Controls.Add(Me.NAPBepaling_Kenteken, 2, 0)
    Me.TableLayoutPanel28.Controls.Add(Me.LabelControl105, 1, 0)
    Me.TableLayoutPanel28.Controls.Add(Me.LabelControl106, 0, 0)
    Me.TableLayoutPanel28.Controls.Add(Me.LabelControl108, 4, 0)
    Me.TableLayoutPanel28.Controls.Add(Me.LabelControl109, 5, 0)
    Me.TableLayoutPanel28.Controls.Add(Me.NAPBepaling_Kilometerstand, 6, 0)
    Me.TableLayoutPanel28.Controls.Add(Me.NAPBepaling_Verwerk, 8, 0)
    Me.TableLayoutPanel28.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel28.Location = New System.Drawing.Point(2, 21)
    Me.TableLayoutPanel28.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.TableLayoutPanel28.Name = "TableLayoutPanel28"
    Me.TableLayoutPanel28.RowCount = 1
    Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
    Me.TableLayoutPanel28.Size = New System.Drawing.Size(828, 25)
    Me.TableLayoutPanel28.TabIndex = 0
    '
    'NAPBepaling_Kenteken
    '
    Me.NAPBepaling_Kenteken.AllowMouseWheel = True
    Me.NAPBepaling_Kenteken.BindingField = Nothing
    Me.NAPBepaling_Kenteken.BindingSource = Nothing
    Me.NAPBepaling_Kenteken.ConstantsColumn = ""
    Me.NAPBepaling_Kenteken.ConstantsController = Nothing
    Me.NAPBepaling_Kenteken.ConstantsTable = ""
    Me.NAPBepaling_Kenteken.ControlGroupController = Nothing
    Me.NAPBepaling_Kenteken.DefaultTabStop = False
    Me.NAPBepaling_Kenteken.DefaultValue = Nothing
    Me.NAPBepaling_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Kenteken
    Me.NAPBepaling_Kenteken.Location = New System.Drawing.Point(104, 1)
    Me.NAPBepaling_Kenteken.MaxLength = 6
    Me.NAPBepaling_Kenteken.Name = "NAPBepaling_Kenteken"
    Me.NAPBepaling_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
    Me.NAPBepaling_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
    Me.NAPBepaling_Kenteken.Properties.MaxLength = 6
    Me.NAPBepaling_Kenteken.Size = New System.Drawing.Size(100, 22)
    Me.NAPBepaling_Kenteken.TabIndex = 0
    '
    'LabelControl105
    '
    Me.LabelControl105.ControlGroupController = Nothing
    Me.LabelControl105.DefaultValue = ":"
    Me.LabelControl105.Location = New System.Drawing.Point(93, 1)
    Me.LabelControl105.Name = "LabelControl105"
    Me.LabelControl105.Size = New System.Drawing.Size(5, 22)
    Me.LabelControl105.StyleController = Me.ScStandaardTekst
    Me.LabelControl105.TabIndex = 5
    Me.LabelControl105.Text = ":"
    '
    'LabelControl106
    '
    Me.LabelControl106.ControlGroupController = Nothing
    Me.LabelControl106.DefaultValue = "Kenteken"
    Me.LabelControl106.Location = New System.Drawing.Point(3, 1)
    Me.LabelControl106.Name = "LabelControl106"
    Me.LabelControl106.Size = New System.Drawing.Size(52, 22)
    Me.LabelControl106.StyleController = Me.ScStandaardTekst
    Me.LabelControl106.TabIndex = 2
    Me.LabelControl106.Text = "Kenteken"
    '
    'LabelControl108
    '
    Me.LabelControl108.ControlGroupController = Nothing
    Me.LabelControl108.DefaultValue = "Tellerstand"
    Me.LabelControl108.Location = New System.Drawing.Point(250, 1)
    Me.LabelControl108.Name = "LabelControl108"
    Me.LabelControl108.Size = New System.Drawing.Size(64, 22)
    Me.LabelControl108.StyleController = Me.ScStandaardTekst
    Me.LabelControl108.TabIndex = 3
    Me.LabelControl108.Text = "Tellerstand"
    '
    'LabelControl109
    '
    Me.LabelControl109.ControlGroupController = Nothing
    Me.LabelControl109.DefaultValue = ":"
    Me.LabelControl109.Location = New System.Drawing.Point(340, 1)
    Me.LabelControl109.Name = "LabelControl109"
    Me.LabelControl109.Size = New System.Drawing.Size(5, 22)
    Me.LabelControl109.StyleController = Me.ScStandaardTekst
    Me.LabelControl109.TabIndex = 22
    Me.LabelControl109.Text = ":"
    '
    'NAPBepaling_Kilometerstand
    '
    Me.NAPBepaling_Kilometerstand.AllowMouseWheel = True
    Me.NAPBepaling_Kilometerstand.BindingField = Nothing
    Me.NAPBepaling_Kilometerstand.BindingSource = Nothing
    Me.NAPBepaling_Kilometerstand.ConstantsColumn = ""
    Me.NAPBepaling_Kilometerstand.ConstantsController = Nothing
    Me.NAPBepaling_Kilometerstand.ConstantsTable = ""
    Me.NAPBepaling_Kilometerstand.ControlGroupController = Nothing
    Me.NAPBepaling_Kilometerstand.DefaultTabStop = False
    Me.NAPBepaling_Kilometerstand.DefaultValue = "0"
    Me.NAPBepaling_Kilometerstand.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.CijferNoPoints
    Me.NAPBepaling_Kilometerstand.EditValue = "0"
    Me.NAPBepaling_Kilometerstand.Location = New System.Drawing.Point(351, 1)
    Me.NAPBepaling_Kilometerstand.MaxLength = 7
    Me.NAPBepaling_Kilometerstand.MaxValue = 9999999.0R
    Me.NAPBepaling_Kilometerstand.Name = "NAPBepaling_Kilometerstand"
    Me.NAPBepaling_Kilometerstand.Properties.Mask.EditMask = "\d{0,7}"
    Me.NAPBepaling_Kilometerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
    Me.NAPBepaling_Kilometerstand.Properties.MaxLength = 7
    Me.NAPBepaling_Kilometerstand.Size = New System.Drawing.Size(100, 22)
    Me.NAPBepaling_Kilometerstand.TabIndex = 1
    Me.NAPBepaling_Kilometerstand.UseMinMax = True
    '
    'NAPBepaling_Verwerk
    '
    Me.NAPBepaling_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.NAPBepaling_Verwerk.ControlGroupController = Nothing
    Me.NAPBepaling_Verwerk.Location = New System.Drawing.Point(1092, 1)
    Me.NAPBepaling_Verwerk.Name = "NAPBepaling_Verwerk"
    Me.NAPBepaling_Verwerk.Size = New System.Drawing.Size(100, 22)
    Me.NAPBepaling_Verwerk.TabIndex = 2
    Me.NAPBepaling_Verwerk.Text = "Opvragen"
    Me.NAPBepaling_Verwerk.Visible = False
    '
    'tpOKR
    '
    Me.tpOKR.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
    Me.tpOKR.Appearance.PageClient.Options.UseBackColor = True
    Me.tpOKR.Controls.Add(Me.TableLayoutPanel47)
    Me.tpOKR.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.tpOKR.Name = "tpOKR"
    Me.tpOKR.Size = New System.Drawing.Size(832, 643)
    Me.tpOKR.Text = "OKR"
    '
    'TableLayoutPanel47
    '
    Me.TableLayoutPanel47.ColumnCount = 1
    Me.TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel47.ControlGroupController = Nothing
    Me.TableLayoutPanel47.Controls.Add(Me.GroupControl7, 0, 1)
    Me.TableLayoutPanel47.Controls.Add(Me.GroupControl8, 0, 0)
    Me.TableLayoutPanel47.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel47.Location = New System.Drawing.Point(0, 0)
    Me.TableLayoutPanel47.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.TableLayoutPanel47.Name = "TableLayoutPanel47"
    Me.TableLayoutPanel47.RowCount = 2
    Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel47.Size = New System.Drawing.Size(832, 643)
    Me.TableLayoutPanel47.TabIndex = 5
    '
    'GroupControl7
    '
    Me.GroupControl7.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
    Me.GroupControl7.AppearanceCaption.Options.UseFont = True
    Me.GroupControl7.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl7.CaptionImageOptions.Image"), System.Drawing.Image)
    Me.GroupControl7.ControlGroupController = Nothing
    Me.GroupControl7.Controls.Add(Me.gcOKR)
    Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupControl7.Location = New System.Drawing.Point(0, 76)
    Me.GroupControl7.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
    Me.GroupControl7.Name = "GroupControl7"
    Me.GroupControl7.Size = New System.Drawing.Size(832, 567)
    Me.GroupControl7.TabIndex = 3
    Me.GroupControl7.Text = "Resultaat OKR Tellerstand opvoeren"
    '
    'gcOKR
    '
    Me.gcOKR.ControlGroupController = Nothing
    Me.gcOKR.DefaultValue = Nothing
    Me.gcOKR.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcOKR.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.gcOKR.Location = New System.Drawing.Point(2, 21)
    Me.gcOKR.MainView = Me.GridView39
    Me.gcOKR.Margin = New System.Windows.Forms.Padding(0)
    Me.gcOKR.Name = "gcOKR"
    Me.gcOKR.Size = New System.Drawing.Size(828, 544)
    Me.gcOKR.TabIndex = 7
    Me.gcOKR.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView39, Me.GridView40})
    '
    'GridView39
    '
    Me.GridView39.Appearance.Empty.BackColor = System.Drawing.Color.White
    Me.GridView39.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
    Me.GridView39.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
    Me.GridView39.Appearance.Empty.Options.UseBackColor = True
    Me.GridView39.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
    Me.GridView39.Appearance.EvenRow.Options.UseBackColor = True
    Me.GridView39.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.GridView39.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
    Me.GridView39.GridControl = Me.gcOKR
    Me.GridView39.Name = "GridView39"
    Me.GridView39.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
    Me.GridView39.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
    Me.GridView39.OptionsBehavior.Editable = False
    Me.GridView39.OptionsCustomization.AllowFilter = False
    Me.GridView39.OptionsCustomization.AllowGroup = False
    Me.GridView39.OptionsFilter.AllowColumnMRUFilterList = False
    Me.GridView39.OptionsMenu.EnableColumnMenu = False
    Me.GridView39.OptionsMenu.EnableFooterMenu = False
    Me.GridView39.OptionsMenu.EnableGroupPanelMenu = False
    Me.GridView39.OptionsNavigation.UseTabKey = False
    Me.GridView39.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.GridView39.OptionsSelection.EnableAppearanceFocusedRow = False
    Me.GridView39.OptionsView.EnableAppearanceEvenRow = True
    Me.GridView39.OptionsView.ShowColumnHeaders = False
    Me.GridView39.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    Me.GridView39.OptionsView.ShowGroupPanel = False
    Me.GridView39.OptionsView.ShowIndicator = False
    '
    'GridView40
    '
    Me.GridView40.GridControl = Me.gcOKR
    Me.GridView40.Name = "GridView40"
    '
    'GroupControl8
    '
    Me.GroupControl8.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
    Me.GroupControl8.AppearanceCaption.Options.UseFont = True
    Me.GroupControl8.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl8.CaptionImageOptions.Image"), System.Drawing.Image)
    Me.GroupControl8.ControlGroupController = Nothing
    Me.GroupControl8.Controls.Add(Me.TableLayoutPanel48)
    Me.GroupControl8.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupControl8.Location = New System.Drawing.Point(0, 0)
    Me.GroupControl8.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
    Me.GroupControl8.Name = "GroupControl8"
    Me.GroupControl8.Size = New System.Drawing.Size(832, 72)
    Me.GroupControl8.TabIndex = 1
    Me.GroupControl8.Text = "OKR Tellerstand opvoeren"
    '
    'TableLayoutPanel48
    '
    Me.TableLayoutPanel48.ColumnCount = 9
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
    Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 471.0!))
    Me.TableLayoutPanel48.ControlGroupController = Nothing
    Me.TableLayoutPanel48.Controls.Add(Me.OKR_Kenteken, 2, 0)
    Me.TableLayoutPanel48.Controls.Add(Me.LabelControl224, 1, 0)
    Me.TableLayoutPanel48.Controls.Add(Me.LabelControl225, 0, 0)
    Me.TableLayoutPanel48.Controls.Add(Me.LabelControl226, 5, 1)
    Me.TableLayoutPanel48.Controls.Add(Me.LabelControl229, 1, 1)
    Me.TableLayoutPanel48.Controls.Add(Me.SimpleButton1, 8, 1)
    Me.TableLayoutPanel48.Controls.Add(Me.OKR_Tellerstand_lbl, 0, 1)
    Me.TableLayoutPanel48.Controls.Add(Me.OKR_Tellerstand, 2, 1)
    Me.TableLayoutPanel48.Controls.Add(Me.OKR_Tellersoort, 6, 1)
    Me.TableLayoutPanel48.Controls.Add(Me.LabelControl231, 4, 1)
    Me.TableLayoutPanel48.Controls.Add(Me.LabelControl233, 4, 0)
    Me.TableLayoutPanel48.Controls.Add(Me.LabelControl234, 5, 0)
    Me.TableLayoutPanel48.Controls.Add(Me.OKR_Broncode, 6, 0)
    Me.TableLayoutPanel48.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel48.Location = New System.Drawing.Point(2, 21)
    Me.TableLayoutPanel48.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.TableLayoutPanel48.Name = "TableLayoutPanel48"
    Me.TableLayoutPanel48.RowCount = 2
    Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel48.Size = New System.Drawing.Size(828, 49)
    Me.TableLayoutPanel48.TabIndex = 0
    '
    'OKR_Kenteken
    '
    Me.OKR_Kenteken.AllowMouseWheel = True
    Me.OKR_Kenteken.BindingField = Nothing
    Me.OKR_Kenteken.BindingSource = Nothing
    Me.OKR_Kenteken.ConstantsColumn = ""
    Me.OKR_Kenteken.ConstantsController = Nothing
    Me.OKR_Kenteken.ConstantsTable = ""
    Me.OKR_Kenteken.ControlGroupController = Nothing
    Me.OKR_Kenteken.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Kenteken", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    Me.OKR_Kenteken.DefaultTabStop = False
    Me.OKR_Kenteken.DefaultValue = Nothing
    Me.OKR_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Kenteken
    Me.OKR_Kenteken.Location = New System.Drawing.Point(104, 1)
    Me.OKR_Kenteken.MaxLength = 6
    Me.OKR_Kenteken.Name = "OKR_Kenteken"
    Me.OKR_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
    Me.OKR_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
    Me.OKR_Kenteken.Properties.MaxLength = 6
    Me.OKR_Kenteken.Size = New System.Drawing.Size(100, 22)
    Me.OKR_Kenteken.TabIndex = 0
    '
    'LabelControl224
    '
    Me.LabelControl224.ControlGroupController = Nothing
    Me.LabelControl224.DefaultValue = ":"
    Me.LabelControl224.Location = New System.Drawing.Point(93, 1)
    Me.LabelControl224.Name = "LabelControl224"
    Me.LabelControl224.Size = New System.Drawing.Size(5, 22)
    Me.LabelControl224.StyleController = Me.ScStandaardTekst
    Me.LabelControl224.TabIndex = 5
    Me.LabelControl224.Text = ":"
    '
    'LabelControl225
    '
    Me.LabelControl225.ControlGroupController = Nothing
    Me.LabelControl225.DefaultValue = "Kenteken"
    Me.LabelControl225.Location = New System.Drawing.Point(3, 1)
    Me.LabelControl225.Name = "LabelControl225"
    Me.LabelControl225.Size = New System.Drawing.Size(52, 22)
    Me.LabelControl225.StyleController = Me.ScStandaardTekst
    Me.LabelControl225.TabIndex = 2
    Me.LabelControl225.Text = "Kenteken"
    '
    'LabelControl226
    '
    Me.LabelControl226.ControlGroupController = Nothing
    Me.LabelControl226.DefaultValue = ":"
    Me.LabelControl226.Location = New System.Drawing.Point(340, 25)
    Me.LabelControl226.Name = "LabelControl226"
    Me.LabelControl226.Size = New System.Drawing.Size(5, 22)
    Me.LabelControl226.StyleController = Me.ScStandaardTekst
    Me.LabelControl226.TabIndex = 17
    Me.LabelControl226.Text = ":"
    '
    'LabelControl229
    '
    Me.LabelControl229.ControlGroupController = Nothing
    Me.LabelControl229.DefaultValue = ":"
    Me.LabelControl229.Location = New System.Drawing.Point(93, 25)
    Me.LabelControl229.Name = "LabelControl229"
    Me.LabelControl229.Size = New System.Drawing.Size(5, 22)
    Me.LabelControl229.StyleController = Me.ScStandaardTekst
    Me.LabelControl229.TabIndex = 5
    Me.LabelControl229.Text = ":"
    '
    'SimpleButton1
    '
    Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.SimpleButton1.ControlGroupController = Nothing
    Me.SimpleButton1.Location = New System.Drawing.Point(993, 25)
    Me.SimpleButton1.Name = "SimpleButton1"
    Me.SimpleButton1.Size = New System.Drawing.Size(100, 22)
    Me.SimpleButton1.TabIndex = 4
    Me.SimpleButton1.Text = "Opvoeren"
    Me.SimpleButton1.Visible = False
    '
    'OKR_Tellerstand_lbl
    '
    Me.OKR_Tellerstand_lbl.ControlGroupController = Nothing
    Me.OKR_Tellerstand_lbl.DefaultValue = "Tellerstand"
    Me.OKR_Tellerstand_lbl.Location = New System.Drawing.Point(3, 25)
    Me.OKR_Tellerstand_lbl.Name = "OKR_Tellerstand_lbl"
    Me.OKR_Tellerstand_lbl.Size = New System.Drawing.Size(64, 22)
    Me.OKR_Tellerstand_lbl.StyleController = Me.ScStandaardTekst
    Me.OKR_Tellerstand_lbl.TabIndex = 3
    Me.OKR_Tellerstand_lbl.Text = "Tellerstand"
    '
    'OKR_Tellerstand
    '
    Me.OKR_Tellerstand.AllowMouseWheel = True
    Me.OKR_Tellerstand.BindingField = Nothing
    Me.OKR_Tellerstand.BindingSource = Nothing
    Me.OKR_Tellerstand.ConstantsColumn = ""
    Me.OKR_Tellerstand.ConstantsController = Nothing
    Me.OKR_Tellerstand.ConstantsTable = ""
    Me.OKR_Tellerstand.ControlGroupController = Nothing
    Me.OKR_Tellerstand.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Tellerstand", True))
    Me.OKR_Tellerstand.DefaultTabStop = False
    Me.OKR_Tellerstand.DefaultValue = "0"
    Me.OKR_Tellerstand.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.CijferNoPoints
    Me.OKR_Tellerstand.EditValue = "0"
    Me.OKR_Tellerstand.Location = New System.Drawing.Point(104, 25)
    Me.OKR_Tellerstand.MaxLength = 7
    Me.OKR_Tellerstand.MaxValue = 9999999.0R
    Me.OKR_Tellerstand.Name = "OKR_Tellerstand"
    Me.OKR_Tellerstand.Properties.Mask.EditMask = "\d{0,7}"
    Me.OKR_Tellerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
    Me.OKR_Tellerstand.Properties.MaxLength = 7
    Me.OKR_Tellerstand.Size = New System.Drawing.Size(100, 22)
    Me.OKR_Tellerstand.TabIndex = 2
    Me.OKR_Tellerstand.UseMinMax = True
    '
    'OKR_Tellersoort
    '
    Me.OKR_Tellersoort.BindingField = Nothing
    Me.OKR_Tellersoort.BindingSource = Nothing
    Me.OKR_Tellersoort.ConstantsColumn = ""
    Me.OKR_Tellersoort.ConstantsController = Nothing
    Me.OKR_Tellersoort.ConstantsTable = ""
    Me.OKR_Tellersoort.ControlGroupController = Nothing
    Me.OKR_Tellersoort.DefaultValue = Nothing
    Me.OKR_Tellersoort.DropDownLinkConnectionString = ""
    Me.OKR_Tellersoort.DropDownLinkDataSource = Nothing
    Me.OKR_Tellersoort.DropDownLinkKeyField = ""
    Me.OKR_Tellersoort.DropDownLinkTable = ""
    Me.OKR_Tellersoort.DropDownLinkValueField = ""
    Me.OKR_Tellersoort.Location = New System.Drawing.Point(351, 25)
    Me.OKR_Tellersoort.Name = "OKR_Tellersoort"
    Me.OKR_Tellersoort.Properties.AllowFocused = False
    Me.OKR_Tellersoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.OKR_Tellersoort.Properties.DropDownRows = 1
    Me.OKR_Tellersoort.Properties.NullText = "[Maak een keuze...]"
    Me.OKR_Tellersoort.Properties.ShowFooter = False
    Me.OKR_Tellersoort.Properties.ShowHeader = False
    Me.OKR_Tellersoort.Size = New System.Drawing.Size(100, 22)
    Me.OKR_Tellersoort.TabIndex = 3
    '
    'LabelControl231
    '
    Me.LabelControl231.ControlGroupController = Nothing
    Me.LabelControl231.DefaultValue = "Tellersoort"
    Me.LabelControl231.Location = New System.Drawing.Point(250, 25)
    Me.LabelControl231.Name = "LabelControl231"
    Me.LabelControl231.Size = New System.Drawing.Size(62, 22)
    Me.LabelControl231.StyleController = Me.ScStandaardTekst
    Me.LabelControl231.TabIndex = 26
    Me.LabelControl231.Text = "Tellersoort"
    '
    'LabelControl233
    '
    Me.LabelControl233.ControlGroupController = Nothing
    Me.LabelControl233.DefaultValue = "Broncode"
    Me.LabelControl233.Location = New System.Drawing.Point(250, 1)
    Me.LabelControl233.Name = "LabelControl233"
    Me.LabelControl233.Size = New System.Drawing.Size(53, 22)
    Me.LabelControl233.StyleController = Me.ScStandaardTekst
    Me.LabelControl233.TabIndex = 27
    Me.LabelControl233.Text = "Broncode"
    '
    'LabelControl234
    '
    Me.LabelControl234.ControlGroupController = Nothing
    Me.LabelControl234.DefaultValue = ":"
    Me.LabelControl234.Location = New System.Drawing.Point(340, 1)
    Me.LabelControl234.Name = "LabelControl234"
    Me.LabelControl234.Size = New System.Drawing.Size(5, 22)
    Me.LabelControl234.StyleController = Me.ScStandaardTekst
    Me.LabelControl234.TabIndex = 28
    Me.LabelControl234.Text = ":"
    '
    'OKR_Broncode
    '
    Me.OKR_Broncode.BindingField = Nothing
    Me.OKR_Broncode.BindingSource = Nothing
    Me.OKR_Broncode.ConstantsColumn = ""
    Me.OKR_Broncode.ConstantsController = Nothing
    Me.OKR_Broncode.ConstantsTable = ""
    Me.OKR_Broncode.ControlGroupController = Nothing
    Me.OKR_Broncode.DefaultValue = Nothing
    Me.OKR_Broncode.DropDownLinkConnectionString = ""
    Me.OKR_Broncode.DropDownLinkDataSource = Nothing
    Me.OKR_Broncode.DropDownLinkKeyField = ""
    Me.OKR_Broncode.DropDownLinkTable = ""
    Me.OKR_Broncode.DropDownLinkValueField = ""
    Me.OKR_Broncode.Location = New System.Drawing.Point(351, 1)
    Me.OKR_Broncode.Name = "OKR_Broncode"
    Me.OKR_Broncode.Properties.AllowFocused = False
    Me.OKR_Broncode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.OKR_Broncode.Properties.DropDownRows = 1
    Me.OKR_Broncode.Properties.NullText = "[Maak een keuze...]"
    Me.OKR_Broncode.Properties.ShowFooter = False
    Me.OKR_Broncode.Properties.ShowHeader = False
    Me.OKR_Broncode.Size = New System.Drawing.Size(100, 22)
    ToolTipTitleItem15.Text = "Broncode"
    ToolTipItem15.LeftIndent = 6
    ToolTipItem15.Text = "De volgende waarden kunnen voorkomen:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ROB = naar aanleiding van regulier onderhoud" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SCH = naar aanleiding van schadeherstel"
    SuperToolTip15.Items.Add(ToolTipTitleItem15)
    SuperToolTip15.Items.Add(ToolTipItem15)
    Me.OKR_Broncode.SuperTip = SuperToolTip15
    Me.OKR_Broncode.TabIndex = 1
    '
    'DesigntimeFontmanager1
    '
    Me.DesigntimeFontmanager1.DefaultFont = New System.Drawing.Font("Tahoma", 9.75!)
    '
    'tlpMain
    '
    Me.tlpMain.ColumnCount = 2
    Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.tlpMain.ControlGroupController = Nothing
    Me.tlpMain.Controls.Add(Me.pcDiensten, 1, 0)
    Me.tlpMain.Controls.Add(Me.tlpSideBar, 0, 0)
    Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tlpMain.Location = New System.Drawing.Point(0, 0)
    Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
    Me.tlpMain.Name = "tlpMain"
    Me.tlpMain.RowCount = 1
    Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.tlpMain.Size = New System.Drawing.Size(1245, 619)
    Me.tlpMain.TabIndex = 3
    '
    'GridColumn14
    '
    Me.GridColumn14.Caption = "Transactiedatum"
    Me.GridColumn14.DisplayFormat.FormatString = "dd-MM-yyyy"
    Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
    Me.GridColumn14.FieldName = "apkf_Afmelddatum"
    Me.GridColumn14.Name = "GridColumn14"
    Me.GridColumn14.OptionsColumn.AllowEdit = False
    Me.GridColumn14.OptionsColumn.AllowFocus = False
    Me.GridColumn14.Width = 138
    '
    'ucDiensten
    '
    Me.Appearance.BackColor = System.Drawing.SystemColors.Window
    Me.Appearance.Options.UseBackColor = True
    Me.Appearance.Options.UseFont = True
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Caption = "RDW Diensten"
    Me.CaptionImage = Global.Prinevia.RDW.Winforms.My.Resources.Resources.RDW_16x16
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "ucDiensten"
    Me.Size = New System.Drawing.Size(1245, 655)
    CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PcTop.ResumeLayout(False)
    CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tlpSideBar.ResumeLayout(False)
    CType(Me.gcKeuringsinstantie, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcKeuringsinstantie.ResumeLayout(False)
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel1.PerformLayout()
    CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl1.ResumeLayout(False)
    Me.GroupControl1.PerformLayout()
    CType(Me.rgProvider.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl1.ResumeLayout(False)
    CType(Me.nbcDiensten, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pcDiensten, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pcDiensten.ResumeLayout(False)
    Me.tpOrxInvoerenVerkoop.ResumeLayout(False)
    Me.TableLayoutPanel51.ResumeLayout(False)
    CType(Me.GroupControl46, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl46.ResumeLayout(False)
    Me.TableLayoutPanel52.ResumeLayout(False)
    Me.TableLayoutPanel52.PerformLayout()
    CType(Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl47, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl47.ResumeLayout(False)
    Me.TableLayoutPanel53.ResumeLayout(False)
    Me.TableLayoutPanel53.PerformLayout()
    CType(Me.ORxInvoerenVerkoop_Kenteken.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInvoerenVerkoop_Meldcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInvoerenVerkoop_Tellerstand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInvoerenVerkoop_TellerSoort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInvoerenVerkoop_WOKToestaan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl48, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl48.ResumeLayout(False)
    CType(Me.gcORxInvoerenVerkoop, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView41, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView42, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpStart.ResumeLayout(False)
    Me.TableLayoutPanel45.ResumeLayout(False)
    CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl2.ResumeLayout(False)
    Me.PanelControl2.PerformLayout()
    Me.tpORxDemontage.ResumeLayout(False)
    Me.TableLayoutPanel29.ResumeLayout(False)
    CType(Me.GroupControl29, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl29.ResumeLayout(False)
    Me.TableLayoutPanel30.ResumeLayout(False)
    Me.TableLayoutPanel30.PerformLayout()
    CType(Me.ORxDemontage_Documenttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Kenteken.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Tellerstand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_TellerSoort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Kentekencardnr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Kentekencardcode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Kentekencardcode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Aantalingeleverdeplaten.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Meldcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Duplicaatcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxDemontage_Controleletter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl30, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl30.ResumeLayout(False)
    CType(Me.gcORxDemontage, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView25, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView26, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpORxEKenteken.ResumeLayout(False)
    Me.TableLayoutPanel31.ResumeLayout(False)
    CType(Me.GroupControl33, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl33.ResumeLayout(False)
    Me.TableLayoutPanel33.ResumeLayout(False)
    Me.TableLayoutPanel33.PerformLayout()
    CType(Me.ORxExportKnt_LegitimatieDatum.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_LegitimatieDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Legitimatienr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_VoornaamExporteur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Huisnummer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_HuisnummerToevoeging.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Straat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Postcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Plaats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Legitimatiesoort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Landcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_TussenvoegselsExporteur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_AchternaamExporteur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_LegitimatieLand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_LegitimatiePlaats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_GeboorteDatum.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_GeboorteDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl31, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl31.ResumeLayout(False)
    Me.TableLayoutPanel32.ResumeLayout(False)
    Me.TableLayoutPanel32.PerformLayout()
    CType(Me.ORxExportKnt_Kenteken.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Tellerstand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Tellersoort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Kentekencardcode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Kentekencardcode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Kentekencardaanvragen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Meldcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Documenttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Lamineercode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxExportKnt_Lamineercode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl32, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl32.ResumeLayout(False)
    CType(Me.gcORxEKenteken, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView27, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView28, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpORxEVerklaring.ResumeLayout(False)
    Me.TableLayoutPanel36.ResumeLayout(False)
    CType(Me.GroupControl36, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl36.ResumeLayout(False)
    Me.TableLayoutPanel37.ResumeLayout(False)
    Me.TableLayoutPanel37.PerformLayout()
    CType(Me.ORxEVerklaring_LegitimatieDatum.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_LegitimatieDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Legitimatienr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_VoornaamExporteur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Huisnummer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_HuisnummerToevoeging.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Straat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Postcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Plaats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Legitimatiesoort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Landcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_TussenvoegselsExporteur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_AchternaamExporteur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_LegitimatieLand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_LegitimatiePlaats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_GeboorteDatum.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_GeboorteDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl37, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl37.ResumeLayout(False)
    Me.TableLayoutPanel38.ResumeLayout(False)
    Me.TableLayoutPanel38.PerformLayout()
    CType(Me.ORxEVerklaring_Kenteken.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Meldcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Tellerstand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_TellerSoort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Duplicaatcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Kentekencardnr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Kentekencardcode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Kentekencardcode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Controleletter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxEVerklaring_Documenttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl38, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl38.ResumeLayout(False)
    CType(Me.gcORxEVerklaring, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView31, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView32, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpORxInBedrijfsVrrd.ResumeLayout(False)
    Me.TableLayoutPanel39.ResumeLayout(False)
    CType(Me.GroupControl39, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl39.ResumeLayout(False)
    Me.TableLayoutPanel40.ResumeLayout(False)
    Me.TableLayoutPanel40.PerformLayout()
    CType(Me.ORxInBedrijfsVrrd_Kenteken.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Meldcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Tellerstand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Tellersoort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Duplicaatcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Controleletter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Kentekencardnr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Kentekencardcode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Kentekencardcode2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Voertuigrapport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_Documenttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Properties, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub

End Class

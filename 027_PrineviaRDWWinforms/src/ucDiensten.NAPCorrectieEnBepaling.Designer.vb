Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart18()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.Controls.Add(Me.NAPOpvoer_EMail, 2, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.NAPOpvoer_PasAanvragen, 6, 1)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel17.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 2
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel17.TabIndex = 0
        '
        'LabelControl53
        '
        Me.LabelControl53.ControlGroupController = Nothing
        Me.LabelControl53.DefaultValue = "E-mailadres"
        Me.LabelControl53.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl53.Name = "LabelControl53"
        Me.LabelControl53.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl53.StyleController = Me.ScStandaardTekst
        Me.LabelControl53.TabIndex = 14
        Me.LabelControl53.Text = "E-mailadres"
        '
        'NAPOpvoer_Kenteken
        '
        Me.NAPOpvoer_Kenteken.AllowMouseWheel = True
        Me.NAPOpvoer_Kenteken.BindingField = Nothing
        Me.NAPOpvoer_Kenteken.BindingSource = Nothing
        Me.NAPOpvoer_Kenteken.ConstantsColumn = ""
        Me.NAPOpvoer_Kenteken.ConstantsController = Nothing
        Me.NAPOpvoer_Kenteken.ConstantsTable = ""
        Me.NAPOpvoer_Kenteken.ControlGroupController = Nothing
        Me.NAPOpvoer_Kenteken.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Kenteken", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NAPOpvoer_Kenteken.DefaultTabStop = False
        Me.NAPOpvoer_Kenteken.DefaultValue = Nothing
        Me.NAPOpvoer_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.alphanumeriek
        Me.NAPOpvoer_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.NAPOpvoer_Kenteken.MaxLength = 6
        Me.NAPOpvoer_Kenteken.Name = "NAPOpvoer_Kenteken"
        Me.NAPOpvoer_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.NAPOpvoer_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.NAPOpvoer_Kenteken.Properties.MaxLength = 6
        Me.NAPOpvoer_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.NAPOpvoer_Kenteken.TabIndex = 0
        '
        'LabelControl56
        '
        Me.LabelControl56.ControlGroupController = Nothing
        Me.LabelControl56.DefaultValue = ":"
        Me.LabelControl56.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl56.Name = "LabelControl56"
        Me.LabelControl56.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl56.StyleController = Me.ScStandaardTekst
        Me.LabelControl56.TabIndex = 5
        Me.LabelControl56.Text = ":"
        '
        'LabelControl59
        '
        Me.LabelControl59.ControlGroupController = Nothing
        Me.LabelControl59.DefaultValue = "Kenteken"
        Me.LabelControl59.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl59.Name = "LabelControl59"
        Me.LabelControl59.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl59.StyleController = Me.ScStandaardTekst
        Me.LabelControl59.TabIndex = 2
        Me.LabelControl59.Text = "Kenteken"
        '
        'LabelControl60
        '
        Me.LabelControl60.ControlGroupController = Nothing
        Me.LabelControl60.DefaultValue = ":"
        Me.LabelControl60.Location = New System.Drawing.Point(439, 25)
        Me.LabelControl60.Name = "LabelControl60"
        Me.LabelControl60.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl60.StyleController = Me.ScStandaardTekst
        Me.LabelControl60.TabIndex = 17
        Me.LabelControl60.Text = ":"
        '
        'LabelControl61
        '
        Me.LabelControl61.ControlGroupController = Nothing
        Me.LabelControl61.DefaultValue = "Tellerstand"
        Me.LabelControl61.Location = New System.Drawing.Point(349, 1)
        Me.LabelControl61.Name = "LabelControl61"
        Me.LabelControl61.Size = New System.Drawing.Size(64, 22)
        Me.LabelControl61.StyleController = Me.ScStandaardTekst
        Me.LabelControl61.TabIndex = 3
        Me.LabelControl61.Text = "Tellerstand"
        '
        'LabelControl62
        '
        Me.LabelControl62.ControlGroupController = Nothing
        Me.LabelControl62.DefaultValue = ":"
        Me.LabelControl62.Location = New System.Drawing.Point(439, 1)
        Me.LabelControl62.Name = "LabelControl62"
        Me.LabelControl62.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl62.StyleController = Me.ScStandaardTekst
        Me.LabelControl62.TabIndex = 22
        Me.LabelControl62.Text = ":"
        '
        'LabelControl63
        '
        Me.LabelControl63.ControlGroupController = Nothing
        Me.LabelControl63.DefaultValue = ":"
        Me.LabelControl63.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl63.Name = "LabelControl63"
        Me.LabelControl63.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl63.StyleController = Me.ScStandaardTekst
        Me.LabelControl63.TabIndex = 5
        Me.LabelControl63.Text = ":"
        '
        'LabelControl64
        '
        Me.LabelControl64.ControlGroupController = Nothing
        Me.LabelControl64.DefaultValue = "Pas aanvragen"
        Me.LabelControl64.Location = New System.Drawing.Point(349, 25)
        Me.LabelControl64.Name = "LabelControl64"
        Me.LabelControl64.Size = New System.Drawing.Size(84, 22)
        Me.LabelControl64.StyleController = Me.ScStandaardTekst
        Me.LabelControl64.TabIndex = 15
        Me.LabelControl64.Text = "Pas aanvragen"
        '
        'NAPOpvoer_Verwerk
        '
        Me.NAPOpvoer_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NAPOpvoer_Verwerk.ControlGroupController = Nothing
        Me.NAPOpvoer_Verwerk.Location = New System.Drawing.Point(1092, 25)
        Me.NAPOpvoer_Verwerk.Name = "NAPOpvoer_Verwerk"
        Me.NAPOpvoer_Verwerk.Size = New System.Drawing.Size(100, 22)
        Me.NAPOpvoer_Verwerk.TabIndex = 4
        Me.NAPOpvoer_Verwerk.Text = "Opvoeren"
        Me.NAPOpvoer_Verwerk.Visible = False
        '
        'NAPOpvoer_Kilometerstand
        '
        Me.NAPOpvoer_Kilometerstand.AllowMouseWheel = True
        Me.NAPOpvoer_Kilometerstand.BindingField = Nothing
        Me.NAPOpvoer_Kilometerstand.BindingSource = Nothing
        Me.NAPOpvoer_Kilometerstand.ConstantsColumn = ""
        Me.NAPOpvoer_Kilometerstand.ConstantsController = Nothing
        Me.NAPOpvoer_Kilometerstand.ConstantsTable = ""
        Me.NAPOpvoer_Kilometerstand.ControlGroupController = Nothing
        Me.NAPOpvoer_Kilometerstand.DefaultTabStop = False
        Me.NAPOpvoer_Kilometerstand.DefaultValue = "0"
        Me.NAPOpvoer_Kilometerstand.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.numeriekGeheel
        Me.NAPOpvoer_Kilometerstand.EditValue = "0"
        Me.NAPOpvoer_Kilometerstand.Location = New System.Drawing.Point(450, 1)
        Me.NAPOpvoer_Kilometerstand.MaxLength = 7
        Me.NAPOpvoer_Kilometerstand.MaxValue = 9999999.0R
        Me.NAPOpvoer_Kilometerstand.Name = "NAPOpvoer_Kilometerstand"
        Me.NAPOpvoer_Kilometerstand.Properties.Mask.EditMask = "\d{0,7}"
        Me.NAPOpvoer_Kilometerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.NAPOpvoer_Kilometerstand.Properties.MaxLength = 7
        Me.NAPOpvoer_Kilometerstand.Size = New System.Drawing.Size(100, 22)
        Me.NAPOpvoer_Kilometerstand.TabIndex = 1
        Me.NAPOpvoer_Kilometerstand.UseMinMax = True
        '
        'NAPOpvoer_EMail
        '
        Me.NAPOpvoer_EMail.AllowMouseWheel = True
        Me.NAPOpvoer_EMail.BindingField = Nothing
        Me.NAPOpvoer_EMail.BindingSource = Nothing
        Me.NAPOpvoer_EMail.ConstantsColumn = ""
        Me.NAPOpvoer_EMail.ConstantsController = Nothing
        Me.NAPOpvoer_EMail.ConstantsTable = ""
        Me.NAPOpvoer_EMail.ControlGroupController = Nothing
        Me.NAPOpvoer_EMail.DefaultTabStop = False
        Me.NAPOpvoer_EMail.DefaultValue = Nothing
        Me.NAPOpvoer_EMail.Location = New System.Drawing.Point(104, 25)
        Me.NAPOpvoer_EMail.Name = "NAPOpvoer_EMail"
        Me.NAPOpvoer_EMail.Size = New System.Drawing.Size(199, 22)
        Me.NAPOpvoer_EMail.TabIndex = 2
        '
        'NAPOpvoer_PasAanvragen
        '
        Me.NAPOpvoer_PasAanvragen.BindingField = Nothing
        Me.NAPOpvoer_PasAanvragen.BindingSource = Nothing
        Me.TableLayoutPanel17.SetColumnSpan(Me.NAPOpvoer_PasAanvragen, 2)
        Me.NAPOpvoer_PasAanvragen.ControlGroupController = Nothing
        Me.NAPOpvoer_PasAanvragen.DefaultValue = True
        Me.NAPOpvoer_PasAanvragen.EditValue = True
        Me.NAPOpvoer_PasAanvragen.Location = New System.Drawing.Point(450, 25)
        Me.NAPOpvoer_PasAanvragen.Name = "NAPOpvoer_PasAanvragen"
        Me.NAPOpvoer_PasAanvragen.NoSelectionHighlite = True
        Me.NAPOpvoer_PasAanvragen.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.NAPOpvoer_PasAanvragen.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.NAPOpvoer_PasAanvragen.Properties.Caption = "(Per e-mail)"
        Me.NAPOpvoer_PasAanvragen.Size = New System.Drawing.Size(211, 20)
        Me.NAPOpvoer_PasAanvragen.StyleController = Me.ScStandaardTekst
        Me.NAPOpvoer_PasAanvragen.TabIndex = 3
        '
        'tpNAPCorrectie
        '
        Me.tpNAPCorrectie.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpNAPCorrectie.Appearance.PageClient.Options.UseBackColor = True
        Me.tpNAPCorrectie.Controls.Add(Me.TableLayoutPanel25)
        Me.tpNAPCorrectie.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpNAPCorrectie.Name = "tpNAPCorrectie"
        Me.tpNAPCorrectie.Size = New System.Drawing.Size(832, 643)
        Me.tpNAPCorrectie.Text = "NAP Corr"
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.ColumnCount = 1
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel25.ControlGroupController = Nothing
        Me.TableLayoutPanel25.Controls.Add(Me.GroupControl25, 0, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.GroupControl26, 0, 0)
        Me.TableLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel25.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 2
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel25.TabIndex = 5
        '
        'GroupControl25
        '
        Me.GroupControl25.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl25.AppearanceCaption.Options.UseFont = True
        Me.GroupControl25.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl25.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl25.ControlGroupController = Nothing
        Me.GroupControl25.Controls.Add(Me.gcNAPCorrectie)
        Me.GroupControl25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl25.Location = New System.Drawing.Point(0, 100)
        Me.GroupControl25.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl25.Name = "GroupControl25"
        Me.GroupControl25.Size = New System.Drawing.Size(832, 543)
        Me.GroupControl25.TabIndex = 3
        Me.GroupControl25.Text = "Resultaat NAP Kilometerstand corrigeren"
        '
        'gcNAPCorrectie
        '
        Me.gcNAPCorrectie.ControlGroupController = Nothing
        Me.gcNAPCorrectie.DefaultValue = Nothing
        Me.gcNAPCorrectie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcNAPCorrectie.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcNAPCorrectie.Location = New System.Drawing.Point(2, 21)
        Me.gcNAPCorrectie.MainView = Me.GridView21
        Me.gcNAPCorrectie.Margin = New System.Windows.Forms.Padding(0)
        Me.gcNAPCorrectie.Name = "gcNAPCorrectie"
        Me.gcNAPCorrectie.Size = New System.Drawing.Size(828, 520)
        Me.gcNAPCorrectie.TabIndex = 7
        Me.gcNAPCorrectie.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView21, Me.GridView22})
        '
        'GridView21
        '
        Me.GridView21.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView21.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView21.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView21.Appearance.Empty.Options.UseBackColor = True
        Me.GridView21.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView21.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView21.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView21.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView21.GridControl = Me.gcNAPCorrectie
        Me.GridView21.Name = "GridView21"
        Me.GridView21.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView21.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView21.OptionsBehavior.Editable = False
        Me.GridView21.OptionsCustomization.AllowFilter = False
        Me.GridView21.OptionsCustomization.AllowGroup = False
        Me.GridView21.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView21.OptionsMenu.EnableColumnMenu = False
        Me.GridView21.OptionsMenu.EnableFooterMenu = False
        Me.GridView21.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView21.OptionsNavigation.UseTabKey = False
        Me.GridView21.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView21.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView21.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView21.OptionsView.ShowColumnHeaders = False
        Me.GridView21.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView21.OptionsView.ShowGroupPanel = False
        Me.GridView21.OptionsView.ShowIndicator = False
        '
        'GridView22
        '
        Me.GridView22.GridControl = Me.gcNAPCorrectie
        Me.GridView22.Name = "GridView22"
        '
        'GroupControl26
        '
        Me.GroupControl26.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl26.AppearanceCaption.Options.UseFont = True
        Me.GroupControl26.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl26.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl26.ControlGroupController = Nothing
        Me.GroupControl26.Controls.Add(Me.TableLayoutPanel26)
        Me.GroupControl26.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl26.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl26.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl26.Name = "GroupControl26"
        Me.GroupControl26.Size = New System.Drawing.Size(832, 96)
        Me.GroupControl26.TabIndex = 1
        Me.GroupControl26.Text = "NAP Kilometerstand corrigeren"
        '
        'TableLayoutPanel26
        '
        Me.TableLayoutPanel26.ColumnCount = 8
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 701.0!))
        Me.TableLayoutPanel26.ControlGroupController = Nothing
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl101, 1, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.NAPCorrectie_Kenteken, 2, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl93, 1, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl94, 0, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl95, 5, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl97, 5, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl98, 1, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.NAPCorrectie_Meldcode, 6, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl92, 4, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.NAPCorrectie_Verwerk, 7, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl96, 0, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl99, 4, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl100, 4, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.NAPCorrectie_KMStandNieuw, 6, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.NAPCorrectie_KmStandOud, 2, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl102, 5, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.LabelControl103, 0, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.NAPCorrectie_DatumOud, 2, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.NAPCorrectie_CorrectieCode, 6, 1)
        Me.TableLayoutPanel26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel26.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel26.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.RowCount = 3
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel26.Size = New System.Drawing.Size(828, 73)
        Me.TableLayoutPanel26.TabIndex = 0
        '
        'LabelControl101
        '
        Me.LabelControl101.ControlGroupController = Nothing
        Me.LabelControl101.DefaultValue = ":"
        Me.LabelControl101.Location = New System.Drawing.Point(113, 49)
        Me.LabelControl101.Name = "LabelControl101"
        Me.LabelControl101.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl101.StyleController = Me.ScStandaardTekst
        Me.LabelControl101.TabIndex = 27
        Me.LabelControl101.Text = ":"
        '
        'NAPCorrectie_Kenteken
        '
        Me.NAPCorrectie_Kenteken.AllowMouseWheel = True
        Me.NAPCorrectie_Kenteken.BindingField = Nothing
        Me.NAPCorrectie_Kenteken.BindingSource = Nothing
        Me.NAPCorrectie_Kenteken.ConstantsColumn = ""
        Me.NAPCorrectie_Kenteken.ConstantsController = Nothing
        Me.NAPCorrectie_Kenteken.ConstantsTable = ""
        Me.NAPCorrectie_Kenteken.ControlGroupController = Nothing
        Me.NAPCorrectie_Kenteken.DefaultTabStop = False
        Me.NAPCorrectie_Kenteken.DefaultValue = Nothing
        Me.NAPCorrectie_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.alphanumeriek
        Me.NAPCorrectie_Kenteken.Location = New System.Drawing.Point(124, 1)
        Me.NAPCorrectie_Kenteken.MaxLength = 6
        Me.NAPCorrectie_Kenteken.Name = "NAPCorrectie_Kenteken"
        Me.NAPCorrectie_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.NAPCorrectie_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.NAPCorrectie_Kenteken.Properties.MaxLength = 6
        Me.NAPCorrectie_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.NAPCorrectie_Kenteken.TabIndex = 0
        '
        'LabelControl93
        '
        Me.LabelControl93.ControlGroupController = Nothing
        Me.LabelControl93.DefaultValue = ":"
        Me.LabelControl93.Location = New System.Drawing.Point(113, 1)
        Me.LabelControl93.Name = "LabelControl93"
        Me.LabelControl93.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl93.StyleController = Me.ScStandaardTekst
        Me.LabelControl93.TabIndex = 5
        Me.LabelControl93.Text = ":"
        '
        'LabelControl94
        '
        Me.LabelControl94.ControlGroupController = Nothing
        Me.LabelControl94.DefaultValue = "Kenteken"
        Me.LabelControl94.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl94.Name = "LabelControl94"
        Me.LabelControl94.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl94.StyleController = Me.ScStandaardTekst
        Me.LabelControl94.TabIndex = 2
        Me.LabelControl94.Text = "Kenteken"
        '
        'LabelControl95
        '
        Me.LabelControl95.ControlGroupController = Nothing
        Me.LabelControl95.DefaultValue = ":"
        Me.LabelControl95.Location = New System.Drawing.Point(380, 25)
        Me.LabelControl95.Name = "LabelControl95"
        Me.LabelControl95.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl95.StyleController = Me.ScStandaardTekst
        Me.LabelControl95.TabIndex = 17
        Me.LabelControl95.Text = ":"
        '
        'LabelControl97
        '
        Me.LabelControl97.ControlGroupController = Nothing
        Me.LabelControl97.DefaultValue = ":"
        Me.LabelControl97.Location = New System.Drawing.Point(380, 1)
        Me.LabelControl97.Name = "LabelControl97"
        Me.LabelControl97.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl97.StyleController = Me.ScStandaardTekst
        Me.LabelControl97.TabIndex = 22
        Me.LabelControl97.Text = ":"
        '
        'LabelControl98
        '
        Me.LabelControl98.ControlGroupController = Nothing
        Me.LabelControl98.DefaultValue = ":"
        Me.LabelControl98.Location = New System.Drawing.Point(113, 25)
        Me.LabelControl98.Name = "LabelControl98"
        Me.LabelControl98.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl98.StyleController = Me.ScStandaardTekst
        Me.LabelControl98.TabIndex = 5
        Me.LabelControl98.Text = ":"
        '
        'NAPCorrectie_Meldcode
        '
        Me.NAPCorrectie_Meldcode.AllowMouseWheel = True
        Me.NAPCorrectie_Meldcode.BindingField = Nothing
        Me.NAPCorrectie_Meldcode.BindingSource = Nothing
        Me.NAPCorrectie_Meldcode.ConstantsColumn = ""
        Me.NAPCorrectie_Meldcode.ConstantsController = Nothing
        Me.NAPCorrectie_Meldcode.ConstantsTable = ""
        Me.NAPCorrectie_Meldcode.ControlGroupController = Nothing
        Me.NAPCorrectie_Meldcode.DefaultTabStop = False
        Me.NAPCorrectie_Meldcode.DefaultValue = Nothing
        Me.NAPCorrectie_Meldcode.Location = New System.Drawing.Point(391, 1)
        Me.NAPCorrectie_Meldcode.MaxLength = 4
        Me.NAPCorrectie_Meldcode.Name = "NAPCorrectie_Meldcode"
        Me.NAPCorrectie_Meldcode.Properties.MaxLength = 4
        Me.NAPCorrectie_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.NAPCorrectie_Meldcode.TabIndex = 1
        '
        'LabelControl92
        '
        Me.LabelControl92.ControlGroupController = Nothing
        Me.LabelControl92.DefaultValue = "Meldcode"
        Me.LabelControl92.Location = New System.Drawing.Point(270, 1)
        Me.LabelControl92.Name = "LabelControl92"
        Me.LabelControl92.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl92.StyleController = Me.ScStandaardTekst
        Me.LabelControl92.TabIndex = 25
        Me.LabelControl92.Text = "Meldcode"
        '
        'NAPCorrectie_Verwerk
        '
        Me.NAPCorrectie_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NAPCorrectie_Verwerk.ControlGroupController = Nothing
        Me.NAPCorrectie_Verwerk.Location = New System.Drawing.Point(1092, 49)
        Me.NAPCorrectie_Verwerk.Name = "NAPCorrectie_Verwerk"
        Me.NAPCorrectie_Verwerk.Size = New System.Drawing.Size(100, 22)
        Me.NAPCorrectie_Verwerk.TabIndex = 6
        Me.NAPCorrectie_Verwerk.Text = "Corrigeren"
        Me.NAPCorrectie_Verwerk.Visible = False
        '
        'LabelControl96
        '
        Me.LabelControl96.ControlGroupController = Nothing
        Me.LabelControl96.DefaultValue = "Tellerstand oud"
        Me.LabelControl96.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl96.Name = "LabelControl96"
        Me.LabelControl96.Size = New System.Drawing.Size(89, 22)
        Me.LabelControl96.StyleController = Me.ScStandaardTekst
        Me.LabelControl96.TabIndex = 3
        Me.LabelControl96.Text = "Tellerstand oud"
        '
        'LabelControl99
        '
        Me.LabelControl99.ControlGroupController = Nothing
        Me.LabelControl99.DefaultValue = "Tellerstand nieuw"
        Me.LabelControl99.Location = New System.Drawing.Point(270, 49)
        Me.LabelControl99.Name = "LabelControl99"
        Me.LabelControl99.Size = New System.Drawing.Size(102, 22)
        Me.LabelControl99.StyleController = Me.ScStandaardTekst
        Me.LabelControl99.TabIndex = 15
        Me.LabelControl99.Text = "Tellerstand nieuw"
        '
        'LabelControl100
        '
        Me.LabelControl100.ControlGroupController = Nothing
        Me.LabelControl100.DefaultValue = "Correctiecode"
        Me.LabelControl100.Location = New System.Drawing.Point(270, 25)
        Me.LabelControl100.Name = "LabelControl100"
        Me.LabelControl100.Size = New System.Drawing.Size(79, 22)
        Me.LabelControl100.StyleController = Me.ScStandaardTekst
        Me.LabelControl100.TabIndex = 26
        Me.LabelControl100.Text = "Correctiecode"
        '
        'NAPCorrectie_KMStandNieuw
        '
        Me.NAPCorrectie_KMStandNieuw.AllowMouseWheel = True
        Me.NAPCorrectie_KMStandNieuw.BindingField = Nothing
        Me.NAPCorrectie_KMStandNieuw.BindingSource = Nothing
        Me.NAPCorrectie_KMStandNieuw.ConstantsColumn = ""
        Me.NAPCorrectie_KMStandNieuw.ConstantsController = Nothing
        Me.NAPCorrectie_KMStandNieuw.ConstantsTable = ""
        Me.NAPCorrectie_KMStandNieuw.ControlGroupController = Nothing
        Me.NAPCorrectie_KMStandNieuw.DefaultTabStop = False
        Me.NAPCorrectie_KMStandNieuw.DefaultValue = "0"
        Me.NAPCorrectie_KMStandNieuw.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.numeriekGeheel
        Me.NAPCorrectie_KMStandNieuw.EditValue = "0"
        Me.NAPCorrectie_KMStandNieuw.Location = New System.Drawing.Point(391, 49)
        Me.NAPCorrectie_KMStandNieuw.MaxLength = 7
        Me.NAPCorrectie_KMStandNieuw.MaxValue = 9999999.0R
        Me.NAPCorrectie_KMStandNieuw.Name = "NAPCorrectie_KMStandNieuw"
        Me.NAPCorrectie_KMStandNieuw.Properties.Mask.EditMask = "\d{0,7}"
        Me.NAPCorrectie_KMStandNieuw.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.NAPCorrectie_KMStandNieuw.Properties.MaxLength = 7
        Me.NAPCorrectie_KMStandNieuw.Size = New System.Drawing.Size(100, 22)
        Me.NAPCorrectie_KMStandNieuw.TabIndex = 5
        Me.NAPCorrectie_KMStandNieuw.UseMinMax = True
        '
        'NAPCorrectie_KmStandOud
        '
        Me.NAPCorrectie_KmStandOud.AllowMouseWheel = True
        Me.NAPCorrectie_KmStandOud.BindingField = Nothing
        Me.NAPCorrectie_KmStandOud.BindingSource = Nothing
        Me.NAPCorrectie_KmStandOud.ConstantsColumn = ""
        Me.NAPCorrectie_KmStandOud.ConstantsController = Nothing
        Me.NAPCorrectie_KmStandOud.ConstantsTable = ""
        Me.NAPCorrectie_KmStandOud.ControlGroupController = Nothing
        Me.NAPCorrectie_KmStandOud.DefaultTabStop = False
        Me.NAPCorrectie_KmStandOud.DefaultValue = "0"
        Me.NAPCorrectie_KmStandOud.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.numeriekGeheel
        Me.NAPCorrectie_KmStandOud.EditValue = "0"
        Me.NAPCorrectie_KmStandOud.Location = New System.Drawing.Point(124, 49)
        Me.NAPCorrectie_KmStandOud.MaxLength = 7
        Me.NAPCorrectie_KmStandOud.MaxValue = 9999999.0R
        Me.NAPCorrectie_KmStandOud.Name = "NAPCorrectie_KmStandOud"
        Me.NAPCorrectie_KmStandOud.Properties.Mask.EditMask = "\d{0,7}"
        Me.NAPCorrectie_KmStandOud.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.NAPCorrectie_KmStandOud.Properties.MaxLength = 7
        Me.NAPCorrectie_KmStandOud.Size = New System.Drawing.Size(100, 22)
        Me.NAPCorrectie_KmStandOud.TabIndex = 4
        Me.NAPCorrectie_KmStandOud.UseMinMax = True
        '
        'LabelControl102
        '
        Me.LabelControl102.ControlGroupController = Nothing
        Me.LabelControl102.DefaultValue = ":"
        Me.LabelControl102.Location = New System.Drawing.Point(380, 49)
        Me.LabelControl102.Name = "LabelControl102"
        Me.LabelControl102.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl102.StyleController = Me.ScStandaardTekst
        Me.LabelControl102.TabIndex = 28
        Me.LabelControl102.Text = ":"
        '
        'LabelControl103
        '
        Me.LabelControl103.ControlGroupController = Nothing
        Me.LabelControl103.DefaultValue = "Datum oude stand"
        Me.LabelControl103.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl103.Name = "LabelControl103"
        Me.LabelControl103.Size = New System.Drawing.Size(104, 22)
        Me.LabelControl103.StyleController = Me.ScStandaardTekst
        Me.LabelControl103.TabIndex = 29
        Me.LabelControl103.Text = "Datum oude stand"
        '
        'NAPCorrectie_DatumOud
        '
        Me.NAPCorrectie_DatumOud.AllowMouseWheel = True
        Me.NAPCorrectie_DatumOud.ConstantsColumn = Nothing
        Me.NAPCorrectie_DatumOud.ConstantsController = Nothing
        Me.NAPCorrectie_DatumOud.ConstantsTable = Nothing
        Me.NAPCorrectie_DatumOud.ControlGroupController = Nothing
        Me.NAPCorrectie_DatumOud.DateTimeNullable = Nothing
        Me.NAPCorrectie_DatumOud.DefaultValue = Nothing
        Me.NAPCorrectie_DatumOud.EditValue = Nothing
        Me.NAPCorrectie_DatumOud.Location = New System.Drawing.Point(124, 25)
        Me.NAPCorrectie_DatumOud.Name = "NAPCorrectie_DatumOud"
        Me.NAPCorrectie_DatumOud.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.NAPCorrectie_DatumOud.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.NAPCorrectie_DatumOud.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.NAPCorrectie_DatumOud.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.NAPCorrectie_DatumOud.Size = New System.Drawing.Size(100, 22)
        Me.NAPCorrectie_DatumOud.TabIndex = 2
        '
        'NAPCorrectie_CorrectieCode
        '
        Me.NAPCorrectie_CorrectieCode.BindingField = Nothing
        Me.NAPCorrectie_CorrectieCode.BindingSource = Nothing
        Me.TableLayoutPanel26.SetColumnSpan(Me.NAPCorrectie_CorrectieCode, 2)
        Me.NAPCorrectie_CorrectieCode.ConstantsColumn = ""
        Me.NAPCorrectie_CorrectieCode.ConstantsController = Nothing
        Me.NAPCorrectie_CorrectieCode.ConstantsTable = ""
        Me.NAPCorrectie_CorrectieCode.ControlGroupController = Nothing
        Me.NAPCorrectie_CorrectieCode.DefaultValue = Nothing
        Me.NAPCorrectie_CorrectieCode.DropDownLinkConnectionString = ""
        Me.NAPCorrectie_CorrectieCode.DropDownLinkDataSource = Nothing
        Me.NAPCorrectie_CorrectieCode.DropDownLinkKeyField = ""
        Me.NAPCorrectie_CorrectieCode.DropDownLinkTable = ""
        Me.NAPCorrectie_CorrectieCode.DropDownLinkValueField = ""
        Me.NAPCorrectie_CorrectieCode.Location = New System.Drawing.Point(391, 25)
        Me.NAPCorrectie_CorrectieCode.Name = "NAPCorrectie_CorrectieCode"
        Me.NAPCorrectie_CorrectieCode.Properties.AllowFocused = False
        Me.NAPCorrectie_CorrectieCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.NAPCorrectie_CorrectieCode.Properties.DropDownRows = 1
        Me.NAPCorrectie_CorrectieCode.Properties.NullText = "[Maak een keuze...]"
        Me.NAPCorrectie_CorrectieCode.Properties.ShowFooter = False
        Me.NAPCorrectie_CorrectieCode.Properties.ShowHeader = False
        Me.NAPCorrectie_CorrectieCode.Size = New System.Drawing.Size(152, 22)
        ToolTipTitleItem1.Text = "NAP Correctiecode"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "De code die staat voor de reden van correctie. De mogelijke correctieredencodes " &
    "zijn:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "01 = Stand onjuist ingevoerd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "02 = Stan" &
    "d onjuist afgelezen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "99 = Overig"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.NAPCorrectie_CorrectieCode.SuperTip = SuperToolTip1
        Me.NAPCorrectie_CorrectieCode.TabIndex = 3
        '
        'tpNAPBepaling
        '
        Me.tpNAPBepaling.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpNAPBepaling.Appearance.PageClient.Options.UseBackColor = True
        Me.tpNAPBepaling.Controls.Add(Me.TableLayoutPanel27)
        Me.tpNAPBepaling.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpNAPBepaling.Name = "tpNAPBepaling"
        Me.tpNAPBepaling.Size = New System.Drawing.Size(832, 643)
        Me.tpNAPBepaling.Text = "NAP Bep"
        '
        'TableLayoutPanel27
        '
        Me.TableLayoutPanel27.ColumnCount = 1
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel27.ControlGroupController = Nothing
        Me.TableLayoutPanel27.Controls.Add(Me.GroupControl27, 0, 1)
        Me.TableLayoutPanel27.Controls.Add(Me.GroupControl28, 0, 0)
        Me.TableLayoutPanel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel27.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel27.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.TableLayoutPanel27.RowCount = 2
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel27.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel27.TabIndex = 5
        '
        'GroupControl27
        '
        Me.GroupControl27.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl27.AppearanceCaption.Options.UseFont = True
        Me.GroupControl27.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl27.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl27.ControlGroupController = Nothing
        Me.GroupControl27.Controls.Add(Me.gcNAPBepaling)
        Me.GroupControl27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl27.Location = New System.Drawing.Point(0, 52)
        Me.GroupControl27.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl27.Name = "GroupControl27"
        Me.GroupControl27.Size = New System.Drawing.Size(832, 591)
        Me.GroupControl27.TabIndex = 3
        Me.GroupControl27.Text = "Resultaat NAP Bepaling"
        '
        'gcNAPBepaling
        '
        Me.gcNAPBepaling.ControlGroupController = Nothing
        Me.gcNAPBepaling.DefaultValue = Nothing
        Me.gcNAPBepaling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcNAPBepaling.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcNAPBepaling.Location = New System.Drawing.Point(2, 21)
        Me.gcNAPBepaling.MainView = Me.GridView23
        Me.gcNAPBepaling.Margin = New System.Windows.Forms.Padding(0)
        Me.gcNAPBepaling.Name = "gcNAPBepaling"
        Me.gcNAPBepaling.Size = New System.Drawing.Size(828, 568)
        Me.gcNAPBepaling.TabIndex = 7
        Me.gcNAPBepaling.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView23, Me.GridView24})
        '
        'GridView23
        '
        Me.GridView23.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView23.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView23.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView23.Appearance.Empty.Options.UseBackColor = True
        Me.GridView23.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView23.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView23.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView23.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView23.GridControl = Me.gcNAPBepaling
        Me.GridView23.Name = "GridView23"
        Me.GridView23.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView23.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView23.OptionsBehavior.Editable = False
        Me.GridView23.OptionsCustomization.AllowFilter = False
        Me.GridView23.OptionsCustomization.AllowGroup = False
        Me.GridView23.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView23.OptionsMenu.EnableColumnMenu = False
        Me.GridView23.OptionsMenu.EnableFooterMenu = False
        Me.GridView23.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView23.OptionsNavigation.UseTabKey = False
        Me.GridView23.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView23.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView23.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView23.OptionsView.ShowColumnHeaders = False
        Me.GridView23.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView23.OptionsView.ShowGroupPanel = False
        Me.GridView23.OptionsView.ShowIndicator = False
        '
        'GridView24
        '
        Me.GridView24.GridControl = Me.gcNAPBepaling
        Me.GridView24.Name = "GridView24"
        '
        'GroupControl28
        '
        Me.GroupControl28.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl28.AppearanceCaption.Options.UseFont = True
        Me.GroupControl28.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl28.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl28.ControlGroupController = Nothing
        Me.GroupControl28.Controls.Add(Me.TableLayoutPanel28)
        Me.GroupControl28.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl28.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl28.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl28.Name = "GroupControl28"
        Me.GroupControl28.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl28.TabIndex = 1
        Me.GroupControl28.Text = "NAP Bepaling"
        '
        'TableLayoutPanel28
        '
        Me.TableLayoutPanel28.ColumnCount = 9
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
    End Sub
End Class

Partial Class ucDiensten
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        '
        'LabelControl290
        '
        Me.LabelControl290.Name = "LabelControl290"
        Me.LabelControl290.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl290.TabIndex = 2
        Me.LabelControl290.Text = ":"
        '
        'LabelControl241
        '
        Me.LabelControl241.ControlGroupController = Nothing
        Me.LabelControl241.DefaultValue = "Kenteken"
        Me.LabelControl241.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl241.Name = "LabelControl241"
        Me.LabelControl241.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl241.StyleController = Me.ScStandaardTekst
        Me.LabelControl241.TabIndex = 2
        Me.LabelControl241.Text = "Kenteken"
        '
        'ORxInvoerenVerkoop_Kenteken
        '
        Me.ORxInvoerenVerkoop_Kenteken.AllowMouseWheel = True
        Me.ORxInvoerenVerkoop_Kenteken.BindingField = Nothing
        Me.ORxInvoerenVerkoop_Kenteken.BindingSource = Nothing
        Me.ORxInvoerenVerkoop_Kenteken.ConstantsColumn = ""
        Me.ORxInvoerenVerkoop_Kenteken.ConstantsController = Nothing
        Me.ORxInvoerenVerkoop_Kenteken.ConstantsTable = ""
        Me.ORxInvoerenVerkoop_Kenteken.ControlGroupController = Nothing
        Me.ORxInvoerenVerkoop_Kenteken.DefaultTabStop = False
        Me.ORxInvoerenVerkoop_Kenteken.DefaultValue = Nothing
        Me.ORxInvoerenVerkoop_Kenteken.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Licenseplate
        Me.ORxInvoerenVerkoop_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxInvoerenVerkoop_Kenteken.MandatoryField = True
        Me.ORxInvoerenVerkoop_Kenteken.MaxLength = 6
        Me.ORxInvoerenVerkoop_Kenteken.Name = "ORxInvoerenVerkoop_Kenteken"
        Me.ORxInvoerenVerkoop_Kenteken.Properties.Appearance.BorderColor = System.Drawing.Color.Blue
        Me.ORxInvoerenVerkoop_Kenteken.Properties.Appearance.Options.UseBorderColor = True
        Me.ORxInvoerenVerkoop_Kenteken.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.ORxInvoerenVerkoop_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxInvoerenVerkoop_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxInvoerenVerkoop_Kenteken.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.ORxInvoerenVerkoop_Kenteken.Properties.MaskSettings.Set("allowBlankInput", True)
        Me.ORxInvoerenVerkoop_Kenteken.Properties.MaskSettings.Set("mask", "[0-9A-Z]{6}")
        Me.ORxInvoerenVerkoop_Kenteken.Properties.MaxLength = 6
        Me.ORxInvoerenVerkoop_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxInvoerenVerkoop_Kenteken.TabIndex = 1
        '
        'LabelControl242
        '
        Me.LabelControl242.ControlGroupController = Nothing
        Me.LabelControl242.DefaultValue = ":"
        Me.LabelControl242.Location = New System.Drawing.Point(311, 1)
        Me.LabelControl242.Name = "LabelControl242"
        Me.LabelControl242.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl242.StyleController = Me.ScStandaardTekst
        Me.LabelControl242.TabIndex = 1
        Me.LabelControl242.Text = ":"
        '
        'LabelControl284
        '
        Me.LabelControl284.ControlGroupController = Nothing
        Me.LabelControl284.DefaultValue = "Meldcode"
        Me.LabelControl284.Location = New System.Drawing.Point(243, 1)
        Me.LabelControl284.Name = "LabelControl284"
        Me.LabelControl284.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl284.StyleController = Me.ScStandaardTekst
        Me.LabelControl284.TabIndex = 3
        Me.LabelControl284.Text = "Meldcode"
        '
        'ORxInvoerenVerkoop_Meldcode
        '
        Me.ORxInvoerenVerkoop_Meldcode.AllowMouseWheel = True
        Me.ORxInvoerenVerkoop_Meldcode.BindingField = Nothing
        Me.ORxInvoerenVerkoop_Meldcode.BindingSource = Nothing
        Me.ORxInvoerenVerkoop_Meldcode.ConstantsColumn = ""
        Me.ORxInvoerenVerkoop_Meldcode.ConstantsController = Nothing
        Me.ORxInvoerenVerkoop_Meldcode.ConstantsTable = ""
        Me.ORxInvoerenVerkoop_Meldcode.ControlGroupController = Nothing
        Me.ORxInvoerenVerkoop_Meldcode.DefaultTabStop = False
        Me.ORxInvoerenVerkoop_Meldcode.DefaultValue = Nothing
        Me.ORxInvoerenVerkoop_Meldcode.Location = New System.Drawing.Point(322, 1)
        Me.ORxInvoerenVerkoop_Meldcode.MandatoryField = True
        Me.ORxInvoerenVerkoop_Meldcode.MaxLength = 4
        Me.ORxInvoerenVerkoop_Meldcode.Name = "ORxInvoerenVerkoop_Meldcode"
        Me.ORxInvoerenVerkoop_Meldcode.Properties.Appearance.BorderColor = System.Drawing.Color.Blue
        Me.ORxInvoerenVerkoop_Meldcode.Properties.Appearance.Options.UseBorderColor = True
        Me.ORxInvoerenVerkoop_Meldcode.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.ORxInvoerenVerkoop_Meldcode.Properties.MaxLength = 4
        Me.ORxInvoerenVerkoop_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.ORxInvoerenVerkoop_Meldcode.TabIndex = 4
        '
        'LabelControl256
        '
        Me.LabelControl256.ControlGroupController = Nothing
        Me.LabelControl256.DefaultValue = "Tellerstand"
        Me.LabelControl256.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl256.Name = "LabelControl256"
        Me.LabelControl256.Size = New System.Drawing.Size(64, 22)
        Me.LabelControl256.StyleController = Me.ScStandaardTekst
        Me.LabelControl256.TabIndex = 17
        Me.LabelControl256.Text = "Tellerstand"
        '
        'LabelControl277
        '
        Me.LabelControl277.ControlGroupController = Nothing
        Me.LabelControl277.DefaultValue = ":"
        Me.LabelControl277.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl277.Name = "LabelControl277"
        Me.LabelControl277.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl277.StyleController = Me.ScStandaardTekst
        Me.LabelControl277.TabIndex = 34
        Me.LabelControl277.Text = ":"
        '
        'ORxInvoerenVerkoop_Tellerstand
        '
        Me.ORxInvoerenVerkoop_Tellerstand.AllowMouseWheel = True
        Me.ORxInvoerenVerkoop_Tellerstand.BindingField = Nothing
        Me.ORxInvoerenVerkoop_Tellerstand.BindingSource = Nothing
        Me.ORxInvoerenVerkoop_Tellerstand.ConstantsColumn = ""
        Me.ORxInvoerenVerkoop_Tellerstand.ConstantsController = Nothing
        Me.ORxInvoerenVerkoop_Tellerstand.ConstantsTable = ""
        Me.ORxInvoerenVerkoop_Tellerstand.ControlGroupController = Nothing
        Me.ORxInvoerenVerkoop_Tellerstand.DefaultTabStop = False
        Me.ORxInvoerenVerkoop_Tellerstand.DefaultValue = "0"
        Me.ORxInvoerenVerkoop_Tellerstand.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Tellerstand
        Me.ORxInvoerenVerkoop_Tellerstand.EditValue = "0"
        Me.ORxInvoerenVerkoop_Tellerstand.Location = New System.Drawing.Point(104, 25)
        Me.ORxInvoerenVerkoop_Tellerstand.MaxLength = 7
        Me.ORxInvoerenVerkoop_Tellerstand.MaxValue = 9999999
        Me.ORxInvoerenVerkoop_Tellerstand.Name = "ORxInvoerenVerkoop_Tellerstand"
        Me.ORxInvoerenVerkoop_Tellerstand.Properties.Mask.EditMask = "\d{0,7}"
        Me.ORxInvoerenVerkoop_Tellerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxInvoerenVerkoop_Tellerstand.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.ORxInvoerenVerkoop_Tellerstand.Properties.MaskSettings.Set("allowBlankInput", True)
        Me.ORxInvoerenVerkoop_Tellerstand.Properties.MaskSettings.Set("mask", "\d{0,7}")
        Me.ORxInvoerenVerkoop_Tellerstand.Properties.MaxLength = 7
        Me.ORxInvoerenVerkoop_Tellerstand.Size = New System.Drawing.Size(100, 22)
        Me.ORxInvoerenVerkoop_Tellerstand.TabIndex = 7
        Me.ORxInvoerenVerkoop_Tellerstand.UseMinMax = True
        '
        'LabelControl266
        '
        Me.LabelControl266.ControlGroupController = Nothing
        Me.LabelControl266.DefaultValue = "Tellersoort"
        Me.LabelControl266.Location = New System.Drawing.Point(243, 25)
        Me.LabelControl266.Name = "LabelControl266"
        Me.LabelControl266.Size = New System.Drawing.Size(62, 22)
        Me.LabelControl266.StyleController = Me.ScStandaardTekst
        Me.LabelControl266.TabIndex = 18
        Me.LabelControl266.Text = "Tellersoort"
        '
        'ORxInvoerenVerkoop_TellerSoort
        '
        Me.ORxInvoerenVerkoop_TellerSoort.BindingField = Nothing
        Me.ORxInvoerenVerkoop_TellerSoort.BindingSource = Nothing
        Me.ORxInvoerenVerkoop_TellerSoort.ConstantsColumn = ""
        Me.ORxInvoerenVerkoop_TellerSoort.ConstantsController = Nothing
        Me.ORxInvoerenVerkoop_TellerSoort.ConstantsTable = ""
        Me.ORxInvoerenVerkoop_TellerSoort.ControlGroupController = Nothing
        Me.ORxInvoerenVerkoop_TellerSoort.DefaultValue = Nothing
        Me.ORxInvoerenVerkoop_TellerSoort.DropDownLinkConnectionString = ""
        Me.ORxInvoerenVerkoop_TellerSoort.DropDownLinkDataSource = Nothing
        Me.ORxInvoerenVerkoop_TellerSoort.DropDownLinkKeyField = ""
        Me.ORxInvoerenVerkoop_TellerSoort.DropDownLinkTable = ""
        Me.ORxInvoerenVerkoop_TellerSoort.DropDownLinkValueField = ""
        Me.ORxInvoerenVerkoop_TellerSoort.Location = New System.Drawing.Point(322, 25)
        Me.ORxInvoerenVerkoop_TellerSoort.Name = "ORxInvoerenVerkoop_TellerSoort"
        Me.ORxInvoerenVerkoop_TellerSoort.Properties.AllowFocused = False
        Me.ORxInvoerenVerkoop_TellerSoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxInvoerenVerkoop_TellerSoort.Properties.DropDownRows = 1
        Me.ORxInvoerenVerkoop_TellerSoort.Properties.NullText = "[Maak een keuze...]"
        Me.ORxInvoerenVerkoop_TellerSoort.Properties.ShowFooter = False
        Me.ORxInvoerenVerkoop_TellerSoort.Properties.ShowHeader = False
        Me.ORxInvoerenVerkoop_TellerSoort.Size = New System.Drawing.Size(100, 22)
        Me.ORxInvoerenVerkoop_TellerSoort.TabIndex = 8
        '
        'LabelControl282
        '
        Me.LabelControl282.ControlGroupController = Nothing
        Me.LabelControl282.DefaultValue = "Wacht op keuren"
        Me.LabelControl282.Location = New System.Drawing.Point(461, 1)
        Me.LabelControl282.Name = "LabelControl282"
        Me.LabelControl282.Size = New System.Drawing.Size(97, 22)
        Me.LabelControl282.StyleController = Me.ScStandaardTekst
        Me.LabelControl282.TabIndex = 28
        Me.LabelControl282.Text = "Wacht op keuren"
        '
        'LabelControl271
        '
        Me.LabelControl271.ControlGroupController = Nothing
        Me.LabelControl271.DefaultValue = ":"
        Me.LabelControl271.Location = New System.Drawing.Point(564, 1)
        Me.LabelControl271.Name = "LabelControl271"
        Me.LabelControl271.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl271.StyleController = Me.ScStandaardTekst
        Me.LabelControl271.TabIndex = 19
        Me.LabelControl271.Text = ":"
        '
        'ORxInvoerenVerkoop_WOKToestaan
        '
        Me.ORxInvoerenVerkoop_WOKToestaan.BindingField = Nothing
        Me.ORxInvoerenVerkoop_WOKToestaan.BindingSource = Nothing
        Me.ORxInvoerenVerkoop_WOKToestaan.ControlGroupController = Nothing
        Me.ORxInvoerenVerkoop_WOKToestaan.DefaultValue = False
        Me.ORxInvoerenVerkoop_WOKToestaan.Location = New System.Drawing.Point(575, 1)
        Me.ORxInvoerenVerkoop_WOKToestaan.Name = "ORxInvoerenVerkoop_WOKToestaan"
        Me.ORxInvoerenVerkoop_WOKToestaan.NoSelectionHighlite = True
        Me.ORxInvoerenVerkoop_WOKToestaan.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.ORxInvoerenVerkoop_WOKToestaan.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ORxInvoerenVerkoop_WOKToestaan.Properties.Caption = "toestaan"
        Me.ORxInvoerenVerkoop_WOKToestaan.Size = New System.Drawing.Size(99, 20)
        Me.ORxInvoerenVerkoop_WOKToestaan.TabIndex = 9
        '
        'GroupControl48
        '
        Me.GroupControl48.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl48.AppearanceCaption.Options.UseFont = True
        Me.GroupControl48.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl48.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl48.ControlGroupController = Nothing
        Me.GroupControl48.Controls.Add(Me.gcORxInvoerenVerkoop)
        Me.GroupControl48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl48.Location = New System.Drawing.Point(0, 128)
        Me.GroupControl48.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl48.Name = "GroupControl48"
        Me.GroupControl48.Size = New System.Drawing.Size(832, 515)
        Me.GroupControl48.TabIndex = 0
        Me.GroupControl48.Text = "Resultaat ORx Invoeren verkoop"
        '
        'gcORxInvoerenVerkoop
        '
        Me.gcORxInvoerenVerkoop.ControlGroupController = Nothing
        Me.gcORxInvoerenVerkoop.DefaultValue = Nothing
        Me.gcORxInvoerenVerkoop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxInvoerenVerkoop.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxInvoerenVerkoop.Location = New System.Drawing.Point(2, 21)
        Me.gcORxInvoerenVerkoop.MainView = Me.GridView41
        Me.gcORxInvoerenVerkoop.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxInvoerenVerkoop.Name = "gcORxInvoerenVerkoop"
        Me.gcORxInvoerenVerkoop.Size = New System.Drawing.Size(828, 492)
        Me.gcORxInvoerenVerkoop.TabIndex = 0
        Me.gcORxInvoerenVerkoop.TabStop = False
        Me.gcORxInvoerenVerkoop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView41, Me.GridView42})
        '
        'GridView41
        '
        Me.GridView41.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView41.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView41.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView41.Appearance.Empty.Options.UseBackColor = True
        Me.GridView41.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView41.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView41.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView41.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView41.GridControl = Me.gcORxInvoerenVerkoop
        Me.GridView41.Name = "GridView41"
        Me.GridView41.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView41.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView41.OptionsBehavior.Editable = False
        Me.GridView41.OptionsCustomization.AllowFilter = False
        Me.GridView41.OptionsCustomization.AllowGroup = False
        Me.GridView41.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView41.OptionsMenu.EnableColumnMenu = False
        Me.GridView41.OptionsMenu.EnableFooterMenu = False
        Me.GridView41.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView41.OptionsNavigation.UseTabKey = False
        Me.GridView41.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView41.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView41.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView41.OptionsView.ShowColumnHeaders = False
        Me.GridView41.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView41.OptionsView.ShowGroupPanel = False
        Me.GridView41.OptionsView.ShowIndicator = False
        '
        'GridView42
        '
        Me.GridView42.GridControl = Me.gcORxInvoerenVerkoop
        Me.GridView42.Name = "GridView42"
        '
        'tpStart
        '
        Me.tpStart.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpStart.Appearance.PageClient.Options.UseBackColor = True
        Me.tpStart.Controls.Add(Me.TableLayoutPanel45)
        Me.tpStart.Margin = New System.Windows.Forms.Padding(0)
        Me.tpStart.Name = "tpStart"
        Me.tpStart.Size = New System.Drawing.Size(1060, 594)
        Me.tpStart.Text = "Start"
        '
        'TableLayoutPanel45
        '
        Me.TableLayoutPanel45.ColumnCount = 1
        Me.TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel45.ControlGroupController = Nothing
        Me.TableLayoutPanel45.Controls.Add(Me.PanelControl2, 0, 0)
        Me.TableLayoutPanel45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel45.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel45.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel45.Name = "TableLayoutPanel45"
        Me.TableLayoutPanel45.RowCount = 1
        Me.TableLayoutPanel45.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel45.Size = New System.Drawing.Size(1060, 594)
        Me.TableLayoutPanel45.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.ControlGroupController = Nothing
        Me.PanelControl2.Controls.Add(Me.lblVersion)
        Me.PanelControl2.Controls.Add(Me.LabelControl206)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1060, 594)
        Me.PanelControl2.TabIndex = 0
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblVersion.ControlGroupController = Nothing
        Me.lblVersion.DefaultValue = "Version: Unknown"
        Me.lblVersion.Location = New System.Drawing.Point(901, 558)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(104, 22)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Version: Unknown"
        '
        'LabelControl206
        '
        Me.LabelControl206.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelControl206.ControlGroupController = Nothing
        Me.LabelControl206.DefaultValue = "Kies de gewenste provider en dienst" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aan de linkerkant."
        Me.LabelControl206.Location = New System.Drawing.Point(416, 277)
        Me.LabelControl206.Name = "LabelControl206"
        Me.LabelControl206.Size = New System.Drawing.Size(237, 32)
        Me.LabelControl206.StyleController = Me.ScResultaatTekst
        Me.LabelControl206.TabIndex = 1
        Me.LabelControl206.Text = "Kies de gewenste provider en dienst" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aan de linkerkant."
        '
        'tpORxDemontage
        '
        Me.tpORxDemontage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxDemontage.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxDemontage.Controls.Add(Me.TableLayoutPanel29)
        Me.tpORxDemontage.Margin = New System.Windows.Forms.Padding(0)
        Me.tpORxDemontage.Name = "tpORxDemontage"
        Me.tpORxDemontage.Size = New System.Drawing.Size(832, 643)
        Me.tpORxDemontage.Text = "ORx Dem"
        '
        'TableLayoutPanel29
        '
        Me.TableLayoutPanel29.ColumnCount = 1
        Me.TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel29.ControlGroupController = Nothing
        Me.TableLayoutPanel29.Controls.Add(Me.GroupControl29, 0, 0)
        Me.TableLayoutPanel29.Controls.Add(Me.GroupControl30, 0, 1)
        Me.TableLayoutPanel29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel29.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel29.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel29.Name = "TableLayoutPanel29"
        Me.TableLayoutPanel29.RowCount = 2
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel29.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel29.TabIndex = 1
        '
        'GroupControl29
        '
        Me.GroupControl29.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl29.AppearanceCaption.Options.UseFont = True
        Me.GroupControl29.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl29.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl29.ControlGroupController = Nothing
        Me.GroupControl29.Controls.Add(Me.TableLayoutPanel30)
        Me.GroupControl29.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl29.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl29.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl29.Name = "GroupControl29"
        Me.GroupControl29.Size = New System.Drawing.Size(832, 120)
        Me.GroupControl29.TabIndex = 1
        Me.GroupControl29.Text = "ORx Auto demontage (ORAD)"
        '
        'TableLayoutPanel30
        '
        Me.TableLayoutPanel30.ColumnCount = 15
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel30.ControlGroupController = Nothing
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Documenttype, 2, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl79, 1, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl70, 0, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl110, 0, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl111, 1, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Kenteken, 2, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Tellerstand_lbl, 0, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl115, 4, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl116, 1, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl117, 5, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Tellerstand, 2, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_TellerSoort, 6, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl243, 0, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl244, 4, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl245, 8, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Kentekencardnr, 2, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Kentekencardcode1, 6, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Kentekencardcode2, 10, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl246, 1, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl247, 5, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl248, 9, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl267, 8, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl268, 9, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Aantalingeleverdeplaten, 10, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl120, 4, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl112, 4, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl113, 5, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Meldcode, 6, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl122, 8, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl127, 9, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Duplicaatcode, 10, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl269, 12, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelControl270, 13, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.ORxDemontage_Controleletter, 14, 1)
        Me.TableLayoutPanel30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel30.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel30.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel30.Name = "TableLayoutPanel30"
        Me.TableLayoutPanel30.RowCount = 4
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel30.Size = New System.Drawing.Size(828, 97)
        Me.TableLayoutPanel30.TabIndex = 2
        '
        'ORxDemontage_Documenttype
        '
        Me.ORxDemontage_Documenttype.BindingField = Nothing
        Me.ORxDemontage_Documenttype.BindingSource = Nothing
        Me.ORxDemontage_Documenttype.ConstantsColumn = ""
        Me.ORxDemontage_Documenttype.ConstantsController = Nothing
        Me.ORxDemontage_Documenttype.ConstantsTable = ""
        Me.ORxDemontage_Documenttype.ControlGroupController = Nothing
        Me.ORxDemontage_Documenttype.DefaultValue = Nothing
        Me.ORxDemontage_Documenttype.DropDownLinkConnectionString = ""
        Me.ORxDemontage_Documenttype.DropDownLinkDataSource = Nothing
        Me.ORxDemontage_Documenttype.DropDownLinkKeyField = ""
        Me.ORxDemontage_Documenttype.DropDownLinkTable = ""
        Me.ORxDemontage_Documenttype.DropDownLinkValueField = ""
        Me.ORxDemontage_Documenttype.Location = New System.Drawing.Point(114, 1)
        Me.ORxDemontage_Documenttype.Name = "ORxDemontage_Documenttype"
        Me.ORxDemontage_Documenttype.Properties.AllowFocused = False
        Me.ORxDemontage_Documenttype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxDemontage_Documenttype.Properties.DropDownRows = 1
        Me.ORxDemontage_Documenttype.Properties.NullText = "Selecteer..."
        Me.ORxDemontage_Documenttype.Properties.ShowFooter = False
        Me.ORxDemontage_Documenttype.Properties.ShowHeader = False
        Me.ORxDemontage_Documenttype.Size = New System.Drawing.Size(100, 22)
        Me.ORxDemontage_Documenttype.TabIndex = 0
        '
        'LabelControl79
        '
        Me.LabelControl79.ControlGroupController = Nothing
        Me.LabelControl79.DefaultValue = ":"
        Me.LabelControl79.Location = New System.Drawing.Point(103, 1)
        Me.LabelControl79.Name = "LabelControl79"
        Me.LabelControl79.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl79.StyleController = Me.ScStandaardTekst
        Me.LabelControl79.TabIndex = 61
        Me.LabelControl79.Text = ":"
        '
        'LabelControl70
        '
        Me.LabelControl70.ControlGroupController = Nothing
        Me.LabelControl70.DefaultValue = "Documenttype"
        Me.LabelControl70.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl70.Name = "LabelControl70"
        Me.LabelControl70.Size = New System.Drawing.Size(81, 22)
        Me.LabelControl70.StyleController = Me.ScStandaardTekst
        Me.LabelControl70.TabIndex = 60
        Me.LabelControl70.Text = "Documenttype"
        '
        'LabelControl110
        '
        Me.LabelControl110.ControlGroupController = Nothing
        Me.LabelControl110.DefaultValue = "Kenteken"
        Me.LabelControl110.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl110.Name = "LabelControl110"
        Me.LabelControl110.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl110.StyleController = Me.ScStandaardTekst
        Me.LabelControl110.TabIndex = 2
        Me.LabelControl110.Text = "Kenteken"
        '
        'LabelControl111
        '
        Me.LabelControl111.ControlGroupController = Nothing
        Me.LabelControl111.DefaultValue = ":"
        Me.LabelControl111.Location = New System.Drawing.Point(103, 25)
        Me.LabelControl111.Name = "LabelControl111"
        Me.LabelControl111.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl111.StyleController = Me.ScStandaardTekst
        Me.LabelControl111.TabIndex = 5
        Me.LabelControl111.Text = ":"
        '
        'ORxDemontage_Kenteken
        '
        Me.ORxDemontage_Kenteken.AllowMouseWheel = True
        Me.ORxDemontage_Kenteken.BindingField = Nothing
        Me.ORxDemontage_Kenteken.BindingSource = Nothing
        Me.ORxDemontage_Kenteken.ConstantsColumn = ""
        Me.ORxDemontage_Kenteken.ConstantsController = Nothing
        Me.ORxDemontage_Kenteken.ConstantsTable = ""
        Me.ORxDemontage_Kenteken.ControlGroupController = Me.ORxDemontage_CGCKenteken
        Me.ORxDemontage_Kenteken.DefaultTabStop = False
        Me.ORxDemontage_Kenteken.DefaultValue = Nothing
        Me.ORxDemontage_Kenteken.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Licenseplate
        Me.ORxDemontage_Kenteken.Location = New System.Drawing.Point(114, 25)
        Me.ORxDemontage_Kenteken.MaxLength = 6
        Me.ORxDemontage_Kenteken.Name = "ORxDemontage_Kenteken"
        Me.ORxDemontage_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxDemontage_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxDemontage_Kenteken.Properties.MaxLength = 6
        Me.ORxDemontage_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxDemontage_Kenteken.TabIndex = 1
        '
        'ORxDemontage_Tellerstand_lbl
        '
        Me.ORxDemontage_Tellerstand_lbl.ControlGroupController = Nothing
        Me.ORxDemontage_Tellerstand_lbl.DefaultValue = "Tellerstand"
        Me.ORxDemontage_Tellerstand_lbl.Location = New System.Drawing.Point(3, 73)
        Me.ORxDemontage_Tellerstand_lbl.Name = "ORxDemontage_Tellerstand_lbl"
        Me.ORxDemontage_Tellerstand_lbl.Size = New System.Drawing.Size(64, 22)
        Me.ORxDemontage_Tellerstand_lbl.StyleController = Me.ScStandaardTekst
        Me.ORxDemontage_Tellerstand_lbl.TabIndex = 17
        Me.ORxDemontage_Tellerstand_lbl.Text = "Tellerstand"
        '
        'LabelControl115
        '
        Me.LabelControl115.ControlGroupController = Nothing
        Me.LabelControl115.DefaultValue = "Tellersoort"
        Me.LabelControl115.Location = New System.Drawing.Point(250, 73)
        Me.LabelControl115.Name = "LabelControl115"
        Me.LabelControl115.Size = New System.Drawing.Size(62, 22)
        Me.LabelControl115.StyleController = Me.ScStandaardTekst
        Me.LabelControl115.TabIndex = 18
        Me.LabelControl115.Text = "Tellersoort"
        '
        'LabelControl116
        '
        Me.LabelControl116.ControlGroupController = Nothing
        Me.LabelControl116.DefaultValue = ":"
        Me.LabelControl116.Location = New System.Drawing.Point(103, 73)
        Me.LabelControl116.Name = "LabelControl116"
        Me.LabelControl116.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl116.StyleController = Me.ScStandaardTekst
        Me.LabelControl116.TabIndex = 19
        Me.LabelControl116.Text = ":"
        '
        'LabelControl117
        '
        Me.LabelControl117.ControlGroupController = Nothing
        Me.LabelControl117.DefaultValue = ":"
        Me.LabelControl117.Location = New System.Drawing.Point(350, 73)
        Me.LabelControl117.Name = "LabelControl117"
        Me.LabelControl117.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl117.StyleController = Me.ScStandaardTekst
        Me.LabelControl117.TabIndex = 15
        Me.LabelControl117.Text = ":"
        '
        'ORxDemontage_Tellerstand
        '
        Me.ORxDemontage_Tellerstand.AllowMouseWheel = True
        Me.ORxDemontage_Tellerstand.BindingField = Nothing
        Me.ORxDemontage_Tellerstand.BindingSource = Nothing
        Me.ORxDemontage_Tellerstand.ConstantsColumn = ""
        Me.ORxDemontage_Tellerstand.ConstantsController = Nothing
        Me.ORxDemontage_Tellerstand.ConstantsTable = ""
        Me.ORxDemontage_Tellerstand.ControlGroupController = Nothing
        Me.ORxDemontage_Tellerstand.DefaultTabStop = False
        Me.ORxDemontage_Tellerstand.DefaultValue = "0"
        Me.ORxDemontage_Tellerstand.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Tellerstand
        Me.ORxDemontage_Tellerstand.EditValue = "0"
        Me.ORxDemontage_Tellerstand.Location = New System.Drawing.Point(114, 73)
        Me.ORxDemontage_Tellerstand.MaxLength = 7
        Me.ORxDemontage_Tellerstand.MaxValue = 9999999
        Me.ORxDemontage_Tellerstand.Name = "ORxDemontage_Tellerstand"
        Me.ORxDemontage_Tellerstand.Properties.Mask.EditMask = "\d{0,7}"
        Me.ORxDemontage_Tellerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxDemontage_Tellerstand.Properties.MaxLength = 7
        Me.ORxDemontage_Tellerstand.Size = New System.Drawing.Size(100, 22)
        ToolTipTitleItem1.Text = "Tellerstand"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Het doorgeven van een tellerstand bij demontage van een voertuig is niet verplich" & _
    "t."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.ORxDemontage_Tellerstand.SuperTip = SuperToolTip1
        Me.ORxDemontage_Tellerstand.TabIndex = 10
        Me.ORxDemontage_Tellerstand.UseMinMax = True
        '
        'ORxDemontage_TellerSoort
        '
        Me.ORxDemontage_TellerSoort.BindingField = Nothing
        Me.ORxDemontage_TellerSoort.BindingSource = Nothing
        Me.ORxDemontage_TellerSoort.ConstantsColumn = ""
        Me.ORxDemontage_TellerSoort.ConstantsController = Nothing
        Me.ORxDemontage_TellerSoort.ConstantsTable = ""
        Me.ORxDemontage_TellerSoort.ControlGroupController = Nothing
        Me.ORxDemontage_TellerSoort.DefaultValue = Nothing
        Me.ORxDemontage_TellerSoort.DropDownLinkConnectionString = ""
        Me.ORxDemontage_TellerSoort.DropDownLinkDataSource = Nothing
        Me.ORxDemontage_TellerSoort.DropDownLinkKeyField = ""
        Me.ORxDemontage_TellerSoort.DropDownLinkTable = ""
        Me.ORxDemontage_TellerSoort.DropDownLinkValueField = ""
        Me.ORxDemontage_TellerSoort.Location = New System.Drawing.Point(361, 73)
        Me.ORxDemontage_TellerSoort.Name = "ORxDemontage_TellerSoort"
        Me.ORxDemontage_TellerSoort.Properties.AllowFocused = False
        Me.ORxDemontage_TellerSoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxDemontage_TellerSoort.Properties.DropDownRows = 1
        Me.ORxDemontage_TellerSoort.Properties.NullText = "[Maak een keuze...]"
        Me.ORxDemontage_TellerSoort.Properties.ShowFooter = False
        Me.ORxDemontage_TellerSoort.Properties.ShowHeader = False
        Me.ORxDemontage_TellerSoort.Size = New System.Drawing.Size(100, 22)
        ToolTipTitleItem2.Text = "Tellersoort"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Het doorgeven van een tellersoort bij demontage van een voertuig is niet verplich" & _
    "t."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.ORxDemontage_TellerSoort.SuperTip = SuperToolTip2
        Me.ORxDemontage_TellerSoort.TabIndex = 11
        '
        'LabelControl243
        '
        Me.LabelControl243.ControlGroupController = Nothing
        Me.LabelControl243.DefaultValue = "Kentekencardnr."
        Me.LabelControl243.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl243.Name = "LabelControl243"
        Me.LabelControl243.Size = New System.Drawing.Size(93, 22)
        Me.LabelControl243.StyleController = Me.ScStandaardTekst
        Me.LabelControl243.TabIndex = 45
        Me.LabelControl243.Text = "Kentekencardnr."
        '
        'LabelControl244
        '
        Me.LabelControl244.ControlGroupController = Nothing
        Me.LabelControl244.DefaultValue = "Code deel 1"
        Me.LabelControl244.Location = New System.Drawing.Point(250, 49)
        Me.LabelControl244.Name = "LabelControl244"
        Me.LabelControl244.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl244.StyleController = Me.ScStandaardTekst
        Me.LabelControl244.TabIndex = 46
        Me.LabelControl244.Text = "Code deel 1"
        '
        'LabelControl245
        '
        Me.LabelControl245.ControlGroupController = Nothing
        Me.LabelControl245.DefaultValue = "Code deel 2"
        Me.LabelControl245.Location = New System.Drawing.Point(497, 49)
        Me.LabelControl245.Name = "LabelControl245"
        Me.LabelControl245.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl245.StyleController = Me.ScStandaardTekst
        Me.LabelControl245.TabIndex = 47
        Me.LabelControl245.Text = "Code deel 2"
        '
        'ORxDemontage_Kentekencardnr
        '
        Me.ORxDemontage_Kentekencardnr.AllowMouseWheel = True
        Me.ORxDemontage_Kentekencardnr.BindingField = Nothing
        Me.ORxDemontage_Kentekencardnr.BindingSource = Nothing
        Me.ORxDemontage_Kentekencardnr.ConstantsColumn = ""
        Me.ORxDemontage_Kentekencardnr.ConstantsController = Nothing
        Me.ORxDemontage_Kentekencardnr.ConstantsTable = ""
        Me.ORxDemontage_Kentekencardnr.ControlGroupController = Me.ORxDemontage_CGCKentekenCard
        Me.ORxDemontage_Kentekencardnr.DefaultTabStop = False
        Me.ORxDemontage_Kentekencardnr.DefaultValue = Nothing
        Me.ORxDemontage_Kentekencardnr.Location = New System.Drawing.Point(114, 49)
        Me.ORxDemontage_Kentekencardnr.MaxLength = 10
        Me.ORxDemontage_Kentekencardnr.Name = "ORxDemontage_Kentekencardnr"
        Me.ORxDemontage_Kentekencardnr.Properties.MaxLength = 10
        Me.ORxDemontage_Kentekencardnr.Size = New System.Drawing.Size(100, 22)
        Me.ORxDemontage_Kentekencardnr.TabIndex = 7
        '
        'ORxDemontage_Kentekencardcode1
        '
        Me.ORxDemontage_Kentekencardcode1.AllowMouseWheel = True
        Me.ORxDemontage_Kentekencardcode1.BindingField = Nothing
        Me.ORxDemontage_Kentekencardcode1.BindingSource = Nothing
        Me.ORxDemontage_Kentekencardcode1.ConstantsColumn = ""
        Me.ORxDemontage_Kentekencardcode1.ConstantsController = Nothing
        Me.ORxDemontage_Kentekencardcode1.ConstantsTable = ""
        Me.ORxDemontage_Kentekencardcode1.ControlGroupController = Me.ORxDemontage_CGCKentekenCard
        Me.ORxDemontage_Kentekencardcode1.DefaultTabStop = False
        Me.ORxDemontage_Kentekencardcode1.DefaultValue = Nothing
        Me.ORxDemontage_Kentekencardcode1.Location = New System.Drawing.Point(361, 49)
    End Sub
End Class

Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart15()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.APKRaadplegen_Meldcode.ControlGroupController = Nothing
        Me.APKRaadplegen_Meldcode.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Meldcode", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKRaadplegen_Meldcode.DefaultTabStop = False
        Me.APKRaadplegen_Meldcode.DefaultValue = Nothing
        Me.APKRaadplegen_Meldcode.Location = New System.Drawing.Point(351, 1)
        Me.APKRaadplegen_Meldcode.MaxLength = 4
        Me.APKRaadplegen_Meldcode.Name = "APKRaadplegen_Meldcode"
        Me.APKRaadplegen_Meldcode.Properties.MaxLength = 4
        Me.APKRaadplegen_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.APKRaadplegen_Meldcode.TabIndex = 1
        Me.LabelControl17.ControlGroupController = Nothing
        Me.LabelControl17.DefaultValue = ":"
        Me.LabelControl17.Location = New System.Drawing.Point(340, 1)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl17.StyleController = Me.ScStandaardTekst
        Me.LabelControl17.TabIndex = 22
        Me.LabelControl17.Text = ":"
        Me.LabelControl74.ControlGroupController = Nothing
        Me.LabelControl74.DefaultValue = ":"
        Me.LabelControl74.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl74.Name = "LabelControl74"
        Me.LabelControl74.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl74.StyleController = Me.ScStandaardTekst
        Me.LabelControl74.TabIndex = 5
        Me.LabelControl74.Text = ":"
        Me.APKRaadplegen_ErkenningKI.BindingField = Nothing
        Me.APKRaadplegen_ErkenningKI.BindingSource = Nothing
        Me.APKRaadplegen_ErkenningKI.ConstantsColumn = ""
        Me.APKRaadplegen_ErkenningKI.ConstantsController = Nothing
        Me.APKRaadplegen_ErkenningKI.ConstantsTable = ""
        Me.APKRaadplegen_ErkenningKI.ControlGroupController = Nothing
        Me.APKRaadplegen_ErkenningKI.DefaultValue = Nothing
        Me.APKRaadplegen_ErkenningKI.DropDownLinkConnectionString = ""
        Me.APKRaadplegen_ErkenningKI.DropDownLinkDataSource = Nothing
        Me.APKRaadplegen_ErkenningKI.DropDownLinkKeyField = ""
        Me.APKRaadplegen_ErkenningKI.DropDownLinkTable = ""
        Me.APKRaadplegen_ErkenningKI.DropDownLinkValueField = ""
        Me.APKRaadplegen_ErkenningKI.Location = New System.Drawing.Point(351, 25)
        Me.APKRaadplegen_ErkenningKI.Name = "APKRaadplegen_ErkenningKI"
        Me.APKRaadplegen_ErkenningKI.Properties.AllowFocused = False
        Me.APKRaadplegen_ErkenningKI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKRaadplegen_ErkenningKI.Properties.DropDownRows = 1
        Me.APKRaadplegen_ErkenningKI.Properties.NullText = "[Maak een keuze...]"
        Me.APKRaadplegen_ErkenningKI.Properties.ShowFooter = False
        Me.APKRaadplegen_ErkenningKI.Properties.ShowHeader = False
        Me.APKRaadplegen_ErkenningKI.Size = New System.Drawing.Size(100, 22)
        ToolTipTitleItem9.Text = "Erkenning keuringsinstantie"
        ToolTipItem9.LeftIndent = 6
        SuperToolTip9.Items.Add(ToolTipTitleItem9)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.APKRaadplegen_ErkenningKI.SuperTip = SuperToolTip9
        Me.APKRaadplegen_ErkenningKI.TabIndex = 3
        Me.LabelControl72.ControlGroupController = Nothing
        Me.LabelControl72.DefaultValue = "Erkenning KI"
        Me.LabelControl72.Location = New System.Drawing.Point(250, 25)
        Me.LabelControl72.Name = "LabelControl72"
        Me.LabelControl72.Size = New System.Drawing.Size(72, 22)
        Me.LabelControl72.StyleController = Me.ScStandaardTekst
        Me.LabelControl72.TabIndex = 15
        Me.LabelControl72.Text = "Erkenning KI"
        Me.APKRaadplegen_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.APKRaadplegen_Verwerk.ControlGroupController = Nothing
        Me.APKRaadplegen_Verwerk.Location = New System.Drawing.Point(725, 25)
        Me.APKRaadplegen_Verwerk.Name = "APKRaadplegen_Verwerk"
        Me.APKRaadplegen_Verwerk.Size = New System.Drawing.Size(100, 22)
        Me.APKRaadplegen_Verwerk.TabIndex = 4
        Me.APKRaadplegen_Verwerk.Text = "APK Raadplegen"
        Me.APKRaadplegen_Verwerk.Visible = False
        Me.LabelControl184.ControlGroupController = Nothing
        Me.LabelControl184.DefaultValue = ":"
        Me.LabelControl184.Location = New System.Drawing.Point(587, 1)
        Me.LabelControl184.Name = "LabelControl184"
        Me.LabelControl184.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl184.StyleController = Me.ScStandaardTekst
        Me.LabelControl184.TabIndex = 23
        Me.LabelControl184.Text = ":"
        Me.LabelControl185.ControlGroupController = Nothing
        Me.LabelControl185.DefaultValue = "Chassisnr."
        Me.LabelControl185.Location = New System.Drawing.Point(497, 1)
        Me.LabelControl185.Name = "LabelControl185"
        Me.LabelControl185.Size = New System.Drawing.Size(59, 22)
        Me.LabelControl185.StyleController = Me.ScStandaardTekst
        Me.LabelControl185.TabIndex = 24
        Me.LabelControl185.Text = "Chassisnr."
        Me.APKRaadplegen_Chassisnr.AllowMouseWheel = True
        Me.APKRaadplegen_Chassisnr.BindingField = Nothing
        Me.APKRaadplegen_Chassisnr.BindingSource = Nothing
        Me.APKRaadplegen_Chassisnr.ConstantsColumn = ""
        Me.APKRaadplegen_Chassisnr.ConstantsController = Nothing
        Me.APKRaadplegen_Chassisnr.ConstantsTable = ""
        Me.APKRaadplegen_Chassisnr.ControlGroupController = Nothing
        Me.APKRaadplegen_Chassisnr.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Chassisnr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKRaadplegen_Chassisnr.DefaultTabStop = False
        Me.APKRaadplegen_Chassisnr.DefaultValue = Nothing
        Me.APKRaadplegen_Chassisnr.Location = New System.Drawing.Point(598, 1)
        Me.APKRaadplegen_Chassisnr.Name = "APKRaadplegen_Chassisnr"
        Me.APKRaadplegen_Chassisnr.Size = New System.Drawing.Size(125, 22)
        Me.APKRaadplegen_Chassisnr.TabIndex = 25
        Me.LabelControl186.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelControl186.ControlGroupController = Nothing
        Me.LabelControl186.DefaultValue = "en"
        Me.LabelControl186.Location = New System.Drawing.Point(219, 1)
        Me.LabelControl186.Name = "LabelControl186"
        Me.LabelControl186.Size = New System.Drawing.Size(16, 22)
        Me.LabelControl186.StyleController = Me.ScResultaatTekst
        Me.LabelControl186.TabIndex = 27
        Me.LabelControl186.Text = "en"
        Me.LabelControl187.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelControl187.ControlGroupController = Nothing
        Me.LabelControl187.DefaultValue = "of"
        Me.LabelControl187.Location = New System.Drawing.Point(467, 1)
        Me.LabelControl187.Name = "LabelControl187"
        Me.LabelControl187.Size = New System.Drawing.Size(14, 22)
        Me.LabelControl187.StyleController = Me.ScResultaatTekst
        Me.LabelControl187.TabIndex = 28
        Me.LabelControl187.Text = "of"
        Me.tpAPKVoertuiggegevens.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpAPKVoertuiggegevens.Appearance.PageClient.Options.UseBackColor = True
        Me.tpAPKVoertuiggegevens.Controls.Add(Me.TableLayoutPanel13)
        Me.tpAPKVoertuiggegevens.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpAPKVoertuiggegevens.Name = "tpAPKVoertuiggegevens"
        Me.tpAPKVoertuiggegevens.Size = New System.Drawing.Size(832, 643)
        Me.tpAPKVoertuiggegevens.Text = "APK Voertuiggeg"
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.ControlGroupController = Nothing
        Me.TableLayoutPanel13.Controls.Add(Me.GroupControl13, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.GroupControl14, 0, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel13.TabIndex = 4
        Me.GroupControl13.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl13.AppearanceCaption.Options.UseFont = True
        Me.GroupControl13.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl13.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl13.ControlGroupController = Nothing
        Me.GroupControl13.Controls.Add(Me.gcAPKVoertuiggeg)
        Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl13.Location = New System.Drawing.Point(0, 52)
        Me.GroupControl13.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl13.Name = "GroupControl13"
        Me.GroupControl13.Size = New System.Drawing.Size(832, 591)
        Me.GroupControl13.TabIndex = 3
        Me.GroupControl13.Text = "Resultaat APK Opvragen voertuiggegevens"
        Me.gcAPKVoertuiggeg.ControlGroupController = Nothing
        Me.gcAPKVoertuiggeg.DefaultValue = Nothing
        Me.gcAPKVoertuiggeg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKVoertuiggeg.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKVoertuiggeg.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKVoertuiggeg.MainView = Me.GridView8
        Me.gcAPKVoertuiggeg.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKVoertuiggeg.Name = "gcAPKVoertuiggeg"
        Me.gcAPKVoertuiggeg.Size = New System.Drawing.Size(828, 568)
        Me.gcAPKVoertuiggeg.TabIndex = 7
        Me.gcAPKVoertuiggeg.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView8, Me.GridView9})
        Me.GridView8.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView8.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView8.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView8.Appearance.Empty.Options.UseBackColor = True
        Me.GridView8.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView8.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView8.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView8.GridControl = Me.gcAPKVoertuiggeg
        Me.GridView8.Name = "GridView8"
        Me.GridView8.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView8.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView8.OptionsBehavior.Editable = False
        Me.GridView8.OptionsCustomization.AllowFilter = False
        Me.GridView8.OptionsCustomization.AllowGroup = False
        Me.GridView8.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView8.OptionsMenu.EnableColumnMenu = False
        Me.GridView8.OptionsMenu.EnableFooterMenu = False
        Me.GridView8.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView8.OptionsNavigation.UseTabKey = False
        Me.GridView8.OptionsPrint.PrintDetails = True
        Me.GridView8.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView8.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView8.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView8.OptionsView.ShowColumnHeaders = False
        Me.GridView8.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView8.OptionsView.ShowGroupPanel = False
        Me.GridView8.OptionsView.ShowIndicator = False
        Me.GridView9.GridControl = Me.gcAPKVoertuiggeg
        Me.GridView9.Name = "GridView9"
        Me.GroupControl14.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl14.AppearanceCaption.Options.UseFont = True
        Me.GroupControl14.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl14.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl14.ControlGroupController = Nothing
        Me.GroupControl14.Controls.Add(Me.TableLayoutPanel14)
        Me.GroupControl14.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl14.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl14.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl14.Name = "GroupControl14"
        Me.GroupControl14.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl14.TabIndex = 1
        Me.GroupControl14.Text = "APK Opvragen voertuiggegevens"
        Me.TableLayoutPanel14.ColumnCount = 10
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ControlGroupController = Nothing
        Me.TableLayoutPanel14.Controls.Add(Me.APKVoertuiggeg_Kenteken, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.LabelControl54, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.LabelControl55, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.LabelControl57, 4, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.APKVoertuiggeg_Meldcode, 6, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.LabelControl58, 5, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.APKVoertuiggeg_Verwerken, 9, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.APKVoertuiggeg_BeknopteLijst, 8, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel14.TabIndex = 0
        Me.APKVoertuiggeg_Kenteken.AllowMouseWheel = True
        Me.APKVoertuiggeg_Kenteken.BindingField = Nothing
        Me.APKVoertuiggeg_Kenteken.BindingSource = Nothing
        Me.APKVoertuiggeg_Kenteken.ConstantsColumn = ""
        Me.APKVoertuiggeg_Kenteken.ConstantsController = Nothing
        Me.APKVoertuiggeg_Kenteken.ConstantsTable = ""
        Me.APKVoertuiggeg_Kenteken.ControlGroupController = Nothing
        Me.APKVoertuiggeg_Kenteken.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Kenteken", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKVoertuiggeg_Kenteken.DefaultTabStop = False
        Me.APKVoertuiggeg_Kenteken.DefaultValue = Nothing
        Me.APKVoertuiggeg_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Kenteken
        Me.APKVoertuiggeg_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.APKVoertuiggeg_Kenteken.MaxLength = 6
        Me.APKVoertuiggeg_Kenteken.Name = "APKVoertuiggeg_Kenteken"
        Me.APKVoertuiggeg_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.APKVoertuiggeg_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKVoertuiggeg_Kenteken.Properties.MaxLength = 6
        Me.APKVoertuiggeg_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.APKVoertuiggeg_Kenteken.TabIndex = 0
        Me.LabelControl54.ControlGroupController = Nothing
        Me.LabelControl54.DefaultValue = ":"
        Me.LabelControl54.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl54.StyleController = Me.ScStandaardTekst
        Me.LabelControl54.TabIndex = 5
        Me.LabelControl54.Text = ":"
        Me.LabelControl55.ControlGroupController = Nothing
        Me.LabelControl55.DefaultValue = "Kenteken"
        Me.LabelControl55.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl55.Name = "LabelControl55"
        Me.LabelControl55.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl55.StyleController = Me.ScStandaardTekst
        Me.LabelControl55.TabIndex = 2
        Me.LabelControl55.Text = "Kenteken"
        Me.LabelControl57.ControlGroupController = Nothing
        Me.LabelControl57.DefaultValue = "Meldcode"
        Me.LabelControl57.Location = New System.Drawing.Point(250, 1)
        Me.LabelControl57.Name = "LabelControl57"
        Me.LabelControl57.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl57.StyleController = Me.ScStandaardTekst
        Me.LabelControl57.TabIndex = 3
        Me.LabelControl57.Text = "Meldcode"
        Me.APKVoertuiggeg_Meldcode.AllowMouseWheel = True
        Me.APKVoertuiggeg_Meldcode.BindingField = Nothing
        Me.APKVoertuiggeg_Meldcode.BindingSource = Nothing
        Me.APKVoertuiggeg_Meldcode.ConstantsColumn = ""
        Me.APKVoertuiggeg_Meldcode.ConstantsController = Nothing
        Me.APKVoertuiggeg_Meldcode.ConstantsTable = ""
        Me.APKVoertuiggeg_Meldcode.ControlGroupController = Nothing
        Me.APKVoertuiggeg_Meldcode.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Meldcode", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKVoertuiggeg_Meldcode.DefaultTabStop = False
        Me.APKVoertuiggeg_Meldcode.DefaultValue = Nothing
        Me.APKVoertuiggeg_Meldcode.Location = New System.Drawing.Point(351, 1)
        Me.APKVoertuiggeg_Meldcode.MaxLength = 4
        Me.APKVoertuiggeg_Meldcode.Name = "APKVoertuiggeg_Meldcode"
        Me.APKVoertuiggeg_Meldcode.Properties.MaxLength = 4
        Me.APKVoertuiggeg_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.APKVoertuiggeg_Meldcode.TabIndex = 1
        Me.LabelControl58.ControlGroupController = Nothing
        Me.LabelControl58.DefaultValue = ":"
        Me.LabelControl58.Location = New System.Drawing.Point(340, 1)
        Me.LabelControl58.Name = "LabelControl58"
        Me.LabelControl58.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl58.StyleController = Me.ScStandaardTekst
        Me.LabelControl58.TabIndex = 22
        Me.LabelControl58.Text = ":"
        Me.APKVoertuiggeg_Verwerken.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.APKVoertuiggeg_Verwerken.ControlGroupController = Nothing
        Me.APKVoertuiggeg_Verwerken.Location = New System.Drawing.Point(727, 1)
        Me.APKVoertuiggeg_Verwerken.Name = "APKVoertuiggeg_Verwerken"
        Me.APKVoertuiggeg_Verwerken.Size = New System.Drawing.Size(98, 22)
        Me.APKVoertuiggeg_Verwerken.TabIndex = 2
        Me.APKVoertuiggeg_Verwerken.Text = "Gegevens ophalen"
        Me.APKVoertuiggeg_Verwerken.Visible = False
        Me.APKVoertuiggeg_BeknopteLijst.BindingField = Nothing
        Me.APKVoertuiggeg_BeknopteLijst.BindingSource = Nothing
        Me.APKVoertuiggeg_BeknopteLijst.ControlGroupController = Nothing
        Me.APKVoertuiggeg_BeknopteLijst.DefaultValue = True
        Me.APKVoertuiggeg_BeknopteLijst.EditValue = True
        Me.APKVoertuiggeg_BeknopteLijst.Location = New System.Drawing.Point(497, 1)
        Me.APKVoertuiggeg_BeknopteLijst.Name = "APKVoertuiggeg_BeknopteLijst"
        Me.APKVoertuiggeg_BeknopteLijst.NoSelectionHighlite = True
        Me.APKVoertuiggeg_BeknopteLijst.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.APKVoertuiggeg_BeknopteLijst.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.APKVoertuiggeg_BeknopteLijst.Properties.Caption = "Beknopte lijst"
        Me.APKVoertuiggeg_BeknopteLijst.Size = New System.Drawing.Size(105, 20)
        Me.APKVoertuiggeg_BeknopteLijst.StyleController = Me.ScStandaardTekst
        ToolTipTitleItem10.Text = "Beknopte lijst"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Aangevinkt worden alleen de belangrijkste velden opgehaald." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Niet aangevinkt worden alle door he" & _
    "t RDW verstrekte veldenopgehaald."
        SuperToolTip10.Items.Add(ToolTipTitleItem10)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.APKVoertuiggeg_BeknopteLijst.SuperTip = SuperToolTip10
        Me.APKVoertuiggeg_BeknopteLijst.TabIndex = 23
        Me.tpAPKTCP.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpAPKTCP.Appearance.PageClient.Options.UseBackColor = True
        Me.tpAPKTCP.Controls.Add(Me.TableLayoutPanel15)
        Me.tpAPKTCP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpAPKTCP.Name = "tpAPKTCP"
        Me.tpAPKTCP.Size = New System.Drawing.Size(832, 643)
        Me.tpAPKTCP.Text = "APK TCP"
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.ControlGroupController = Nothing
        Me.TableLayoutPanel15.Controls.Add(Me.GroupControl15, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel15.TabIndex = 0
        Me.GroupControl15.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl15.AppearanceCaption.Options.UseFont = True
        Me.GroupControl15.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl15.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl15.ControlGroupController = Nothing
        Me.GroupControl15.Controls.Add(Me.gcAPKTCP)
        Me.GroupControl15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl15.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl15.Name = "GroupControl15"
        Me.GroupControl15.Size = New System.Drawing.Size(832, 643)
        Me.GroupControl15.TabIndex = 4
        Me.GroupControl15.Text = "APK Technische controlepunten"
        Me.gcAPKTCP.ControlGroupController = Nothing
        Me.gcAPKTCP.DefaultValue = Nothing
        Me.gcAPKTCP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKTCP.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKTCP.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKTCP.MainView = Me.gvAPKTCP
        Me.gcAPKTCP.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKTCP.Name = "gcAPKTCP"
        Me.gcAPKTCP.Size = New System.Drawing.Size(828, 620)
        Me.gcAPKTCP.TabIndex = 7
        Me.gcAPKTCP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAPKTCP, Me.GridView11})
        Me.gvAPKTCP.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.gvAPKTCP.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gvAPKTCP.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAPKTCP.Appearance.Empty.Options.UseBackColor = True
        Me.gvAPKTCP.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAPKTCP.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvAPKTCP.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvAPKTCP.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11})
        Me.gvAPKTCP.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvAPKTCP.GridControl = Me.gcAPKTCP
        Me.gvAPKTCP.Name = "gvAPKTCP"
        Me.gvAPKTCP.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAPKTCP.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAPKTCP.OptionsBehavior.Editable = False
        Me.gvAPKTCP.OptionsCustomization.AllowFilter = False
        Me.gvAPKTCP.OptionsCustomization.AllowGroup = False
        Me.gvAPKTCP.OptionsFilter.AllowColumnMRUFilterList = False
        Me.gvAPKTCP.OptionsMenu.EnableColumnMenu = False
        Me.gvAPKTCP.OptionsMenu.EnableFooterMenu = False
        Me.gvAPKTCP.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvAPKTCP.OptionsNavigation.UseTabKey = False
        Me.gvAPKTCP.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAPKTCP.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvAPKTCP.OptionsView.EnableAppearanceEvenRow = True
        Me.gvAPKTCP.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvAPKTCP.OptionsView.ShowGroupPanel = False
        Me.gvAPKTCP.OptionsView.ShowIndicator = False
        Me.GridColumn8.Caption = "Code"
        Me.GridColumn8.FieldName = "GebrekIdentificatie"
        Me.GridColumn8.MinWidth = 40
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 50
        Me.GridColumn9.Caption = "Omschrijving"
        Me.GridColumn9.FieldName = "GebrekOmschrijving"
        Me.GridColumn9.MinWidth = 400
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 513
        Me.GridColumn10.Caption = "Actie"
        Me.GridColumn10.FieldName = "GebrekActie"
        Me.GridColumn10.MinWidth = 40
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 50
        Me.GridColumn11.Caption = "Artikelnummer"
        Me.GridColumn11.FieldName = "Artikelnummer"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        Me.GridColumn11.Width = 150
        Me.GridView11.GridControl = Me.gcAPKTCP
        Me.GridView11.Name = "GridView11"
        Me.tpAPKPincode.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpAPKPincode.Appearance.PageClient.Options.UseBackColor = True
        Me.tpAPKPincode.Controls.Add(Me.TableLayoutPanel18)
        Me.tpAPKPincode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpAPKPincode.Name = "tpAPKPincode"
        Me.tpAPKPincode.Size = New System.Drawing.Size(832, 643)
        Me.tpAPKPincode.Text = "Pincode"
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.ControlGroupController = Nothing
        Me.TableLayoutPanel18.Controls.Add(Me.GroupControl18, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.GroupControl19, 0, 0)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel18.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 2
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel18.TabIndex = 5
        Me.GroupControl18.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl18.AppearanceCaption.Options.UseFont = True
        Me.GroupControl18.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl18.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl18.ControlGroupController = Nothing
        Me.GroupControl18.Controls.Add(Me.gcAPKPincode)
        Me.GroupControl18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl18.Location = New System.Drawing.Point(0, 100)
        Me.GroupControl18.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl18.Name = "GroupControl18"
        Me.GroupControl18.Size = New System.Drawing.Size(832, 543)
        Me.GroupControl18.TabIndex = 3
        Me.GroupControl18.Text = "Resultaat Wijzigen pincode"
        Me.gcAPKPincode.ControlGroupController = Nothing
        Me.gcAPKPincode.DefaultValue = Nothing
        Me.gcAPKPincode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKPincode.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKPincode.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKPincode.MainView = Me.GridView10
        Me.gcAPKPincode.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKPincode.Name = "gcAPKPincode"
        Me.gcAPKPincode.Size = New System.Drawing.Size(828, 520)
        Me.gcAPKPincode.TabIndex = 7
        Me.gcAPKPincode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView10, Me.GridView14})
        Me.GridView10.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView10.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView10.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView10.Appearance.Empty.Options.UseBackColor = True
        Me.GridView10.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView10.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView10.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView10.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView10.GridControl = Me.gcAPKPincode
        Me.GridView10.Name = "GridView10"
        Me.GridView10.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView10.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView10.OptionsBehavior.Editable = False
        Me.GridView10.OptionsCustomization.AllowFilter = False
        Me.GridView10.OptionsCustomization.AllowGroup = False
        Me.GridView10.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView10.OptionsMenu.EnableColumnMenu = False
        Me.GridView10.OptionsMenu.EnableFooterMenu = False
        Me.GridView10.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView10.OptionsNavigation.UseTabKey = False
        Me.GridView10.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView10.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView10.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView10.OptionsView.ShowColumnHeaders = False
        Me.GridView10.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView10.OptionsView.ShowGroupPanel = False
        Me.GridView10.OptionsView.ShowIndicator = False
        Me.GridView14.GridControl = Me.gcAPKPincode
        Me.GridView14.Name = "GridView14"
        Me.GroupControl19.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl19.AppearanceCaption.Options.UseFont = True
        Me.GroupControl19.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl19.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl19.ControlGroupController = Nothing
        Me.GroupControl19.Controls.Add(Me.TableLayoutPanel19)
        Me.GroupControl19.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl19.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl19.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl19.Name = "GroupControl19"
        Me.GroupControl19.Size = New System.Drawing.Size(832, 96)
        Me.GroupControl19.TabIndex = 1
        Me.GroupControl19.Text = "Wijzigen pincode (wachtwoord)"
        Me.TableLayoutPanel19.ColumnCount = 12
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.ControlGroupController = Nothing
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl189, 0, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.APKPincode_Oud, 6, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl65, 5, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl66, 4, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.APKPincode_Pasnummer, 2, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl188, 1, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl221, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl220, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.APKPincode_lblKeurmeester, 3, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.APKPincode_Keurmeesternr, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl67, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl222, 4, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.APKPincode_NieuwHerhaal, 6, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl68, 5, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.APKPincode_Nieuw, 2, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelControl223, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.APKPincode_Verwerk, 11, 2)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel19.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 3
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(828, 73)
        Me.TableLayoutPanel19.TabIndex = 0
        Me.LabelControl189.ControlGroupController = Nothing
        Me.LabelControl189.DefaultValue = "Pasnummer"
        Me.LabelControl189.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl189.Name = "LabelControl189"
        Me.LabelControl189.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl189.StyleController = Me.ScStandaardTekst
        Me.LabelControl189.TabIndex = 25
        Me.LabelControl189.Text = "Pasnummer"
        Me.APKPincode_Oud.AllowMouseWheel = True
        Me.APKPincode_Oud.BindingField = Nothing
        Me.APKPincode_Oud.BindingSource = Nothing
        Me.APKPincode_Oud.ConstantsColumn = ""
        Me.APKPincode_Oud.ConstantsController = Nothing
        Me.APKPincode_Oud.ConstantsTable = ""
        Me.APKPincode_Oud.ControlGroupController = Nothing
        Me.APKPincode_Oud.DefaultTabStop = False
        Me.APKPincode_Oud.DefaultValue = Nothing
        Me.APKPincode_Oud.Location = New System.Drawing.Point(351, 25)
        Me.APKPincode_Oud.MaxLength = 6
        Me.APKPincode_Oud.Name = "APKPincode_Oud"
        Me.APKPincode_Oud.Properties.MaxLength = 6
        Me.APKPincode_Oud.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.APKPincode_Oud.Size = New System.Drawing.Size(100, 22)
        SuperToolTip1.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipTitleItem1.Text = "Advies"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Gebruik alleen <b>hoofdletters en cijfers</b> voor uw pincode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit voorkomt problemen al" & _
    "s u gebruik wilt maken van de diensten via de websites van het RDC of VWE."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.APKPincode_Oud.SuperTip = SuperToolTip1
        Me.APKPincode_Oud.TabIndex = 2
        Me.APKPincode_Oud.ToolTip = "De pincode is hoofdletter gevoelig!"
        Me.LabelControl65.ControlGroupController = Nothing
        Me.LabelControl65.DefaultValue = ":"
        Me.LabelControl65.Location = New System.Drawing.Point(340, 25)
    End Sub

End Class

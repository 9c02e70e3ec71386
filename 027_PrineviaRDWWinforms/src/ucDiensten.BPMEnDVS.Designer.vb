Partial Class ucDiensten
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Me.GroupControl56.Text = "ORx Opvragen voorraadstatus"
        Me.TableLayoutPanel61.ColumnCount = 4
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.ControlGroupController = Nothing
        Me.TableLayoutPanel61.Controls.Add(Me.ORxOpvragenVoorraadstatus_Kenteken, 2, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.LabelControl230, 1, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.LabelControl278, 0, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.ORxOpvragenVoorraadstatus_Verwerk, 3, 0)
        Me.TableLayoutPanel61.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel61.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel61.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel61.Name = "TableLayoutPanel61"
        Me.TableLayoutPanel61.RowCount = 1
        Me.TableLayoutPanel61.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel61.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel61.TabIndex = 0
        '
        'ORxOpvragenVoorraadstatus_Kenteken
        '
        Me.ORxOpvragenVoorraadstatus_Kenteken.AllowMouseWheel = True
        Me.ORxOpvragenVoorraadstatus_Kenteken.BindingField = Nothing
        Me.ORxOpvragenVoorraadstatus_Kenteken.BindingSource = Nothing
        Me.ORxOpvragenVoorraadstatus_Kenteken.ConstantsColumn = ""
        Me.ORxOpvragenVoorraadstatus_Kenteken.ConstantsController = Nothing
        Me.ORxOpvragenVoorraadstatus_Kenteken.ConstantsTable = ""
        Me.ORxOpvragenVoorraadstatus_Kenteken.ControlGroupController = Nothing
        Me.ORxOpvragenVoorraadstatus_Kenteken.DefaultTabStop = False
        Me.ORxOpvragenVoorraadstatus_Kenteken.DefaultValue = Nothing
        Me.ORxOpvragenVoorraadstatus_Kenteken.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Text_Uppercase_As_you_type
        Me.ORxOpvragenVoorraadstatus_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxOpvragenVoorraadstatus_Kenteken.MaxLength = 6
        Me.ORxOpvragenVoorraadstatus_Kenteken.Name = "ORxOpvragenVoorraadstatus_Kenteken"
        Me.ORxOpvragenVoorraadstatus_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxOpvragenVoorraadstatus_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxOpvragenVoorraadstatus_Kenteken.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.ORxOpvragenVoorraadstatus_Kenteken.Properties.MaskSettings.Set("allowBlankInput", True)
        Me.ORxOpvragenVoorraadstatus_Kenteken.Properties.MaskSettings.Set("mask", "[0-9A-Z]{6}")
        Me.ORxOpvragenVoorraadstatus_Kenteken.Properties.MaxLength = 6
        Me.ORxOpvragenVoorraadstatus_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxOpvragenVoorraadstatus_Kenteken.TabIndex = 0
        '
        'LabelControl230
        '
        Me.LabelControl230.ControlGroupController = Nothing
        Me.LabelControl230.DefaultValue = ":"
        Me.LabelControl230.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl230.Name = "LabelControl230"
        Me.LabelControl230.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl230.StyleController = Me.ScStandaardTekst
        Me.LabelControl230.TabIndex = 5
        Me.LabelControl230.Text = ":"
        '
        'LabelControl278
        '
        Me.LabelControl278.ControlGroupController = Nothing
        Me.LabelControl278.DefaultValue = "Kenteken"
        Me.LabelControl278.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl278.Name = "LabelControl278"
        Me.LabelControl278.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl278.StyleController = Me.ScStandaardTekst
        Me.LabelControl278.TabIndex = 2
        Me.LabelControl278.Text = "Kenteken"
        '
        'ORxOpvragenVoorraadstatus_Verwerk
        '
        Me.ORxOpvragenVoorraadstatus_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxOpvragenVoorraadstatus_Verwerk.ControlGroupController = Nothing
        Me.ORxOpvragenVoorraadstatus_Verwerk.Location = New System.Drawing.Point(752, 1)
        Me.ORxOpvragenVoorraadstatus_Verwerk.Name = "ORxOpvragenVoorraadstatus_Verwerk"
        Me.ORxOpvragenVoorraadstatus_Verwerk.Size = New System.Drawing.Size(73, 22)
        Me.ORxOpvragenVoorraadstatus_Verwerk.TabIndex = 2
        Me.ORxOpvragenVoorraadstatus_Verwerk.Text = "Opvragen"
        Me.ORxOpvragenVoorraadstatus_Verwerk.Visible = False
        '
        'tpBPM
        '
        Me.tpBPM.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpBPM.Appearance.PageClient.Options.UseBackColor = True
        Me.tpBPM.Controls.Add(Me.TableLayoutPanel3)
        Me.tpBPM.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpBPM.Name = "tpBPM"
        Me.tpBPM.Size = New System.Drawing.Size(832, 643)
        Me.tpBPM.Text = "BPM"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ControlGroupController = Nothing
        Me.TableLayoutPanel3.Controls.Add(Me.GroupControl4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupControl3, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl4.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl4.ControlGroupController = Nothing
        Me.GroupControl4.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(832, 96)
        Me.GroupControl4.TabIndex = 1
        Me.GroupControl4.Text = "BPM Opvragen"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1017.0!))
        Me.TableLayoutPanel2.ControlGroupController = Nothing
        Me.TableLayoutPanel2.Controls.Add(Me.BPM_Meldcode, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl5, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl6, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl7, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl8, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.BPM_Kenteken, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BPM_Inruildatum, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnBPMVerwerken, 3, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(828, 73)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'BPM_Meldcode
        '
        Me.BPM_Meldcode.AllowMouseWheel = True
        Me.BPM_Meldcode.BindingField = Nothing
        Me.BPM_Meldcode.BindingSource = Nothing
        Me.BPM_Meldcode.ConstantsColumn = ""
        Me.BPM_Meldcode.ConstantsController = Nothing
        Me.BPM_Meldcode.ConstantsTable = ""
        Me.BPM_Meldcode.ControlGroupController = Nothing
        Me.BPM_Meldcode.DefaultTabStop = False
        Me.BPM_Meldcode.DefaultValue = Nothing
        Me.BPM_Meldcode.Location = New System.Drawing.Point(85, 25)
        Me.BPM_Meldcode.Name = "BPM_Meldcode"
        Me.BPM_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.BPM_Meldcode.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.ControlGroupController = Nothing
        Me.LabelControl3.DefaultValue = "Kenteken"
        Me.LabelControl3.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl3.StyleController = Me.ScStandaardTekst
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Kenteken"
        '
        'LabelControl4
        '
        Me.LabelControl4.ControlGroupController = Nothing
        Me.LabelControl4.DefaultValue = "Meldcode"
        Me.LabelControl4.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl4.StyleController = Me.ScStandaardTekst
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "Meldcode"
        '
        'LabelControl5
        '
        Me.LabelControl5.ControlGroupController = Nothing
        Me.LabelControl5.DefaultValue = "Inruildatum"
        Me.LabelControl5.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(65, 22)
        Me.LabelControl5.StyleController = Me.ScStandaardTekst
        Me.LabelControl5.TabIndex = 4
        Me.LabelControl5.Text = "Inruildatum"
        '
        'LabelControl6
        '
        Me.LabelControl6.ControlGroupController = Nothing
        Me.LabelControl6.DefaultValue = ":"
        Me.LabelControl6.Location = New System.Drawing.Point(74, 1)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl6.StyleController = Me.ScStandaardTekst
        Me.LabelControl6.TabIndex = 5
        Me.LabelControl6.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.ControlGroupController = Nothing
        Me.LabelControl7.DefaultValue = ":"
        Me.LabelControl7.Location = New System.Drawing.Point(74, 25)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl7.StyleController = Me.ScStandaardTekst
        Me.LabelControl7.TabIndex = 6
        Me.LabelControl7.Text = ":"
        '
        'LabelControl8
        '
        Me.LabelControl8.ControlGroupController = Nothing
        Me.LabelControl8.DefaultValue = ":"
        Me.LabelControl8.Location = New System.Drawing.Point(74, 49)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl8.StyleController = Me.ScStandaardTekst
        Me.LabelControl8.TabIndex = 7
        Me.LabelControl8.Text = ":"
        '
        'BPM_Kenteken
        '
        Me.BPM_Kenteken.AllowMouseWheel = True
        Me.BPM_Kenteken.BindingField = Nothing
        Me.BPM_Kenteken.BindingSource = Nothing
        Me.BPM_Kenteken.ConstantsColumn = ""
        Me.BPM_Kenteken.ConstantsController = Nothing
        Me.BPM_Kenteken.ConstantsTable = ""
        Me.BPM_Kenteken.ControlGroupController = Nothing
        Me.BPM_Kenteken.DefaultTabStop = False
        Me.BPM_Kenteken.DefaultValue = Nothing
        Me.BPM_Kenteken.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Text_Uppercase_As_you_type
        Me.BPM_Kenteken.Location = New System.Drawing.Point(85, 1)
        Me.BPM_Kenteken.Name = "BPM_Kenteken"
        Me.BPM_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.BPM_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.BPM_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.BPM_Kenteken.TabIndex = 0
        '
        'BPM_Inruildatum
        '
        Me.BPM_Inruildatum.AllowMouseWheel = True
        Me.BPM_Inruildatum.ConstantsColumn = Nothing
        Me.BPM_Inruildatum.ConstantsController = Nothing
        Me.BPM_Inruildatum.ConstantsTable = Nothing
        Me.BPM_Inruildatum.ControlGroupController = Nothing
        Me.BPM_Inruildatum.DateTimeNullable = New Date?()
        Me.BPM_Inruildatum.DefaultValue = Nothing
        Me.BPM_Inruildatum.EditValue = Nothing
        Me.BPM_Inruildatum.Location = New System.Drawing.Point(85, 49)
        Me.BPM_Inruildatum.Name = "BPM_Inruildatum"
        Me.BPM_Inruildatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BPM_Inruildatum.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.BPM_Inruildatum.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.BPM_Inruildatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.BPM_Inruildatum.Size = New System.Drawing.Size(100, 22)
        Me.BPM_Inruildatum.TabIndex = 2
        '
        'btnBPMVerwerken
        '
        Me.btnBPMVerwerken.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBPMVerwerken.ControlGroupController = Nothing
        Me.btnBPMVerwerken.Location = New System.Drawing.Point(1102, 49)
        Me.btnBPMVerwerken.Name = "btnBPMVerwerken"
        Me.btnBPMVerwerken.Size = New System.Drawing.Size(100, 22)
        Me.btnBPMVerwerken.TabIndex = 3
        Me.btnBPMVerwerken.Text = "BPM Opvragen"
        Me.btnBPMVerwerken.Visible = False
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl3.ControlGroupController = Nothing
        Me.GroupControl3.Controls.Add(Me.gcBPMResultaat)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 100)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(832, 543)
        Me.GroupControl3.TabIndex = 0
        Me.GroupControl3.Text = "BPM Resultaat"
        '
        'gcBPMResultaat
        '
        Me.gcBPMResultaat.ControlGroupController = Nothing
        Me.gcBPMResultaat.DefaultValue = Nothing
        Me.gcBPMResultaat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcBPMResultaat.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcBPMResultaat.Location = New System.Drawing.Point(2, 21)
        Me.gcBPMResultaat.MainView = Me.GvZoekresultaten
        Me.gcBPMResultaat.Margin = New System.Windows.Forms.Padding(0)
        Me.gcBPMResultaat.Name = "gcBPMResultaat"
        Me.gcBPMResultaat.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RiCheckEditReadOnly})
        Me.gcBPMResultaat.Size = New System.Drawing.Size(828, 520)
        Me.gcBPMResultaat.TabIndex = 0
        Me.gcBPMResultaat.TabStop = False
        Me.gcBPMResultaat.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GvZoekresultaten, Me.GridView1})
        '
        'GvZoekresultaten
        '
        Me.GvZoekresultaten.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GvZoekresultaten.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GvZoekresultaten.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GvZoekresultaten.Appearance.Empty.Options.UseBackColor = True
        Me.GvZoekresultaten.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GvZoekresultaten.Appearance.EvenRow.Options.UseBackColor = True
        Me.GvZoekresultaten.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GvZoekresultaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GvZoekresultaten.GridControl = Me.gcBPMResultaat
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
        Me.GvZoekresultaten.OptionsView.ShowColumnHeaders = False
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
        Me.RiCheckEditReadOnly.ImageOptions.ImageChecked = My.Resources.Resources.ok_orange
        Me.RiCheckEditReadOnly.Name = "RiCheckEditReadOnly"
        Me.RiCheckEditReadOnly.ReadOnly = True
        Me.RiCheckEditReadOnly.ValueChecked = CType(1, Short)
        Me.RiCheckEditReadOnly.ValueUnchecked = CType(0, Short)
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.gcBPMResultaat
        Me.GridView1.Name = "GridView1"
        '
        'tpDVS
        '
        Me.tpDVS.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpDVS.Appearance.PageClient.Options.UseBackColor = True
        Me.tpDVS.Controls.Add(Me.TableLayoutPanel4)
        Me.tpDVS.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpDVS.Name = "tpDVS"
        Me.tpDVS.Size = New System.Drawing.Size(832, 643)
        Me.tpDVS.Text = "DVS"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ControlGroupController = Nothing
        Me.TableLayoutPanel4.Controls.Add(Me.GroupControl2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupControl5, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.ControlGroupController = Nothing
        Me.GroupControl2.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "DVS Raadplegen"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ControlGroupController = Nothing
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl2, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl9, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl11, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl12, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.DVS_Rijbewijsnr, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.DVS_Geboortedatum, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDVSVerwerk, 3, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.ControlGroupController = Nothing
        Me.LabelControl2.DefaultValue = "Rijbewijsnr."
        Me.LabelControl2.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl2.StyleController = Me.ScStandaardTekst
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Rijbewijsnr."
        '
        'LabelControl9
        '
        Me.LabelControl9.ControlGroupController = Nothing
        Me.LabelControl9.DefaultValue = "Geboortedatum"
        Me.LabelControl9.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(88, 22)
        Me.LabelControl9.StyleController = Me.ScStandaardTekst
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Geboortedatum"
        '
        'LabelControl11
        '
        Me.LabelControl11.ControlGroupController = Nothing
        Me.LabelControl11.DefaultValue = ":"
        Me.LabelControl11.Location = New System.Drawing.Point(97, 1)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl11.StyleController = Me.ScStandaardTekst
        Me.LabelControl11.TabIndex = 5
        Me.LabelControl11.Text = ":"
        '
        'LabelControl12
        '
        Me.LabelControl12.ControlGroupController = Nothing
        Me.LabelControl12.DefaultValue = ":"
        Me.LabelControl12.Location = New System.Drawing.Point(97, 25)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl12.StyleController = Me.ScStandaardTekst
        Me.LabelControl12.TabIndex = 6
        Me.LabelControl12.Text = ":"
        '
        'DVS_Rijbewijsnr
        '
        Me.DVS_Rijbewijsnr.AllowMouseWheel = True
        Me.DVS_Rijbewijsnr.BindingField = Nothing
        Me.DVS_Rijbewijsnr.BindingSource = Nothing
        Me.DVS_Rijbewijsnr.ConstantsColumn = ""
        Me.DVS_Rijbewijsnr.ConstantsController = Nothing
        Me.DVS_Rijbewijsnr.ConstantsTable = ""
        Me.DVS_Rijbewijsnr.ControlGroupController = Nothing
        Me.DVS_Rijbewijsnr.DefaultTabStop = False
        Me.DVS_Rijbewijsnr.DefaultValue = Nothing
        Me.DVS_Rijbewijsnr.Location = New System.Drawing.Point(108, 1)
        Me.DVS_Rijbewijsnr.Name = "DVS_Rijbewijsnr"
        Me.DVS_Rijbewijsnr.Size = New System.Drawing.Size(100, 22)
        Me.DVS_Rijbewijsnr.TabIndex = 0
        '
        'DVS_Geboortedatum
        '
        Me.DVS_Geboortedatum.AllowMouseWheel = True
        Me.DVS_Geboortedatum.ConstantsColumn = Nothing
        Me.DVS_Geboortedatum.ConstantsController = Nothing
        Me.DVS_Geboortedatum.ConstantsTable = Nothing
        Me.DVS_Geboortedatum.ControlGroupController = Nothing
        Me.DVS_Geboortedatum.DateTimeNullable = New Date?()
        Me.DVS_Geboortedatum.DefaultValue = Nothing
        Me.DVS_Geboortedatum.EditValue = Nothing
        Me.DVS_Geboortedatum.Location = New System.Drawing.Point(108, 25)
        Me.DVS_Geboortedatum.Name = "DVS_Geboortedatum"
        Me.DVS_Geboortedatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DVS_Geboortedatum.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DVS_Geboortedatum.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.DVS_Geboortedatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DVS_Geboortedatum.Size = New System.Drawing.Size(100, 22)
        Me.DVS_Geboortedatum.TabIndex = 1
        '
        'btnDVSVerwerk
        '
        Me.btnDVSVerwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDVSVerwerk.ControlGroupController = Nothing
        Me.btnDVSVerwerk.Location = New System.Drawing.Point(725, 25)
        Me.btnDVSVerwerk.Name = "btnDVSVerwerk"
        Me.btnDVSVerwerk.Size = New System.Drawing.Size(100, 22)
        Me.btnDVSVerwerk.TabIndex = 2
        Me.btnDVSVerwerk.Text = "DVS Raadplegen"
        Me.btnDVSVerwerk.Visible = False
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl5.ControlGroupController = Nothing
        Me.GroupControl5.Controls.Add(Me.gcDVSResultaat)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl5.Location = New System.Drawing.Point(0, 76)
        Me.GroupControl5.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(832, 567)
        Me.GroupControl5.TabIndex = 0
        Me.GroupControl5.Text = "DVS Resultaat"
        '
        'gcDVSResultaat
        '
        Me.gcDVSResultaat.ControlGroupController = Nothing
        Me.gcDVSResultaat.DefaultValue = Nothing
        Me.gcDVSResultaat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDVSResultaat.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcDVSResultaat.Location = New System.Drawing.Point(2, 21)
        Me.gcDVSResultaat.MainView = Me.GridView2
        Me.gcDVSResultaat.Margin = New System.Windows.Forms.Padding(0)
        Me.gcDVSResultaat.Name = "gcDVSResultaat"
        Me.gcDVSResultaat.Size = New System.Drawing.Size(828, 544)
        Me.gcDVSResultaat.TabIndex = 0
        Me.gcDVSResultaat.TabStop = False
        Me.gcDVSResultaat.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2, Me.GridView3})
        '
        'GridView2
        '
        Me.GridView2.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView2.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView2.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView2.Appearance.Empty.Options.UseBackColor = True
        Me.GridView2.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView2.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView2.GridControl = Me.gcDVSResultaat
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsCustomization.AllowFilter = False
        Me.GridView2.OptionsCustomization.AllowGroup = False
        Me.GridView2.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView2.OptionsMenu.EnableColumnMenu = False
        Me.GridView2.OptionsMenu.EnableFooterMenu = False
        Me.GridView2.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView2.OptionsNavigation.UseTabKey = False
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView2.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView2.OptionsView.ShowColumnHeaders = False
        Me.GridView2.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.gcDVSResultaat
        Me.GridView3.Name = "GridView3"
        '
        'tpAPK_Melden
        '
        Me.tpAPK_Melden.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpAPK_Melden.Appearance.PageClient.Options.UseBackColor = True
        Me.tpAPK_Melden.Controls.Add(Me.TableLayoutPanel6)
        Me.tpAPK_Melden.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpAPK_Melden.Name = "tpAPK_Melden"
        Me.tpAPK_Melden.Size = New System.Drawing.Size(832, 643)
        Me.tpAPK_Melden.Text = "APK Melden"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ControlGroupController = Nothing
        Me.TableLayoutPanel6.Controls.Add(Me.APKMelding_gcResultaat, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.APKMelding_gcMeldpunten, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.GroupControl6, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.APKMelding_gcAutotgegevens, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.gcAPKMelding_Automatisch, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'APKMelding_gcResultaat
        '
        Me.APKMelding_gcResultaat.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.APKMelding_gcResultaat.AppearanceCaption.Options.UseFont = True
        Me.APKMelding_gcResultaat.CaptionImageOptions.Image = CType(resources.GetObject("APKMelding_gcResultaat.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.APKMelding_gcResultaat.ControlGroupController = Nothing
        Me.APKMelding_gcResultaat.Controls.Add(Me.TableLayoutPanel46)
        Me.APKMelding_gcResultaat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.APKMelding_gcResultaat.Location = New System.Drawing.Point(0, 392)
        Me.APKMelding_gcResultaat.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.APKMelding_gcResultaat.Name = "APKMelding_gcResultaat"
        Me.APKMelding_gcResultaat.Size = New System.Drawing.Size(559, 251)
        Me.APKMelding_gcResultaat.TabIndex = 3
        Me.APKMelding_gcResultaat.Text = "Resultaat APK Melding"
        '
        'TableLayoutPanel46
        '
        Me.TableLayoutPanel46.ColumnCount = 1
        Me.TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel46.ControlGroupController = Nothing
        Me.TableLayoutPanel46.Controls.Add(Me.gcAPK_Melding, 0, 1)
        Me.TableLayoutPanel46.Controls.Add(Me.APKMelding_lblSteekproef, 0, 0)
        Me.TableLayoutPanel46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel46.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel46.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel46.Name = "TableLayoutPanel46"
        Me.TableLayoutPanel46.RowCount = 2
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel46.Size = New System.Drawing.Size(555, 228)
        Me.TableLayoutPanel46.TabIndex = 0
        '
        'gcAPK_Melding
        '
        Me.gcAPK_Melding.ControlGroupController = Nothing
        Me.gcAPK_Melding.DefaultValue = Nothing
        Me.gcAPK_Melding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPK_Melding.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPK_Melding.Location = New System.Drawing.Point(0, 24)
        Me.gcAPK_Melding.MainView = Me.GridView4
        Me.gcAPK_Melding.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPK_Melding.Name = "gcAPK_Melding"
        Me.gcAPK_Melding.Size = New System.Drawing.Size(555, 204)
        Me.gcAPK_Melding.TabIndex = 6
        Me.gcAPK_Melding.TabStop = False
        Me.gcAPK_Melding.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView4, Me.GridView5})
        '
        'GridView4
        '
        Me.GridView4.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView4.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView4.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView4.Appearance.Empty.Options.UseBackColor = True
        Me.GridView4.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView4.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView4.GridControl = Me.gcAPK_Melding
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView4.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView4.OptionsBehavior.Editable = False
        Me.GridView4.OptionsCustomization.AllowFilter = False
        Me.GridView4.OptionsCustomization.AllowGroup = False
        Me.GridView4.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView4.OptionsMenu.EnableColumnMenu = False
        Me.GridView4.OptionsMenu.EnableFooterMenu = False
        Me.GridView4.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView4.OptionsNavigation.UseTabKey = False
        Me.GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView4.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView4.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView4.OptionsView.ShowColumnHeaders = False
        Me.GridView4.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView4.OptionsView.ShowGroupPanel = False
        Me.GridView4.OptionsView.ShowIndicator = False
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.gcAPK_Melding
        Me.GridView5.Name = "GridView5"
        '
        'APKMelding_lblSteekproef
        '
        Me.APKMelding_lblSteekproef.Appearance.Font = New System.Drawing.Font("Tahoma", 12.25!, System.Drawing.FontStyle.Bold)
        Me.APKMelding_lblSteekproef.Appearance.ForeColor = System.Drawing.Color.Red
        Me.APKMelding_lblSteekproef.Appearance.Options.UseFont = True
        Me.APKMelding_lblSteekproef.Appearance.Options.UseForeColor = True
        Me.APKMelding_lblSteekproef.ControlGroupController = Nothing
    End Sub


End Class

Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.LabelControl211.Location = New System.Drawing.Point(497, 25)
        Me.LabelControl211.Name = "LabelControl211"
        Me.LabelControl211.Size = New System.Drawing.Size(29, 22)
        Me.LabelControl211.StyleController = Me.ScStandaardTekst
        Me.LabelControl211.TabIndex = 27
        Me.LabelControl211.Text = "Merk"
        Me.LabelControl213.ControlGroupController = Nothing
        Me.LabelControl213.DefaultValue = ":"
        Me.LabelControl213.Location = New System.Drawing.Point(553, 1)
        Me.LabelControl213.Name = "LabelControl213"
        Me.LabelControl213.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl213.StyleController = Me.ScStandaardTekst
        Me.LabelControl213.TabIndex = 29
        Me.LabelControl213.Text = ":"
        Me.LabelControl214.ControlGroupController = Nothing
        Me.LabelControl214.DefaultValue = ":"
        Me.LabelControl214.Location = New System.Drawing.Point(553, 25)
        Me.LabelControl214.Name = "LabelControl214"
        Me.LabelControl214.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl214.StyleController = Me.ScStandaardTekst
        Me.LabelControl214.TabIndex = 30
        Me.LabelControl214.Text = ":"
        Me.LabelControl52.ControlGroupController = Nothing
        Me.LabelControl52.DefaultValue = ":"
        Me.LabelControl52.Location = New System.Drawing.Point(93, 73)
        Me.LabelControl52.Name = "LabelControl52"
        Me.LabelControl52.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl52.StyleController = Me.ScStandaardTekst
        Me.LabelControl52.TabIndex = 25
        Me.LabelControl52.Text = ":"
        Me.APKMelden_lblEigenaar.ControlGroupController = Nothing
        Me.APKMelden_lblEigenaar.DefaultValue = "<>"
        Me.APKMelden_lblEigenaar.Location = New System.Drawing.Point(564, 1)
        Me.APKMelden_lblEigenaar.Name = "APKMelden_lblEigenaar"
        Me.APKMelden_lblEigenaar.Size = New System.Drawing.Size(22, 22)
        Me.APKMelden_lblEigenaar.StyleController = Me.ScResultaatTekst
        Me.APKMelden_lblEigenaar.TabIndex = 32
        Me.APKMelden_lblEigenaar.Text = "<>"
        Me.APKMelden_lblMerk.ControlGroupController = Nothing
        Me.APKMelden_lblMerk.DefaultValue = "<>"
        Me.APKMelden_lblMerk.Location = New System.Drawing.Point(564, 25)
        Me.APKMelden_lblMerk.Name = "APKMelden_lblMerk"
        Me.APKMelden_lblMerk.Size = New System.Drawing.Size(22, 22)
        Me.APKMelden_lblMerk.StyleController = Me.ScResultaatTekst
        Me.APKMelden_lblMerk.TabIndex = 33
        Me.APKMelden_lblMerk.Text = "<>"
        Me.LabelControl25.ControlGroupController = Nothing
        Me.LabelControl25.DefaultValue = "Soort keuring"
        Me.LabelControl25.Location = New System.Drawing.Point(3, 73)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(77, 22)
        Me.LabelControl25.StyleController = Me.ScStandaardTekst
        Me.LabelControl25.TabIndex = 14
        Me.LabelControl25.Text = "Soort keuring"
        Me.LabelControl36.ControlGroupController = Nothing
        Me.LabelControl36.DefaultValue = "Soort voertuig"
        Me.LabelControl36.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(81, 22)
        Me.LabelControl36.TabIndex = 17
        Me.LabelControl36.Text = "Soort voertuig"
        Me.LabelControl212.ControlGroupController = Nothing
        Me.LabelControl212.DefaultValue = "Type"
        Me.LabelControl212.Location = New System.Drawing.Point(497, 49)
        Me.LabelControl212.Name = "LabelControl212"
        Me.LabelControl212.Size = New System.Drawing.Size(28, 22)
        Me.LabelControl212.StyleController = Me.ScStandaardTekst
        Me.LabelControl212.TabIndex = 28
        Me.LabelControl212.Text = "Type"
        Me.LabelControl215.ControlGroupController = Nothing
        Me.LabelControl215.DefaultValue = ":"
        Me.LabelControl215.Location = New System.Drawing.Point(553, 49)
        Me.LabelControl215.Name = "LabelControl215"
        Me.LabelControl215.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl215.StyleController = Me.ScStandaardTekst
        Me.LabelControl215.TabIndex = 31
        Me.LabelControl215.Text = ":"
        Me.APKMelden_lblType.ControlGroupController = Nothing
        Me.APKMelden_lblType.DefaultValue = "<>"
        Me.APKMelden_lblType.Location = New System.Drawing.Point(564, 49)
        Me.APKMelden_lblType.Name = "APKMelden_lblType"
        Me.APKMelden_lblType.Size = New System.Drawing.Size(22, 22)
        Me.APKMelden_lblType.StyleController = Me.ScResultaatTekst
        Me.APKMelden_lblType.TabIndex = 34
        Me.APKMelden_lblType.Text = "<>"
        Me.LabelControl37.ControlGroupController = Nothing
        Me.LabelControl37.DefaultValue = ":"
        Me.LabelControl37.Location = New System.Drawing.Point(93, 49)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl37.TabIndex = 31
        Me.LabelControl37.Text = ":"
        Me.APKMelding_Soortvoertuig.BindingField = Nothing
        Me.APKMelding_Soortvoertuig.BindingSource = Nothing
        Me.APKMelding_Soortvoertuig.ConstantsColumn = ""
        Me.APKMelding_Soortvoertuig.ConstantsController = Nothing
        Me.APKMelding_Soortvoertuig.ConstantsTable = ""
        Me.APKMelding_Soortvoertuig.ControlGroupController = Nothing
        Me.APKMelding_Soortvoertuig.DefaultValue = Nothing
        Me.APKMelding_Soortvoertuig.DropDownLinkConnectionString = ""
        Me.APKMelding_Soortvoertuig.DropDownLinkDataSource = Nothing
        Me.APKMelding_Soortvoertuig.DropDownLinkKeyField = ""
        Me.APKMelding_Soortvoertuig.DropDownLinkTable = ""
        Me.APKMelding_Soortvoertuig.DropDownLinkValueField = ""
        Me.APKMelding_Soortvoertuig.Location = New System.Drawing.Point(104, 49)
        Me.APKMelding_Soortvoertuig.Name = "APKMelding_Soortvoertuig"
        Me.APKMelding_Soortvoertuig.Properties.AllowFocused = False
        Me.APKMelding_Soortvoertuig.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKMelding_Soortvoertuig.Properties.DropDownRows = 1
        Me.APKMelding_Soortvoertuig.Properties.NullText = "Kies..."
        Me.APKMelding_Soortvoertuig.Properties.ShowFooter = False
        Me.APKMelding_Soortvoertuig.Properties.ShowHeader = False
        Me.APKMelding_Soortvoertuig.Size = New System.Drawing.Size(100, 22)
        Me.APKMelding_Soortvoertuig.TabIndex = 4
        Me.LabelControl45.ControlGroupController = Nothing
        Me.LabelControl45.DefaultValue = "Uitlezen verbruik"
        Me.LabelControl45.Location = New System.Drawing.Point(240, 49)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(96, 22)
        Me.LabelControl45.TabIndex = 18
        Me.LabelControl45.Text = "Uitlezen verbruik"
        Me.LabelControl46.ControlGroupController = Nothing
        Me.LabelControl46.DefaultValue = ":"
        Me.LabelControl46.Location = New System.Drawing.Point(350, 49)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl46.TabIndex = 15
        Me.LabelControl46.Text = ":"
        Me.APKMelding_RedenNietUitlezenVerbruik.BindingField = Nothing
        Me.APKMelding_RedenNietUitlezenVerbruik.BindingSource = Nothing
        Me.APKMelding_RedenNietUitlezenVerbruik.ConstantsColumn = ""
        Me.APKMelding_RedenNietUitlezenVerbruik.ConstantsController = Nothing
        Me.APKMelding_RedenNietUitlezenVerbruik.ConstantsTable = ""
        Me.APKMelding_RedenNietUitlezenVerbruik.ControlGroupController = Nothing
        Me.APKMelding_RedenNietUitlezenVerbruik.DefaultValue = Nothing
        Me.APKMelding_RedenNietUitlezenVerbruik.DropDownLinkConnectionString = ""
        Me.APKMelding_RedenNietUitlezenVerbruik.DropDownLinkDataSource = Nothing
        Me.APKMelding_RedenNietUitlezenVerbruik.DropDownLinkKeyField = ""
        Me.APKMelding_RedenNietUitlezenVerbruik.DropDownLinkTable = ""
        Me.APKMelding_RedenNietUitlezenVerbruik.DropDownLinkValueField = ""
        Me.APKMelding_RedenNietUitlezenVerbruik.Location = New System.Drawing.Point(361, 49)
        Me.APKMelding_RedenNietUitlezenVerbruik.Name = "APKMelding_RedenNietUitlezenVerbruik"
        Me.APKMelding_RedenNietUitlezenVerbruik.Properties.AllowFocused = False
        Me.APKMelding_RedenNietUitlezenVerbruik.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKMelding_RedenNietUitlezenVerbruik.Properties.DropDownRows = 1
        Me.APKMelding_RedenNietUitlezenVerbruik.Properties.NullText = "Kies..."
        Me.APKMelding_RedenNietUitlezenVerbruik.Properties.ShowFooter = False
        Me.APKMelding_RedenNietUitlezenVerbruik.Properties.ShowHeader = False
        Me.APKMelding_RedenNietUitlezenVerbruik.Size = New System.Drawing.Size(100, 22)
        ToolTipTitleItem11.Text = "Uitlezen verbruik"
        ToolTipItem25.Text = "Van toepassing bij voertuigen met een Datum Eerste Toelating na 31 december 2020 " & _
    "en Brandstofcode A, B of D, eventueel gecombineerd met E (hybride)."
        ToolTipItem26.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem26.LeftIndent = 16
        ToolTipItem26.Text = resources.GetString("ToolTipItem10.Text")
        ToolTipItem27.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem27.Text = "<b>Controleer altijd of u de juiste selectie heeft gemaakt.</b>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Als er verkeerde" & _
    " gegevens in het systeem staan kan het zijn dat er onterecht voor <b>NVT</b> wor" & _
    "dt gekozen."
        SuperToolTip11.Items.Add(ToolTipTitleItem11)
        SuperToolTip11.Items.Add(ToolTipItem25)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipItem26)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip11.Items.Add(ToolTipItem27)
        Me.APKMelding_RedenNietUitlezenVerbruik.SuperTip = SuperToolTip11
        Me.APKMelding_RedenNietUitlezenVerbruik.TabIndex = 5
        Me.gcAPKMelding_Automatisch.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gcAPKMelding_Automatisch.AppearanceCaption.Options.UseFont = True
        Me.gcAPKMelding_Automatisch.CaptionImageOptions.Image = CType(resources.GetObject("gcAPKMelding_Automatisch.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gcAPKMelding_Automatisch.ControlGroupController = Nothing
        Me.gcAPKMelding_Automatisch.Controls.Add(Me.UcMultiAPKBar1)
        Me.gcAPKMelding_Automatisch.Dock = System.Windows.Forms.DockStyle.Right
        Me.gcAPKMelding_Automatisch.Location = New System.Drawing.Point(563, 0)
        Me.gcAPKMelding_Automatisch.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.gcAPKMelding_Automatisch.Name = "gcAPKMelding_Automatisch"
        Me.TableLayoutPanel6.SetRowSpan(Me.gcAPKMelding_Automatisch, 4)
        Me.gcAPKMelding_Automatisch.Size = New System.Drawing.Size(269, 643)
        Me.gcAPKMelding_Automatisch.TabIndex = 4
        Me.gcAPKMelding_Automatisch.Text = "Multi APK Melden"
        '
        'UcMultiAPKBar1
        '
        Me.UcMultiAPKBar1.BlockSetDefault = True
        Me.UcMultiAPKBar1.ConnectionString = Nothing
        Me.UcMultiAPKBar1.Context = Nothing
        Me.UcMultiAPKBar1.DisableSetFunctionKeys = True
        Me.UcMultiAPKBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcMultiAPKBar1.Location = New System.Drawing.Point(2, 21)
        Me.UcMultiAPKBar1.Margin = New System.Windows.Forms.Padding(6)
        Me.UcMultiAPKBar1.MinimumSize = New System.Drawing.Size(257, 0)
        Me.UcMultiAPKBar1.Name = "UcMultiAPKBar1"
        Me.UcMultiAPKBar1.Size = New System.Drawing.Size(265, 620)
        Me.UcMultiAPKBar1.TabIndex = 0
        Me.UcMultiAPKBar1.UcFunctieToetsen = Nothing
        '
        'tpAPKFormulier
        '
        Me.tpAPKFormulier.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpAPKFormulier.Appearance.PageClient.Options.UseBackColor = True
        Me.tpAPKFormulier.Controls.Add(Me.TableLayoutPanel10)
        Me.tpAPKFormulier.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpAPKFormulier.Name = "tpAPKFormulier"
        Me.tpAPKFormulier.Size = New System.Drawing.Size(832, 643)
        Me.tpAPKFormulier.Text = "APK Formulier"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.ControlGroupController = Nothing
        Me.TableLayoutPanel10.Controls.Add(Me.GroupControl11, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.gbAPKFormulier, 0, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel10.TabIndex = 1
        '
        'GroupControl11
        '
        Me.GroupControl11.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl11.AppearanceCaption.Options.UseFont = True
        Me.GroupControl11.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl11.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl11.ControlGroupController = Nothing
        Me.GroupControl11.Controls.Add(Me.gcAPKFormulieren)
        Me.GroupControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl11.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl11.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl11.Name = "GroupControl11"
        Me.GroupControl11.Size = New System.Drawing.Size(832, 158)
        Me.GroupControl11.TabIndex = 1
        Me.GroupControl11.Text = "APK Formulieren"
        '
        'gcAPKFormulieren
        '
        Me.gcAPKFormulieren.ControlGroupController = Nothing
        Me.gcAPKFormulieren.DefaultValue = Nothing
        Me.gcAPKFormulieren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKFormulieren.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKFormulieren.EnableAppearanceFocusedRow = True
        Me.gcAPKFormulieren.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKFormulieren.MainView = Me.gvAPKFormulieren
        Me.gcAPKFormulieren.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKFormulieren.Name = "gcAPKFormulieren"
        Me.gcAPKFormulieren.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RiCheckEditReadOnly})
        Me.gcAPKFormulieren.Size = New System.Drawing.Size(828, 135)
        Me.gcAPKFormulieren.TabIndex = 5
        Me.gcAPKFormulieren.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAPKFormulieren})
        '
        'gvAPKFormulieren
        '
        Me.gvAPKFormulieren.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.gvAPKFormulieren.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gvAPKFormulieren.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAPKFormulieren.Appearance.Empty.Options.UseBackColor = True
        Me.gvAPKFormulieren.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAPKFormulieren.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvAPKFormulieren.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.gvAPKFormulieren.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvAPKFormulieren.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvAPKFormulieren.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvAPKFormulieren.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvAPKFormulieren.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn6, Me.GridColumn5, Me.GridColumn7, Me.GridColumn12})
        Me.gvAPKFormulieren.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvAPKFormulieren.GridControl = Me.gcAPKFormulieren
        Me.gvAPKFormulieren.Name = "gvAPKFormulieren"
        Me.gvAPKFormulieren.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAPKFormulieren.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAPKFormulieren.OptionsCustomization.AllowFilter = False
        Me.gvAPKFormulieren.OptionsCustomization.AllowGroup = False
        Me.gvAPKFormulieren.OptionsFilter.AllowColumnMRUFilterList = False
        Me.gvAPKFormulieren.OptionsMenu.EnableColumnMenu = False
        Me.gvAPKFormulieren.OptionsMenu.EnableFooterMenu = False
        Me.gvAPKFormulieren.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvAPKFormulieren.OptionsNavigation.UseTabKey = False
        Me.gvAPKFormulieren.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAPKFormulieren.OptionsView.EnableAppearanceEvenRow = True
        Me.gvAPKFormulieren.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvAPKFormulieren.OptionsView.ShowGroupPanel = False
        Me.gvAPKFormulieren.OptionsView.ShowIndicator = False
        Me.gvAPKFormulieren.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn2, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Kenteken"
        Me.GridColumn1.FieldName = "apkf_Kenteken"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 138
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Afmelddatum"
        Me.GridColumn2.DisplayFormat.FormatString = "dd-MM-yyyy"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn2.FieldName = "apkf_Afmelddatum"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 138
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Afmeldtijd"
        Me.GridColumn3.DisplayFormat.FormatString = "HH:mm"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn3.FieldName = "apkf_Afmeldtijd"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        Me.GridColumn3.Width = 138
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "APK Verval"
        Me.GridColumn4.DisplayFormat.FormatString = "dd-MM-yyyy"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn4.FieldName = "apkf_Vervaldatum"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        Me.GridColumn4.Width = 138
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Quarantainetijd"
        Me.GridColumn6.FieldName = "apkf_WachtenTot"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 6
        Me.GridColumn6.Width = 138
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Steekproef"
        Me.GridColumn5.ColumnEdit = Me.RiCheckEditReadOnly
        Me.GridColumn5.FieldName = "apkf_WelSteekproef"
        Me.GridColumn5.MaxWidth = 75
        Me.GridColumn5.MinWidth = 75
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Transactiecode"
        Me.GridColumn7.FieldName = "apkf_Transaktiekode"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.OptionsColumn.AllowFocus = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 7
        Me.GridColumn7.Width = 156
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Verwijder"
        Me.GridColumn12.FieldName = "verwijder"
        Me.GridColumn12.MaxWidth = 70
        Me.GridColumn12.MinWidth = 70
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 0
        Me.GridColumn12.Width = 70
        '
        'gbAPKFormulier
        '
        Me.gbAPKFormulier.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gbAPKFormulier.AppearanceCaption.Options.UseFont = True
        Me.gbAPKFormulier.CaptionImageOptions.Image = CType(resources.GetObject("gbAPKFormulier.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gbAPKFormulier.ControlGroupController = Nothing
        Me.gbAPKFormulier.Controls.Add(Me.TableLayoutPanel12)
        Me.gbAPKFormulier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbAPKFormulier.Location = New System.Drawing.Point(0, 162)
        Me.gbAPKFormulier.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.gbAPKFormulier.Name = "gbAPKFormulier"
        Me.gbAPKFormulier.Size = New System.Drawing.Size(832, 481)
        Me.gbAPKFormulier.TabIndex = 0
        Me.gbAPKFormulier.Text = "APK Formulier"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.ControlGroupController = Nothing
        Me.TableLayoutPanel12.Controls.Add(Me.APKFormulier_Verwijderen, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.APKFormulier_PdfViewer, 0, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel12.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(828, 458)
        Me.TableLayoutPanel12.TabIndex = 0
        '
        'APKFormulier_Verwijderen
        '
        Me.APKFormulier_Verwijderen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.APKFormulier_Verwijderen.ControlGroupController = Nothing
        Me.APKFormulier_Verwijderen.Location = New System.Drawing.Point(638, 435)
        Me.APKFormulier_Verwijderen.Margin = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.APKFormulier_Verwijderen.Name = "APKFormulier_Verwijderen"
        Me.APKFormulier_Verwijderen.Size = New System.Drawing.Size(190, 22)
        Me.APKFormulier_Verwijderen.StyleController = Me.ScStandaardTekst
        Me.APKFormulier_Verwijderen.TabIndex = 76
        Me.APKFormulier_Verwijderen.Text = "APK Formulier verwijderen"
        Me.APKFormulier_Verwijderen.Visible = False
        '
        'APKFormulier_PdfViewer
        '
        Me.APKFormulier_PdfViewer.AcceptsTab = False
        Me.APKFormulier_PdfViewer.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.APKFormulier_PdfViewer.Appearance.Options.UseBackColor = True
        Me.APKFormulier_PdfViewer.ControlGroupController = Nothing
        Me.APKFormulier_PdfViewer.DetachStreamAfterLoadComplete = True
        Me.APKFormulier_PdfViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.APKFormulier_PdfViewer.ImageCacheSize = 50
        Me.APKFormulier_PdfViewer.Location = New System.Drawing.Point(0, 0)
        Me.APKFormulier_PdfViewer.Margin = New System.Windows.Forms.Padding(0)
        Me.APKFormulier_PdfViewer.MaxPrintingDpi = 600
        Me.APKFormulier_PdfViewer.Name = "APKFormulier_PdfViewer"
        Me.APKFormulier_PdfViewer.NavigationPanePageVisibility = DevExpress.XtraPdfViewer.PdfNavigationPanePageVisibility.None
        Me.APKFormulier_PdfViewer.PDFDocument = Nothing
        Me.APKFormulier_PdfViewer.ReadOnly = True
        Me.APKFormulier_PdfViewer.Size = New System.Drawing.Size(828, 434)
        Me.APKFormulier_PdfViewer.TabIndex = 77
        Me.APKFormulier_PdfViewer.TabStop = False
        Me.APKFormulier_PdfViewer.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.FitToVisible
        '
        'tpAPKRaadplegen
        '
        Me.tpAPKRaadplegen.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpAPKRaadplegen.Appearance.PageClient.Options.UseBackColor = True
        Me.tpAPKRaadplegen.Controls.Add(Me.TableLayoutPanel9)
        Me.tpAPKRaadplegen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpAPKRaadplegen.Name = "tpAPKRaadplegen"
        Me.tpAPKRaadplegen.Size = New System.Drawing.Size(832, 643)
        Me.tpAPKRaadplegen.Text = "APK Raadplegen"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ControlGroupController = Nothing
        Me.TableLayoutPanel9.Controls.Add(Me.GroupControl10, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupControl12, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel9.TabIndex = 3
        '
        'GroupControl10
        '
        Me.GroupControl10.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl10.AppearanceCaption.Options.UseFont = True
        Me.GroupControl10.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl10.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl10.ControlGroupController = Nothing
        Me.GroupControl10.Controls.Add(Me.gcAPKRaadplegenResultaat)
        Me.GroupControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl10.Location = New System.Drawing.Point(0, 76)
        Me.GroupControl10.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl10.Name = "GroupControl10"
        Me.GroupControl10.Size = New System.Drawing.Size(832, 567)
        Me.GroupControl10.TabIndex = 3
        Me.GroupControl10.Text = "Resultaat APK Raadplegen"
        '
        'gcAPKRaadplegenResultaat
        '
        Me.gcAPKRaadplegenResultaat.ControlGroupController = Nothing
        Me.gcAPKRaadplegenResultaat.DefaultValue = Nothing
        Me.gcAPKRaadplegenResultaat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKRaadplegenResultaat.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKRaadplegenResultaat.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKRaadplegenResultaat.MainView = Me.GridView6
        Me.gcAPKRaadplegenResultaat.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKRaadplegenResultaat.Name = "gcAPKRaadplegenResultaat"
        Me.gcAPKRaadplegenResultaat.Size = New System.Drawing.Size(828, 544)
        Me.gcAPKRaadplegenResultaat.TabIndex = 7
        Me.gcAPKRaadplegenResultaat.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6, Me.GridView7})
        '
        'GridView6
        '
        Me.GridView6.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView6.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView6.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView6.Appearance.Empty.Options.UseBackColor = True
        Me.GridView6.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView6.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView6.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView6.GridControl = Me.gcAPKRaadplegenResultaat
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView6.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView6.OptionsBehavior.Editable = False
        Me.GridView6.OptionsCustomization.AllowFilter = False
        Me.GridView6.OptionsCustomization.AllowGroup = False
        Me.GridView6.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView6.OptionsMenu.EnableColumnMenu = False
        Me.GridView6.OptionsMenu.EnableFooterMenu = False
        Me.GridView6.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView6.OptionsNavigation.UseTabKey = False
        Me.GridView6.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView6.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView6.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView6.OptionsView.ShowColumnHeaders = False
        Me.GridView6.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView6.OptionsView.ShowGroupPanel = False
        Me.GridView6.OptionsView.ShowIndicator = False
        '
        'GridView7
        '
        Me.GridView7.GridControl = Me.gcAPKRaadplegenResultaat
        Me.GridView7.Name = "GridView7"
        '
        'GroupControl12
        '
        Me.GroupControl12.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl12.AppearanceCaption.Options.UseFont = True
        Me.GroupControl12.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl12.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl12.ControlGroupController = Nothing
        Me.GroupControl12.Controls.Add(Me.TableLayoutPanel11)
        Me.GroupControl12.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl12.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl12.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl12.Name = "GroupControl12"
        Me.GroupControl12.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl12.TabIndex = 1
        Me.GroupControl12.Text = "APK Raadplegen"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 11
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ControlGroupController = Nothing
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl82, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.APKRaadplegen_Kenteken, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl84, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl83, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl80, 5, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl85, 4, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.APKRaadplegen_Soortkeuring, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.APKRaadplegen_Meldcode, 6, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl17, 5, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl74, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.APKRaadplegen_ErkenningKI, 6, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl72, 4, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.APKRaadplegen_Verwerk, 10, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl184, 9, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl185, 8, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.APKRaadplegen_Chassisnr, 10, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl186, 3, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelControl187, 7, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'LabelControl82
        '
        Me.LabelControl82.ControlGroupController = Nothing
        Me.LabelControl82.DefaultValue = "Soort keuring"
        Me.LabelControl82.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl82.Name = "LabelControl82"
        Me.LabelControl82.Size = New System.Drawing.Size(77, 22)
        Me.LabelControl82.StyleController = Me.ScStandaardTekst
        Me.LabelControl82.TabIndex = 14
        Me.LabelControl82.Text = "Soort keuring"
        '
        'APKRaadplegen_Kenteken
        '
        Me.APKRaadplegen_Kenteken.AllowMouseWheel = True
        Me.APKRaadplegen_Kenteken.BindingField = Nothing
        Me.APKRaadplegen_Kenteken.BindingSource = Nothing
        Me.APKRaadplegen_Kenteken.ConstantsColumn = ""
        Me.APKRaadplegen_Kenteken.ConstantsController = Nothing
        Me.APKRaadplegen_Kenteken.ConstantsTable = ""
        Me.APKRaadplegen_Kenteken.ControlGroupController = Nothing
        Me.APKRaadplegen_Kenteken.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Kenteken", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKRaadplegen_Kenteken.DefaultTabStop = False
        Me.APKRaadplegen_Kenteken.DefaultValue = Nothing
        Me.APKRaadplegen_Kenteken.DisplayFormat = CType(10, Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat)
        Me.APKRaadplegen_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.APKRaadplegen_Kenteken.MaxLength = 6
        Me.APKRaadplegen_Kenteken.Name = "APKRaadplegen_Kenteken"
        Me.APKRaadplegen_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.APKRaadplegen_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKRaadplegen_Kenteken.Properties.MaxLength = 6
        Me.APKRaadplegen_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.APKRaadplegen_Kenteken.TabIndex = 0
        '
        'LabelControl84
        '
        Me.LabelControl84.ControlGroupController = Nothing
        Me.LabelControl84.DefaultValue = ":"
        Me.LabelControl84.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl84.Name = "LabelControl84"
        Me.LabelControl84.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl84.StyleController = Me.ScStandaardTekst
        Me.LabelControl84.TabIndex = 5
        Me.LabelControl84.Text = ":"
        '
        'LabelControl83
        '
        Me.LabelControl83.ControlGroupController = Nothing
        Me.LabelControl83.DefaultValue = "Kenteken"
        Me.LabelControl83.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl83.Name = "LabelControl83"
        Me.LabelControl83.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl83.StyleController = Me.ScStandaardTekst
        Me.LabelControl83.TabIndex = 2
        Me.LabelControl83.Text = "Kenteken"
        '
        'LabelControl80
        '
        Me.LabelControl80.ControlGroupController = Nothing
        Me.LabelControl80.DefaultValue = ":"
        Me.LabelControl80.Location = New System.Drawing.Point(340, 25)
        Me.LabelControl80.Name = "LabelControl80"
        Me.LabelControl80.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl80.StyleController = Me.ScStandaardTekst
        Me.LabelControl80.TabIndex = 17
        Me.LabelControl80.Text = ":"
        '
        'LabelControl85
        '
        Me.LabelControl85.ControlGroupController = Nothing
        Me.LabelControl85.DefaultValue = "Meldcode"
        Me.LabelControl85.Location = New System.Drawing.Point(250, 1)
        Me.LabelControl85.Name = "LabelControl85"
        Me.LabelControl85.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl85.StyleController = Me.ScStandaardTekst
        Me.LabelControl85.TabIndex = 3
        Me.LabelControl85.Text = "Meldcode"
        '
        'APKRaadplegen_Soortkeuring
        '
        Me.APKRaadplegen_Soortkeuring.BindingField = Nothing
        Me.APKRaadplegen_Soortkeuring.BindingSource = Nothing
        Me.APKRaadplegen_Soortkeuring.ConstantsColumn = ""
        Me.APKRaadplegen_Soortkeuring.ConstantsController = Nothing
        Me.APKRaadplegen_Soortkeuring.ConstantsTable = ""
        Me.APKRaadplegen_Soortkeuring.ControlGroupController = Nothing
        Me.APKRaadplegen_Soortkeuring.DefaultValue = Nothing
        Me.APKRaadplegen_Soortkeuring.DropDownLinkConnectionString = ""
        Me.APKRaadplegen_Soortkeuring.DropDownLinkDataSource = Nothing
        Me.APKRaadplegen_Soortkeuring.DropDownLinkKeyField = ""
        Me.APKRaadplegen_Soortkeuring.DropDownLinkTable = ""
        Me.APKRaadplegen_Soortkeuring.DropDownLinkValueField = ""
        Me.APKRaadplegen_Soortkeuring.Location = New System.Drawing.Point(104, 25)
        Me.APKRaadplegen_Soortkeuring.Name = "APKRaadplegen_Soortkeuring"
        Me.APKRaadplegen_Soortkeuring.Properties.AllowFocused = False
        Me.APKRaadplegen_Soortkeuring.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKRaadplegen_Soortkeuring.Properties.DropDownRows = 1
        Me.APKRaadplegen_Soortkeuring.Properties.NullText = "[Maak een keuze...]"
        Me.APKRaadplegen_Soortkeuring.Properties.ShowFooter = False
        Me.APKRaadplegen_Soortkeuring.Properties.ShowHeader = False
        Me.APKRaadplegen_Soortkeuring.Size = New System.Drawing.Size(100, 22)
        Me.APKRaadplegen_Soortkeuring.TabIndex = 2
        '
        'APKRaadplegen_Meldcode
        '
        Me.APKRaadplegen_Meldcode.AllowMouseWheel = True
        Me.APKRaadplegen_Meldcode.BindingField = Nothing
        Me.APKRaadplegen_Meldcode.BindingSource = Nothing
        Me.APKRaadplegen_Meldcode.ConstantsColumn = ""
        Me.APKRaadplegen_Meldcode.ConstantsController = Nothing
        Me.APKRaadplegen_Meldcode.ConstantsTable = ""
    End Sub
End Class

Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.DataControls
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.EasyControls
Partial Public Class ucDiensten
	Inherits UcBaseFunctionkeysDevX

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart16()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Dim SuperToolTip112 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem112 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem112 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem222 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip113 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem223 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem113 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem224 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        '
        'LabelControl65
        '
        Me.LabelControl65.Name = "LabelControl65"
        Me.LabelControl65.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl65.StyleController = Me.ScStandaardTekst
        Me.LabelControl65.TabIndex = 5
        Me.LabelControl65.Text = ":"
        '
        'LabelControl66
        '
        Me.LabelControl66.ControlGroupController = Nothing
        Me.LabelControl66.DefaultValue = "Huidige pincode"
        Me.LabelControl66.Location = New System.Drawing.Point(240, 25)
        Me.LabelControl66.Name = "LabelControl66"
        Me.LabelControl66.Size = New System.Drawing.Size(90, 22)
        Me.LabelControl66.StyleController = Me.ScStandaardTekst
        Me.LabelControl66.TabIndex = 2
        Me.LabelControl66.Text = "Huidige pincode"
        '
        'APKPincode_Pasnummer
        '
        Me.APKPincode_Pasnummer.AllowMouseWheel = True
        Me.APKPincode_Pasnummer.BindingField = Nothing
        Me.APKPincode_Pasnummer.BindingSource = Nothing
        Me.APKPincode_Pasnummer.ConstantsColumn = ""
        Me.APKPincode_Pasnummer.ConstantsController = Nothing
        Me.APKPincode_Pasnummer.ConstantsTable = ""
        Me.APKPincode_Pasnummer.ControlGroupController = Nothing
        Me.APKPincode_Pasnummer.DefaultTabStop = False
        Me.APKPincode_Pasnummer.DefaultValue = Nothing
        Me.APKPincode_Pasnummer.Location = New System.Drawing.Point(110, 25)
        Me.APKPincode_Pasnummer.Name = "APKPincode_Pasnummer"
        Me.APKPincode_Pasnummer.Size = New System.Drawing.Size(100, 22)
        Me.APKPincode_Pasnummer.TabIndex = 1
        '
        'LabelControl188
        '
        Me.LabelControl188.ControlGroupController = Nothing
        Me.LabelControl188.DefaultValue = ":"
        Me.LabelControl188.Location = New System.Drawing.Point(99, 25)
        Me.LabelControl188.Name = "LabelControl188"
        Me.LabelControl188.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl188.StyleController = Me.ScStandaardTekst
        Me.LabelControl188.TabIndex = 24
        Me.LabelControl188.Text = ":"
        '
        'LabelControl221
        '
        Me.LabelControl221.ControlGroupController = Nothing
        Me.LabelControl221.DefaultValue = ":"
        Me.LabelControl221.Location = New System.Drawing.Point(99, 1)
        Me.LabelControl221.Name = "LabelControl221"
        Me.LabelControl221.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl221.StyleController = Me.ScStandaardTekst
        Me.LabelControl221.TabIndex = 27
        Me.LabelControl221.Text = ":"
        '
        'LabelControl220
        '
        Me.LabelControl220.ControlGroupController = Nothing
        Me.LabelControl220.DefaultValue = "Keurmeesternr"
        Me.LabelControl220.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl220.Name = "LabelControl220"
        Me.LabelControl220.Size = New System.Drawing.Size(85, 22)
        Me.LabelControl220.StyleController = Me.ScStandaardTekst
        Me.LabelControl220.TabIndex = 28
        Me.LabelControl220.Text = "Keurmeesternr"
        '
        'APKPincode_lblKeurmeester
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.APKPincode_lblKeurmeester, 4)
        Me.APKPincode_lblKeurmeester.ControlGroupController = Nothing
        Me.APKPincode_lblKeurmeester.DefaultValue = "<>"
        Me.APKPincode_lblKeurmeester.Location = New System.Drawing.Point(216, 1)
        Me.APKPincode_lblKeurmeester.Name = "APKPincode_lblKeurmeester"
        Me.APKPincode_lblKeurmeester.Size = New System.Drawing.Size(22, 22)
        Me.APKPincode_lblKeurmeester.StyleController = Me.ScResultaatTekst
        Me.APKPincode_lblKeurmeester.TabIndex = 29
        Me.APKPincode_lblKeurmeester.Text = "<>"
        '
        'APKPincode_Keurmeesternr
        '
        Me.APKPincode_Keurmeesternr.AllowMouseWheel = True
        Me.APKPincode_Keurmeesternr.BindingField = Nothing
        Me.APKPincode_Keurmeesternr.BindingSource = Nothing
        Me.APKPincode_Keurmeesternr.ConstantsColumn = ""
        Me.APKPincode_Keurmeesternr.ConstantsController = Nothing
        Me.APKPincode_Keurmeesternr.ConstantsTable = ""
        Me.APKPincode_Keurmeesternr.ControlGroupController = Nothing
        Me.APKPincode_Keurmeesternr.DefaultTabStop = False
        Me.APKPincode_Keurmeesternr.DefaultValue = Nothing
        Me.APKPincode_Keurmeesternr.DisplayFormat = EcGlobals.EcDisplayFormat.Indien_Numeriek
        Me.APKPincode_Keurmeesternr.Location = New System.Drawing.Point(110, 1)
        Me.APKPincode_Keurmeesternr.MaxLength = 6
        Me.APKPincode_Keurmeesternr.Name = "APKPincode_Keurmeesternr"
        Me.APKPincode_Keurmeesternr.Properties.Mask.EditMask = "\d{0,6}"
        Me.APKPincode_Keurmeesternr.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKPincode_Keurmeesternr.Properties.MaxLength = 6
        Me.APKPincode_Keurmeesternr.Size = New System.Drawing.Size(100, 22)
        Me.APKPincode_Keurmeesternr.TabIndex = 0
        '
        'LabelControl67
        '
        Me.LabelControl67.ControlGroupController = Nothing
        Me.LabelControl67.DefaultValue = "Nieuwe pincode"
        Me.LabelControl67.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl67.Name = "LabelControl67"
        Me.LabelControl67.Size = New System.Drawing.Size(90, 22)
        Me.LabelControl67.StyleController = Me.ScStandaardTekst
        Me.LabelControl67.TabIndex = 3
        Me.LabelControl67.Text = "Nieuwe pincode"
        '
        'LabelControl222
        '
        Me.LabelControl222.ControlGroupController = Nothing
        Me.LabelControl222.DefaultValue = "Herhaal pincode"
        Me.LabelControl222.Location = New System.Drawing.Point(240, 49)
        Me.LabelControl222.Name = "LabelControl222"
        Me.LabelControl222.Size = New System.Drawing.Size(92, 22)
        Me.LabelControl222.StyleController = Me.ScStandaardTekst
        Me.LabelControl222.TabIndex = 31
        Me.LabelControl222.Text = "Herhaal pincode"
        '
        'APKPincode_NieuwHerhaal
        '
        Me.APKPincode_NieuwHerhaal.AllowMouseWheel = True
        Me.APKPincode_NieuwHerhaal.BindingField = Nothing
        Me.APKPincode_NieuwHerhaal.BindingSource = Nothing
        Me.APKPincode_NieuwHerhaal.ConstantsColumn = ""
        Me.APKPincode_NieuwHerhaal.ConstantsController = Nothing
        Me.APKPincode_NieuwHerhaal.ConstantsTable = ""
        Me.APKPincode_NieuwHerhaal.ControlGroupController = Nothing
        Me.APKPincode_NieuwHerhaal.DefaultTabStop = False
        Me.APKPincode_NieuwHerhaal.DefaultValue = Nothing
        Me.APKPincode_NieuwHerhaal.Location = New System.Drawing.Point(351, 49)
        Me.APKPincode_NieuwHerhaal.MaxLength = 6
        Me.APKPincode_NieuwHerhaal.Name = "APKPincode_NieuwHerhaal"
        Me.APKPincode_NieuwHerhaal.Properties.MaxLength = 6
        Me.APKPincode_NieuwHerhaal.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.APKPincode_NieuwHerhaal.Size = New System.Drawing.Size(100, 22)
        SuperToolTip112.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipTitleItem112.Text = "Advies"
        ToolTipItem112.LeftIndent = 6
        ToolTipItem112.Text = "Gebruik alleen <b>hoofdletters en cijfers</b> voor uw pincode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit voorkomt problemen als u gebruik wilt maken van de diens" &
    "ten via de websites van het RDC of VWE."
        ToolTipTitleItem222.LeftIndent = 6
        ToolTipTitleItem222.Text = "De pincode is hoofdletter gevoelig!"
        SuperToolTip112.Items.Add(ToolTipTitleItem112)
        SuperToolTip112.Items.Add(ToolTipItem112)
        SuperToolTip112.Items.Add(ToolTipTitleItem222)
        Me.APKPincode_NieuwHerhaal.SuperTip = SuperToolTip112
        Me.APKPincode_NieuwHerhaal.TabIndex = 4
        '
        'LabelControl68
        '
        Me.LabelControl68.ControlGroupController = Nothing
        Me.LabelControl68.DefaultValue = ":"
        Me.LabelControl68.Location = New System.Drawing.Point(340, 49)
        Me.LabelControl68.Name = "LabelControl68"
        Me.LabelControl68.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl68.StyleController = Me.ScStandaardTekst
        Me.LabelControl68.TabIndex = 22
        Me.LabelControl68.Text = ":"
        '
        'APKPincode_Nieuw
        '
        Me.APKPincode_Nieuw.AllowMouseWheel = True
        Me.APKPincode_Nieuw.BindingField = Nothing
        Me.APKPincode_Nieuw.BindingSource = Nothing
        Me.APKPincode_Nieuw.ConstantsColumn = ""
        Me.APKPincode_Nieuw.ConstantsController = Nothing
        Me.APKPincode_Nieuw.ConstantsTable = ""
        Me.APKPincode_Nieuw.ControlGroupController = Nothing
        Me.APKPincode_Nieuw.DefaultTabStop = False
        Me.APKPincode_Nieuw.DefaultValue = Nothing
        Me.APKPincode_Nieuw.Location = New System.Drawing.Point(110, 49)
        Me.APKPincode_Nieuw.MaxLength = 6
        Me.APKPincode_Nieuw.Name = "APKPincode_Nieuw"
        Me.APKPincode_Nieuw.Properties.MaxLength = 6
        Me.APKPincode_Nieuw.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.APKPincode_Nieuw.Size = New System.Drawing.Size(100, 22)
        SuperToolTip113.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipTitleItem223.Text = "Advies"
        ToolTipItem113.LeftIndent = 6
        ToolTipItem113.Text = "Gebruik alleen <b>hoofdletters en cijfers</b> voor uw pincode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit voorkomt problemen als u gebruik wilt maken van de diens" &
    "ten via de websites van het RDC of VWE."
        ToolTipTitleItem224.LeftIndent = 6
        ToolTipTitleItem224.Text = "De pincode is hoofdletter gevoelig!"
        SuperToolTip113.Items.Add(ToolTipTitleItem223)
        SuperToolTip113.Items.Add(ToolTipItem113)
        SuperToolTip113.Items.Add(ToolTipTitleItem224)
        Me.APKPincode_Nieuw.SuperTip = SuperToolTip113
        Me.APKPincode_Nieuw.TabIndex = 3
        '
        'LabelControl223
        '
        Me.LabelControl223.ControlGroupController = Nothing
        Me.LabelControl223.DefaultValue = ":"
        Me.LabelControl223.Location = New System.Drawing.Point(99, 49)
        Me.LabelControl223.Name = "LabelControl223"
        Me.LabelControl223.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl223.StyleController = Me.ScStandaardTekst
        Me.LabelControl223.TabIndex = 32
        Me.LabelControl223.Text = ":"
        '
        'APKPincode_Verwerk
        '
        Me.APKPincode_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.APKPincode_Verwerk.ControlGroupController = Nothing
        Me.APKPincode_Verwerk.Location = New System.Drawing.Point(740, 49)
        Me.APKPincode_Verwerk.Name = "APKPincode_Verwerk"
        Me.APKPincode_Verwerk.Size = New System.Drawing.Size(85, 22)
        Me.APKPincode_Verwerk.TabIndex = 3
        Me.APKPincode_Verwerk.Text = "Wijzigen"
        Me.APKPincode_Verwerk.Visible = False
        '
        'tpOpvKeuringsInstantie
        '
        Me.tpOpvKeuringsInstantie.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpOpvKeuringsInstantie.Appearance.PageClient.Options.UseBackColor = True
        Me.tpOpvKeuringsInstantie.Controls.Add(Me.TableLayoutPanel22)
        Me.tpOpvKeuringsInstantie.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpOpvKeuringsInstantie.Name = "tpOpvKeuringsInstantie"
        Me.tpOpvKeuringsInstantie.Size = New System.Drawing.Size(832, 643)
        Me.tpOpvKeuringsInstantie.Text = "OpvKI"
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.ColumnCount = 1
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel22.ControlGroupController = Nothing
        Me.TableLayoutPanel22.Controls.Add(Me.GroupControl22, 0, 0)
        Me.TableLayoutPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel22.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel22.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 1
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel22.TabIndex = 0
        '
        'GroupControl22
        '
        Me.GroupControl22.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl22.AppearanceCaption.Options.UseFont = True
        Me.GroupControl22.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl22.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl22.ControlGroupController = Nothing
        Me.GroupControl22.Controls.Add(Me.gcAPKOpvKeuringsInstantie)
        Me.GroupControl22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl22.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl22.Name = "GroupControl22"
        Me.GroupControl22.Size = New System.Drawing.Size(832, 643)
        Me.GroupControl22.TabIndex = 4
        Me.GroupControl22.Text = "Resultaat Opvragen keuringsinstantie"
        '
        'gcAPKOpvKeuringsInstantie
        '
        Me.gcAPKOpvKeuringsInstantie.ControlGroupController = Nothing
        Me.gcAPKOpvKeuringsInstantie.DefaultValue = Nothing
        Me.gcAPKOpvKeuringsInstantie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKOpvKeuringsInstantie.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKOpvKeuringsInstantie.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKOpvKeuringsInstantie.MainView = Me.GridView17
        Me.gcAPKOpvKeuringsInstantie.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKOpvKeuringsInstantie.Name = "gcAPKOpvKeuringsInstantie"
        Me.gcAPKOpvKeuringsInstantie.Size = New System.Drawing.Size(828, 620)
        Me.gcAPKOpvKeuringsInstantie.TabIndex = 7
        Me.gcAPKOpvKeuringsInstantie.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView17, Me.GridView18})
        '
        'GridView17
        '
        Me.GridView17.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView17.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView17.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView17.Appearance.Empty.Options.UseBackColor = True
        Me.GridView17.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView17.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView17.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView17.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView17.GridControl = Me.gcAPKOpvKeuringsInstantie
        Me.GridView17.Name = "GridView17"
        Me.GridView17.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView17.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView17.OptionsBehavior.Editable = False
        Me.GridView17.OptionsCustomization.AllowFilter = False
        Me.GridView17.OptionsCustomization.AllowGroup = False
        Me.GridView17.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView17.OptionsMenu.EnableColumnMenu = False
        Me.GridView17.OptionsMenu.EnableFooterMenu = False
        Me.GridView17.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView17.OptionsNavigation.UseTabKey = False
        Me.GridView17.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView17.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView17.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView17.OptionsView.ShowColumnHeaders = False
        Me.GridView17.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView17.OptionsView.ShowGroupPanel = False
        Me.GridView17.OptionsView.ShowIndicator = False
        '
        'GridView18
        '
        Me.GridView18.GridControl = Me.gcAPKOpvKeuringsInstantie
        Me.GridView18.Name = "GridView18"
        '
        'tpOpvKeurmeester
        '
        Me.tpOpvKeurmeester.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpOpvKeurmeester.Appearance.PageClient.Options.UseBackColor = True
        Me.tpOpvKeurmeester.Controls.Add(Me.TableLayoutPanel20)
        Me.tpOpvKeurmeester.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpOpvKeurmeester.Name = "tpOpvKeurmeester"
        Me.tpOpvKeurmeester.Size = New System.Drawing.Size(832, 643)
        Me.tpOpvKeurmeester.Text = "OpvKM"
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 1
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.ControlGroupController = Nothing
        Me.TableLayoutPanel20.Controls.Add(Me.GroupControl20, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.GroupControl21, 0, 0)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel20.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 2
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel20.TabIndex = 6
        '
        'GroupControl20
        '
        Me.GroupControl20.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl20.AppearanceCaption.Options.UseFont = True
        Me.GroupControl20.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl20.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl20.ControlGroupController = Nothing
        Me.GroupControl20.Controls.Add(Me.gcAPKOpvKeurmeester)
        Me.GroupControl20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl20.Location = New System.Drawing.Point(0, 76)
        Me.GroupControl20.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl20.Name = "GroupControl20"
        Me.GroupControl20.Size = New System.Drawing.Size(832, 567)
        Me.GroupControl20.TabIndex = 3
        Me.GroupControl20.Text = "Resultaat Opvragen keurmeester"
        '
        'gcAPKOpvKeurmeester
        '
        Me.gcAPKOpvKeurmeester.ControlGroupController = Nothing
        Me.gcAPKOpvKeurmeester.DefaultValue = Nothing
        Me.gcAPKOpvKeurmeester.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKOpvKeurmeester.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKOpvKeurmeester.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKOpvKeurmeester.MainView = Me.GridView15
        Me.gcAPKOpvKeurmeester.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKOpvKeurmeester.Name = "gcAPKOpvKeurmeester"
        Me.gcAPKOpvKeurmeester.Size = New System.Drawing.Size(828, 544)
        Me.gcAPKOpvKeurmeester.TabIndex = 7
        Me.gcAPKOpvKeurmeester.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView15, Me.GridView16})
        '
        'GridView15
        '
        Me.GridView15.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView15.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView15.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView15.Appearance.Empty.Options.UseBackColor = True
        Me.GridView15.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView15.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView15.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView15.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView15.GridControl = Me.gcAPKOpvKeurmeester
        Me.GridView15.Name = "GridView15"
        Me.GridView15.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView15.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView15.OptionsBehavior.Editable = False
        Me.GridView15.OptionsCustomization.AllowFilter = False
        Me.GridView15.OptionsCustomization.AllowGroup = False
        Me.GridView15.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView15.OptionsMenu.EnableColumnMenu = False
        Me.GridView15.OptionsMenu.EnableFooterMenu = False
        Me.GridView15.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView15.OptionsNavigation.UseTabKey = False
        Me.GridView15.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView15.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView15.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView15.OptionsView.ShowColumnHeaders = False
        Me.GridView15.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView15.OptionsView.ShowGroupPanel = False
        Me.GridView15.OptionsView.ShowIndicator = False
        '
        'GridView16
        '
        Me.GridView16.GridControl = Me.gcAPKOpvKeurmeester
        Me.GridView16.Name = "GridView16"
        '
        'GroupControl21
        '
        Me.GroupControl21.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl21.AppearanceCaption.Options.UseFont = True
        Me.GroupControl21.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl21.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl21.ControlGroupController = Nothing
        Me.GroupControl21.Controls.Add(Me.TableLayoutPanel21)
        Me.GroupControl21.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl21.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl21.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl21.Name = "GroupControl21"
        Me.GroupControl21.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl21.TabIndex = 1
        Me.GroupControl21.Text = "Opvragen keurmeester"
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.ColumnCount = 8
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.ControlGroupController = Nothing
        Me.TableLayoutPanel21.Controls.Add(Me.LabelControl71, 0, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.LabelControl73, 1, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.APKOpvKeurmeester_Pasnummer, 2, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.LabelControl77, 4, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.LabelControl78, 5, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.APKOpvKeurmeester_Pincode, 6, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.LabelControl219, 1, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.LabelControl218, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.APKOpvKeurmeester_Keurmeesternr, 2, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.APKOpvKeurmeester_lblKeurmeester, 3, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.APKOpvKeurmeester_Verwerk, 7, 1)
        Me.TableLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel21.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 2
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel21.TabIndex = 1
        '
        'LabelControl71
        '
        Me.LabelControl71.ControlGroupController = Nothing
        Me.LabelControl71.DefaultValue = "Pasnummer"
        Me.LabelControl71.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl71.Name = "LabelControl71"
        Me.LabelControl71.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl71.StyleController = Me.ScStandaardTekst
        Me.LabelControl71.TabIndex = 2
        Me.LabelControl71.Text = "Pasnummer"
        '
        'LabelControl73
        '
        Me.LabelControl73.ControlGroupController = Nothing
        Me.LabelControl73.DefaultValue = ":"
        Me.LabelControl73.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl73.Name = "LabelControl73"
        Me.LabelControl73.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl73.StyleController = Me.ScStandaardTekst
        Me.LabelControl73.TabIndex = 1
        Me.LabelControl73.Text = ":"
        '
        'APKOpvKeurmeester_Pasnummer
        '
        Me.APKOpvKeurmeester_Pasnummer.AllowMouseWheel = True
        Me.APKOpvKeurmeester_Pasnummer.BindingField = Nothing
        Me.APKOpvKeurmeester_Pasnummer.BindingSource = Nothing
        Me.APKOpvKeurmeester_Pasnummer.ConstantsColumn = ""
        Me.APKOpvKeurmeester_Pasnummer.ConstantsController = Nothing
        Me.APKOpvKeurmeester_Pasnummer.ConstantsTable = ""
        Me.APKOpvKeurmeester_Pasnummer.ControlGroupController = Nothing
        Me.APKOpvKeurmeester_Pasnummer.DefaultTabStop = False
        Me.APKOpvKeurmeester_Pasnummer.DefaultValue = Nothing
        Me.APKOpvKeurmeester_Pasnummer.Location = New System.Drawing.Point(104, 25)
        Me.APKOpvKeurmeester_Pasnummer.Name = "APKOpvKeurmeester_Pasnummer"
        Me.APKOpvKeurmeester_Pasnummer.Size = New System.Drawing.Size(100, 22)
        Me.APKOpvKeurmeester_Pasnummer.TabIndex = 1
        '
        'LabelControl77
        '
        Me.LabelControl77.ControlGroupController = Nothing
        Me.LabelControl77.DefaultValue = "Pincode"
        Me.LabelControl77.Location = New System.Drawing.Point(250, 25)
        Me.LabelControl77.Name = "LabelControl77"
        Me.LabelControl77.Size = New System.Drawing.Size(44, 22)
        Me.LabelControl77.StyleController = Me.ScStandaardTekst
        Me.LabelControl77.TabIndex = 3
        Me.LabelControl77.Text = "Pincode"
        '
        'LabelControl78
        '
        Me.LabelControl78.ControlGroupController = Nothing
        Me.LabelControl78.DefaultValue = ":"
        Me.LabelControl78.Location = New System.Drawing.Point(340, 25)
        Me.LabelControl78.Name = "LabelControl78"
        Me.LabelControl78.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl78.StyleController = Me.ScStandaardTekst
        Me.LabelControl78.TabIndex = 6
        Me.LabelControl78.Text = ":"
        '
        'APKOpvKeurmeester_Pincode
        '
        Me.APKOpvKeurmeester_Pincode.AllowMouseWheel = True
        Me.APKOpvKeurmeester_Pincode.BindingField = Nothing
        Me.APKOpvKeurmeester_Pincode.BindingSource = Nothing
        Me.APKOpvKeurmeester_Pincode.ConstantsColumn = ""
        Me.APKOpvKeurmeester_Pincode.ConstantsController = Nothing
        Me.APKOpvKeurmeester_Pincode.ConstantsTable = ""
        Me.APKOpvKeurmeester_Pincode.ControlGroupController = Nothing
        Me.APKOpvKeurmeester_Pincode.DefaultTabStop = False
        Me.APKOpvKeurmeester_Pincode.DefaultValue = Nothing
        Me.APKOpvKeurmeester_Pincode.Location = New System.Drawing.Point(351, 25)
        Me.APKOpvKeurmeester_Pincode.MaxLength = 6
        Me.APKOpvKeurmeester_Pincode.Name = "APKOpvKeurmeester_Pincode"
        Me.APKOpvKeurmeester_Pincode.Properties.MaxLength = 6
        Me.APKOpvKeurmeester_Pincode.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.APKOpvKeurmeester_Pincode.Size = New System.Drawing.Size(100, 22)
        Me.APKOpvKeurmeester_Pincode.TabIndex = 2
        '
        'LabelControl219
        '
        Me.LabelControl219.ControlGroupController = Nothing
        Me.LabelControl219.DefaultValue = ":"
        Me.LabelControl219.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl219.Name = "LabelControl219"
        Me.LabelControl219.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl219.StyleController = Me.ScStandaardTekst
        Me.LabelControl219.TabIndex = 0
        Me.LabelControl219.Text = ":"
        '
        'LabelControl218
        '
        Me.LabelControl218.ControlGroupController = Nothing
        Me.LabelControl218.DefaultValue = "Keurmeesternr"
        Me.LabelControl218.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl218.Name = "LabelControl218"
        Me.LabelControl218.Size = New System.Drawing.Size(85, 22)
        Me.LabelControl218.StyleController = Me.ScStandaardTekst
        Me.LabelControl218.TabIndex = 25
        Me.LabelControl218.Text = "Keurmeesternr"
        '
        'APKOpvKeurmeester_Keurmeesternr
        '
        Me.APKOpvKeurmeester_Keurmeesternr.AllowMouseWheel = True
        Me.APKOpvKeurmeester_Keurmeesternr.BindingField = Nothing
        Me.APKOpvKeurmeester_Keurmeesternr.BindingSource = Nothing
        Me.APKOpvKeurmeester_Keurmeesternr.ConstantsColumn = ""
        Me.APKOpvKeurmeester_Keurmeesternr.ConstantsController = Nothing
        Me.APKOpvKeurmeester_Keurmeesternr.ConstantsTable = ""
        Me.APKOpvKeurmeester_Keurmeesternr.ControlGroupController = Nothing
        Me.APKOpvKeurmeester_Keurmeesternr.DefaultTabStop = False
        Me.APKOpvKeurmeester_Keurmeesternr.DefaultValue = Nothing
        Me.APKOpvKeurmeester_Keurmeesternr.DisplayFormat = EcGlobals.EcDisplayFormat.Indien_Numeriek
        Me.APKOpvKeurmeester_Keurmeesternr.Location = New System.Drawing.Point(104, 1)
        Me.APKOpvKeurmeester_Keurmeesternr.MaxLength = 6
        Me.APKOpvKeurmeester_Keurmeesternr.Name = "APKOpvKeurmeester_Keurmeesternr"
        Me.APKOpvKeurmeester_Keurmeesternr.Properties.Mask.EditMask = "\d{0,6}"
        Me.APKOpvKeurmeester_Keurmeesternr.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKOpvKeurmeester_Keurmeesternr.Properties.MaxLength = 6
        Me.APKOpvKeurmeester_Keurmeesternr.Size = New System.Drawing.Size(100, 22)
        Me.APKOpvKeurmeester_Keurmeesternr.TabIndex = 0
        '
        'APKOpvKeurmeester_lblKeurmeester
        '
        Me.TableLayoutPanel21.SetColumnSpan(Me.APKOpvKeurmeester_lblKeurmeester, 4)
        Me.APKOpvKeurmeester_lblKeurmeester.ControlGroupController = Nothing
        Me.APKOpvKeurmeester_lblKeurmeester.DefaultValue = "<>"
        Me.APKOpvKeurmeester_lblKeurmeester.Location = New System.Drawing.Point(210, 1)
        Me.APKOpvKeurmeester_lblKeurmeester.Name = "APKOpvKeurmeester_lblKeurmeester"
        Me.APKOpvKeurmeester_lblKeurmeester.Size = New System.Drawing.Size(22, 22)
        Me.APKOpvKeurmeester_lblKeurmeester.StyleController = Me.ScResultaatTekst
        Me.APKOpvKeurmeester_lblKeurmeester.TabIndex = 26
        Me.APKOpvKeurmeester_lblKeurmeester.Text = "<>"
        '
        'APKOpvKeurmeester_Verwerk
        '
        Me.APKOpvKeurmeester_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.APKOpvKeurmeester_Verwerk.ControlGroupController = Nothing
        Me.APKOpvKeurmeester_Verwerk.Location = New System.Drawing.Point(673, 25)
        Me.APKOpvKeurmeester_Verwerk.Name = "APKOpvKeurmeester_Verwerk"
        Me.APKOpvKeurmeester_Verwerk.Size = New System.Drawing.Size(152, 22)
        Me.APKOpvKeurmeester_Verwerk.TabIndex = 3
        Me.APKOpvKeurmeester_Verwerk.Text = "Gegevens ophalen"
        Me.APKOpvKeurmeester_Verwerk.Visible = False
        '
        'tpWijzKeurmeester
        '
        Me.tpWijzKeurmeester.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpWijzKeurmeester.Appearance.PageClient.Options.UseBackColor = True
        Me.tpWijzKeurmeester.Controls.Add(Me.TableLayoutPanel23)
        Me.tpWijzKeurmeester.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpWijzKeurmeester.Name = "tpWijzKeurmeester"
        Me.tpWijzKeurmeester.Size = New System.Drawing.Size(832, 643)
        Me.tpWijzKeurmeester.Text = "WijzKM"
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 1
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.ControlGroupController = Nothing
        Me.TableLayoutPanel23.Controls.Add(Me.GroupControl45, 0, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.GroupControl9, 0, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.GroupControl23, 0, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.GroupControl24, 0, 0)
        Me.TableLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel23.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 4
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel23.TabIndex = 7
        '
        'GroupControl45
        '
        Me.GroupControl45.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl45.AppearanceCaption.Options.UseFont = True
        Me.GroupControl45.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl45.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl45.ControlGroupController = Nothing
        Me.GroupControl45.Controls.Add(Me.TableLayoutPanel50)
        Me.GroupControl45.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl45.Location = New System.Drawing.Point(0, 76)
        Me.GroupControl45.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.GroupControl45.Name = "GroupControl45"
        Me.GroupControl45.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl45.TabIndex = 1
        Me.GroupControl45.Text = "Vestigingsadres"
        '
        'TableLayoutPanel50
        '
        Me.TableLayoutPanel50.ColumnCount = 6
        Me.TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 167.0!))
        Me.TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 187.0!))
        Me.TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel50.ControlGroupController = Nothing
        Me.TableLayoutPanel50.Controls.Add(Me.LabelControl273, 1, 0)
        Me.TableLayoutPanel50.Controls.Add(Me.LabelControl274, 0, 0)
        Me.TableLayoutPanel50.Controls.Add(Me.LabelControl275, 0, 1)
        Me.TableLayoutPanel50.Controls.Add(Me.LabelControl276, 1, 1)
        Me.TableLayoutPanel50.Controls.Add(Me.APKWijzigKM_Huisnummer, 4, 0)
        Me.TableLayoutPanel50.Controls.Add(Me.APKWijzigKM_HuisnummerToevoeging, 5, 0)
        Me.TableLayoutPanel50.Controls.Add(Me.APKWijzigKM_Postcode, 2, 1)
        Me.TableLayoutPanel50.Controls.Add(Me.APKWijzigKM_Straat, 2, 0)
        Me.TableLayoutPanel50.Controls.Add(Me.APKWijzigKM_Plaats, 3, 1)
        Me.TableLayoutPanel50.Controls.Add(Me.APKWijzigKM_Landcode, 4, 1)
        Me.TableLayoutPanel50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel50.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel50.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel50.Name = "TableLayoutPanel50"
        Me.TableLayoutPanel50.RowCount = 2
        Me.TableLayoutPanel50.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel50.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel50.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel50.TabIndex = 1
        '
        'LabelControl273
        '
        Me.LabelControl273.ControlGroupController = Nothing
        Me.LabelControl273.DefaultValue = ":"
        Me.LabelControl273.Location = New System.Drawing.Point(170, 1)
        Me.LabelControl273.Name = "LabelControl273"
        Me.LabelControl273.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl273.StyleController = Me.ScStandaardTekst
        Me.LabelControl273.TabIndex = 6
        Me.LabelControl273.Text = ":"
        '
        'LabelControl274
        '
        Me.LabelControl274.ControlGroupController = Nothing
        Me.LabelControl274.DefaultValue = "Straat, Nr + toevoeging"
        Me.LabelControl274.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl274.Name = "LabelControl274"
        Me.LabelControl274.Size = New System.Drawing.Size(134, 22)
        Me.LabelControl274.StyleController = Me.ScStandaardTekst
        Me.LabelControl274.TabIndex = 29
        Me.LabelControl274.Text = "Straat, Nr + toevoeging"
        '
        'LabelControl275
        '
        Me.LabelControl275.ControlGroupController = Nothing
        Me.LabelControl275.DefaultValue = "Postcode, Plaats, Landcode"
        Me.LabelControl275.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl275.Name = "LabelControl275"
        Me.LabelControl275.Size = New System.Drawing.Size(155, 22)
        Me.LabelControl275.StyleController = Me.ScStandaardTekst
        Me.LabelControl275.TabIndex = 30
        Me.LabelControl275.Text = "Postcode, Plaats, Landcode"
        '
        'LabelControl276
        '
        Me.LabelControl276.ControlGroupController = Nothing
        Me.LabelControl276.DefaultValue = ":"
        Me.LabelControl276.Location = New System.Drawing.Point(170, 25)
        Me.LabelControl276.Name = "LabelControl276"
        Me.LabelControl276.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl276.StyleController = Me.ScStandaardTekst
        Me.LabelControl276.TabIndex = 34
        Me.LabelControl276.Text = ":"
        '
        'APKWijzigKM_Huisnummer
        '
        Me.APKWijzigKM_Huisnummer.AllowMouseWheel = True
        Me.APKWijzigKM_Huisnummer.BindingField = Nothing
        Me.APKWijzigKM_Huisnummer.BindingSource = Nothing
        Me.APKWijzigKM_Huisnummer.ConstantsColumn = ""
        Me.APKWijzigKM_Huisnummer.ConstantsController = Nothing
        Me.APKWijzigKM_Huisnummer.ConstantsTable = ""
        Me.APKWijzigKM_Huisnummer.ControlGroupController = Nothing
        Me.APKWijzigKM_Huisnummer.DefaultTabStop = False
        Me.APKWijzigKM_Huisnummer.DefaultValue = Nothing
        Me.APKWijzigKM_Huisnummer.DisplayFormat = EcGlobals.EcDisplayFormat.Indien_Numeriek
        Me.APKWijzigKM_Huisnummer.Location = New System.Drawing.Point(443, 1)
        Me.APKWijzigKM_Huisnummer.MaxLength = 5
        Me.APKWijzigKM_Huisnummer.Name = "APKWijzigKM_Huisnummer"
        Me.APKWijzigKM_Huisnummer.Properties.Mask.EditMask = "\d{0,5}"
        Me.APKWijzigKM_Huisnummer.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKWijzigKM_Huisnummer.Properties.MaxLength = 5
        Me.APKWijzigKM_Huisnummer.Size = New System.Drawing.Size(56, 22)
        Me.APKWijzigKM_Huisnummer.TabIndex = 1
        Me.APKWijzigKM_Huisnummer.ToolTip = "Huisnummer"
        '
        'APKWijzigKM_HuisnummerToevoeging
        '
        Me.APKWijzigKM_HuisnummerToevoeging.AllowMouseWheel = True
        Me.APKWijzigKM_HuisnummerToevoeging.BindingField = Nothing
        Me.APKWijzigKM_HuisnummerToevoeging.BindingSource = Nothing
        Me.APKWijzigKM_HuisnummerToevoeging.ConstantsColumn = ""
        Me.APKWijzigKM_HuisnummerToevoeging.ConstantsController = Nothing
        Me.APKWijzigKM_HuisnummerToevoeging.ConstantsTable = ""
        Me.APKWijzigKM_HuisnummerToevoeging.ControlGroupController = Nothing
        Me.APKWijzigKM_HuisnummerToevoeging.DefaultTabStop = False
        Me.APKWijzigKM_HuisnummerToevoeging.DefaultValue = Nothing
    End Sub

End Class

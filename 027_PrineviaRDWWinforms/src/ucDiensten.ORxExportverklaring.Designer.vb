Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        '
        'gcORxEKenteken
        '
        Me.gcORxEKenteken.Name = "gcORxEKenteken"
        Me.gcORxEKenteken.Size = New System.Drawing.Size(828, 276)
        Me.gcORxEKenteken.TabIndex = 0
        Me.gcORxEKenteken.TabStop = False
        Me.gcORxEKenteken.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView27, Me.GridView28})
        '
        'GridView27
        '
        Me.GridView27.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView27.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView27.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView27.Appearance.Empty.Options.UseBackColor = True
        Me.GridView27.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView27.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView27.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView27.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView27.GridControl = Me.gcORxEKenteken
        Me.GridView27.Name = "GridView27"
        Me.GridView27.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView27.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView27.OptionsBehavior.Editable = False
        Me.GridView27.OptionsCustomization.AllowFilter = False
        Me.GridView27.OptionsCustomization.AllowGroup = False
        Me.GridView27.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView27.OptionsMenu.EnableColumnMenu = False
        Me.GridView27.OptionsMenu.EnableFooterMenu = False
        Me.GridView27.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView27.OptionsNavigation.UseTabKey = False
        Me.GridView27.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView27.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView27.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView27.OptionsView.ShowColumnHeaders = False
        Me.GridView27.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView27.OptionsView.ShowGroupPanel = False
        Me.GridView27.OptionsView.ShowIndicator = False
        '
        'GridView28
        '
        Me.GridView28.GridControl = Me.gcORxEKenteken
        Me.GridView28.Name = "GridView28"
        '
        'tpORxEVerklaring
        '
        Me.tpORxEVerklaring.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxEVerklaring.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxEVerklaring.Controls.Add(Me.TableLayoutPanel36)
        Me.tpORxEVerklaring.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxEVerklaring.Name = "tpORxEVerklaring"
        Me.tpORxEVerklaring.Size = New System.Drawing.Size(832, 643)
        Me.tpORxEVerklaring.Text = "ORx Verkl"
        '
        'TableLayoutPanel36
        '
        Me.TableLayoutPanel36.ColumnCount = 1
        Me.TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel36.ControlGroupController = Nothing
        Me.TableLayoutPanel36.Controls.Add(Me.GroupControl36, 0, 1)
        Me.TableLayoutPanel36.Controls.Add(Me.GroupControl37, 0, 0)
        Me.TableLayoutPanel36.Controls.Add(Me.GroupControl38, 0, 2)
        Me.TableLayoutPanel36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel36.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel36.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel36.Name = "TableLayoutPanel36"
        Me.TableLayoutPanel36.RowCount = 3
        Me.TableLayoutPanel36.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel36.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel36.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel36.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel36.TabIndex = 3
        '
        'GroupControl36
        '
        Me.GroupControl36.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl36.AppearanceCaption.Options.UseFont = True
        Me.GroupControl36.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl36.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl36.ControlGroupController = Nothing
        Me.GroupControl36.Controls.Add(Me.TableLayoutPanel37)
        Me.GroupControl36.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl36.Location = New System.Drawing.Point(0, 124)
        Me.GroupControl36.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.GroupControl36.Name = "GroupControl36"
        Me.GroupControl36.Size = New System.Drawing.Size(832, 216)
        Me.GroupControl36.TabIndex = 1
        Me.GroupControl36.Text = "Gegevens koper/exporteur"
        '
        'TableLayoutPanel37
        '
        Me.TableLayoutPanel37.ColumnCount = 6
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 187.0!))
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel37.ControlGroupController = Nothing
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_LegitimatieDatum, 2, 4)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Legitimatienr, 2, 2)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_VoornaamExporteur, 2, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl144, 1, 6)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl145, 0, 6)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl146, 0, 7)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl147, 1, 7)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Huisnummer, 4, 6)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_HuisnummerToevoeging, 5, 6)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Straat, 2, 6)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Postcode, 2, 7)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Plaats, 3, 7)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl152, 0, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl153, 1, 0)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl154, 0, 2)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl155, 1, 2)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Legitimatiesoort, 4, 2)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Landcode, 4, 7)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl198, 0, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl199, 1, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_TussenvoegselsExporteur, 2, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_AchternaamExporteur, 3, 1)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl200, 0, 3)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl201, 1, 3)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_LegitimatieLand, 4, 3)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_LegitimatiePlaats, 2, 3)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl202, 1, 5)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl203, 0, 5)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_GeboorteDatum, 2, 5)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl204, 0, 4)
        Me.TableLayoutPanel37.Controls.Add(Me.LabelControl205, 1, 4)
        Me.TableLayoutPanel37.Controls.Add(Me.ORxEVerklaring_Verwerk, 5, 7)
        Me.TableLayoutPanel37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel37.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel37.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel37.Name = "TableLayoutPanel37"
        Me.TableLayoutPanel37.RowCount = 8
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel37.Size = New System.Drawing.Size(828, 193)
        Me.TableLayoutPanel37.TabIndex = 3
        '
        'ORxEVerklaring_LegitimatieDatum
        '
        Me.ORxEVerklaring_LegitimatieDatum.AllowMouseWheel = True
        Me.TableLayoutPanel37.SetColumnSpan(Me.ORxEVerklaring_LegitimatieDatum, 2)
        Me.ORxEVerklaring_LegitimatieDatum.ConstantsColumn = Nothing
        Me.ORxEVerklaring_LegitimatieDatum.ConstantsController = Nothing
        Me.ORxEVerklaring_LegitimatieDatum.ConstantsTable = Nothing
        Me.ORxEVerklaring_LegitimatieDatum.ControlGroupController = Nothing
        Me.ORxEVerklaring_LegitimatieDatum.DateTimeNullable = Nothing
        Me.ORxEVerklaring_LegitimatieDatum.DefaultValue = Nothing
        Me.ORxEVerklaring_LegitimatieDatum.EditValue = Nothing
        Me.ORxEVerklaring_LegitimatieDatum.Location = New System.Drawing.Point(194, 97)
        Me.ORxEVerklaring_LegitimatieDatum.Name = "ORxEVerklaring_LegitimatieDatum"
        Me.ORxEVerklaring_LegitimatieDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.ORxEVerklaring_LegitimatieDatum.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ORxEVerklaring_LegitimatieDatum.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.ORxEVerklaring_LegitimatieDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.ORxEVerklaring_LegitimatieDatum.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_LegitimatieDatum.TabIndex = 7
        '
        'ORxEVerklaring_Legitimatienr
        '
        Me.ORxEVerklaring_Legitimatienr.AllowMouseWheel = True
        Me.ORxEVerklaring_Legitimatienr.BindingField = Nothing
        Me.ORxEVerklaring_Legitimatienr.BindingSource = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.ORxEVerklaring_Legitimatienr, 2)
        Me.ORxEVerklaring_Legitimatienr.ConstantsColumn = ""
        Me.ORxEVerklaring_Legitimatienr.ConstantsController = Nothing
        Me.ORxEVerklaring_Legitimatienr.ConstantsTable = ""
        Me.ORxEVerklaring_Legitimatienr.ControlGroupController = Nothing
        Me.ORxEVerklaring_Legitimatienr.DefaultTabStop = False
        Me.ORxEVerklaring_Legitimatienr.DefaultValue = Nothing
        Me.ORxEVerklaring_Legitimatienr.Location = New System.Drawing.Point(194, 49)
        Me.ORxEVerklaring_Legitimatienr.Name = "ORxEVerklaring_Legitimatienr"
        Me.ORxEVerklaring_Legitimatienr.Size = New System.Drawing.Size(254, 22)
        Me.ORxEVerklaring_Legitimatienr.TabIndex = 3
        Me.ORxEVerklaring_Legitimatienr.ToolTip = "Legitimatienummer"
        '
        'ORxEVerklaring_VoornaamExporteur
        '
        Me.ORxEVerklaring_VoornaamExporteur.AllowMouseWheel = True
        Me.ORxEVerklaring_VoornaamExporteur.BindingField = Nothing
        Me.ORxEVerklaring_VoornaamExporteur.BindingSource = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.ORxEVerklaring_VoornaamExporteur, 2)
        Me.ORxEVerklaring_VoornaamExporteur.ConstantsColumn = ""
        Me.ORxEVerklaring_VoornaamExporteur.ConstantsController = Nothing
        Me.ORxEVerklaring_VoornaamExporteur.ConstantsTable = ""
        Me.ORxEVerklaring_VoornaamExporteur.ControlGroupController = Nothing
        Me.ORxEVerklaring_VoornaamExporteur.DefaultTabStop = False
        Me.ORxEVerklaring_VoornaamExporteur.DefaultValue = Nothing
        Me.ORxEVerklaring_VoornaamExporteur.Location = New System.Drawing.Point(194, 1)
        Me.ORxEVerklaring_VoornaamExporteur.Name = "ORxEVerklaring_VoornaamExporteur"
        Me.ORxEVerklaring_VoornaamExporteur.Size = New System.Drawing.Size(254, 22)
        Me.ORxEVerklaring_VoornaamExporteur.TabIndex = 0
        Me.ORxEVerklaring_VoornaamExporteur.ToolTip = "Voornaam exporteur"
        '
        'LabelControl144
        '
        Me.LabelControl144.ControlGroupController = Nothing
        Me.LabelControl144.DefaultValue = ":"
        Me.LabelControl144.Location = New System.Drawing.Point(183, 145)
        Me.LabelControl144.Name = "LabelControl144"
        Me.LabelControl144.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl144.TabIndex = 6
        Me.LabelControl144.Text = ":"
        '
        'LabelControl145
        '
        Me.LabelControl145.ControlGroupController = Nothing
        Me.LabelControl145.DefaultValue = "Straat, Nr + toevoeging"
        Me.LabelControl145.Location = New System.Drawing.Point(3, 145)
        Me.LabelControl145.Name = "LabelControl145"
        Me.LabelControl145.Size = New System.Drawing.Size(134, 22)
        Me.LabelControl145.TabIndex = 29
        Me.LabelControl145.Text = "Straat, Nr + toevoeging"
        '
        'LabelControl146
        '
        Me.LabelControl146.ControlGroupController = Nothing
        Me.LabelControl146.DefaultValue = "Postcode, Plaats, Landcode"
        Me.LabelControl146.Location = New System.Drawing.Point(3, 169)
        Me.LabelControl146.Name = "LabelControl146"
        Me.LabelControl146.Size = New System.Drawing.Size(155, 22)
        Me.LabelControl146.TabIndex = 30
        Me.LabelControl146.Text = "Postcode, Plaats, Landcode"
        '
        'LabelControl147
        '
        Me.LabelControl147.ControlGroupController = Nothing
        Me.LabelControl147.DefaultValue = ":"
        Me.LabelControl147.Location = New System.Drawing.Point(183, 169)
        Me.LabelControl147.Name = "LabelControl147"
        Me.LabelControl147.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl147.TabIndex = 34
        Me.LabelControl147.Text = ":"
        '
        'ORxEVerklaring_Huisnummer
        '
        Me.ORxEVerklaring_Huisnummer.AllowMouseWheel = True
        Me.ORxEVerklaring_Huisnummer.BindingField = Nothing
        Me.ORxEVerklaring_Huisnummer.BindingSource = Nothing
        Me.ORxEVerklaring_Huisnummer.ConstantsColumn = ""
        Me.ORxEVerklaring_Huisnummer.ConstantsController = Nothing
        Me.ORxEVerklaring_Huisnummer.ConstantsTable = ""
        Me.ORxEVerklaring_Huisnummer.ControlGroupController = Nothing
        Me.ORxEVerklaring_Huisnummer.DefaultTabStop = False
        Me.ORxEVerklaring_Huisnummer.DefaultValue = Nothing
        Me.ORxEVerklaring_Huisnummer.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.IntegerOnly
        Me.ORxEVerklaring_Huisnummer.Location = New System.Drawing.Point(456, 145)
        Me.ORxEVerklaring_Huisnummer.MaxLength = 5
        Me.ORxEVerklaring_Huisnummer.Name = "ORxEVerklaring_Huisnummer"
        Me.ORxEVerklaring_Huisnummer.Properties.Mask.EditMask = "\d{0,5}"
        Me.ORxEVerklaring_Huisnummer.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxEVerklaring_Huisnummer.Properties.MaxLength = 5
        Me.ORxEVerklaring_Huisnummer.Size = New System.Drawing.Size(68, 22)
        Me.ORxEVerklaring_Huisnummer.TabIndex = 10
        Me.ORxEVerklaring_Huisnummer.ToolTip = "Huisnummer"
        '
        'ORxEVerklaring_HuisnummerToevoeging
        '
        Me.ORxEVerklaring_HuisnummerToevoeging.AllowMouseWheel = True
        Me.ORxEVerklaring_HuisnummerToevoeging.BindingField = Nothing
        Me.ORxEVerklaring_HuisnummerToevoeging.BindingSource = Nothing
        Me.ORxEVerklaring_HuisnummerToevoeging.ConstantsColumn = ""
        Me.ORxEVerklaring_HuisnummerToevoeging.ConstantsController = Nothing
        Me.ORxEVerklaring_HuisnummerToevoeging.ConstantsTable = ""
        Me.ORxEVerklaring_HuisnummerToevoeging.ControlGroupController = Nothing
        Me.ORxEVerklaring_HuisnummerToevoeging.DefaultTabStop = False
        Me.ORxEVerklaring_HuisnummerToevoeging.DefaultValue = Nothing
        Me.ORxEVerklaring_HuisnummerToevoeging.Location = New System.Drawing.Point(530, 145)
        Me.ORxEVerklaring_HuisnummerToevoeging.Name = "ORxEVerklaring_HuisnummerToevoeging"
        Me.ORxEVerklaring_HuisnummerToevoeging.Size = New System.Drawing.Size(68, 22)
        Me.ORxEVerklaring_HuisnummerToevoeging.TabIndex = 11
        Me.ORxEVerklaring_HuisnummerToevoeging.ToolTip = "Huisnummer toevoeging (bv zwart)"
        '
        'ORxEVerklaring_Straat
        '
        Me.ORxEVerklaring_Straat.AllowMouseWheel = True
        Me.ORxEVerklaring_Straat.BindingField = Nothing
        Me.ORxEVerklaring_Straat.BindingSource = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.ORxEVerklaring_Straat, 2)
        Me.ORxEVerklaring_Straat.ConstantsColumn = ""
        Me.ORxEVerklaring_Straat.ConstantsController = Nothing
        Me.ORxEVerklaring_Straat.ConstantsTable = ""
        Me.ORxEVerklaring_Straat.ControlGroupController = Nothing
        Me.ORxEVerklaring_Straat.DefaultTabStop = False
        Me.ORxEVerklaring_Straat.DefaultValue = Nothing
        Me.ORxEVerklaring_Straat.Location = New System.Drawing.Point(194, 145)
        Me.ORxEVerklaring_Straat.Name = "ORxEVerklaring_Straat"
        Me.ORxEVerklaring_Straat.Size = New System.Drawing.Size(254, 22)
        Me.ORxEVerklaring_Straat.TabIndex = 9
        Me.ORxEVerklaring_Straat.ToolTip = "Straat"
        '
        'ORxEVerklaring_Postcode
        '
        Me.ORxEVerklaring_Postcode.AllowMouseWheel = True
        Me.ORxEVerklaring_Postcode.BindingField = Nothing
        Me.ORxEVerklaring_Postcode.BindingSource = Nothing
        Me.ORxEVerklaring_Postcode.ConstantsColumn = ""
        Me.ORxEVerklaring_Postcode.ConstantsController = Nothing
        Me.ORxEVerklaring_Postcode.ConstantsTable = ""
        Me.ORxEVerklaring_Postcode.ControlGroupController = Nothing
        Me.ORxEVerklaring_Postcode.DefaultTabStop = False
        Me.ORxEVerklaring_Postcode.DefaultValue = Nothing
        Me.ORxEVerklaring_Postcode.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.String_Postalcode
        Me.ORxEVerklaring_Postcode.Location = New System.Drawing.Point(194, 169)
        Me.ORxEVerklaring_Postcode.MaxLength = 6
        Me.ORxEVerklaring_Postcode.Name = "ORxEVerklaring_Postcode"
        Me.ORxEVerklaring_Postcode.Properties.DisplayFormat.FormatString = "[0-9]{4} [A-Z]{2}"
        Me.ORxEVerklaring_Postcode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ORxEVerklaring_Postcode.Properties.Mask.EditMask = "[0-9]{4}[A-Z]{2}"
        Me.ORxEVerklaring_Postcode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxEVerklaring_Postcode.Properties.MaxLength = 6
        Me.ORxEVerklaring_Postcode.Size = New System.Drawing.Size(68, 22)
        Me.ORxEVerklaring_Postcode.TabIndex = 12
        Me.ORxEVerklaring_Postcode.ToolTip = "Postcode (1234AB)"
        '
        'ORxEVerklaring_Plaats
        '
        Me.ORxEVerklaring_Plaats.AllowMouseWheel = True
        Me.ORxEVerklaring_Plaats.BindingField = Nothing
        Me.ORxEVerklaring_Plaats.BindingSource = Nothing
        Me.ORxEVerklaring_Plaats.ConstantsColumn = ""
        Me.ORxEVerklaring_Plaats.ConstantsController = Nothing
        Me.ORxEVerklaring_Plaats.ConstantsTable = ""
        Me.ORxEVerklaring_Plaats.ControlGroupController = Nothing
        Me.ORxEVerklaring_Plaats.DefaultTabStop = False
        Me.ORxEVerklaring_Plaats.DefaultValue = Nothing
        Me.ORxEVerklaring_Plaats.Location = New System.Drawing.Point(269, 169)
        Me.ORxEVerklaring_Plaats.Name = "ORxEVerklaring_Plaats"
        Me.ORxEVerklaring_Plaats.Size = New System.Drawing.Size(180, 22)
        Me.ORxEVerklaring_Plaats.TabIndex = 13
        Me.ORxEVerklaring_Plaats.ToolTip = "Plaats"
        '
        'LabelControl152
        '
        Me.LabelControl152.ControlGroupController = Nothing
        Me.LabelControl152.DefaultValue = "Voornaam"
        Me.LabelControl152.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl152.Name = "LabelControl152"
        Me.LabelControl152.Size = New System.Drawing.Size(59, 22)
        Me.LabelControl152.TabIndex = 38
        Me.LabelControl152.Text = "Voornaam"
        '
        'LabelControl153
        '
        Me.LabelControl153.ControlGroupController = Nothing
        Me.LabelControl153.DefaultValue = ":"
        Me.LabelControl153.Location = New System.Drawing.Point(183, 1)
        Me.LabelControl153.Name = "LabelControl153"
        Me.LabelControl153.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl153.TabIndex = 39
        Me.LabelControl153.Text = ":"
        '
        'LabelControl154
        '
        Me.LabelControl154.ControlGroupController = Nothing
        Me.LabelControl154.DefaultValue = "Legitimatienr, soort"
        Me.LabelControl154.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl154.Name = "LabelControl154"
        Me.LabelControl154.Size = New System.Drawing.Size(111, 22)
        Me.LabelControl154.TabIndex = 40
        Me.LabelControl154.Text = "Legitimatienr, soort"
        '
        'LabelControl155
        '
        Me.LabelControl155.ControlGroupController = Nothing
        Me.LabelControl155.DefaultValue = ":"
        Me.LabelControl155.Location = New System.Drawing.Point(183, 49)
        Me.LabelControl155.Name = "LabelControl155"
        Me.LabelControl155.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl155.TabIndex = 41
        Me.LabelControl155.Text = ":"
        '
        'ORxEVerklaring_Legitimatiesoort
        '
        Me.ORxEVerklaring_Legitimatiesoort.BindingField = Nothing
        Me.ORxEVerklaring_Legitimatiesoort.BindingSource = Nothing
        Me.ORxEVerklaring_Legitimatiesoort.ConstantsColumn = ""
        Me.ORxEVerklaring_Legitimatiesoort.ConstantsController = Nothing
        Me.ORxEVerklaring_Legitimatiesoort.ConstantsTable = ""
        Me.ORxEVerklaring_Legitimatiesoort.ControlGroupController = Nothing
        Me.ORxEVerklaring_Legitimatiesoort.DefaultValue = Nothing
        Me.ORxEVerklaring_Legitimatiesoort.DropDownLinkConnectionString = ""
        Me.ORxEVerklaring_Legitimatiesoort.DropDownLinkDataSource = Nothing
        Me.ORxEVerklaring_Legitimatiesoort.DropDownLinkKeyField = ""
        Me.ORxEVerklaring_Legitimatiesoort.DropDownLinkTable = ""
        Me.ORxEVerklaring_Legitimatiesoort.DropDownLinkValueField = ""
        Me.ORxEVerklaring_Legitimatiesoort.Location = New System.Drawing.Point(456, 49)
        Me.ORxEVerklaring_Legitimatiesoort.Name = "ORxEVerklaring_Legitimatiesoort"
        Me.ORxEVerklaring_Legitimatiesoort.Properties.AllowFocused = False
        Me.ORxEVerklaring_Legitimatiesoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.ORxEVerklaring_Legitimatiesoort.Properties.DropDownRows = 1
        Me.ORxEVerklaring_Legitimatiesoort.Properties.NullText = "[Maak een keuze...]"
        Me.ORxEVerklaring_Legitimatiesoort.Properties.ShowFooter = False
        Me.ORxEVerklaring_Legitimatiesoort.Properties.ShowHeader = False
        Me.ORxEVerklaring_Legitimatiesoort.Size = New System.Drawing.Size(68, 22)
        Me.ORxEVerklaring_Legitimatiesoort.TabIndex = 4
        Me.ORxEVerklaring_Legitimatiesoort.ToolTip = "Soort legitimatie"
        '
        'ORxEVerklaring_Landcode
        '
        Me.ORxEVerklaring_Landcode.BindingField = Nothing
        Me.ORxEVerklaring_Landcode.BindingSource = Nothing
        Me.ORxEVerklaring_Landcode.ConstantsColumn = ""
        Me.ORxEVerklaring_Landcode.ConstantsController = Nothing
        Me.ORxEVerklaring_Landcode.ConstantsTable = ""
        Me.ORxEVerklaring_Landcode.ControlGroupController = Nothing
        Me.ORxEVerklaring_Landcode.DefaultValue = Nothing
        Me.ORxEVerklaring_Landcode.DropDownLinkConnectionString = ""
        Me.ORxEVerklaring_Landcode.DropDownLinkDataSource = Nothing
        Me.ORxEVerklaring_Landcode.DropDownLinkKeyField = ""
        Me.ORxEVerklaring_Landcode.DropDownLinkTable = ""
        Me.ORxEVerklaring_Landcode.DropDownLinkValueField = ""
        Me.ORxEVerklaring_Landcode.Location = New System.Drawing.Point(456, 169)
        Me.ORxEVerklaring_Landcode.Name = "ORxEVerklaring_Landcode"
        Me.ORxEVerklaring_Landcode.Properties.AllowFocused = False
        Me.ORxEVerklaring_Landcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.ORxEVerklaring_Landcode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Code")})
        Me.ORxEVerklaring_Landcode.Properties.DisplayMember = "Value"
        Me.ORxEVerklaring_Landcode.Properties.DropDownRows = 8
        Me.ORxEVerklaring_Landcode.Properties.NullText = "[Maak een keuze...]"
        Me.ORxEVerklaring_Landcode.Properties.ShowFooter = False
        Me.ORxEVerklaring_Landcode.Properties.ValueMember = "Value"
        Me.ORxEVerklaring_Landcode.Size = New System.Drawing.Size(68, 22)
        Me.ORxEVerklaring_Landcode.TabIndex = 14
        Me.ORxEVerklaring_Landcode.ToolTip = "Landcode"
        '
        'LabelControl198
        '
        Me.LabelControl198.ControlGroupController = Nothing
        Me.LabelControl198.DefaultValue = "Tussenvoegsel, achternaam"
        Me.LabelControl198.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl198.Name = "LabelControl198"
        Me.LabelControl198.Size = New System.Drawing.Size(160, 22)
        Me.LabelControl198.TabIndex = 42
        Me.LabelControl198.Text = "Tussenvoegsel, achternaam"
        '
        'LabelControl199
        '
        Me.LabelControl199.ControlGroupController = Nothing
        Me.LabelControl199.DefaultValue = ":"
        Me.LabelControl199.Location = New System.Drawing.Point(183, 25)
        Me.LabelControl199.Name = "LabelControl199"
        Me.LabelControl199.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl199.TabIndex = 1
        Me.LabelControl199.Text = ":"
        '
        'ORxEVerklaring_TussenvoegselsExporteur
        '
        Me.ORxEVerklaring_TussenvoegselsExporteur.AllowMouseWheel = True
        Me.ORxEVerklaring_TussenvoegselsExporteur.BindingField = Nothing
        Me.ORxEVerklaring_TussenvoegselsExporteur.BindingSource = Nothing
        Me.ORxEVerklaring_TussenvoegselsExporteur.ConstantsColumn = ""
        Me.ORxEVerklaring_TussenvoegselsExporteur.ConstantsController = Nothing
        Me.ORxEVerklaring_TussenvoegselsExporteur.ConstantsTable = ""
        Me.ORxEVerklaring_TussenvoegselsExporteur.ControlGroupController = Nothing
        Me.ORxEVerklaring_TussenvoegselsExporteur.DefaultTabStop = False
        Me.ORxEVerklaring_TussenvoegselsExporteur.DefaultValue = Nothing
        Me.ORxEVerklaring_TussenvoegselsExporteur.Location = New System.Drawing.Point(194, 25)
        Me.ORxEVerklaring_TussenvoegselsExporteur.Name = "ORxEVerklaring_TussenvoegselsExporteur"
        Me.ORxEVerklaring_TussenvoegselsExporteur.Size = New System.Drawing.Size(68, 22)
        Me.ORxEVerklaring_TussenvoegselsExporteur.TabIndex = 1
        Me.ORxEVerklaring_TussenvoegselsExporteur.ToolTip = "Tussenvoegsels exporteur"
        '
        'ORxEVerklaring_AchternaamExporteur
        '
        Me.ORxEVerklaring_AchternaamExporteur.AllowMouseWheel = True
        Me.ORxEVerklaring_AchternaamExporteur.BindingField = Nothing
        Me.ORxEVerklaring_AchternaamExporteur.BindingSource = Nothing
        Me.ORxEVerklaring_AchternaamExporteur.ConstantsColumn = ""
        Me.ORxEVerklaring_AchternaamExporteur.ConstantsController = Nothing
        Me.ORxEVerklaring_AchternaamExporteur.ConstantsTable = ""
        Me.ORxEVerklaring_AchternaamExporteur.ControlGroupController = Nothing
        Me.ORxEVerklaring_AchternaamExporteur.DefaultTabStop = False
        Me.ORxEVerklaring_AchternaamExporteur.DefaultValue = Nothing
        Me.ORxEVerklaring_AchternaamExporteur.Location = New System.Drawing.Point(269, 25)
        Me.ORxEVerklaring_AchternaamExporteur.Name = "ORxEVerklaring_AchternaamExporteur"
        Me.ORxEVerklaring_AchternaamExporteur.Size = New System.Drawing.Size(180, 22)
        Me.ORxEVerklaring_AchternaamExporteur.TabIndex = 2
        Me.ORxEVerklaring_AchternaamExporteur.ToolTip = "Achternaam exporteur"
        '
        'LabelControl200
        '
        Me.LabelControl200.ControlGroupController = Nothing
        Me.LabelControl200.DefaultValue = "Legitimatie plaats, landcode"
        Me.LabelControl200.Location = New System.Drawing.Point(3, 73)
        Me.LabelControl200.Name = "LabelControl200"
        Me.LabelControl200.Size = New System.Drawing.Size(159, 22)
        Me.LabelControl200.TabIndex = 46
        Me.LabelControl200.Text = "Legitimatie plaats, landcode"
        '
        'LabelControl201
        '
        Me.LabelControl201.ControlGroupController = Nothing
        Me.LabelControl201.DefaultValue = ":"
        Me.LabelControl201.Location = New System.Drawing.Point(183, 73)
        Me.LabelControl201.Name = "LabelControl201"
        Me.LabelControl201.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl201.TabIndex = 47
        Me.LabelControl201.Text = ":"
        '
        'ORxEVerklaring_LegitimatieLand
        '
        Me.ORxEVerklaring_LegitimatieLand.BindingField = Nothing
        Me.ORxEVerklaring_LegitimatieLand.BindingSource = Nothing
        Me.ORxEVerklaring_LegitimatieLand.ConstantsColumn = ""
        Me.ORxEVerklaring_LegitimatieLand.ConstantsController = Nothing
        Me.ORxEVerklaring_LegitimatieLand.ConstantsTable = ""
        Me.ORxEVerklaring_LegitimatieLand.ControlGroupController = Nothing
        Me.ORxEVerklaring_LegitimatieLand.DefaultValue = Nothing
        Me.ORxEVerklaring_LegitimatieLand.DropDownLinkConnectionString = ""
        Me.ORxEVerklaring_LegitimatieLand.DropDownLinkDataSource = Nothing
        Me.ORxEVerklaring_LegitimatieLand.DropDownLinkKeyField = ""
        Me.ORxEVerklaring_LegitimatieLand.DropDownLinkTable = ""
        Me.ORxEVerklaring_LegitimatieLand.DropDownLinkValueField = ""
        Me.ORxEVerklaring_LegitimatieLand.Location = New System.Drawing.Point(456, 73)
        Me.ORxEVerklaring_LegitimatieLand.Name = "ORxEVerklaring_LegitimatieLand"
        Me.ORxEVerklaring_LegitimatieLand.Properties.AllowFocused = False
        Me.ORxEVerklaring_LegitimatieLand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.ORxEVerklaring_LegitimatieLand.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Code")})
        Me.ORxEVerklaring_LegitimatieLand.Properties.DisplayMember = "Value"
        Me.ORxEVerklaring_LegitimatieLand.Properties.DropDownRows = 8
        Me.ORxEVerklaring_LegitimatieLand.Properties.NullText = "[Maak een keuze...]"
        Me.ORxEVerklaring_LegitimatieLand.Properties.ShowFooter = False
        Me.ORxEVerklaring_LegitimatieLand.Properties.ValueMember = "Value"
        Me.ORxEVerklaring_LegitimatieLand.Size = New System.Drawing.Size(68, 22)
        Me.ORxEVerklaring_LegitimatieLand.TabIndex = 6
        Me.ORxEVerklaring_LegitimatieLand.ToolTip = "Afgifte land legitimatie"
        '
        'ORxEVerklaring_LegitimatiePlaats
        '
        Me.ORxEVerklaring_LegitimatiePlaats.AllowMouseWheel = True
        Me.ORxEVerklaring_LegitimatiePlaats.BindingField = Nothing
        Me.ORxEVerklaring_LegitimatiePlaats.BindingSource = Nothing
        Me.TableLayoutPanel37.SetColumnSpan(Me.ORxEVerklaring_LegitimatiePlaats, 2)
        Me.ORxEVerklaring_LegitimatiePlaats.ConstantsColumn = ""
        Me.ORxEVerklaring_LegitimatiePlaats.ConstantsController = Nothing
        Me.ORxEVerklaring_LegitimatiePlaats.ConstantsTable = ""
        Me.ORxEVerklaring_LegitimatiePlaats.ControlGroupController = Nothing
        Me.ORxEVerklaring_LegitimatiePlaats.DefaultTabStop = False
        Me.ORxEVerklaring_LegitimatiePlaats.DefaultValue = Nothing
        Me.ORxEVerklaring_LegitimatiePlaats.Location = New System.Drawing.Point(194, 73)
        Me.ORxEVerklaring_LegitimatiePlaats.Name = "ORxEVerklaring_LegitimatiePlaats"
        Me.ORxEVerklaring_LegitimatiePlaats.Size = New System.Drawing.Size(254, 22)
        Me.ORxEVerklaring_LegitimatiePlaats.TabIndex = 5
        Me.ORxEVerklaring_LegitimatiePlaats.ToolTip = "Afgifte plaats legitimatie"
        '
        'LabelControl202
        '
        Me.LabelControl202.ControlGroupController = Nothing
        Me.LabelControl202.DefaultValue = ":"
        Me.LabelControl202.Location = New System.Drawing.Point(183, 121)
        Me.LabelControl202.Name = "LabelControl202"
        Me.LabelControl202.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl202.TabIndex = 50
        Me.LabelControl202.Text = ":"
        '
        'LabelControl203
        '
        Me.LabelControl203.ControlGroupController = Nothing
        Me.LabelControl203.DefaultValue = "Geboortedatum"
        Me.LabelControl203.Location = New System.Drawing.Point(3, 121)
        Me.LabelControl203.Name = "LabelControl203"
        Me.LabelControl203.Size = New System.Drawing.Size(88, 22)
        Me.LabelControl203.TabIndex = 51
        Me.LabelControl203.Text = "Geboortedatum"
        '
        'ORxEVerklaring_GeboorteDatum
        '
        Me.ORxEVerklaring_GeboorteDatum.AllowMouseWheel = True
        Me.TableLayoutPanel37.SetColumnSpan(Me.ORxEVerklaring_GeboorteDatum, 2)
        Me.ORxEVerklaring_GeboorteDatum.ConstantsColumn = Nothing
        Me.ORxEVerklaring_GeboorteDatum.ConstantsController = Nothing
        Me.ORxEVerklaring_GeboorteDatum.ConstantsTable = Nothing
        Me.ORxEVerklaring_GeboorteDatum.ControlGroupController = Nothing
        Me.ORxEVerklaring_GeboorteDatum.DateTimeNullable = Nothing
        Me.ORxEVerklaring_GeboorteDatum.DefaultValue = Nothing
        Me.ORxEVerklaring_GeboorteDatum.EditValue = Nothing
        Me.ORxEVerklaring_GeboorteDatum.Location = New System.Drawing.Point(194, 121)
        Me.ORxEVerklaring_GeboorteDatum.Name = "ORxEVerklaring_GeboorteDatum"
        Me.ORxEVerklaring_GeboorteDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.ORxEVerklaring_GeboorteDatum.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ORxEVerklaring_GeboorteDatum.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.ORxEVerklaring_GeboorteDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.ORxEVerklaring_GeboorteDatum.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_GeboorteDatum.TabIndex = 8
        '
        'LabelControl204
        '
        Me.LabelControl204.ControlGroupController = Nothing
        Me.LabelControl204.DefaultValue = "Legitimatie datum"
        Me.LabelControl204.Location = New System.Drawing.Point(3, 97)
        Me.LabelControl204.Name = "LabelControl204"
        Me.LabelControl204.Size = New System.Drawing.Size(102, 22)
        Me.LabelControl204.TabIndex = 53
        Me.LabelControl204.Text = "Legitimatie datum"
        '
        'LabelControl205
        '
        Me.LabelControl205.ControlGroupController = Nothing
        Me.LabelControl205.DefaultValue = ":"
        Me.LabelControl205.Location = New System.Drawing.Point(183, 97)
        Me.LabelControl205.Name = "LabelControl205"
        Me.LabelControl205.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl205.TabIndex = 54
        Me.LabelControl205.Text = ":"
        '
        'ORxEVerklaring_Verwerk
        '
        Me.ORxEVerklaring_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxEVerklaring_Verwerk.ControlGroupController = Nothing
        Me.ORxEVerklaring_Verwerk.Location = New System.Drawing.Point(731, 169)
        Me.ORxEVerklaring_Verwerk.Name = "ORxEVerklaring_Verwerk"
        Me.ORxEVerklaring_Verwerk.Size = New System.Drawing.Size(94, 22)
        Me.ORxEVerklaring_Verwerk.TabIndex = 17
        Me.ORxEVerklaring_Verwerk.Text = "Aanvragen"
        Me.ORxEVerklaring_Verwerk.Visible = False
        '
        'GroupControl37
        '
        Me.GroupControl37.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl37.AppearanceCaption.Options.UseFont = True
        Me.GroupControl37.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl37.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl37.ControlGroupController = Nothing
        Me.GroupControl37.Controls.Add(Me.TableLayoutPanel38)
        Me.GroupControl37.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl37.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl37.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl37.Name = "GroupControl37"
        Me.GroupControl37.Size = New System.Drawing.Size(832, 120)
        Me.GroupControl37.TabIndex = 0
        Me.GroupControl37.Text = "ORx Exportverklaring aanvragen"
        '
        'TableLayoutPanel38
        '
        Me.TableLayoutPanel38.ColumnCount = 16
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel38.ControlGroupController = Nothing
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl156, 0, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl157, 1, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Kenteken, 2, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl158, 4, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl159, 5, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Meldcode, 6, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Tellerstand_lbl, 0, 3)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl161, 4, 3)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl162, 1, 3)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl163, 5, 3)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Tellerstand, 2, 3)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_TellerSoort, 6, 3)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl164, 8, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Duplicaatcode, 10, 1)
    End Sub

End Class

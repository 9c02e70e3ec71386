Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.  Do not modify it 
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart17()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        '
        'APKWijzigKM_HuisnummerToevoeging
        '
        Me.APKWijzigKM_HuisnummerToevoeging.Location = New System.Drawing.Point(505, 1)
        Me.APKWijzigKM_HuisnummerToevoeging.Name = "APKWijzigKM_HuisnummerToevoeging"
        Me.APKWijzigKM_HuisnummerToevoeging.Size = New System.Drawing.Size(56, 22)
        Me.APKWijzigKM_HuisnummerToevoeging.TabIndex = 2
        Me.APKWijzigKM_HuisnummerToevoeging.ToolTip = "Huisnummer toevoeging (bv zwart)"
        '
        'APKWijzigKM_Postcode
        '
        Me.APKWijzigKM_Postcode.AllowMouseWheel = True
        Me.APKWijzigKM_Postcode.BindingField = Nothing
        Me.APKWijzigKM_Postcode.BindingSource = Nothing
        Me.APKWijzigKM_Postcode.ConstantsColumn = ""
        Me.APKWijzigKM_Postcode.ConstantsController = Nothing
        Me.APKWijzigKM_Postcode.ConstantsTable = ""
        Me.APKWijzigKM_Postcode.ControlGroupController = Nothing
        Me.APKWijzigKM_Postcode.DefaultTabStop = False
        Me.APKWijzigKM_Postcode.DefaultValue = Nothing
        Me.APKWijzigKM_Postcode.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Postcode
        Me.APKWijzigKM_Postcode.Location = New System.Drawing.Point(181, 25)
        Me.APKWijzigKM_Postcode.MaxLength = 6
        Me.APKWijzigKM_Postcode.Name = "APKWijzigKM_Postcode"
        Me.APKWijzigKM_Postcode.Properties.DisplayFormat.FormatString = "[0-9]{4} [A-Z]{2}"
        Me.APKWijzigKM_Postcode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.APKWijzigKM_Postcode.Properties.Mask.EditMask = "[0-9]{4}[A-Z]{2}"
        Me.APKWijzigKM_Postcode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKWijzigKM_Postcode.Properties.MaxLength = 6
        Me.APKWijzigKM_Postcode.Size = New System.Drawing.Size(68, 22)
        Me.APKWijzigKM_Postcode.TabIndex = 3
        Me.APKWijzigKM_Postcode.ToolTip = "Postcode (1234AB)"
        '
        'APKWijzigKM_Straat
        '
        Me.APKWijzigKM_Straat.AllowMouseWheel = True
        Me.APKWijzigKM_Straat.BindingField = Nothing
        Me.APKWijzigKM_Straat.BindingSource = Nothing
        Me.TableLayoutPanel50.SetColumnSpan(Me.APKWijzigKM_Straat, 2)
        Me.APKWijzigKM_Straat.ConstantsColumn = ""
        Me.APKWijzigKM_Straat.ConstantsController = Nothing
        Me.APKWijzigKM_Straat.ConstantsTable = ""
        Me.APKWijzigKM_Straat.ControlGroupController = Nothing
        Me.APKWijzigKM_Straat.DefaultTabStop = False
        Me.APKWijzigKM_Straat.DefaultValue = Nothing
        Me.APKWijzigKM_Straat.Location = New System.Drawing.Point(181, 1)
        Me.APKWijzigKM_Straat.Name = "APKWijzigKM_Straat"
        Me.APKWijzigKM_Straat.Size = New System.Drawing.Size(254, 22)
        Me.APKWijzigKM_Straat.TabIndex = 0
        Me.APKWijzigKM_Straat.ToolTip = "Straat"
        '
        'APKWijzigKM_Plaats
        '
        Me.APKWijzigKM_Plaats.AllowMouseWheel = True
        Me.APKWijzigKM_Plaats.BindingField = Nothing
        Me.APKWijzigKM_Plaats.BindingSource = Nothing
        Me.APKWijzigKM_Plaats.ConstantsColumn = ""
        Me.APKWijzigKM_Plaats.ConstantsController = Nothing
        Me.APKWijzigKM_Plaats.ConstantsTable = ""
        Me.APKWijzigKM_Plaats.ControlGroupController = Nothing
        Me.APKWijzigKM_Plaats.DefaultTabStop = False
        Me.APKWijzigKM_Plaats.DefaultValue = Nothing
        Me.APKWijzigKM_Plaats.Location = New System.Drawing.Point(256, 25)
        Me.APKWijzigKM_Plaats.Name = "APKWijzigKM_Plaats"
        Me.APKWijzigKM_Plaats.Size = New System.Drawing.Size(180, 22)
        Me.APKWijzigKM_Plaats.TabIndex = 4
        Me.APKWijzigKM_Plaats.ToolTip = "Plaats"
        '
        'APKWijzigKM_Landcode
        '
        Me.APKWijzigKM_Landcode.BindingField = Nothing
        Me.APKWijzigKM_Landcode.BindingSource = Nothing
        Me.APKWijzigKM_Landcode.ConstantsColumn = ""
        Me.APKWijzigKM_Landcode.ConstantsController = Nothing
        Me.APKWijzigKM_Landcode.ConstantsTable = ""
        Me.APKWijzigKM_Landcode.ControlGroupController = Nothing
        Me.APKWijzigKM_Landcode.DefaultValue = Nothing
        Me.APKWijzigKM_Landcode.DropDownLinkConnectionString = ""
        Me.APKWijzigKM_Landcode.DropDownLinkDataSource = Nothing
        Me.APKWijzigKM_Landcode.DropDownLinkKeyField = ""
        Me.APKWijzigKM_Landcode.DropDownLinkTable = ""
        Me.APKWijzigKM_Landcode.DropDownLinkValueField = ""
        Me.APKWijzigKM_Landcode.Location = New System.Drawing.Point(443, 25)
        Me.APKWijzigKM_Landcode.Name = "APKWijzigKM_Landcode"
        Me.APKWijzigKM_Landcode.Properties.AllowFocused = False
        Me.APKWijzigKM_Landcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKWijzigKM_Landcode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Code")})
        Me.APKWijzigKM_Landcode.Properties.DisplayMember = "Value"
        Me.APKWijzigKM_Landcode.Properties.DropDownRows = 8
        Me.APKWijzigKM_Landcode.Properties.NullText = "[Maak een keuze...]"
        Me.APKWijzigKM_Landcode.Properties.ShowFooter = False
        Me.APKWijzigKM_Landcode.Properties.ValueMember = "Value"
        Me.APKWijzigKM_Landcode.Size = New System.Drawing.Size(56, 22)
        Me.APKWijzigKM_Landcode.TabIndex = 5
        Me.APKWijzigKM_Landcode.ToolTip = "Landcode"
        '
        'GroupControl9
        '
        Me.GroupControl9.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl9.AppearanceCaption.Options.UseFont = True
        Me.GroupControl9.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl9.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl9.ControlGroupController = Nothing
        Me.GroupControl9.Controls.Add(Me.TableLayoutPanel49)
        Me.GroupControl9.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl9.Location = New System.Drawing.Point(0, 152)
        Me.GroupControl9.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.GroupControl9.Name = "GroupControl9"
        Me.GroupControl9.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl9.TabIndex = 2
        Me.GroupControl9.Text = "Correspondentieadres"
        '
        'TableLayoutPanel49
        '
        Me.TableLayoutPanel49.ColumnCount = 6
        Me.TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 167.0!))
        Me.TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 187.0!))
        Me.TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel49.ControlGroupController = Nothing
        Me.TableLayoutPanel49.Controls.Add(Me.LabelControl148, 1, 0)
        Me.TableLayoutPanel49.Controls.Add(Me.LabelControl149, 0, 0)
        Me.TableLayoutPanel49.Controls.Add(Me.LabelControl150, 0, 1)
        Me.TableLayoutPanel49.Controls.Add(Me.LabelControl151, 1, 1)
        Me.TableLayoutPanel49.Controls.Add(Me.APKWijzigKM_CorHuisnummer, 4, 0)
        Me.TableLayoutPanel49.Controls.Add(Me.APKWijzigKM_CorHuisnummerToevoeging, 5, 0)
        Me.TableLayoutPanel49.Controls.Add(Me.APKWijzigKM_CorStraat, 2, 0)
        Me.TableLayoutPanel49.Controls.Add(Me.APKWijzigKM_CorPostcode, 2, 1)
        Me.TableLayoutPanel49.Controls.Add(Me.APKWijzigKM_CorPlaats, 3, 1)
        Me.TableLayoutPanel49.Controls.Add(Me.APKWijzigKM_CorLandcode, 4, 1)
        Me.TableLayoutPanel49.Controls.Add(Me.APKWijzigKM_Verwerk, 5, 1)
        Me.TableLayoutPanel49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel49.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel49.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel49.Name = "TableLayoutPanel49"
        Me.TableLayoutPanel49.RowCount = 2
        Me.TableLayoutPanel49.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel49.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel49.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel49.TabIndex = 1
        '
        'LabelControl148
        '
        Me.LabelControl148.ControlGroupController = Nothing
        Me.LabelControl148.DefaultValue = ":"
        Me.LabelControl148.Location = New System.Drawing.Point(170, 1)
        Me.LabelControl148.Name = "LabelControl148"
        Me.LabelControl148.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl148.StyleController = Me.ScStandaardTekst
        Me.LabelControl148.TabIndex = 6
        Me.LabelControl148.Text = ":"
        '
        'LabelControl149
        '
        Me.LabelControl149.ControlGroupController = Nothing
        Me.LabelControl149.DefaultValue = "Straat, Nr + toevoeging"
        Me.LabelControl149.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl149.Name = "LabelControl149"
        Me.LabelControl149.Size = New System.Drawing.Size(134, 22)
        Me.LabelControl149.StyleController = Me.ScStandaardTekst
        Me.LabelControl149.TabIndex = 29
        Me.LabelControl149.Text = "Straat, Nr + toevoeging"
        '
        'LabelControl150
        '
        Me.LabelControl150.ControlGroupController = Nothing
        Me.LabelControl150.DefaultValue = "Postcode, Plaats, Landcode"
        Me.LabelControl150.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl150.Name = "LabelControl150"
        Me.LabelControl150.Size = New System.Drawing.Size(155, 22)
        Me.LabelControl150.StyleController = Me.ScStandaardTekst
        Me.LabelControl150.TabIndex = 30
        Me.LabelControl150.Text = "Postcode, Plaats, Landcode"
        '
        'LabelControl151
        '
        Me.LabelControl151.ControlGroupController = Nothing
        Me.LabelControl151.DefaultValue = ":"
        Me.LabelControl151.Location = New System.Drawing.Point(170, 25)
        Me.LabelControl151.Name = "LabelControl151"
        Me.LabelControl151.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl151.StyleController = Me.ScStandaardTekst
        Me.LabelControl151.TabIndex = 34
        Me.LabelControl151.Text = ":"
        '
        'APKWijzigKM_CorHuisnummer
        '
        Me.APKWijzigKM_CorHuisnummer.AllowMouseWheel = True
        Me.APKWijzigKM_CorHuisnummer.BindingField = Nothing
        Me.APKWijzigKM_CorHuisnummer.BindingSource = Nothing
        Me.APKWijzigKM_CorHuisnummer.ConstantsColumn = ""
        Me.APKWijzigKM_CorHuisnummer.ConstantsController = Nothing
        Me.APKWijzigKM_CorHuisnummer.ConstantsTable = ""
        Me.APKWijzigKM_CorHuisnummer.ControlGroupController = Nothing
        Me.APKWijzigKM_CorHuisnummer.DefaultTabStop = False
        Me.APKWijzigKM_CorHuisnummer.DefaultValue = Nothing
        Me.APKWijzigKM_CorHuisnummer.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Integer
        Me.APKWijzigKM_CorHuisnummer.Location = New System.Drawing.Point(443, 1)
        Me.APKWijzigKM_CorHuisnummer.MaxLength = 5
        Me.APKWijzigKM_CorHuisnummer.Name = "APKWijzigKM_CorHuisnummer"
        Me.APKWijzigKM_CorHuisnummer.Properties.Mask.EditMask = "\d{0,5}"
        Me.APKWijzigKM_CorHuisnummer.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKWijzigKM_CorHuisnummer.Properties.MaxLength = 5
        Me.APKWijzigKM_CorHuisnummer.Size = New System.Drawing.Size(56, 22)
        Me.APKWijzigKM_CorHuisnummer.TabIndex = 1
        Me.APKWijzigKM_CorHuisnummer.ToolTip = "Huisnummer"
        '
        'APKWijzigKM_CorHuisnummerToevoeging
        '
        Me.APKWijzigKM_CorHuisnummerToevoeging.AllowMouseWheel = True
        Me.APKWijzigKM_CorHuisnummerToevoeging.BindingField = Nothing
        Me.APKWijzigKM_CorHuisnummerToevoeging.BindingSource = Nothing
        Me.APKWijzigKM_CorHuisnummerToevoeging.ConstantsColumn = ""
        Me.APKWijzigKM_CorHuisnummerToevoeging.ConstantsController = Nothing
        Me.APKWijzigKM_CorHuisnummerToevoeging.ConstantsTable = ""
        Me.APKWijzigKM_CorHuisnummerToevoeging.ControlGroupController = Nothing
        Me.APKWijzigKM_CorHuisnummerToevoeging.DefaultTabStop = False
        Me.APKWijzigKM_CorHuisnummerToevoeging.DefaultValue = Nothing
        Me.APKWijzigKM_CorHuisnummerToevoeging.Location = New System.Drawing.Point(505, 1)
        Me.APKWijzigKM_CorHuisnummerToevoeging.Name = "APKWijzigKM_CorHuisnummerToevoeging"
        Me.APKWijzigKM_CorHuisnummerToevoeging.Size = New System.Drawing.Size(56, 22)
        Me.APKWijzigKM_CorHuisnummerToevoeging.TabIndex = 2
        Me.APKWijzigKM_CorHuisnummerToevoeging.ToolTip = "Huisnummer toevoeging (bv zwart)"
        '
        'APKWijzigKM_CorStraat
        '
        Me.APKWijzigKM_CorStraat.AllowMouseWheel = True
        Me.APKWijzigKM_CorStraat.BindingField = Nothing
        Me.APKWijzigKM_CorStraat.BindingSource = Nothing
        Me.TableLayoutPanel49.SetColumnSpan(Me.APKWijzigKM_CorStraat, 2)
        Me.APKWijzigKM_CorStraat.ConstantsColumn = ""
        Me.APKWijzigKM_CorStraat.ConstantsController = Nothing
        Me.APKWijzigKM_CorStraat.ConstantsTable = ""
        Me.APKWijzigKM_CorStraat.ControlGroupController = Nothing
        Me.APKWijzigKM_CorStraat.DefaultTabStop = False
        Me.APKWijzigKM_CorStraat.DefaultValue = Nothing
        Me.APKWijzigKM_CorStraat.Location = New System.Drawing.Point(181, 1)
        Me.APKWijzigKM_CorStraat.Name = "APKWijzigKM_CorStraat"
        Me.APKWijzigKM_CorStraat.Size = New System.Drawing.Size(254, 22)
        Me.APKWijzigKM_CorStraat.TabIndex = 0
        Me.APKWijzigKM_CorStraat.ToolTip = "Straat"
        '
        'APKWijzigKM_CorPostcode
        '
        Me.APKWijzigKM_CorPostcode.AllowMouseWheel = True
        Me.APKWijzigKM_CorPostcode.BindingField = Nothing
        Me.APKWijzigKM_CorPostcode.BindingSource = Nothing
        Me.APKWijzigKM_CorPostcode.ConstantsColumn = ""
        Me.APKWijzigKM_CorPostcode.ConstantsController = Nothing
        Me.APKWijzigKM_CorPostcode.ConstantsTable = ""
        Me.APKWijzigKM_CorPostcode.ControlGroupController = Nothing
        Me.APKWijzigKM_CorPostcode.DefaultTabStop = False
        Me.APKWijzigKM_CorPostcode.DefaultValue = Nothing
        Me.APKWijzigKM_CorPostcode.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Postcode
        Me.APKWijzigKM_CorPostcode.Location = New System.Drawing.Point(181, 25)
        Me.APKWijzigKM_CorPostcode.MaxLength = 6
        Me.APKWijzigKM_CorPostcode.Name = "APKWijzigKM_CorPostcode"
        Me.APKWijzigKM_CorPostcode.Properties.DisplayFormat.FormatString = "[0-9]{4} [A-Z]{2}"
        Me.APKWijzigKM_CorPostcode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.APKWijzigKM_CorPostcode.Properties.Mask.EditMask = "[0-9]{4}[A-Z]{2}"
        Me.APKWijzigKM_CorPostcode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKWijzigKM_CorPostcode.Properties.MaxLength = 6
        Me.APKWijzigKM_CorPostcode.Size = New System.Drawing.Size(68, 22)
        Me.APKWijzigKM_CorPostcode.TabIndex = 3
        Me.APKWijzigKM_CorPostcode.ToolTip = "Postcode (1234AB)"
        '
        'APKWijzigKM_CorPlaats
        '
        Me.APKWijzigKM_CorPlaats.AllowMouseWheel = True
        Me.APKWijzigKM_CorPlaats.BindingField = Nothing
        Me.APKWijzigKM_CorPlaats.BindingSource = Nothing
        Me.APKWijzigKM_CorPlaats.ConstantsColumn = ""
        Me.APKWijzigKM_CorPlaats.ConstantsController = Nothing
        Me.APKWijzigKM_CorPlaats.ConstantsTable = ""
        Me.APKWijzigKM_CorPlaats.ControlGroupController = Nothing
        Me.APKWijzigKM_CorPlaats.DefaultTabStop = False
        Me.APKWijzigKM_CorPlaats.DefaultValue = Nothing
        Me.APKWijzigKM_CorPlaats.Location = New System.Drawing.Point(256, 25)
        Me.APKWijzigKM_CorPlaats.Name = "APKWijzigKM_CorPlaats"
        Me.APKWijzigKM_CorPlaats.Size = New System.Drawing.Size(180, 22)
        Me.APKWijzigKM_CorPlaats.TabIndex = 4
        Me.APKWijzigKM_CorPlaats.ToolTip = "Plaats"
        '
        'APKWijzigKM_CorLandcode
        '
        Me.APKWijzigKM_CorLandcode.BindingField = Nothing
        Me.APKWijzigKM_CorLandcode.BindingSource = Nothing
        Me.APKWijzigKM_CorLandcode.ConstantsColumn = ""
        Me.APKWijzigKM_CorLandcode.ConstantsController = Nothing
        Me.APKWijzigKM_CorLandcode.ConstantsTable = ""
        Me.APKWijzigKM_CorLandcode.ControlGroupController = Nothing
        Me.APKWijzigKM_CorLandcode.DefaultValue = Nothing
        Me.APKWijzigKM_CorLandcode.DropDownLinkConnectionString = ""
        Me.APKWijzigKM_CorLandcode.DropDownLinkDataSource = Nothing
        Me.APKWijzigKM_CorLandcode.DropDownLinkKeyField = ""
        Me.APKWijzigKM_CorLandcode.DropDownLinkTable = ""
        Me.APKWijzigKM_CorLandcode.DropDownLinkValueField = ""
        Me.APKWijzigKM_CorLandcode.Location = New System.Drawing.Point(443, 25)
        Me.APKWijzigKM_CorLandcode.Name = "APKWijzigKM_CorLandcode"
        Me.APKWijzigKM_CorLandcode.Properties.AllowFocused = False
        Me.APKWijzigKM_CorLandcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKWijzigKM_CorLandcode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Code")})
        Me.APKWijzigKM_CorLandcode.Properties.DisplayMember = "Value"
        Me.APKWijzigKM_CorLandcode.Properties.DropDownRows = 8
        Me.APKWijzigKM_CorLandcode.Properties.NullText = "[Maak een keuze...]"
        Me.APKWijzigKM_CorLandcode.Properties.ShowFooter = False
        Me.APKWijzigKM_CorLandcode.Properties.ValueMember = "Value"
        Me.APKWijzigKM_CorLandcode.Size = New System.Drawing.Size(56, 22)
        Me.APKWijzigKM_CorLandcode.TabIndex = 5
        Me.APKWijzigKM_CorLandcode.ToolTip = "Landcode"
        '
        'APKWijzigKM_Verwerk
        '
        Me.APKWijzigKM_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.APKWijzigKM_Verwerk.ControlGroupController = Nothing
        Me.APKWijzigKM_Verwerk.Location = New System.Drawing.Point(732, 25)
        Me.APKWijzigKM_Verwerk.Name = "APKWijzigKM_Verwerk"
        Me.APKWijzigKM_Verwerk.Size = New System.Drawing.Size(93, 22)
        Me.APKWijzigKM_Verwerk.StyleController = Me.ScStandaardTekst
        Me.APKWijzigKM_Verwerk.TabIndex = 6
        Me.APKWijzigKM_Verwerk.Text = "Verwerken"
        Me.APKWijzigKM_Verwerk.Visible = False
        '
        'GroupControl23
        '
        Me.GroupControl23.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl23.AppearanceCaption.Options.UseFont = True
        Me.GroupControl23.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl23.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl23.ControlGroupController = Nothing
        Me.GroupControl23.Controls.Add(Me.gcAPKWijzigKM)
        Me.GroupControl23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl23.Location = New System.Drawing.Point(0, 228)
        Me.GroupControl23.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl23.Name = "GroupControl23"
        Me.GroupControl23.Size = New System.Drawing.Size(832, 415)
        Me.GroupControl23.TabIndex = 3
        Me.GroupControl23.Text = "Resultaat Wijzigen adres keurmeester"
        '
        'gcAPKWijzigKM
        '
        Me.gcAPKWijzigKM.ControlGroupController = Nothing
        Me.gcAPKWijzigKM.DefaultValue = Nothing
        Me.gcAPKWijzigKM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKWijzigKM.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKWijzigKM.Location = New System.Drawing.Point(2, 21)
        Me.gcAPKWijzigKM.MainView = Me.GridView19
        Me.gcAPKWijzigKM.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKWijzigKM.Name = "gcAPKWijzigKM"
        Me.gcAPKWijzigKM.Size = New System.Drawing.Size(828, 392)
        Me.gcAPKWijzigKM.TabIndex = 7
        Me.gcAPKWijzigKM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView19, Me.GridView20})
        '
        'GridView19
        '
        Me.GridView19.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView19.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView19.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView19.Appearance.Empty.Options.UseBackColor = True
        Me.GridView19.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView19.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView19.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView19.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView19.GridControl = Me.gcAPKWijzigKM
        Me.GridView19.Name = "GridView19"
        Me.GridView19.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView19.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView19.OptionsBehavior.Editable = False
        Me.GridView19.OptionsCustomization.AllowFilter = False
        Me.GridView19.OptionsCustomization.AllowGroup = False
        Me.GridView19.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView19.OptionsMenu.EnableColumnMenu = False
        Me.GridView19.OptionsMenu.EnableFooterMenu = False
        Me.GridView19.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView19.OptionsNavigation.UseTabKey = False
        Me.GridView19.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView19.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView19.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView19.OptionsView.ShowColumnHeaders = False
        Me.GridView19.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView19.OptionsView.ShowGroupPanel = False
        Me.GridView19.OptionsView.ShowIndicator = False
        '
        'GridView20
        '
        Me.GridView20.GridControl = Me.gcAPKWijzigKM
        Me.GridView20.Name = "GridView20"
        '
        'GroupControl24
        '
        Me.GroupControl24.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl24.AppearanceCaption.Options.UseFont = True
        Me.GroupControl24.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl24.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl24.ControlGroupController = Nothing
        Me.GroupControl24.Controls.Add(Me.TableLayoutPanel24)
        Me.GroupControl24.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl24.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl24.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl24.Name = "GroupControl24"
        Me.GroupControl24.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl24.TabIndex = 0
        Me.GroupControl24.Text = "Wijzigen adres keurmeester"
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.ColumnCount = 10
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 280.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.ControlGroupController = Nothing
        Me.TableLayoutPanel24.Controls.Add(Me.LabelControl76, 5, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.LabelControl88, 5, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.LabelControl216, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.APKWijzigKM_Keurmeesternr, 2, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.LabelControl217, 1, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.APKWijzigKM_lblKeurmeester, 2, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.LabelControl69, 4, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.APKWijzigKM_Pasnummer, 6, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.LabelControl75, 4, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.APKWijzigKM_Pincode, 6, 1)
        Me.TableLayoutPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel24.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 2
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel24.TabIndex = 1
        '
        'LabelControl76
        '
        Me.LabelControl76.ControlGroupController = Nothing
        Me.LabelControl76.DefaultValue = ":"
        Me.LabelControl76.Location = New System.Drawing.Point(323, 1)
        Me.LabelControl76.Name = "LabelControl76"
        Me.LabelControl76.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl76.StyleController = Me.ScStandaardTekst
        Me.LabelControl76.TabIndex = 6
        Me.LabelControl76.Text = ":"
        '
        'LabelControl88
        '
        Me.LabelControl88.ControlGroupController = Nothing
        Me.LabelControl88.DefaultValue = ":"
        Me.LabelControl88.Location = New System.Drawing.Point(323, 25)
        Me.LabelControl88.Name = "LabelControl88"
        Me.LabelControl88.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl88.StyleController = Me.ScStandaardTekst
        Me.LabelControl88.TabIndex = 34
        Me.LabelControl88.Text = ":"
        '
        'LabelControl216
        '
        Me.LabelControl216.ControlGroupController = Nothing
        Me.LabelControl216.DefaultValue = "Keurmeesternr"
        Me.LabelControl216.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl216.Name = "LabelControl216"
        Me.LabelControl216.Size = New System.Drawing.Size(85, 22)
        Me.LabelControl216.StyleController = Me.ScStandaardTekst
        Me.LabelControl216.TabIndex = 41
        Me.LabelControl216.Text = "Keurmeesternr"
        '
        'APKWijzigKM_Keurmeesternr
        '
        Me.APKWijzigKM_Keurmeesternr.AllowMouseWheel = True
        Me.APKWijzigKM_Keurmeesternr.BindingField = Nothing
        Me.APKWijzigKM_Keurmeesternr.BindingSource = Nothing
        Me.APKWijzigKM_Keurmeesternr.ConstantsColumn = ""
        Me.APKWijzigKM_Keurmeesternr.ConstantsController = Nothing
        Me.APKWijzigKM_Keurmeesternr.ConstantsTable = ""
        Me.APKWijzigKM_Keurmeesternr.ControlGroupController = Nothing
        Me.APKWijzigKM_Keurmeesternr.DefaultTabStop = False
        Me.APKWijzigKM_Keurmeesternr.DefaultValue = Nothing
        Me.APKWijzigKM_Keurmeesternr.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Integer
        Me.APKWijzigKM_Keurmeesternr.Location = New System.Drawing.Point(104, 1)
        Me.APKWijzigKM_Keurmeesternr.MaxLength = 6
        Me.APKWijzigKM_Keurmeesternr.Name = "APKWijzigKM_Keurmeesternr"
        Me.APKWijzigKM_Keurmeesternr.Properties.Mask.EditMask = "\d{0,6}"
        Me.APKWijzigKM_Keurmeesternr.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKWijzigKM_Keurmeesternr.Properties.MaxLength = 6
        Me.APKWijzigKM_Keurmeesternr.Size = New System.Drawing.Size(100, 22)
        Me.APKWijzigKM_Keurmeesternr.TabIndex = 0
        '
        'LabelControl217
        '
        Me.LabelControl217.ControlGroupController = Nothing
        Me.LabelControl217.DefaultValue = ":"
        Me.LabelControl217.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl217.Name = "LabelControl217"
        Me.LabelControl217.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl217.StyleController = Me.ScStandaardTekst
        Me.LabelControl217.TabIndex = 40
        Me.LabelControl217.Text = ":"
        '
        'APKWijzigKM_lblKeurmeester
        '
        Me.APKWijzigKM_lblKeurmeester.ControlGroupController = Nothing
        Me.APKWijzigKM_lblKeurmeester.DefaultValue = "<>"
        Me.APKWijzigKM_lblKeurmeester.Location = New System.Drawing.Point(104, 25)
        Me.APKWijzigKM_lblKeurmeester.Name = "APKWijzigKM_lblKeurmeester"
        Me.APKWijzigKM_lblKeurmeester.Size = New System.Drawing.Size(22, 22)
        Me.APKWijzigKM_lblKeurmeester.StyleController = Me.ScResultaatTekst
        Me.APKWijzigKM_lblKeurmeester.TabIndex = 42
        Me.APKWijzigKM_lblKeurmeester.Text = "<>"
        '
        'LabelControl69
        '
        Me.LabelControl69.ControlGroupController = Nothing
        Me.LabelControl69.DefaultValue = "Pasnummer"
        Me.LabelControl69.Location = New System.Drawing.Point(250, 1)
        Me.LabelControl69.Name = "LabelControl69"
        Me.LabelControl69.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl69.StyleController = Me.ScStandaardTekst
        Me.LabelControl69.TabIndex = 2
        Me.LabelControl69.Text = "Pasnummer"
        '
        'APKWijzigKM_Pasnummer
        '
        Me.APKWijzigKM_Pasnummer.AllowMouseWheel = True
        Me.APKWijzigKM_Pasnummer.BindingField = Nothing
        Me.APKWijzigKM_Pasnummer.BindingSource = Nothing
        Me.APKWijzigKM_Pasnummer.ConstantsColumn = ""
        Me.APKWijzigKM_Pasnummer.ConstantsController = Nothing
        Me.APKWijzigKM_Pasnummer.ConstantsTable = ""
        Me.APKWijzigKM_Pasnummer.ControlGroupController = Nothing
        Me.APKWijzigKM_Pasnummer.DefaultTabStop = False
        Me.APKWijzigKM_Pasnummer.DefaultValue = Nothing
        Me.APKWijzigKM_Pasnummer.Location = New System.Drawing.Point(334, 1)
        Me.APKWijzigKM_Pasnummer.Name = "APKWijzigKM_Pasnummer"
        Me.APKWijzigKM_Pasnummer.Size = New System.Drawing.Size(100, 22)
        Me.APKWijzigKM_Pasnummer.TabIndex = 1
        '
        'LabelControl75
        '
        Me.LabelControl75.ControlGroupController = Nothing
        Me.LabelControl75.DefaultValue = "Pincode"
        Me.LabelControl75.Location = New System.Drawing.Point(250, 25)
        Me.LabelControl75.Name = "LabelControl75"
        Me.LabelControl75.Size = New System.Drawing.Size(44, 22)
        Me.LabelControl75.StyleController = Me.ScStandaardTekst
        Me.LabelControl75.TabIndex = 3
        Me.LabelControl75.Text = "Pincode"
        '
        'APKWijzigKM_Pincode
        '
        Me.APKWijzigKM_Pincode.AllowMouseWheel = True
        Me.APKWijzigKM_Pincode.BindingField = Nothing
        Me.APKWijzigKM_Pincode.BindingSource = Nothing
        Me.APKWijzigKM_Pincode.ConstantsColumn = ""
        Me.APKWijzigKM_Pincode.ConstantsController = Nothing
        Me.APKWijzigKM_Pincode.ConstantsTable = ""
        Me.APKWijzigKM_Pincode.ControlGroupController = Nothing
        Me.APKWijzigKM_Pincode.DefaultTabStop = False
        Me.APKWijzigKM_Pincode.DefaultValue = Nothing
        Me.APKWijzigKM_Pincode.Location = New System.Drawing.Point(334, 25)
        Me.APKWijzigKM_Pincode.MaxLength = 6
        Me.APKWijzigKM_Pincode.Name = "APKWijzigKM_Pincode"
        Me.APKWijzigKM_Pincode.Properties.MaxLength = 6
        Me.APKWijzigKM_Pincode.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.APKWijzigKM_Pincode.Size = New System.Drawing.Size(100, 22)
        Me.APKWijzigKM_Pincode.TabIndex = 2
        '
        'tpNAPOpvoer
        '
        Me.tpNAPOpvoer.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpNAPOpvoer.Appearance.PageClient.Options.UseBackColor = True
        Me.tpNAPOpvoer.Controls.Add(Me.TableLayoutPanel16)
        Me.tpNAPOpvoer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpNAPOpvoer.Name = "tpNAPOpvoer"
        Me.tpNAPOpvoer.Size = New System.Drawing.Size(832, 643)
        Me.tpNAPOpvoer.Text = "NAP Opvoer"
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 1
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.ControlGroupController = Nothing
        Me.TableLayoutPanel16.Controls.Add(Me.GroupControl16, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupControl17, 0, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel16.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel16.TabIndex = 4
        '
        'GroupControl16
        '
        Me.GroupControl16.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl16.AppearanceCaption.Options.UseFont = True
        Me.GroupControl16.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl16.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl16.ControlGroupController = Nothing
        Me.GroupControl16.Controls.Add(Me.gcNAPOpvoer)
        Me.GroupControl16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl16.Location = New System.Drawing.Point(0, 76)
        Me.GroupControl16.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl16.Name = "GroupControl16"
        Me.GroupControl16.Size = New System.Drawing.Size(832, 567)
        Me.GroupControl16.TabIndex = 3
        Me.GroupControl16.Text = "Resultaat NAP Kilometerstand opvoeren"
        '
        'gcNAPOpvoer
        '
        Me.gcNAPOpvoer.ControlGroupController = Nothing
        Me.gcNAPOpvoer.DefaultValue = Nothing
        Me.gcNAPOpvoer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcNAPOpvoer.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcNAPOpvoer.Location = New System.Drawing.Point(2, 21)
        Me.gcNAPOpvoer.MainView = Me.GridView12
        Me.gcNAPOpvoer.Margin = New System.Windows.Forms.Padding(0)
        Me.gcNAPOpvoer.Name = "gcNAPOpvoer"
        Me.gcNAPOpvoer.Size = New System.Drawing.Size(828, 544)
        Me.gcNAPOpvoer.TabIndex = 7
        Me.gcNAPOpvoer.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView12, Me.GridView13})
        '
        'GridView12
        '
        Me.GridView12.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView12.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView12.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView12.Appearance.Empty.Options.UseBackColor = True
        Me.GridView12.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView12.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView12.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView12.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView12.GridControl = Me.gcNAPOpvoer
        Me.GridView12.Name = "GridView12"
        Me.GridView12.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView12.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView12.OptionsBehavior.Editable = False
        Me.GridView12.OptionsCustomization.AllowFilter = False
        Me.GridView12.OptionsCustomization.AllowGroup = False
        Me.GridView12.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView12.OptionsMenu.EnableColumnMenu = False
        Me.GridView12.OptionsMenu.EnableFooterMenu = False
        Me.GridView12.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView12.OptionsNavigation.UseTabKey = False
        Me.GridView12.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView12.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView12.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView12.OptionsView.ShowColumnHeaders = False
        Me.GridView12.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView12.OptionsView.ShowGroupPanel = False
        Me.GridView12.OptionsView.ShowIndicator = False
        '
        'GridView13
        '
        Me.GridView13.GridControl = Me.gcNAPOpvoer
        Me.GridView13.Name = "GridView13"
        '
        'GroupControl17
        '
        Me.GroupControl17.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl17.AppearanceCaption.Options.UseFont = True
        Me.GroupControl17.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl17.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl17.ControlGroupController = Nothing
        Me.GroupControl17.Controls.Add(Me.TableLayoutPanel17)
        Me.GroupControl17.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl17.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl17.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl17.Name = "GroupControl17"
        Me.GroupControl17.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl17.TabIndex = 1
        Me.GroupControl17.Text = "NAP Kilometerstand opvoeren"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 9
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 471.0!))
        Me.TableLayoutPanel17.ControlGroupController = Nothing
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl53, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.NAPOpvoer_Kenteken, 2, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl56, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl59, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl60, 5, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl61, 4, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl62, 5, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl63, 1, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelControl64, 4, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.NAPOpvoer_Verwerk, 8, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.NAPOpvoer_Kilometerstand, 6, 0)
    End Sub

End Class

Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl165, 9, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl249, 1, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl250, 5, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl251, 9, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl252, 0, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl253, 4, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl254, 8, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Kentekencardnr, 2, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Kentekencardcode1, 6, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Kentekencardcode2, 10, 2)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl138, 12, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl139, 13, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Controleletter, 14, 1)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl87, 0, 0)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl89, 1, 0)
        Me.TableLayoutPanel38.Controls.Add(Me.ORxEVerklaring_Documenttype, 2, 0)
        Me.TableLayoutPanel38.Controls.Add(Me.LabelControl255, 4, 0)
        Me.TableLayoutPanel38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel38.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel38.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel38.Name = "TableLayoutPanel38"
        Me.TableLayoutPanel38.RowCount = 4
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel38.Size = New System.Drawing.Size(828, 97)
        Me.TableLayoutPanel38.TabIndex = 2
        '
        'LabelControl156
        '
        Me.LabelControl156.ControlGroupController = Nothing
        Me.LabelControl156.DefaultValue = "Kenteken"
        Me.LabelControl156.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl156.Name = "LabelControl156"
        Me.LabelControl156.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl156.StyleController = Me.ScStandaardTekst
        Me.LabelControl156.TabIndex = 2
        Me.LabelControl156.Text = "Kenteken"
        '
        'LabelControl157
        '
        Me.LabelControl157.ControlGroupController = Nothing
        Me.LabelControl157.DefaultValue = ":"
        Me.LabelControl157.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl157.Name = "LabelControl157"
        Me.LabelControl157.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl157.StyleController = Me.ScStandaardTekst
        Me.LabelControl157.TabIndex = 5
        Me.LabelControl157.Text = ":"
        '
        'ORxEVerklaring_Kenteken
        '
        Me.ORxEVerklaring_Kenteken.AllowMouseWheel = True
        Me.ORxEVerklaring_Kenteken.BindingField = Nothing
        Me.ORxEVerklaring_Kenteken.BindingSource = Nothing
        Me.ORxEVerklaring_Kenteken.ConstantsColumn = ""
        Me.ORxEVerklaring_Kenteken.ConstantsController = Nothing
        Me.ORxEVerklaring_Kenteken.ConstantsTable = ""
        Me.ORxEVerklaring_Kenteken.ControlGroupController = Me.ORxEVerklaring_CGCKenteken
        Me.ORxEVerklaring_Kenteken.DefaultTabStop = False
        Me.ORxEVerklaring_Kenteken.DefaultValue = Nothing
        Me.ORxEVerklaring_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.KentekenCardNr
        Me.ORxEVerklaring_Kenteken.Location = New System.Drawing.Point(104, 25)
        Me.ORxEVerklaring_Kenteken.MaxLength = 6
        Me.ORxEVerklaring_Kenteken.Name = "ORxEVerklaring_Kenteken"
        Me.ORxEVerklaring_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxEVerklaring_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxEVerklaring_Kenteken.Properties.MaxLength = 6
        Me.ORxEVerklaring_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_Kenteken.TabIndex = 1
        '
        'LabelControl158
        '
        Me.LabelControl158.ControlGroupController = Nothing
        Me.LabelControl158.DefaultValue = "Meldcode"
        Me.LabelControl158.Location = New System.Drawing.Point(245, 25)
        Me.LabelControl158.Name = "LabelControl158"
        Me.LabelControl158.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl158.StyleController = Me.ScStandaardTekst
        Me.LabelControl158.TabIndex = 3
        Me.LabelControl158.Text = "Meldcode"
        '
        'LabelControl159
        '
        Me.LabelControl159.ControlGroupController = Nothing
        Me.LabelControl159.DefaultValue = ":"
        Me.LabelControl159.Location = New System.Drawing.Point(335, 25)
        Me.LabelControl159.Name = "LabelControl159"
        Me.LabelControl159.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl159.StyleController = Me.ScStandaardTekst
        Me.LabelControl159.TabIndex = 6
        Me.LabelControl159.Text = ":"
        '
        'ORxEVerklaring_Meldcode
        '
        Me.ORxEVerklaring_Meldcode.AllowMouseWheel = True
        Me.ORxEVerklaring_Meldcode.BindingField = Nothing
        Me.ORxEVerklaring_Meldcode.BindingSource = Nothing
        Me.ORxEVerklaring_Meldcode.ConstantsColumn = ""
        Me.ORxEVerklaring_Meldcode.ConstantsController = Nothing
        Me.ORxEVerklaring_Meldcode.ConstantsTable = ""
        Me.ORxEVerklaring_Meldcode.ControlGroupController = Me.ORxEVerklaring_CGCKenteken
        Me.ORxEVerklaring_Meldcode.DefaultTabStop = False
        Me.ORxEVerklaring_Meldcode.DefaultValue = Nothing
        Me.ORxEVerklaring_Meldcode.Location = New System.Drawing.Point(346, 25)
        Me.ORxEVerklaring_Meldcode.MaxLength = 4
        Me.ORxEVerklaring_Meldcode.Name = "ORxEVerklaring_Meldcode"
        Me.ORxEVerklaring_Meldcode.Properties.MaxLength = 4
        Me.ORxEVerklaring_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_Meldcode.TabIndex = 2
        '
        'ORxEVerklaring_Tellerstand_lbl
        '
        Me.ORxEVerklaring_Tellerstand_lbl.ControlGroupController = Nothing
        Me.ORxEVerklaring_Tellerstand_lbl.DefaultValue = "Tellerstand"
        Me.ORxEVerklaring_Tellerstand_lbl.Location = New System.Drawing.Point(3, 73)
        Me.ORxEVerklaring_Tellerstand_lbl.Name = "ORxEVerklaring_Tellerstand_lbl"
        Me.ORxEVerklaring_Tellerstand_lbl.Size = New System.Drawing.Size(64, 22)
        Me.ORxEVerklaring_Tellerstand_lbl.StyleController = Me.ScStandaardTekst
        Me.ORxEVerklaring_Tellerstand_lbl.TabIndex = 17
        Me.ORxEVerklaring_Tellerstand_lbl.Text = "Tellerstand"
        '
        'LabelControl161
        '
        Me.LabelControl161.ControlGroupController = Nothing
        Me.LabelControl161.DefaultValue = "Tellersoort"
        Me.LabelControl161.Location = New System.Drawing.Point(245, 73)
        Me.LabelControl161.Name = "LabelControl161"
        Me.LabelControl161.Size = New System.Drawing.Size(62, 22)
        Me.LabelControl161.StyleController = Me.ScStandaardTekst
        Me.LabelControl161.TabIndex = 18
        Me.LabelControl161.Text = "Tellersoort"
        '
        'LabelControl162
        '
        Me.LabelControl162.ControlGroupController = Nothing
        Me.LabelControl162.DefaultValue = ":"
        Me.LabelControl162.Location = New System.Drawing.Point(93, 73)
        Me.LabelControl162.Name = "LabelControl162"
        Me.LabelControl162.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl162.StyleController = Me.ScStandaardTekst
        Me.LabelControl162.TabIndex = 2
        Me.LabelControl162.Text = ":"
        '
        'LabelControl163
        '
        Me.LabelControl163.ControlGroupController = Nothing
        Me.LabelControl163.DefaultValue = ":"
        Me.LabelControl163.Location = New System.Drawing.Point(335, 73)
        Me.LabelControl163.Name = "LabelControl163"
        Me.LabelControl163.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl163.StyleController = Me.ScStandaardTekst
        Me.LabelControl163.TabIndex = 15
        Me.LabelControl163.Text = ":"
        '
        'ORxEVerklaring_Tellerstand
        '
        Me.ORxEVerklaring_Tellerstand.AllowMouseWheel = True
        Me.ORxEVerklaring_Tellerstand.BindingField = Nothing
        Me.ORxEVerklaring_Tellerstand.BindingSource = Nothing
        Me.ORxEVerklaring_Tellerstand.ConstantsColumn = ""
        Me.ORxEVerklaring_Tellerstand.ConstantsController = Nothing
        Me.ORxEVerklaring_Tellerstand.ConstantsTable = ""
        Me.ORxEVerklaring_Tellerstand.ControlGroupController = Nothing
        Me.ORxEVerklaring_Tellerstand.DefaultTabStop = False
        Me.ORxEVerklaring_Tellerstand.DefaultValue = "0"
        Me.ORxEVerklaring_Tellerstand.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Numeriek
        Me.ORxEVerklaring_Tellerstand.EditValue = "0"
        Me.ORxEVerklaring_Tellerstand.Location = New System.Drawing.Point(104, 73)
        Me.ORxEVerklaring_Tellerstand.MaxLength = 7
        Me.ORxEVerklaring_Tellerstand.MaxValue = 9999999.0R
        Me.ORxEVerklaring_Tellerstand.Name = "ORxEVerklaring_Tellerstand"
        Me.ORxEVerklaring_Tellerstand.Properties.Mask.EditMask = "\d{0,7}"
        Me.ORxEVerklaring_Tellerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxEVerklaring_Tellerstand.Properties.MaxLength = 7
        Me.ORxEVerklaring_Tellerstand.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_Tellerstand.TabIndex = 9
        Me.ORxEVerklaring_Tellerstand.UseMinMax = True
        '
        'ORxEVerklaring_TellerSoort
        '
        Me.ORxEVerklaring_TellerSoort.BindingField = Nothing
        Me.ORxEVerklaring_TellerSoort.BindingSource = Nothing
        Me.ORxEVerklaring_TellerSoort.ConstantsColumn = ""
        Me.ORxEVerklaring_TellerSoort.ConstantsController = Nothing
        Me.ORxEVerklaring_TellerSoort.ConstantsTable = ""
        Me.ORxEVerklaring_TellerSoort.ControlGroupController = Nothing
        Me.ORxEVerklaring_TellerSoort.DefaultValue = Nothing
        Me.ORxEVerklaring_TellerSoort.DropDownLinkConnectionString = ""
        Me.ORxEVerklaring_TellerSoort.DropDownLinkDataSource = Nothing
        Me.ORxEVerklaring_TellerSoort.DropDownLinkKeyField = ""
        Me.ORxEVerklaring_TellerSoort.DropDownLinkTable = ""
        Me.ORxEVerklaring_TellerSoort.DropDownLinkValueField = ""
        Me.ORxEVerklaring_TellerSoort.Location = New System.Drawing.Point(346, 73)
        Me.ORxEVerklaring_TellerSoort.Name = "ORxEVerklaring_TellerSoort"
        Me.ORxEVerklaring_TellerSoort.Properties.AllowFocused = False
        Me.ORxEVerklaring_TellerSoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.ORxEVerklaring_TellerSoort.Properties.DropDownRows = 1
        Me.ORxEVerklaring_TellerSoort.Properties.NullText = "[Maak een keuze...]"
        Me.ORxEVerklaring_TellerSoort.Properties.ShowFooter = False
        Me.ORxEVerklaring_TellerSoort.Properties.ShowHeader = False
        Me.ORxEVerklaring_TellerSoort.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_TellerSoort.TabIndex = 10
        '
        'LabelControl164
        '
        Me.LabelControl164.ControlGroupController = Nothing
        Me.LabelControl164.DefaultValue = "Duplicaatcode"
        Me.LabelControl164.Location = New System.Drawing.Point(487, 25)
        Me.LabelControl164.Name = "LabelControl164"
        Me.LabelControl164.Size = New System.Drawing.Size(79, 22)
        Me.LabelControl164.StyleController = Me.ScStandaardTekst
        Me.LabelControl164.TabIndex = 28
        Me.LabelControl164.Text = "Duplicaatcode"
        '
        'ORxEVerklaring_Duplicaatcode
        '
        Me.ORxEVerklaring_Duplicaatcode.AllowMouseWheel = True
        Me.ORxEVerklaring_Duplicaatcode.BindingField = Nothing
        Me.ORxEVerklaring_Duplicaatcode.BindingSource = Nothing
        Me.ORxEVerklaring_Duplicaatcode.ConstantsColumn = ""
        Me.ORxEVerklaring_Duplicaatcode.ConstantsController = Nothing
        Me.ORxEVerklaring_Duplicaatcode.ConstantsTable = ""
        Me.ORxEVerklaring_Duplicaatcode.ControlGroupController = Me.ORxEVerklaring_CGCKenteken
        Me.ORxEVerklaring_Duplicaatcode.DefaultTabStop = False
        Me.ORxEVerklaring_Duplicaatcode.DefaultValue = "00"
        Me.ORxEVerklaring_Duplicaatcode.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Numeriek
        Me.ORxEVerklaring_Duplicaatcode.EditValue = "00"
        Me.ORxEVerklaring_Duplicaatcode.Location = New System.Drawing.Point(588, 25)
        Me.ORxEVerklaring_Duplicaatcode.MaxLength = 2
        Me.ORxEVerklaring_Duplicaatcode.MaxValue = 99.0R
        Me.ORxEVerklaring_Duplicaatcode.Name = "ORxEVerklaring_Duplicaatcode"
        Me.ORxEVerklaring_Duplicaatcode.Properties.DisplayFormat.FormatString = "00"
        Me.ORxEVerklaring_Duplicaatcode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ORxEVerklaring_Duplicaatcode.Properties.Mask.EditMask = "\d{0,2}"
        Me.ORxEVerklaring_Duplicaatcode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxEVerklaring_Duplicaatcode.Properties.MaxLength = 2
        Me.ORxEVerklaring_Duplicaatcode.Size = New System.Drawing.Size(24, 22)
        Me.ORxEVerklaring_Duplicaatcode.TabIndex = 4
        '
        'LabelControl165
        '
        Me.LabelControl165.ControlGroupController = Nothing
        Me.LabelControl165.DefaultValue = ":"
        Me.LabelControl165.Location = New System.Drawing.Point(577, 25)
        Me.LabelControl165.Name = "LabelControl165"
        Me.LabelControl165.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl165.StyleController = Me.ScStandaardTekst
        Me.LabelControl165.TabIndex = 32
        Me.LabelControl165.Text = ":"
        '
        'LabelControl249
        '
        Me.LabelControl249.ControlGroupController = Nothing
        Me.LabelControl249.DefaultValue = ":"
        Me.LabelControl249.Location = New System.Drawing.Point(93, 49)
        Me.LabelControl249.Name = "LabelControl249"
        Me.LabelControl249.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl249.StyleController = Me.ScStandaardTekst
        Me.LabelControl249.TabIndex = 33
        Me.LabelControl249.Text = ":"
        '
        'LabelControl250
        '
        Me.LabelControl250.ControlGroupController = Nothing
        Me.LabelControl250.DefaultValue = ":"
        Me.LabelControl250.Location = New System.Drawing.Point(335, 49)
        Me.LabelControl250.Name = "LabelControl250"
        Me.LabelControl250.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl250.StyleController = Me.ScStandaardTekst
        Me.LabelControl250.TabIndex = 34
        Me.LabelControl250.Text = ":"
        '
        'LabelControl251
        '
        Me.LabelControl251.ControlGroupController = Nothing
        Me.LabelControl251.DefaultValue = ":"
        Me.LabelControl251.Location = New System.Drawing.Point(577, 49)
        Me.LabelControl251.Name = "LabelControl251"
        Me.LabelControl251.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl251.StyleController = Me.ScStandaardTekst
        Me.LabelControl251.TabIndex = 35
        Me.LabelControl251.Text = ":"
        '
        'LabelControl252
        '
        Me.LabelControl252.ControlGroupController = Nothing
        Me.LabelControl252.DefaultValue = "Kentekencardnr."
        Me.LabelControl252.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl252.Name = "LabelControl252"
        Me.LabelControl252.Size = New System.Drawing.Size(93, 22)
        Me.LabelControl252.StyleController = Me.ScStandaardTekst
        Me.LabelControl252.TabIndex = 36
        Me.LabelControl252.Text = "Kentekencardnr."
        '
        'LabelControl253
        '
        Me.LabelControl253.ControlGroupController = Nothing
        Me.LabelControl253.DefaultValue = "Code deel 1"
        Me.LabelControl253.Location = New System.Drawing.Point(245, 49)
        Me.LabelControl253.Name = "LabelControl253"
        Me.LabelControl253.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl253.StyleController = Me.ScStandaardTekst
        Me.LabelControl253.TabIndex = 37
        Me.LabelControl253.Text = "Code deel 1"
        '
        'LabelControl254
        '
        Me.LabelControl254.ControlGroupController = Nothing
        Me.LabelControl254.DefaultValue = "Code deel 2"
        Me.LabelControl254.Location = New System.Drawing.Point(487, 49)
        Me.LabelControl254.Name = "LabelControl254"
        Me.LabelControl254.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl254.StyleController = Me.ScStandaardTekst
        Me.LabelControl254.TabIndex = 38
        Me.LabelControl254.Text = "Code deel 2"
        '
        'ORxEVerklaring_Kentekencardnr
        '
        Me.ORxEVerklaring_Kentekencardnr.AllowMouseWheel = True
        Me.ORxEVerklaring_Kentekencardnr.BindingField = Nothing
        Me.ORxEVerklaring_Kentekencardnr.BindingSource = Nothing
        Me.ORxEVerklaring_Kentekencardnr.ConstantsColumn = ""
        Me.ORxEVerklaring_Kentekencardnr.ConstantsController = Nothing
        Me.ORxEVerklaring_Kentekencardnr.ConstantsTable = ""
        Me.ORxEVerklaring_Kentekencardnr.ControlGroupController = Me.ORxEVerklaring_CGCKentekenCard
        Me.ORxEVerklaring_Kentekencardnr.DefaultTabStop = False
        Me.ORxEVerklaring_Kentekencardnr.DefaultValue = Nothing
        Me.ORxEVerklaring_Kentekencardnr.Location = New System.Drawing.Point(104, 49)
        Me.ORxEVerklaring_Kentekencardnr.MaxLength = 10
        Me.ORxEVerklaring_Kentekencardnr.Name = "ORxEVerklaring_Kentekencardnr"
        Me.ORxEVerklaring_Kentekencardnr.Properties.MaxLength = 10
        Me.ORxEVerklaring_Kentekencardnr.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_Kentekencardnr.TabIndex = 6
        '
        'ORxEVerklaring_Kentekencardcode1
        '
        Me.ORxEVerklaring_Kentekencardcode1.AllowMouseWheel = True
        Me.ORxEVerklaring_Kentekencardcode1.BindingField = Nothing
        Me.ORxEVerklaring_Kentekencardcode1.BindingSource = Nothing
        Me.ORxEVerklaring_Kentekencardcode1.ConstantsColumn = ""
        Me.ORxEVerklaring_Kentekencardcode1.ConstantsController = Nothing
        Me.ORxEVerklaring_Kentekencardcode1.ConstantsTable = ""
        Me.ORxEVerklaring_Kentekencardcode1.ControlGroupController = Me.ORxEVerklaring_CGCKentekenCard
        Me.ORxEVerklaring_Kentekencardcode1.DefaultTabStop = False
        Me.ORxEVerklaring_Kentekencardcode1.DefaultValue = Nothing
        Me.ORxEVerklaring_Kentekencardcode1.Location = New System.Drawing.Point(346, 49)
        Me.ORxEVerklaring_Kentekencardcode1.MaxLength = 4
        Me.ORxEVerklaring_Kentekencardcode1.Name = "ORxEVerklaring_Kentekencardcode1"
        Me.ORxEVerklaring_Kentekencardcode1.Properties.MaxLength = 4
        Me.ORxEVerklaring_Kentekencardcode1.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_Kentekencardcode1.TabIndex = 7
        '
        'ORxEVerklaring_Kentekencardcode2
        '
        Me.ORxEVerklaring_Kentekencardcode2.AllowMouseWheel = True
        Me.ORxEVerklaring_Kentekencardcode2.BindingField = Nothing
        Me.ORxEVerklaring_Kentekencardcode2.BindingSource = Nothing
        Me.ORxEVerklaring_Kentekencardcode2.ConstantsColumn = ""
        Me.ORxEVerklaring_Kentekencardcode2.ConstantsController = Nothing
        Me.ORxEVerklaring_Kentekencardcode2.ConstantsTable = ""
        Me.ORxEVerklaring_Kentekencardcode2.ControlGroupController = Me.ORxEVerklaring_CGCKentekenCard
        Me.ORxEVerklaring_Kentekencardcode2.DefaultTabStop = False
        Me.ORxEVerklaring_Kentekencardcode2.DefaultValue = Nothing
        Me.ORxEVerklaring_Kentekencardcode2.Location = New System.Drawing.Point(588, 49)
        Me.ORxEVerklaring_Kentekencardcode2.MaxLength = 5
        Me.ORxEVerklaring_Kentekencardcode2.Name = "ORxEVerklaring_Kentekencardcode2"
        Me.ORxEVerklaring_Kentekencardcode2.Properties.MaxLength = 5
        Me.ORxEVerklaring_Kentekencardcode2.Size = New System.Drawing.Size(99, 22)
        Me.ORxEVerklaring_Kentekencardcode2.TabIndex = 8
        '
        'LabelControl138
        '
        Me.LabelControl138.ControlGroupController = Nothing
        Me.LabelControl138.DefaultValue = "Controleletter"
        Me.LabelControl138.Location = New System.Drawing.Point(729, 25)
        Me.LabelControl138.Name = "LabelControl138"
        Me.LabelControl138.Size = New System.Drawing.Size(78, 22)
        Me.LabelControl138.StyleController = Me.ScStandaardTekst
        Me.LabelControl138.TabIndex = 45
        Me.LabelControl138.Text = "Controleletter"
        '
        'LabelControl139
        '
        Me.LabelControl139.ControlGroupController = Nothing
        Me.LabelControl139.DefaultValue = ":"
        Me.LabelControl139.Location = New System.Drawing.Point(802, 25)
        Me.LabelControl139.Name = "LabelControl139"
        Me.LabelControl139.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl139.StyleController = Me.ScStandaardTekst
        Me.LabelControl139.TabIndex = 46
        Me.LabelControl139.Text = ":"
        '
        'ORxEVerklaring_Controleletter
        '
        Me.ORxEVerklaring_Controleletter.AllowMouseWheel = True
        Me.ORxEVerklaring_Controleletter.BindingField = Nothing
        Me.ORxEVerklaring_Controleletter.BindingSource = Nothing
        Me.ORxEVerklaring_Controleletter.ConstantsColumn = ""
        Me.ORxEVerklaring_Controleletter.ConstantsController = Nothing
        Me.ORxEVerklaring_Controleletter.ConstantsTable = ""
        Me.ORxEVerklaring_Controleletter.ControlGroupController = Me.ORxEVerklaring_CGCKenteken
        Me.ORxEVerklaring_Controleletter.DefaultTabStop = False
        Me.ORxEVerklaring_Controleletter.DefaultValue = Nothing
        Me.ORxEVerklaring_Controleletter.Location = New System.Drawing.Point(813, 25)
        Me.ORxEVerklaring_Controleletter.MaxLength = 1
        Me.ORxEVerklaring_Controleletter.Name = "ORxEVerklaring_Controleletter"
        Me.ORxEVerklaring_Controleletter.Properties.MaxLength = 1
        Me.ORxEVerklaring_Controleletter.Size = New System.Drawing.Size(22, 22)
        Me.ORxEVerklaring_Controleletter.TabIndex = 5
        '
        'LabelControl87
        '
        Me.LabelControl87.ControlGroupController = Nothing
        Me.LabelControl87.DefaultValue = "Documenttype"
        Me.LabelControl87.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl87.Name = "LabelControl87"
        Me.LabelControl87.Size = New System.Drawing.Size(81, 22)
        Me.LabelControl87.StyleController = Me.ScStandaardTekst
        Me.LabelControl87.TabIndex = 62
        Me.LabelControl87.Text = "Documenttype"
        '
        'LabelControl89
        '
        Me.LabelControl89.ControlGroupController = Nothing
        Me.LabelControl89.DefaultValue = ":"
        Me.LabelControl89.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl89.Name = "LabelControl89"
        Me.LabelControl89.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl89.StyleController = Me.ScStandaardTekst
        Me.LabelControl89.TabIndex = 63
        Me.LabelControl89.Text = ":"
        '
        'ORxEVerklaring_Documenttype
        '
        Me.ORxEVerklaring_Documenttype.BindingField = Nothing
        Me.ORxEVerklaring_Documenttype.BindingSource = Nothing
        Me.ORxEVerklaring_Documenttype.ConstantsColumn = ""
        Me.ORxEVerklaring_Documenttype.ConstantsController = Nothing
        Me.ORxEVerklaring_Documenttype.ConstantsTable = ""
        Me.ORxEVerklaring_Documenttype.ControlGroupController = Nothing
        Me.ORxEVerklaring_Documenttype.DefaultValue = Nothing
        Me.ORxEVerklaring_Documenttype.DropDownLinkConnectionString = ""
        Me.ORxEVerklaring_Documenttype.DropDownLinkDataSource = Nothing
        Me.ORxEVerklaring_Documenttype.DropDownLinkKeyField = ""
        Me.ORxEVerklaring_Documenttype.DropDownLinkTable = ""
        Me.ORxEVerklaring_Documenttype.DropDownLinkValueField = ""
        Me.ORxEVerklaring_Documenttype.Location = New System.Drawing.Point(104, 1)
        Me.ORxEVerklaring_Documenttype.Name = "ORxEVerklaring_Documenttype"
        Me.ORxEVerklaring_Documenttype.Properties.AllowFocused = False
        Me.ORxEVerklaring_Documenttype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.ORxEVerklaring_Documenttype.Properties.DropDownRows = 1
        Me.ORxEVerklaring_Documenttype.Properties.NullText = "Selecteer..."
        Me.ORxEVerklaring_Documenttype.Properties.ShowFooter = False
        Me.ORxEVerklaring_Documenttype.Properties.ShowHeader = False
        Me.ORxEVerklaring_Documenttype.Size = New System.Drawing.Size(100, 22)
        Me.ORxEVerklaring_Documenttype.TabIndex = 0
        '
        'LabelControl255
        '
        Me.LabelControl255.ControlGroupController = Nothing
        Me.LabelControl255.DefaultValue = "Vul de kenteken regel of de kentekencard regel in."
        Me.LabelControl255.Location = New System.Drawing.Point(245, 1)
        Me.LabelControl255.Name = "LabelControl255"
        Me.LabelControl255.Size = New System.Drawing.Size(288, 22)
        Me.LabelControl255.StyleController = Me.ScStandaardTekst
        Me.LabelControl255.TabIndex = 43
        Me.LabelControl255.Text = "Vul de kenteken regel of de kentekencard regel in."
        '
        'GroupControl38
        '
        Me.GroupControl38.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl38.AppearanceCaption.Options.UseFont = True
        Me.GroupControl38.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl38.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl38.ControlGroupController = Nothing
        Me.GroupControl38.Controls.Add(Me.gcORxEVerklaring)
        Me.GroupControl38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl38.Location = New System.Drawing.Point(0, 344)
        Me.GroupControl38.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.GroupControl38.Name = "GroupControl38"
        Me.GroupControl38.Size = New System.Drawing.Size(832, 297)
        Me.GroupControl38.TabIndex = 2
        Me.GroupControl38.Text = "Resultaat ORx Exportverklaring aanvragen"
        '
        'gcORxEVerklaring
        '
        Me.gcORxEVerklaring.ControlGroupController = Nothing
        Me.gcORxEVerklaring.DefaultValue = Nothing
        Me.gcORxEVerklaring.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxEVerklaring.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxEVerklaring.Location = New System.Drawing.Point(2, 21)
        Me.gcORxEVerklaring.MainView = Me.GridView31
        Me.gcORxEVerklaring.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxEVerklaring.Name = "gcORxEVerklaring"
        Me.gcORxEVerklaring.Size = New System.Drawing.Size(828, 274)
        Me.gcORxEVerklaring.TabIndex = 0
        Me.gcORxEVerklaring.TabStop = False
        Me.gcORxEVerklaring.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView31, Me.GridView32})
        '
        'GridView31
        '
        Me.GridView31.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView31.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView31.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView31.Appearance.Empty.Options.UseBackColor = True
        Me.GridView31.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView31.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView31.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView31.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView31.GridControl = Me.gcORxEVerklaring
        Me.GridView31.Name = "GridView31"
        Me.GridView31.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView31.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView31.OptionsBehavior.Editable = False
        Me.GridView31.OptionsCustomization.AllowFilter = False
        Me.GridView31.OptionsCustomization.AllowGroup = False
        Me.GridView31.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView31.OptionsMenu.EnableColumnMenu = False
        Me.GridView31.OptionsMenu.EnableFooterMenu = False
        Me.GridView31.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView31.OptionsNavigation.UseTabKey = False
        Me.GridView31.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView31.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView31.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView31.OptionsView.ShowColumnHeaders = False
        Me.GridView31.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView31.OptionsView.ShowGroupPanel = False
        Me.GridView31.OptionsView.ShowIndicator = False
        '
        'GridView32
        '
        Me.GridView32.GridControl = Me.gcORxEVerklaring
        Me.GridView32.Name = "GridView32"
        '
        'tpORxInBedrijfsVrrd
        '
        Me.tpORxInBedrijfsVrrd.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxInBedrijfsVrrd.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxInBedrijfsVrrd.Controls.Add(Me.TableLayoutPanel39)
        Me.tpORxInBedrijfsVrrd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxInBedrijfsVrrd.Name = "tpORxInBedrijfsVrrd"
        Me.tpORxInBedrijfsVrrd.Size = New System.Drawing.Size(832, 643)
        Me.tpORxInBedrijfsVrrd.Text = "ORx InVrrd"
        '
        'TableLayoutPanel39
        '
        Me.TableLayoutPanel39.ColumnCount = 1
        Me.TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel39.ControlGroupController = Nothing
        Me.TableLayoutPanel39.Controls.Add(Me.GroupControl39, 0, 0)
        Me.TableLayoutPanel39.Controls.Add(Me.GroupControl40, 0, 1)
        Me.TableLayoutPanel39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel39.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel39.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel39.Name = "TableLayoutPanel39"
        Me.TableLayoutPanel39.RowCount = 2
        Me.TableLayoutPanel39.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel39.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel39.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel39.TabIndex = 2
        '
        'GroupControl39
        '
        Me.GroupControl39.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl39.AppearanceCaption.Options.UseFont = True
        Me.GroupControl39.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl39.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl39.ControlGroupController = Nothing
        Me.GroupControl39.Controls.Add(Me.TableLayoutPanel40)
        Me.GroupControl39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl39.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl39.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl39.Name = "GroupControl39"
        Me.GroupControl39.Size = New System.Drawing.Size(832, 120)
        Me.GroupControl39.TabIndex = 1
        Me.GroupControl39.Text = "ORx Opnemen in voorraad"
        '
        'TableLayoutPanel40
        '
        Me.TableLayoutPanel40.ColumnCount = 16
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel40.ControlGroupController = Nothing
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl166, 0, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl167, 1, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Kenteken, 2, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl168, 4, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl169, 5, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Meldcode, 6, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl173, 5, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Tellerstand_lbl, 0, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Tellerstand, 2, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl171, 4, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Tellersoort, 6, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl175, 1, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl176, 5, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl178, 8, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl179, 9, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl174, 8, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl172, 9, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Duplicaatcode, 10, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl177, 12, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl257, 13, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Controleletter, 14, 1)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl258, 1, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl259, 0, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl260, 4, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl261, 9, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl262, 8, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl263, 12, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl264, 13, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Kentekencardnr, 2, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Kentekencardcode1, 6, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Kentekencardcode2, 10, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Voertuigrapport, 14, 2)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl90, 0, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl91, 1, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Documenttype, 2, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl265, 4, 0)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl43, 12, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.LabelControl44, 13, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen, 14, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_Verwerk, 15, 3)
        Me.TableLayoutPanel40.Controls.Add(Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan, 10, 3)
        Me.TableLayoutPanel40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel40.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel40.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel40.Name = "TableLayoutPanel40"
        Me.TableLayoutPanel40.RowCount = 4
        Me.TableLayoutPanel40.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel40.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel40.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel40.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel40.Size = New System.Drawing.Size(828, 97)
        Me.TableLayoutPanel40.TabIndex = 3
        '
        'LabelControl166
        '
        Me.LabelControl166.ControlGroupController = Nothing
        Me.LabelControl166.DefaultValue = "Kenteken"
        Me.LabelControl166.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl166.Name = "LabelControl166"
        Me.LabelControl166.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl166.StyleController = Me.ScStandaardTekst
        Me.LabelControl166.TabIndex = 2
        Me.LabelControl166.Text = "Kenteken"
        '
        'LabelControl167
        '
        Me.LabelControl167.ControlGroupController = Nothing
        Me.LabelControl167.DefaultValue = ":"
        Me.LabelControl167.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl167.Name = "LabelControl167"
        Me.LabelControl167.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl167.StyleController = Me.ScStandaardTekst
        Me.LabelControl167.TabIndex = 5
        Me.LabelControl167.Text = ":"
        '
        'ORxInBedrijfsVrrd_Kenteken
        '
        Me.ORxInBedrijfsVrrd_Kenteken.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Kenteken.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Kenteken.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Kenteken.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Kenteken.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Kenteken.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Kenteken.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_Kenteken.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Kenteken.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.KentekenCardNr
        Me.ORxInBedrijfsVrrd_Kenteken.Location = New System.Drawing.Point(104, 25)
        Me.ORxInBedrijfsVrrd_Kenteken.MaxLength = 6
        Me.ORxInBedrijfsVrrd_Kenteken.Name = "ORxInBedrijfsVrrd_Kenteken"
        Me.ORxInBedrijfsVrrd_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxInBedrijfsVrrd_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxInBedrijfsVrrd_Kenteken.Properties.MaxLength = 6
        Me.ORxInBedrijfsVrrd_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxInBedrijfsVrrd_Kenteken.TabIndex = 1
        '
        'LabelControl168
        '
        Me.LabelControl168.ControlGroupController = Nothing
        Me.LabelControl168.DefaultValue = "Meldcode"
        Me.LabelControl168.Location = New System.Drawing.Point(240, 25)
        Me.LabelControl168.Name = "LabelControl168"
        Me.LabelControl168.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl168.StyleController = Me.ScStandaardTekst
        Me.LabelControl168.TabIndex = 3
        Me.LabelControl168.Text = "Meldcode"
        '
        'LabelControl169
        '
        Me.LabelControl169.ControlGroupController = Nothing
        Me.LabelControl169.DefaultValue = ":"
        Me.LabelControl169.Location = New System.Drawing.Point(310, 25)
        Me.LabelControl169.Name = "LabelControl169"
        Me.LabelControl169.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl169.StyleController = Me.ScStandaardTekst
        Me.LabelControl169.TabIndex = 6
        Me.LabelControl169.Text = ":"
        '
        'ORxInBedrijfsVrrd_Meldcode
        '
        Me.ORxInBedrijfsVrrd_Meldcode.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Meldcode.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Meldcode.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Meldcode.ConstantsColumn = ""
    End Sub

End Class

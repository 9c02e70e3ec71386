Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTA: de volgende procedure is vereist door de Windows Form Designer
    'Kan worden gewijzigd via de Windows Form Designer.  
    'Wijzig de code niet met de code-editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Me.ORxDemontage_Kentekencardcode1.MaxLength = 4
        Me.ORxDemontage_Kentekencardcode1.Name = "ORxDemontage_Kentekencardcode1"
        Me.ORxDemontage_Kentekencardcode1.Properties.MaxLength = 4
        Me.ORxDemontage_Kentekencardcode1.Size = New System.Drawing.Size(100, 22)
        Me.ORxDemontage_Kentekencardcode1.TabIndex = 8
        '
        'ORxDemontage_Kentekencardcode2
        '
        Me.ORxDemontage_Kentekencardcode2.AllowMouseWheel = True
        Me.ORxDemontage_Kentekencardcode2.BindingField = Nothing
        Me.ORxDemontage_Kentekencardcode2.BindingSource = Nothing
        Me.ORxDemontage_Kentekencardcode2.ConstantsColumn = ""
        Me.ORxDemontage_Kentekencardcode2.ConstantsController = Nothing
        Me.ORxDemontage_Kentekencardcode2.ConstantsTable = ""
        Me.ORxDemontage_Kentekencardcode2.ControlGroupController = Me.ORxDemontage_CGCKentekenCard
        Me.ORxDemontage_Kentekencardcode2.DefaultTabStop = False
        Me.ORxDemontage_Kentekencardcode2.DefaultValue = Nothing
        Me.ORxDemontage_Kentekencardcode2.Location = New System.Drawing.Point(608, 49)
        Me.ORxDemontage_Kentekencardcode2.MaxLength = 5
        Me.ORxDemontage_Kentekencardcode2.Name = "ORxDemontage_Kentekencardcode2"
        Me.ORxDemontage_Kentekencardcode2.Properties.MaxLength = 5
        Me.ORxDemontage_Kentekencardcode2.Size = New System.Drawing.Size(63, 22)
        Me.ORxDemontage_Kentekencardcode2.TabIndex = 9
        '
        'LabelControl246
        '
        Me.LabelControl246.ControlGroupController = Nothing
        Me.LabelControl246.DefaultValue = ":"
        Me.LabelControl246.Location = New System.Drawing.Point(103, 49)
        Me.LabelControl246.Name = "LabelControl246"
        Me.LabelControl246.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl246.StyleController = Me.ScStandaardTekst
        Me.LabelControl246.TabIndex = 51
        Me.LabelControl246.Text = ":"
        '
        'LabelControl247
        '
        Me.LabelControl247.ControlGroupController = Nothing
        Me.LabelControl247.DefaultValue = ":"
        Me.LabelControl247.Location = New System.Drawing.Point(350, 49)
        Me.LabelControl247.Name = "LabelControl247"
        Me.LabelControl247.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl247.StyleController = Me.ScStandaardTekst
        Me.LabelControl247.TabIndex = 52
        Me.LabelControl247.Text = ":"
        '
        'LabelControl248
        '
        Me.LabelControl248.ControlGroupController = Nothing
        Me.LabelControl248.DefaultValue = ":"
        Me.LabelControl248.Location = New System.Drawing.Point(597, 49)
        Me.LabelControl248.Name = "LabelControl248"
        Me.LabelControl248.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl248.StyleController = Me.ScStandaardTekst
        Me.LabelControl248.TabIndex = 53
        Me.LabelControl248.Text = ":"
        '
        'LabelControl267
        '
        Me.LabelControl267.ControlGroupController = Nothing
        Me.LabelControl267.DefaultValue = "Ingeleverde platen"
        Me.LabelControl267.Location = New System.Drawing.Point(497, 73)
        Me.LabelControl267.Name = "LabelControl267"
        Me.LabelControl267.Size = New System.Drawing.Size(106, 22)
        Me.LabelControl267.StyleController = Me.ScStandaardTekst
        Me.LabelControl267.TabIndex = 54
        Me.LabelControl267.Text = "Ingeleverde platen"
        '
        'LabelControl268
        '
        Me.LabelControl268.ControlGroupController = Nothing
        Me.LabelControl268.DefaultValue = ":"
        Me.LabelControl268.Location = New System.Drawing.Point(597, 73)
        Me.LabelControl268.Name = "LabelControl268"
        Me.LabelControl268.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl268.StyleController = Me.ScStandaardTekst
        Me.LabelControl268.TabIndex = 10
        Me.LabelControl268.Text = ":"
        '
        'ORxDemontage_Aantalingeleverdeplaten
        '
        Me.ORxDemontage_Aantalingeleverdeplaten.AllowMouseWheel = True
        Me.ORxDemontage_Aantalingeleverdeplaten.BindingField = Nothing
        Me.ORxDemontage_Aantalingeleverdeplaten.BindingSource = Nothing
        Me.ORxDemontage_Aantalingeleverdeplaten.ConstantsColumn = ""
        Me.ORxDemontage_Aantalingeleverdeplaten.ConstantsController = Nothing
        Me.ORxDemontage_Aantalingeleverdeplaten.ConstantsTable = ""
        Me.ORxDemontage_Aantalingeleverdeplaten.ControlGroupController = Nothing
        Me.ORxDemontage_Aantalingeleverdeplaten.DefaultTabStop = False
        Me.ORxDemontage_Aantalingeleverdeplaten.DefaultValue = "0"
        Me.ORxDemontage_Aantalingeleverdeplaten.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Integer
        Me.ORxDemontage_Aantalingeleverdeplaten.EditValue = "0"
        Me.ORxDemontage_Aantalingeleverdeplaten.Location = New System.Drawing.Point(608, 73)
        Me.ORxDemontage_Aantalingeleverdeplaten.MaxLength = 1
        Me.ORxDemontage_Aantalingeleverdeplaten.MaxValue = 9.0R
        Me.ORxDemontage_Aantalingeleverdeplaten.Name = "ORxDemontage_Aantalingeleverdeplaten"
        Me.ORxDemontage_Aantalingeleverdeplaten.Properties.Mask.EditMask = "\d{0,1}"
        Me.ORxDemontage_Aantalingeleverdeplaten.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxDemontage_Aantalingeleverdeplaten.Properties.MaxLength = 1
        Me.ORxDemontage_Aantalingeleverdeplaten.Size = New System.Drawing.Size(22, 22)
        Me.ORxDemontage_Aantalingeleverdeplaten.TabIndex = 12
        Me.ORxDemontage_Aantalingeleverdeplaten.UseMinMax = True
        '
        'LabelControl120
        '
        Me.LabelControl120.ControlGroupController = Nothing
        Me.LabelControl120.DefaultValue = "Vul de kenteken regel of de kentekencard regel in."
        Me.LabelControl120.Location = New System.Drawing.Point(250, 1)
        Me.LabelControl120.Name = "LabelControl120"
        Me.LabelControl120.Size = New System.Drawing.Size(288, 22)
        Me.LabelControl120.StyleController = Me.ScStandaardTekst
        Me.LabelControl120.TabIndex = 43
        Me.LabelControl120.Text = "Vul de kenteken regel of de kentekencard regel in."
        '
        'LabelControl112
        '
        Me.LabelControl112.ControlGroupController = Nothing
        Me.LabelControl112.DefaultValue = "Meldcode"
        Me.LabelControl112.Location = New System.Drawing.Point(250, 25)
        Me.LabelControl112.Name = "LabelControl112"
        Me.LabelControl112.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl112.StyleController = Me.ScStandaardTekst
        Me.LabelControl112.TabIndex = 3
        Me.LabelControl112.Text = "Meldcode"
        Me.LabelControl112.ToolTip = "Meldcode en duplicaatcode"
        '
        'LabelControl113
        '
        Me.LabelControl113.ControlGroupController = Nothing
        Me.LabelControl113.DefaultValue = ":"
        Me.LabelControl113.Location = New System.Drawing.Point(350, 25)
        Me.LabelControl113.Name = "LabelControl113"
        Me.LabelControl113.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl113.StyleController = Me.ScStandaardTekst
        Me.LabelControl113.TabIndex = 6
        Me.LabelControl113.Text = ":"
        '
        'ORxDemontage_Meldcode
        '
        Me.ORxDemontage_Meldcode.AllowMouseWheel = True
        Me.ORxDemontage_Meldcode.BindingField = Nothing
        Me.ORxDemontage_Meldcode.BindingSource = Nothing
        Me.ORxDemontage_Meldcode.ConstantsColumn = ""
        Me.ORxDemontage_Meldcode.ConstantsController = Nothing
        Me.ORxDemontage_Meldcode.ConstantsTable = ""
        Me.ORxDemontage_Meldcode.ControlGroupController = Me.ORxDemontage_CGCKenteken
        Me.ORxDemontage_Meldcode.DefaultTabStop = False
        Me.ORxDemontage_Meldcode.DefaultValue = Nothing
        Me.ORxDemontage_Meldcode.Location = New System.Drawing.Point(361, 25)
        Me.ORxDemontage_Meldcode.MaxLength = 4
        Me.ORxDemontage_Meldcode.Name = "ORxDemontage_Meldcode"
        Me.ORxDemontage_Meldcode.Properties.MaxLength = 4
        Me.ORxDemontage_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.ORxDemontage_Meldcode.TabIndex = 4
        Me.ORxDemontage_Meldcode.ToolTip = "Meldcode"
        '
        'LabelControl122
        '
        Me.LabelControl122.ControlGroupController = Nothing
        Me.LabelControl122.DefaultValue = "Duplicaatcode"
        Me.LabelControl122.Location = New System.Drawing.Point(497, 25)
        Me.LabelControl122.Name = "LabelControl122"
        Me.LabelControl122.Size = New System.Drawing.Size(79, 22)
        Me.LabelControl122.StyleController = Me.ScStandaardTekst
        Me.LabelControl122.TabIndex = 28
        Me.LabelControl122.Text = "Duplicaatcode"
        '
        'LabelControl127
        '
        Me.LabelControl127.ControlGroupController = Nothing
        Me.LabelControl127.DefaultValue = ":"
        Me.LabelControl127.Location = New System.Drawing.Point(597, 25)
        Me.LabelControl127.Name = "LabelControl127"
        Me.LabelControl127.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl127.StyleController = Me.ScStandaardTekst
        Me.LabelControl127.TabIndex = 32
        Me.LabelControl127.Text = ":"
        '
        'ORxDemontage_Duplicaatcode
        '
        Me.ORxDemontage_Duplicaatcode.AllowMouseWheel = True
        Me.ORxDemontage_Duplicaatcode.BindingField = Nothing
        Me.ORxDemontage_Duplicaatcode.BindingSource = Nothing
        Me.ORxDemontage_Duplicaatcode.ConstantsColumn = ""
        Me.ORxDemontage_Duplicaatcode.ConstantsController = Nothing
        Me.ORxDemontage_Duplicaatcode.ConstantsTable = ""
        Me.ORxDemontage_Duplicaatcode.ControlGroupController = Me.ORxDemontage_CGCKenteken
        Me.ORxDemontage_Duplicaatcode.DefaultTabStop = False
        Me.ORxDemontage_Duplicaatcode.DefaultValue = "00"
        Me.ORxDemontage_Duplicaatcode.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Integer
        Me.ORxDemontage_Duplicaatcode.EditValue = "00"
        Me.ORxDemontage_Duplicaatcode.Location = New System.Drawing.Point(608, 25)
        Me.ORxDemontage_Duplicaatcode.MaxLength = 2
        Me.ORxDemontage_Duplicaatcode.MaxValue = 99.0R
        Me.ORxDemontage_Duplicaatcode.Name = "ORxDemontage_Duplicaatcode"
        Me.ORxDemontage_Duplicaatcode.Properties.DisplayFormat.FormatString = "00"
        Me.ORxDemontage_Duplicaatcode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ORxDemontage_Duplicaatcode.Properties.Mask.EditMask = "\d{0,2}"
        Me.ORxDemontage_Duplicaatcode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxDemontage_Duplicaatcode.Properties.MaxLength = 2
        Me.ORxDemontage_Duplicaatcode.Size = New System.Drawing.Size(24, 22)
        Me.ORxDemontage_Duplicaatcode.TabIndex = 5
        Me.ORxDemontage_Duplicaatcode.ToolTip = "Duplicaatcode"
        '
        'LabelControl269
        '
        Me.LabelControl269.ControlGroupController = Nothing
        Me.LabelControl269.DefaultValue = "Controleletter"
        Me.LabelControl269.Location = New System.Drawing.Point(707, 25)
        Me.LabelControl269.Name = "LabelControl269"
        Me.LabelControl269.Size = New System.Drawing.Size(78, 22)
        Me.LabelControl269.StyleController = Me.ScStandaardTekst
        Me.LabelControl269.TabIndex = 57
        Me.LabelControl269.Text = "Controleletter"
        '
        'LabelControl270
        '
        Me.LabelControl270.ControlGroupController = Nothing
        Me.LabelControl270.DefaultValue = ":"
        Me.LabelControl270.Location = New System.Drawing.Point(791, 25)
        Me.LabelControl270.Name = "LabelControl270"
        Me.LabelControl270.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl270.StyleController = Me.ScStandaardTekst
        Me.LabelControl270.TabIndex = 59
        Me.LabelControl270.Text = ":"
        '
        'ORxDemontage_Controleletter
        '
        Me.ORxDemontage_Controleletter.AllowMouseWheel = True
        Me.ORxDemontage_Controleletter.BindingField = Nothing
        Me.ORxDemontage_Controleletter.BindingSource = Nothing
        Me.ORxDemontage_Controleletter.ConstantsColumn = ""
        Me.ORxDemontage_Controleletter.ConstantsController = Nothing
        Me.ORxDemontage_Controleletter.ConstantsTable = ""
        Me.ORxDemontage_Controleletter.ControlGroupController = Me.ORxDemontage_CGCKenteken
        Me.ORxDemontage_Controleletter.DefaultTabStop = False
        Me.ORxDemontage_Controleletter.DefaultValue = Nothing
        Me.ORxDemontage_Controleletter.Location = New System.Drawing.Point(802, 25)
        Me.ORxDemontage_Controleletter.MaxLength = 1
        Me.ORxDemontage_Controleletter.Name = "ORxDemontage_Controleletter"
        Me.ORxDemontage_Controleletter.Properties.MaxLength = 1
        Me.ORxDemontage_Controleletter.Size = New System.Drawing.Size(22, 22)
        Me.ORxDemontage_Controleletter.TabIndex = 6
        '
        'GroupControl30
        '
        Me.GroupControl30.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl30.AppearanceCaption.Options.UseFont = True
        Me.GroupControl30.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl30.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl30.ControlGroupController = Nothing
        Me.GroupControl30.Controls.Add(Me.gcORxDemontage)
        Me.GroupControl30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl30.Location = New System.Drawing.Point(0, 124)
        Me.GroupControl30.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl30.Name = "GroupControl30"
        Me.GroupControl30.Size = New System.Drawing.Size(832, 519)
        Me.GroupControl30.TabIndex = 0
        Me.GroupControl30.Text = "Resultaat ORx Auto demontage (ORAD)"
        '
        'gcORxDemontage
        '
        Me.gcORxDemontage.ControlGroupController = Nothing
        Me.gcORxDemontage.DefaultValue = Nothing
        Me.gcORxDemontage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxDemontage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxDemontage.Location = New System.Drawing.Point(2, 21)
        Me.gcORxDemontage.MainView = Me.GridView25
        Me.gcORxDemontage.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxDemontage.Name = "gcORxDemontage"
        Me.gcORxDemontage.Size = New System.Drawing.Size(828, 496)
        Me.gcORxDemontage.TabIndex = 0
        Me.gcORxDemontage.TabStop = False
        Me.gcORxDemontage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView25, Me.GridView26})
        '
        'GridView25
        '
        Me.GridView25.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView25.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView25.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView25.Appearance.Empty.Options.UseBackColor = True
        Me.GridView25.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView25.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView25.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView25.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView25.GridControl = Me.gcORxDemontage
        Me.GridView25.Name = "GridView25"
        Me.GridView25.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView25.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView25.OptionsBehavior.Editable = False
        Me.GridView25.OptionsCustomization.AllowFilter = False
        Me.GridView25.OptionsCustomization.AllowGroup = False
        Me.GridView25.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView25.OptionsMenu.EnableColumnMenu = False
        Me.GridView25.OptionsMenu.EnableFooterMenu = False
        Me.GridView25.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView25.OptionsNavigation.UseTabKey = False
        Me.GridView25.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView25.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView25.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView25.OptionsView.ShowColumnHeaders = False
        Me.GridView25.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView25.OptionsView.ShowGroupPanel = False
        Me.GridView25.OptionsView.ShowIndicator = False
        '
        'GridView26
        '
        Me.GridView26.GridControl = Me.gcORxDemontage
        Me.GridView26.Name = "GridView26"
        '
        'tpORxEKenteken
        '
        Me.tpORxEKenteken.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxEKenteken.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxEKenteken.Controls.Add(Me.TableLayoutPanel31)
        Me.tpORxEKenteken.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxEKenteken.Name = "tpORxEKenteken"
        Me.tpORxEKenteken.Size = New System.Drawing.Size(832, 643)
        Me.tpORxEKenteken.Text = "ORx EKent"
        '
        'TableLayoutPanel31
        '
        Me.TableLayoutPanel31.ColumnCount = 1
        Me.TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel31.ControlGroupController = Nothing
        Me.TableLayoutPanel31.Controls.Add(Me.GroupControl33, 0, 1)
        Me.TableLayoutPanel31.Controls.Add(Me.GroupControl31, 0, 0)
        Me.TableLayoutPanel31.Controls.Add(Me.GroupControl32, 0, 2)
        Me.TableLayoutPanel31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel31.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel31.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel31.Name = "TableLayoutPanel31"
        Me.TableLayoutPanel31.RowCount = 3
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel31.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel31.TabIndex = 2
        '
        'GroupControl33
        '
        Me.GroupControl33.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl33.AppearanceCaption.Options.UseFont = True
        Me.GroupControl33.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl33.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl33.ControlGroupController = Nothing
        Me.GroupControl33.Controls.Add(Me.TableLayoutPanel33)
        Me.GroupControl33.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl33.Location = New System.Drawing.Point(0, 124)
        Me.GroupControl33.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.GroupControl33.Name = "GroupControl33"
        Me.GroupControl33.Size = New System.Drawing.Size(832, 216)
        Me.GroupControl33.TabIndex = 2
        Me.GroupControl33.Text = "Gegevens koper/exporteur"
        '
        'TableLayoutPanel33
        '
        Me.TableLayoutPanel33.ColumnCount = 6
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 187.0!))
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel33.ControlGroupController = Nothing
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_LegitimatieDatum, 2, 4)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Legitimatienr, 2, 2)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_VoornaamExporteur, 2, 0)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl132, 1, 6)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl135, 0, 6)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl136, 0, 7)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl137, 1, 7)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Huisnummer, 4, 6)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_HuisnummerToevoeging, 5, 6)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Straat, 2, 6)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Postcode, 2, 7)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Plaats, 3, 7)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl130, 0, 0)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl131, 1, 0)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl133, 0, 2)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl134, 1, 2)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Legitimatiesoort, 4, 2)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Landcode, 4, 7)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl190, 0, 1)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl191, 1, 1)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_TussenvoegselsExporteur, 2, 1)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_AchternaamExporteur, 3, 1)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl192, 0, 3)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl193, 1, 3)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_LegitimatieLand, 4, 3)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_LegitimatiePlaats, 2, 3)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl195, 1, 5)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl194, 0, 5)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_GeboorteDatum, 2, 5)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl196, 0, 4)
        Me.TableLayoutPanel33.Controls.Add(Me.LabelControl197, 1, 4)
        Me.TableLayoutPanel33.Controls.Add(Me.ORxExportKnt_Verwerk, 5, 7)
        Me.TableLayoutPanel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel33.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel33.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel33.Name = "TableLayoutPanel33"
        Me.TableLayoutPanel33.RowCount = 8
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel33.Size = New System.Drawing.Size(828, 193)
        Me.TableLayoutPanel33.TabIndex = 1
        '
        'ORxExportKnt_LegitimatieDatum
        '
        Me.ORxExportKnt_LegitimatieDatum.AllowMouseWheel = True
        Me.TableLayoutPanel33.SetColumnSpan(Me.ORxExportKnt_LegitimatieDatum, 2)
        Me.ORxExportKnt_LegitimatieDatum.ConstantsColumn = Nothing
        Me.ORxExportKnt_LegitimatieDatum.ConstantsController = Nothing
        Me.ORxExportKnt_LegitimatieDatum.ConstantsTable = Nothing
        Me.ORxExportKnt_LegitimatieDatum.ControlGroupController = Nothing
        Me.ORxExportKnt_LegitimatieDatum.DateTimeNullable = Nothing
        Me.ORxExportKnt_LegitimatieDatum.DefaultValue = Nothing
        Me.ORxExportKnt_LegitimatieDatum.EditValue = Nothing
        Me.ORxExportKnt_LegitimatieDatum.Location = New System.Drawing.Point(194, 97)
        Me.ORxExportKnt_LegitimatieDatum.Name = "ORxExportKnt_LegitimatieDatum"
        Me.ORxExportKnt_LegitimatieDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxExportKnt_LegitimatieDatum.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ORxExportKnt_LegitimatieDatum.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.ORxExportKnt_LegitimatieDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ORxExportKnt_LegitimatieDatum.Size = New System.Drawing.Size(100, 22)
        Me.ORxExportKnt_LegitimatieDatum.TabIndex = 7
        '
        'ORxExportKnt_Legitimatienr
        '
        Me.ORxExportKnt_Legitimatienr.AllowMouseWheel = True
        Me.ORxExportKnt_Legitimatienr.BindingField = Nothing
        Me.ORxExportKnt_Legitimatienr.BindingSource = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.ORxExportKnt_Legitimatienr, 2)
        Me.ORxExportKnt_Legitimatienr.ConstantsColumn = ""
        Me.ORxExportKnt_Legitimatienr.ConstantsController = Nothing
        Me.ORxExportKnt_Legitimatienr.ConstantsTable = ""
        Me.ORxExportKnt_Legitimatienr.ControlGroupController = Nothing
        Me.ORxExportKnt_Legitimatienr.DefaultTabStop = False
        Me.ORxExportKnt_Legitimatienr.DefaultValue = Nothing
        Me.ORxExportKnt_Legitimatienr.Location = New System.Drawing.Point(194, 49)
        Me.ORxExportKnt_Legitimatienr.Name = "ORxExportKnt_Legitimatienr"
        Me.ORxExportKnt_Legitimatienr.Size = New System.Drawing.Size(254, 22)
        Me.ORxExportKnt_Legitimatienr.TabIndex = 3
        Me.ORxExportKnt_Legitimatienr.ToolTip = "Legitimatienummer"
        '
        'ORxExportKnt_VoornaamExporteur
        '
        Me.ORxExportKnt_VoornaamExporteur.AllowMouseWheel = True
        Me.ORxExportKnt_VoornaamExporteur.BindingField = Nothing
        Me.ORxExportKnt_VoornaamExporteur.BindingSource = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.ORxExportKnt_VoornaamExporteur, 2)
        Me.ORxExportKnt_VoornaamExporteur.ConstantsColumn = ""
        Me.ORxExportKnt_VoornaamExporteur.ConstantsController = Nothing
        Me.ORxExportKnt_VoornaamExporteur.ConstantsTable = ""
        Me.ORxExportKnt_VoornaamExporteur.ControlGroupController = Nothing
        Me.ORxExportKnt_VoornaamExporteur.DefaultTabStop = False
        Me.ORxExportKnt_VoornaamExporteur.DefaultValue = Nothing
        Me.ORxExportKnt_VoornaamExporteur.Location = New System.Drawing.Point(194, 1)
        Me.ORxExportKnt_VoornaamExporteur.Name = "ORxExportKnt_VoornaamExporteur"
        Me.ORxExportKnt_VoornaamExporteur.Size = New System.Drawing.Size(254, 22)
        Me.ORxExportKnt_VoornaamExporteur.TabIndex = 0
        Me.ORxExportKnt_VoornaamExporteur.ToolTip = "Voornaam exporteur"
        '
        'LabelControl132
        '
        Me.LabelControl132.ControlGroupController = Nothing
        Me.LabelControl132.DefaultValue = ":"
        Me.LabelControl132.Location = New System.Drawing.Point(183, 145)
        Me.LabelControl132.Name = "LabelControl132"
        Me.LabelControl132.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl132.StyleController = Me.ScStandaardTekst
        Me.LabelControl132.TabIndex = 6
        Me.LabelControl132.Text = ":"
        '
        'LabelControl135
        '
        Me.LabelControl135.ControlGroupController = Nothing
        Me.LabelControl135.DefaultValue = "Straat, Nr + toevoeging"
        Me.LabelControl135.Location = New System.Drawing.Point(3, 145)
        Me.LabelControl135.Name = "LabelControl135"
        Me.LabelControl135.Size = New System.Drawing.Size(134, 22)
        Me.LabelControl135.StyleController = Me.ScStandaardTekst
        Me.LabelControl135.TabIndex = 29
        Me.LabelControl135.Text = "Straat, Nr + toevoeging"
        '
        'LabelControl136
        '
        Me.LabelControl136.ControlGroupController = Nothing
        Me.LabelControl136.DefaultValue = "Postcode, Plaats, Landcode"
        Me.LabelControl136.Location = New System.Drawing.Point(3, 169)
        Me.LabelControl136.Name = "LabelControl136"
        Me.LabelControl136.Size = New System.Drawing.Size(155, 22)
        Me.LabelControl136.StyleController = Me.ScStandaardTekst
        Me.LabelControl136.TabIndex = 30
        Me.LabelControl136.Text = "Postcode, Plaats, Landcode"
        '
        'LabelControl137
        '
        Me.LabelControl137.ControlGroupController = Nothing
        Me.LabelControl137.DefaultValue = ":"
        Me.LabelControl137.Location = New System.Drawing.Point(183, 169)
        Me.LabelControl137.Name = "LabelControl137"
        Me.LabelControl137.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl137.StyleController = Me.ScStandaardTekst
        Me.LabelControl137.TabIndex = 34
        Me.LabelControl137.Text = ":"
        '
        'ORxExportKnt_Huisnummer
        '
        Me.ORxExportKnt_Huisnummer.AllowMouseWheel = True
        Me.ORxExportKnt_Huisnummer.BindingField = Nothing
        Me.ORxExportKnt_Huisnummer.BindingSource = Nothing
        Me.ORxExportKnt_Huisnummer.ConstantsColumn = ""
        Me.ORxExportKnt_Huisnummer.ConstantsController = Nothing
        Me.ORxExportKnt_Huisnummer.ConstantsTable = ""
        Me.ORxExportKnt_Huisnummer.ControlGroupController = Nothing
        Me.ORxExportKnt_Huisnummer.DefaultTabStop = False
        Me.ORxExportKnt_Huisnummer.DefaultValue = Nothing
        Me.ORxExportKnt_Huisnummer.DisplayFormat = EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Integer
        Me.ORxExportKnt_Huisnummer.Location = New System.Drawing.Point(456, 145)
        Me.ORxExportKnt_Huisnummer.MaxLength = 5
        Me.ORxExportKnt_Huisnummer.Name = "ORxExportKnt_Huisnummer"
        Me.ORxExportKnt_Huisnummer.Properties.Mask.EditMask = "\d{0,5}"
        Me.ORxExportKnt_Huisnummer.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxExportKnt_Huisnummer.Properties.MaxLength = 5
        Me.ORxExportKnt_Huisnummer.Size = New System.Drawing.Size(68, 22)
        Me.ORxExportKnt_Huisnummer.TabIndex = 10
        Me.ORxExportKnt_Huisnummer.ToolTip = "Huisnummer"
        '
        'ORxExportKnt_HuisnummerToevoeging
        '
        Me.ORxExportKnt_HuisnummerToevoeging.AllowMouseWheel = True
        Me.ORxExportKnt_HuisnummerToevoeging.BindingField = Nothing
        Me.ORxExportKnt_HuisnummerToevoeging.BindingSource = Nothing
        Me.ORxExportKnt_HuisnummerToevoeging.ConstantsColumn = ""
        Me.ORxExportKnt_HuisnummerToevoeging.ConstantsController = Nothing
        Me.ORxExportKnt_HuisnummerToevoeging.ConstantsTable = ""
        Me.ORxExportKnt_HuisnummerToevoeging.ControlGroupController = Nothing
        Me.ORxExportKnt_HuisnummerToevoeging.DefaultTabStop = False
        Me.ORxExportKnt_HuisnummerToevoeging.DefaultValue = Nothing
        Me.ORxExportKnt_HuisnummerToevoeging.Location = New System.Drawing.Point(530, 145)
        Me.ORxExportKnt_HuisnummerToevoeging.Name = "ORxExportKnt_HuisnummerToevoeging"
        Me.ORxExportKnt_HuisnummerToevoeging.Size = New System.Drawing.Size(68, 22)
        Me.ORxExportKnt_HuisnummerToevoeging.TabIndex = 11
        Me.ORxExportKnt_HuisnummerToevoeging.ToolTip = "Huisnummer toevoeging (bv zwart)"
        '
        'ORxExportKnt_Straat
        '
        Me.ORxExportKnt_Straat.AllowMouseWheel = True
        Me.ORxExportKnt_Straat.BindingField = Nothing
        Me.ORxExportKnt_Straat.BindingSource = Nothing
        Me.TableLayoutPanel33.SetColumnSpan(Me.ORxExportKnt_Straat, 2)
        Me.ORxExportKnt_Straat.ConstantsColumn = ""
        Me.ORxExportKnt_Straat.ConstantsController = Nothing
        Me.ORxExportKnt_Straat.ConstantsTable = ""
        Me.ORxExportKnt_Straat.ControlGroupController = Nothing
        Me.ORxExportKnt_Straat.DefaultTabStop = False
        Me.ORxExportKnt_Straat.DefaultValue = Nothing
        Me.ORxExportKnt_Straat.Location = New System.Drawing.Point(194, 145)
        Me.ORxExportKnt_Straat.Name = "ORxExportKnt_Straat"
        Me.ORxExportKnt_Straat.Size = New System.Drawing.Size(254, 22)
        Me.ORxExportKnt_Straat.TabIndex = 9
        Me.ORxExportKnt_Straat.ToolTip = "Straat"
        '
        'ORxExportKnt_Postcode
        '
        Me.ORxExportKnt_Postcode.AllowMouseWheel = True
        Me.ORxExportKnt_Postcode.BindingField = Nothing
        Me.ORxExportKnt_Postcode.BindingSource = Nothing
        Me.ORxExportKnt_Postcode.ConstantsColumn = ""
        Me.ORxExportKnt_Postcode.ConstantsController = Nothing
        Me.ORxExportKnt_Postcode.ConstantsTable = ""
        Me.ORxExportKnt_Postcode.ControlGroupController = Nothing
        Me.ORxExportKnt_Postcode.DefaultTabStop = False
        Me.ORxExportKnt_Postcode.DefaultValue = Nothing
        Me.ORxExportKnt_Postcode.Location = New System.Drawing.Point(194, 169)
        Me.ORxExportKnt_Postcode.MaxLength = 6
        Me.ORxExportKnt_Postcode.Name = "ORxExportKnt_Postcode"
        Me.ORxExportKnt_Postcode.Properties.MaxLength = 6
        Me.ORxExportKnt_Postcode.Size = New System.Drawing.Size(68, 22)
        Me.ORxExportKnt_Postcode.TabIndex = 12
        Me.ORxExportKnt_Postcode.ToolTip = "Postcode (1234AB)"
        '
        'ORxExportKnt_Plaats
        '
        Me.ORxExportKnt_Plaats.AllowMouseWheel = True
        Me.ORxExportKnt_Plaats.BindingField = Nothing
        Me.ORxExportKnt_Plaats.BindingSource = Nothing
        Me.ORxExportKnt_Plaats.ConstantsColumn = ""
        Me.ORxExportKnt_Plaats.ConstantsController = Nothing
        Me.ORxExportKnt_Plaats.ConstantsTable = ""
        Me.ORxExportKnt_Plaats.ControlGroupController = Nothing
        Me.ORxExportKnt_Plaats.DefaultTabStop = False
        Me.ORxExportKnt_Plaats.DefaultValue = Nothing
        Me.ORxExportKnt_Plaats.Location = New System.Drawing.Point(269, 169)
        Me.ORxExportKnt_Plaats.Name = "ORxExportKnt_Plaats"
        Me.ORxExportKnt_Plaats.Size = New System.Drawing.Size(180, 22)
        Me.ORxExportKnt_Plaats.TabIndex = 13
        Me.ORxExportKnt_Plaats.ToolTip = "Plaats"
        '
        'LabelControl130
        '
        Me.LabelControl130.ControlGroupController = Nothing
        Me.LabelControl130.DefaultValue = "Voornaam"
        Me.LabelControl130.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl130.Name = "LabelControl130"
        Me.LabelControl130.Size = New System.Drawing.Size(59, 22)
        Me.LabelControl130.StyleController = Me.ScStandaardTekst
        Me.LabelControl130.TabIndex = 38
        Me.LabelControl130.Text = "Voornaam"
        '
        'LabelControl131
        '
        Me.LabelControl131.ControlGroupController = Nothing
        Me.LabelControl131.DefaultValue = ":"
        Me.LabelControl131.Location = New System.Drawing.Point(183, 1)
        Me.LabelControl131.Name = "LabelControl131"
        Me.LabelControl131.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl131.StyleController = Me.ScStandaardTekst
        Me.LabelControl131.TabIndex = 39
        Me.LabelControl131.Text = ":"
        '
        'LabelControl133
        '
        Me.LabelControl133.ControlGroupController = Nothing
        Me.LabelControl133.DefaultValue = "Legitimatienr, soort"
        Me.LabelControl133.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl133.Name = "LabelControl133"
        Me.LabelControl133.Size = New System.Drawing.Size(111, 22)
        Me.LabelControl133.StyleController = Me.ScStandaardTekst
        Me.LabelControl133.TabIndex = 40
        Me.LabelControl133.Text = "Legitimatienr, soort"
        '
        'LabelControl134
        '
        Me.LabelControl134.ControlGroupController = Nothing
        Me.LabelControl134.DefaultValue = ":"
        Me.LabelControl134.Location = New System.Drawing.Point(183, 49)
        Me.LabelControl134.Name = "LabelControl134"
        Me.LabelControl134.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl134.StyleController = Me.ScStandaardTekst
        Me.LabelControl134.TabIndex = 41
        Me.LabelControl134.Text = ":"
        '
        'ORxExportKnt_Legitimatiesoort
        '
        Me.ORxExportKnt_Legitimatiesoort.BindingField = Nothing
        Me.ORxExportKnt_Legitimatiesoort.BindingSource = Nothing
        Me.ORxExportKnt_Legitimatiesoort.ConstantsColumn = ""
        Me.ORxExportKnt_Legitimatiesoort.ConstantsController = Nothing
        Me.ORxExportKnt_Legitimatiesoort.ConstantsTable = ""
        Me.ORxExportKnt_Legitimatiesoort.ControlGroupController = Nothing
        Me.ORxExportKnt_Legitimatiesoort.DefaultValue = Nothing
        Me.ORxExportKnt_Legitimatiesoort.DropDownLinkConnectionString = ""
        Me.ORxExportKnt_Legitimatiesoort.DropDownLinkDataSource = Nothing
        Me.ORxExportKnt_Legitimatiesoort.DropDownLinkKeyField = ""
        Me.ORxExportKnt_Legitimatiesoort.DropDownLinkTable = ""
        Me.ORxExportKnt_Legitimatiesoort.DropDownLinkValueField = ""
        Me.ORxExportKnt_Legitimatiesoort.Location = New System.Drawing.Point(456, 49)
        Me.ORxExportKnt_Legitimatiesoort.Name = "ORxExportKnt_Legitimatiesoort"
        Me.ORxExportKnt_Legitimatiesoort.Properties.AllowFocused = False
        Me.ORxExportKnt_Legitimatiesoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxExportKnt_Legitimatiesoort.Properties.DropDownRows = 1
        Me.ORxExportKnt_Legitimatiesoort.Properties.NullText = "[Maak een keuze...]"
        Me.ORxExportKnt_Legitimatiesoort.Properties.ShowFooter = False
        Me.ORxExportKnt_Legitimatiesoort.Properties.ShowHeader = False
        Me.ORxExportKnt_Legitimatiesoort.Size = New System.Drawing.Size(68, 22)
        Me.ORxExportKnt_Legitimatiesoort.TabIndex = 4
        Me.ORxExportKnt_Legitimatiesoort.ToolTip = "Soort legitimatie"
        '
        'ORxExportKnt_Landcode
        '
        Me.ORxExportKnt_Landcode.BindingField = Nothing
        Me.ORxExportKnt_Landcode.BindingSource = Nothing
        Me.ORxExportKnt_Landcode.ConstantsColumn = ""
        Me.ORxExportKnt_Landcode.ConstantsController = Nothing
        Me.ORxExportKnt_Landcode.ConstantsTable = ""
        Me.ORxExportKnt_Landcode.ControlGroupController = Nothing
        Me.ORxExportKnt_Landcode.DefaultValue = Nothing
        Me.ORxExportKnt_Landcode.DropDownLinkConnectionString = ""
        Me.ORxExportKnt_Landcode.DropDownLinkDataSource = Nothing
        Me.ORxExportKnt_Landcode.DropDownLinkKeyField = ""
        Me.ORxExportKnt_Landcode.DropDownLinkTable = ""
        Me.ORxExportKnt_Landcode.DropDownLinkValueField = ""
        Me.ORxExportKnt_Landcode.Location = New System.Drawing.Point(456, 169)
        Me.ORxExportKnt_Landcode.Name = "ORxExportKnt_Landcode"
        Me.ORxExportKnt_Landcode.Properties.AllowFocused = False
        Me.ORxExportKnt_Landcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxExportKnt_Landcode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Code")})
        Me.ORxExportKnt_Landcode.Properties.DisplayMember = "Value"
        Me.ORxExportKnt_Landcode.Properties.DropDownRows = 8
        Me.ORxExportKnt_Landcode.Properties.NullText = "[Maak een keuze...]"
        Me.ORxExportKnt_Landcode.Properties.ShowFooter = False
        Me.ORxExportKnt_Landcode.Properties.ValueMember = "Value"
        Me.ORxExportKnt_Landcode.Size = New System.Drawing.Size(68, 22)
        Me.ORxExportKnt_Landcode.TabIndex = 14
        Me.ORxExportKnt_Landcode.ToolTip = "Landcode"
        '
        'LabelControl190
        '
        Me.LabelControl190.ControlGroupController = Nothing
        Me.LabelControl190.DefaultValue = "Tussenvoegsel, achternaam"
        Me.LabelControl190.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl190.Name = "LabelControl190"
        Me.LabelControl190.Size = New System.Drawing.Size(160, 22)
        Me.LabelControl190.StyleController = Me.ScStandaardTekst
        Me.LabelControl190.TabIndex = 42
        Me.LabelControl190.Text = "Tussenvoegsel, achternaam"
        '
        'LabelControl191
        '
        Me.LabelControl191.ControlGroupController = Nothing
        Me.LabelControl191.DefaultValue = ":"
        Me.LabelControl191.Location = New System.Drawing.Point(183, 25)
        Me.LabelControl191.Name = "LabelControl191"
        Me.LabelControl191.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl191.StyleController = Me.ScStandaardTekst
        Me.LabelControl191.TabIndex = 43
        Me.LabelControl191.Text = ":"
        '
        'ORxExportKnt_TussenvoegselsExporteur
        '
        Me.ORxExportKnt_TussenvoegselsExporteur.AllowMouseWheel = True
        Me.ORxExportKnt_TussenvoegselsExporteur.BindingField = Nothing
        Me.ORxExportKnt_TussenvoegselsExporteur.BindingSource = Nothing
        Me.ORxExportKnt_TussenvoegselsExporteur.ConstantsColumn = ""
        Me.ORxExportKnt_TussenvoegselsExporteur.ConstantsController = Nothing
        Me.ORxExportKnt_TussenvoegselsExporteur.ConstantsTable = ""
    End Sub

End Class

Partial Class ucDiensten
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart13()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.APKMelding_lblSteekproef.DefaultValue = "STEEKPROEF"
        Me.APKMelding_lblSteekproef.Location = New System.Drawing.Point(3, 1)
        Me.APKMelding_lblSteekproef.Name = "APKMelding_lblSteekproef"
        Me.APKMelding_lblSteekproef.Size = New System.Drawing.Size(106, 22)
        Me.APKMelding_lblSteekproef.TabIndex = 7
        Me.APKMelding_lblSteekproef.Text = "STEEKPROEF"
        '
        'APKMelding_gcMeldpunten
        '
        Me.APKMelding_gcMeldpunten.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.APKMelding_gcMeldpunten.AppearanceCaption.Options.UseFont = True
        Me.APKMelding_gcMeldpunten.CaptionImageOptions.Image = CType(resources.GetObject("APKMelding_gcMeldpunten.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.APKMelding_gcMeldpunten.ControlGroupController = Nothing
        Me.APKMelding_gcMeldpunten.Controls.Add(Me.UcAPKMeldpunten1)
        Me.APKMelding_gcMeldpunten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.APKMelding_gcMeldpunten.Location = New System.Drawing.Point(0, 224)
        Me.APKMelding_gcMeldpunten.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.APKMelding_gcMeldpunten.Name = "APKMelding_gcMeldpunten"
        Me.APKMelding_gcMeldpunten.Size = New System.Drawing.Size(559, 164)
        Me.APKMelding_gcMeldpunten.TabIndex = 2
        Me.APKMelding_gcMeldpunten.Text = "APK Meldpunten"
        '
        'UcAPKMeldpunten1
        '
        Me.UcAPKMeldpunten1.Context = Nothing
        Me.UcAPKMeldpunten1.DisableSetFunctionKeys = True
        Me.UcAPKMeldpunten1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcAPKMeldpunten1.IsGoedkeur = True
        Me.UcAPKMeldpunten1.Location = New System.Drawing.Point(2, 21)
        Me.UcAPKMeldpunten1.Margin = New System.Windows.Forms.Padding(6)
        Me.UcAPKMeldpunten1.Name = "UcAPKMeldpunten1"
        Me.UcAPKMeldpunten1.Reparatiepunten = Nothing
        Me.UcAPKMeldpunten1.Size = New System.Drawing.Size(555, 141)
        Me.UcAPKMeldpunten1.TabIndex = 0
        Me.UcAPKMeldpunten1.UcFunctieToetsen = Nothing
        Me.UcAPKMeldpunten1.VB6Mode = False
        '
        'GroupControl6
        '
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl6.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl6.ControlGroupController = Nothing
        Me.GroupControl6.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl6.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl6.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(559, 96)
        Me.GroupControl6.TabIndex = 0
        Me.GroupControl6.Text = "APK Keurmeester/instantie gegevens"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 9
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 407.0!))
        Me.TableLayoutPanel7.ControlGroupController = Nothing
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl28, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl10, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl14, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.APKMelden_Pasnummer, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl13, 4, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl15, 5, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.APKMelden_Pincode, 6, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl29, 4, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl30, 5, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.APKMelden_ErkenningKI, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.APKMelden_MeldingKI, 6, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl208, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl31, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl209, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.APKMelden_Keurmeesternr, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelControl16, 7, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.APKMelden_SteekProefAdres, 8, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.APKMelden_lblKeurmeester, 3, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(555, 73)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'LabelControl28
        '
        Me.LabelControl28.ControlGroupController = Nothing
        Me.LabelControl28.DefaultValue = "Erkenning KI"
        Me.LabelControl28.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(72, 22)
        Me.LabelControl28.StyleController = Me.ScStandaardTekst
        Me.LabelControl28.TabIndex = 15
        Me.LabelControl28.Text = "Erkenning KI"
        '
        'LabelControl10
        '
        Me.LabelControl10.ControlGroupController = Nothing
        Me.LabelControl10.DefaultValue = "Pasnummer"
        Me.LabelControl10.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl10.StyleController = Me.ScStandaardTekst
        Me.LabelControl10.TabIndex = 2
        Me.LabelControl10.Text = "Pasnummer"
        '
        'LabelControl14
        '
        Me.LabelControl14.ControlGroupController = Nothing
        Me.LabelControl14.DefaultValue = ":"
        Me.LabelControl14.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl14.StyleController = Me.ScStandaardTekst
        Me.LabelControl14.TabIndex = 1
        Me.LabelControl14.Text = ":"
        '
        'APKMelden_Pasnummer
        '
        Me.APKMelden_Pasnummer.AllowMouseWheel = True
        Me.APKMelden_Pasnummer.BindingField = Nothing
        Me.APKMelden_Pasnummer.BindingSource = Nothing
        Me.APKMelden_Pasnummer.ConstantsColumn = ""
        Me.APKMelden_Pasnummer.ConstantsController = Nothing
        Me.APKMelden_Pasnummer.ConstantsTable = ""
        Me.APKMelden_Pasnummer.ControlGroupController = Nothing
        Me.APKMelden_Pasnummer.DefaultTabStop = False
        Me.APKMelden_Pasnummer.DefaultValue = Nothing
        Me.APKMelden_Pasnummer.Location = New System.Drawing.Point(104, 25)
        Me.APKMelden_Pasnummer.Name = "APKMelden_Pasnummer"
        Me.APKMelden_Pasnummer.Size = New System.Drawing.Size(100, 22)
        Me.APKMelden_Pasnummer.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.ControlGroupController = Nothing
        Me.LabelControl13.DefaultValue = "Pincode"
        Me.LabelControl13.Location = New System.Drawing.Point(240, 25)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(44, 22)
        Me.LabelControl13.StyleController = Me.ScStandaardTekst
        Me.LabelControl13.TabIndex = 3
        Me.LabelControl13.Text = "Pincode"
        '
        'LabelControl15
        '
        Me.LabelControl15.ControlGroupController = Nothing
        Me.LabelControl15.DefaultValue = ":"
        Me.LabelControl15.Location = New System.Drawing.Point(350, 25)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl15.StyleController = Me.ScStandaardTekst
        Me.LabelControl15.TabIndex = 6
        Me.LabelControl15.Text = ":"
        '
        'APKMelden_Pincode
        '
        Me.APKMelden_Pincode.AllowMouseWheel = True
        Me.APKMelden_Pincode.BindingField = Nothing
        Me.APKMelden_Pincode.BindingSource = Nothing
        Me.APKMelden_Pincode.ConstantsColumn = ""
        Me.APKMelden_Pincode.ConstantsController = Nothing
        Me.APKMelden_Pincode.ConstantsTable = ""
        Me.APKMelden_Pincode.ControlGroupController = Nothing
        Me.APKMelden_Pincode.DefaultTabStop = False
        Me.APKMelden_Pincode.DefaultValue = Nothing
        Me.APKMelden_Pincode.Location = New System.Drawing.Point(361, 25)
        Me.APKMelden_Pincode.MaxLength = 6
        Me.APKMelden_Pincode.Name = "APKMelden_Pincode"
        Me.APKMelden_Pincode.Properties.MaxLength = 6
        Me.APKMelden_Pincode.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.APKMelden_Pincode.Size = New System.Drawing.Size(100, 22)
        SuperToolTip21.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipTitleItem21.Text = "Advies"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Gebruik alleen <b>hoofdletters en cijfers</b> voor uw pincode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit voorkomt problemen als u gebruik wilt maken" &
    " van de diensten via de websites van het RDC of VWE."
        SuperToolTip21.Items.Add(ToolTipTitleItem21)
        SuperToolTip21.Items.Add(ToolTipItem21)
        Me.APKMelden_Pincode.SuperTip = SuperToolTip21
        Me.APKMelden_Pincode.TabIndex = 2
        '
        'LabelControl29
        '
        Me.LabelControl29.ControlGroupController = Nothing
        Me.LabelControl29.DefaultValue = "Melding KI"
        Me.LabelControl29.Location = New System.Drawing.Point(240, 49)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(60, 22)
        Me.LabelControl29.StyleController = Me.ScStandaardTekst
        Me.LabelControl29.TabIndex = 16
        Me.LabelControl29.Text = "Melding KI"
        '
        'LabelControl30
        '
        Me.LabelControl30.ControlGroupController = Nothing
        Me.LabelControl30.DefaultValue = ":"
        Me.LabelControl30.Location = New System.Drawing.Point(350, 49)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl30.StyleController = Me.ScStandaardTekst
        Me.LabelControl30.TabIndex = 17
        Me.LabelControl30.Text = ":"
        '
        'APKMelden_ErkenningKI
        '
        Me.APKMelden_ErkenningKI.BindingField = Nothing
        Me.APKMelden_ErkenningKI.BindingSource = Nothing
        Me.APKMelden_ErkenningKI.ConstantsColumn = ""
        Me.APKMelden_ErkenningKI.ConstantsController = Nothing
        Me.APKMelden_ErkenningKI.ConstantsTable = ""
        Me.APKMelden_ErkenningKI.ControlGroupController = Nothing
        Me.APKMelden_ErkenningKI.DefaultValue = Nothing
        Me.APKMelden_ErkenningKI.DropDownLinkConnectionString = ""
        Me.APKMelden_ErkenningKI.DropDownLinkDataSource = Nothing
        Me.APKMelden_ErkenningKI.DropDownLinkKeyField = ""
        Me.APKMelden_ErkenningKI.DropDownLinkTable = ""
        Me.APKMelden_ErkenningKI.DropDownLinkValueField = ""
        Me.APKMelden_ErkenningKI.Location = New System.Drawing.Point(104, 49)
        Me.APKMelden_ErkenningKI.Name = "APKMelden_ErkenningKI"
        Me.APKMelden_ErkenningKI.Properties.AllowFocused = False
        Me.APKMelden_ErkenningKI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKMelden_ErkenningKI.Properties.DropDownRows = 1
        Me.APKMelden_ErkenningKI.Properties.NullText = "[Maak een keuze...]"
        Me.APKMelden_ErkenningKI.Properties.ShowFooter = False
        Me.APKMelden_ErkenningKI.Properties.ShowHeader = False
        Me.APKMelden_ErkenningKI.Size = New System.Drawing.Size(100, 22)
        ToolTipTitleItem22.Text = "Erkenning keuringsinstantie"
        ToolTipItem22.LeftIndent = 6
        SuperToolTip22.Items.Add(ToolTipTitleItem22)
        SuperToolTip22.Items.Add(ToolTipItem22)
        Me.APKMelden_ErkenningKI.SuperTip = SuperToolTip22
        Me.APKMelden_ErkenningKI.TabIndex = 3
        Me.APKMelden_ErkenningKI.TabStop = False
        '
        'APKMelden_MeldingKI
        '
        Me.APKMelden_MeldingKI.BindingField = Nothing
        Me.APKMelden_MeldingKI.BindingSource = Nothing
        Me.APKMelden_MeldingKI.ConstantsColumn = ""
        Me.APKMelden_MeldingKI.ConstantsController = Nothing
        Me.APKMelden_MeldingKI.ConstantsTable = ""
        Me.APKMelden_MeldingKI.ControlGroupController = Nothing
        Me.APKMelden_MeldingKI.DefaultValue = Nothing
        Me.APKMelden_MeldingKI.DropDownLinkConnectionString = ""
        Me.APKMelden_MeldingKI.DropDownLinkDataSource = Nothing
        Me.APKMelden_MeldingKI.DropDownLinkKeyField = ""
        Me.APKMelden_MeldingKI.DropDownLinkTable = ""
        Me.APKMelden_MeldingKI.DropDownLinkValueField = ""
        Me.APKMelden_MeldingKI.Location = New System.Drawing.Point(361, 49)
        Me.APKMelden_MeldingKI.Name = "APKMelden_MeldingKI"
        Me.APKMelden_MeldingKI.Properties.AllowFocused = False
        Me.APKMelden_MeldingKI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKMelden_MeldingKI.Properties.DropDownRows = 1
        Me.APKMelden_MeldingKI.Properties.NullText = "[Maak een keuze...]"
        Me.APKMelden_MeldingKI.Properties.ShowFooter = False
        Me.APKMelden_MeldingKI.Properties.ShowHeader = False
        Me.APKMelden_MeldingKI.Size = New System.Drawing.Size(100, 22)
        ToolTipTitleItem23.Text = "Soort melding"
        ToolTipItem23.LeftIndent = 6
        SuperToolTip23.Items.Add(ToolTipTitleItem23)
        SuperToolTip23.Items.Add(ToolTipItem23)
        Me.APKMelden_MeldingKI.SuperTip = SuperToolTip23
        Me.APKMelden_MeldingKI.TabIndex = 4
        Me.APKMelden_MeldingKI.TabStop = False
        '
        'LabelControl208
        '
        Me.LabelControl208.ControlGroupController = Nothing
        Me.LabelControl208.DefaultValue = "Keurmeesternr"
        Me.LabelControl208.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl208.Name = "LabelControl208"
        Me.LabelControl208.Size = New System.Drawing.Size(85, 22)
        Me.LabelControl208.StyleController = Me.ScStandaardTekst
        Me.LabelControl208.TabIndex = 19
        Me.LabelControl208.Text = "Keurmeesternr"
        '
        'LabelControl31
        '
        Me.LabelControl31.ControlGroupController = Nothing
        Me.LabelControl31.DefaultValue = ":"
        Me.LabelControl31.Location = New System.Drawing.Point(93, 49)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl31.StyleController = Me.ScStandaardTekst
        Me.LabelControl31.TabIndex = 18
        Me.LabelControl31.Text = ":"
        '
        'LabelControl209
        '
        Me.LabelControl209.ControlGroupController = Nothing
        Me.LabelControl209.DefaultValue = ":"
        Me.LabelControl209.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl209.Name = "LabelControl209"
        Me.LabelControl209.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl209.StyleController = Me.ScStandaardTekst
        Me.LabelControl209.TabIndex = 0
        Me.LabelControl209.Text = ":"
        '
        'APKMelden_Keurmeesternr
        '
        Me.APKMelden_Keurmeesternr.AllowMouseWheel = True
        Me.APKMelden_Keurmeesternr.BindingField = Nothing
        Me.APKMelden_Keurmeesternr.BindingSource = Nothing
        Me.APKMelden_Keurmeesternr.ConstantsColumn = ""
        Me.APKMelden_Keurmeesternr.ConstantsController = Nothing
        Me.APKMelden_Keurmeesternr.ConstantsTable = ""
        Me.APKMelden_Keurmeesternr.ControlGroupController = Nothing
        Me.APKMelden_Keurmeesternr.DefaultTabStop = False
        Me.APKMelden_Keurmeesternr.DefaultValue = Nothing
        Me.APKMelden_Keurmeesternr.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Integer
        Me.APKMelden_Keurmeesternr.Location = New System.Drawing.Point(104, 1)
        Me.APKMelden_Keurmeesternr.MaxLength = 6
        Me.APKMelden_Keurmeesternr.Name = "APKMelden_Keurmeesternr"
        Me.APKMelden_Keurmeesternr.Properties.Mask.EditMask = "\d{0,6}"
        Me.APKMelden_Keurmeesternr.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKMelden_Keurmeesternr.Properties.MaxLength = 6
        Me.APKMelden_Keurmeesternr.Size = New System.Drawing.Size(100, 22)
        Me.APKMelden_Keurmeesternr.TabIndex = 0
        '
        'LabelControl16
        '
        Me.LabelControl16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl16.ControlGroupController = Nothing
        Me.LabelControl16.DefaultValue = "Adres:"
        Me.LabelControl16.Location = New System.Drawing.Point(493, 1)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(38, 22)
        Me.LabelControl16.StyleController = Me.ScStandaardTekst
        Me.LabelControl16.TabIndex = 12
        Me.LabelControl16.Text = "Adres:"
        '
        'APKMelden_SteekProefAdres
        '
        Me.APKMelden_SteekProefAdres.ControlGroupController = Nothing
        Me.APKMelden_SteekProefAdres.DefaultValue = "<>"
        Me.APKMelden_SteekProefAdres.Location = New System.Drawing.Point(537, 1)
        Me.APKMelden_SteekProefAdres.Name = "APKMelden_SteekProefAdres"
        Me.TableLayoutPanel7.SetRowSpan(Me.APKMelden_SteekProefAdres, 2)
        Me.APKMelden_SteekProefAdres.Size = New System.Drawing.Size(18, 22)
        Me.APKMelden_SteekProefAdres.StyleController = Me.ScStandaardTekst
        Me.APKMelden_SteekProefAdres.TabIndex = 13
        Me.APKMelden_SteekProefAdres.Text = "<>"
        '
        'APKMelden_lblKeurmeester
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.APKMelden_lblKeurmeester, 4)
        Me.APKMelden_lblKeurmeester.ControlGroupController = Nothing
        Me.APKMelden_lblKeurmeester.DefaultValue = "<>"
        Me.APKMelden_lblKeurmeester.Location = New System.Drawing.Point(210, 1)
        Me.APKMelden_lblKeurmeester.Name = "APKMelden_lblKeurmeester"
        Me.APKMelden_lblKeurmeester.Size = New System.Drawing.Size(22, 22)
        Me.APKMelden_lblKeurmeester.StyleController = Me.ScResultaatTekst
        Me.APKMelden_lblKeurmeester.TabIndex = 22
        Me.APKMelden_lblKeurmeester.Text = "<>"
        '
        'APKMelding_gcAutotgegevens
        '
        Me.APKMelding_gcAutotgegevens.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.APKMelding_gcAutotgegevens.AppearanceCaption.Options.UseFont = True
        Me.APKMelding_gcAutotgegevens.CaptionImageOptions.Image = CType(resources.GetObject("APKMelding_gcAutotgegevens.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.APKMelding_gcAutotgegevens.ControlGroupController = Nothing
        Me.APKMelding_gcAutotgegevens.Controls.Add(Me.TableLayoutPanel8)
        Me.APKMelding_gcAutotgegevens.Dock = System.Windows.Forms.DockStyle.Top
        Me.APKMelding_gcAutotgegevens.Location = New System.Drawing.Point(0, 100)
        Me.APKMelding_gcAutotgegevens.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.APKMelding_gcAutotgegevens.Name = "APKMelding_gcAutotgegevens"
        Me.APKMelding_gcAutotgegevens.Size = New System.Drawing.Size(559, 120)
        Me.APKMelding_gcAutotgegevens.TabIndex = 1
        Me.APKMelding_gcAutotgegevens.Text = "APK Autogegevens"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 11
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 370.0!))
        Me.TableLayoutPanel8.ControlGroupController = Nothing
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl18, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl20, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelden_Kenteken, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl19, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl21, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelden_Meldcode, 6, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelden_Tellerstand_lbl, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl23, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl24, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl26, 5, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelden_Tellerstand, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl27, 5, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl51, 4, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelding_Soortkeuring, 2, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelding_Tellersoort, 6, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelding_IndicatieLichtZwaar, 6, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl210, 8, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl211, 8, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl213, 9, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl214, 9, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl52, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelden_lblEigenaar, 10, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelden_lblMerk, 10, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl25, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl36, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl212, 8, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl215, 9, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelden_lblType, 10, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl37, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelding_Soortvoertuig, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl45, 4, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelControl46, 5, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.APKMelding_RedenNietUitlezenVerbruik, 6, 2)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 4
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(555, 97)
        Me.TableLayoutPanel8.TabIndex = 1
        '
        'LabelControl18
        '
        Me.LabelControl18.ControlGroupController = Nothing
        Me.LabelControl18.DefaultValue = "Kenteken"
        Me.LabelControl18.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl18.StyleController = Me.ScStandaardTekst
        Me.LabelControl18.TabIndex = 2
        Me.LabelControl18.Text = "Kenteken"
        '
        'LabelControl20
        '
        Me.LabelControl20.ControlGroupController = Nothing
        Me.LabelControl20.DefaultValue = ":"
        Me.LabelControl20.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl20.StyleController = Me.ScStandaardTekst
        Me.LabelControl20.TabIndex = 5
        Me.LabelControl20.Text = ":"
        '
        'APKMelden_Kenteken
        '
        Me.APKMelden_Kenteken.AllowMouseWheel = True
        Me.APKMelden_Kenteken.BindingField = Nothing
        Me.APKMelden_Kenteken.BindingSource = Nothing
        Me.APKMelden_Kenteken.ConstantsColumn = ""
        Me.APKMelden_Kenteken.ConstantsController = Nothing
        Me.APKMelden_Kenteken.ConstantsTable = ""
        Me.APKMelden_Kenteken.ControlGroupController = Nothing
        Me.APKMelden_Kenteken.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Kenteken", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKMelden_Kenteken.DefaultTabStop = False
        Me.APKMelden_Kenteken.DefaultValue = Nothing
        Me.APKMelden_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Kenteken
        Me.APKMelden_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.APKMelden_Kenteken.MaxLength = 6
        Me.APKMelden_Kenteken.Name = "APKMelden_Kenteken"
        Me.APKMelden_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.APKMelden_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKMelden_Kenteken.Properties.MaxLength = 6
        Me.APKMelden_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.APKMelden_Kenteken.TabIndex = 0
        '
        'CAutoGegevensBindingSource
        '
        Me.CAutoGegevensBindingSource.DataSource = GetType(CAutoGegevens)
        '
        'LabelControl19
        '
        Me.LabelControl19.ControlGroupController = Nothing
        Me.LabelControl19.DefaultValue = "Meldcode"
        Me.LabelControl19.Location = New System.Drawing.Point(240, 1)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(54, 22)
        Me.LabelControl19.StyleController = Me.ScStandaardTekst
        Me.LabelControl19.TabIndex = 3
        Me.LabelControl19.Text = "Meldcode"
        '
        'LabelControl21
        '
        Me.LabelControl21.ControlGroupController = Nothing
        Me.LabelControl21.DefaultValue = ":"
        Me.LabelControl21.Location = New System.Drawing.Point(350, 1)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl21.StyleController = Me.ScStandaardTekst
        Me.LabelControl21.TabIndex = 6
        Me.LabelControl21.Text = ":"
        '
        'APKMelden_Meldcode
        '
        Me.APKMelden_Meldcode.AllowMouseWheel = True
        Me.APKMelden_Meldcode.BindingField = Nothing
        Me.APKMelden_Meldcode.BindingSource = Nothing
        Me.APKMelden_Meldcode.ConstantsColumn = ""
        Me.APKMelden_Meldcode.ConstantsController = Nothing
        Me.APKMelden_Meldcode.ConstantsTable = ""
        Me.APKMelden_Meldcode.ControlGroupController = Nothing
        Me.APKMelden_Meldcode.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Meldcode", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKMelden_Meldcode.DefaultTabStop = False
        Me.APKMelden_Meldcode.DefaultValue = Nothing
        Me.APKMelden_Meldcode.Location = New System.Drawing.Point(361, 1)
        Me.APKMelden_Meldcode.MaxLength = 4
        Me.APKMelden_Meldcode.Name = "APKMelden_Meldcode"
        Me.APKMelden_Meldcode.Properties.MaxLength = 4
        Me.APKMelden_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.APKMelden_Meldcode.TabIndex = 1
        '
        'APKMelden_Tellerstand_lbl
        '
        Me.APKMelden_Tellerstand_lbl.ControlGroupController = Nothing
        Me.APKMelden_Tellerstand_lbl.DefaultValue = "Tellerstand"
        Me.APKMelden_Tellerstand_lbl.Location = New System.Drawing.Point(3, 25)
        Me.APKMelden_Tellerstand_lbl.Name = "APKMelden_Tellerstand_lbl"
        Me.APKMelden_Tellerstand_lbl.Size = New System.Drawing.Size(64, 22)
        Me.APKMelden_Tellerstand_lbl.StyleController = Me.ScStandaardTekst
        Me.APKMelden_Tellerstand_lbl.TabIndex = 17
        Me.APKMelden_Tellerstand_lbl.Text = "Tellerstand"
        '
        'LabelControl23
        '
        Me.LabelControl23.ControlGroupController = Nothing
        Me.LabelControl23.DefaultValue = "Tellersoort"
        Me.LabelControl23.Location = New System.Drawing.Point(240, 25)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(62, 22)
        Me.LabelControl23.StyleController = Me.ScStandaardTekst
        Me.LabelControl23.TabIndex = 18
        Me.LabelControl23.Text = "Tellersoort"
        '
        'LabelControl24
        '
        Me.LabelControl24.ControlGroupController = Nothing
        Me.LabelControl24.DefaultValue = ":"
        Me.LabelControl24.Location = New System.Drawing.Point(93, 25)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl24.StyleController = Me.ScStandaardTekst
        Me.LabelControl24.TabIndex = 19
        Me.LabelControl24.Text = ":"
        '
        'LabelControl26
        '
        Me.LabelControl26.ControlGroupController = Nothing
        Me.LabelControl26.DefaultValue = ":"
        Me.LabelControl26.Location = New System.Drawing.Point(350, 25)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl26.StyleController = Me.ScStandaardTekst
        Me.LabelControl26.TabIndex = 15
        Me.LabelControl26.Text = ":"
        '
        'APKMelden_Tellerstand
        '
        Me.APKMelden_Tellerstand.AllowMouseWheel = True
        Me.APKMelden_Tellerstand.BindingField = Nothing
        Me.APKMelden_Tellerstand.BindingSource = Nothing
        Me.APKMelden_Tellerstand.ConstantsColumn = ""
        Me.APKMelden_Tellerstand.ConstantsController = Nothing
        Me.APKMelden_Tellerstand.ConstantsTable = ""
        Me.APKMelden_Tellerstand.ControlGroupController = Nothing
        Me.APKMelden_Tellerstand.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.CAutoGegevensBindingSource, "Tellerstand", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.APKMelden_Tellerstand.DefaultTabStop = False
        Me.APKMelden_Tellerstand.DefaultValue = "0"
        Me.APKMelden_Tellerstand.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Integer
        Me.APKMelden_Tellerstand.EditValue = "0"
        Me.APKMelden_Tellerstand.Location = New System.Drawing.Point(104, 25)
        Me.APKMelden_Tellerstand.MaxLength = 7
        Me.APKMelden_Tellerstand.MaxValue = 9999999.0R
        Me.APKMelden_Tellerstand.Name = "APKMelden_Tellerstand"
        Me.APKMelden_Tellerstand.Properties.Mask.EditMask = "\d{0,7}"
        Me.APKMelden_Tellerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.APKMelden_Tellerstand.Properties.MaxLength = 7
        Me.APKMelden_Tellerstand.Size = New System.Drawing.Size(100, 22)
        Me.APKMelden_Tellerstand.TabIndex = 2
        Me.APKMelden_Tellerstand.UseMinMax = True
        '
        'LabelControl27
        '
        Me.LabelControl27.ControlGroupController = Nothing
        Me.LabelControl27.DefaultValue = ":"
        Me.LabelControl27.Location = New System.Drawing.Point(350, 73)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl27.StyleController = Me.ScStandaardTekst
        Me.LabelControl27.TabIndex = 20
        Me.LabelControl27.Text = ":"
        '
        'LabelControl51
        '
        Me.LabelControl51.ControlGroupController = Nothing
        Me.LabelControl51.DefaultValue = "Indicatie"
        Me.LabelControl51.Location = New System.Drawing.Point(240, 73)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(48, 22)
        Me.LabelControl51.StyleController = Me.ScStandaardTekst
        Me.LabelControl51.TabIndex = 24
        Me.LabelControl51.Text = "Indicatie"
        '
        'APKMelding_Soortkeuring
        '
        Me.APKMelding_Soortkeuring.BindingField = Nothing
        Me.APKMelding_Soortkeuring.BindingSource = Nothing
        Me.APKMelding_Soortkeuring.ConstantsColumn = ""
        Me.APKMelding_Soortkeuring.ConstantsController = Nothing
        Me.APKMelding_Soortkeuring.ConstantsTable = ""
        Me.APKMelding_Soortkeuring.ControlGroupController = Nothing
        Me.APKMelding_Soortkeuring.DefaultValue = Nothing
        Me.APKMelding_Soortkeuring.DropDownLinkConnectionString = ""
        Me.APKMelding_Soortkeuring.DropDownLinkDataSource = Nothing
        Me.APKMelding_Soortkeuring.DropDownLinkKeyField = ""
        Me.APKMelding_Soortkeuring.DropDownLinkTable = ""
        Me.APKMelding_Soortkeuring.DropDownLinkValueField = ""
        Me.APKMelding_Soortkeuring.Location = New System.Drawing.Point(104, 73)
        Me.APKMelding_Soortkeuring.Name = "APKMelding_Soortkeuring"
        Me.APKMelding_Soortkeuring.Properties.AllowFocused = False
        Me.APKMelding_Soortkeuring.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKMelding_Soortkeuring.Properties.DropDownRows = 1
        Me.APKMelding_Soortkeuring.Properties.NullText = "Kies..."
        Me.APKMelding_Soortkeuring.Properties.ShowFooter = False
        Me.APKMelding_Soortkeuring.Properties.ShowHeader = False
        Me.APKMelding_Soortkeuring.Size = New System.Drawing.Size(100, 22)
        Me.APKMelding_Soortkeuring.TabIndex = 6
        '
        'APKMelding_Tellersoort
        '
        Me.APKMelding_Tellersoort.BindingField = Nothing
        Me.APKMelding_Tellersoort.BindingSource = Nothing
        Me.APKMelding_Tellersoort.ConstantsColumn = ""
        Me.APKMelding_Tellersoort.ConstantsController = Nothing
        Me.APKMelding_Tellersoort.ConstantsTable = ""
        Me.APKMelding_Tellersoort.ControlGroupController = Nothing
        Me.APKMelding_Tellersoort.DefaultValue = Nothing
        Me.APKMelding_Tellersoort.DropDownLinkConnectionString = ""
        Me.APKMelding_Tellersoort.DropDownLinkDataSource = Nothing
        Me.APKMelding_Tellersoort.DropDownLinkKeyField = ""
        Me.APKMelding_Tellersoort.DropDownLinkTable = ""
        Me.APKMelding_Tellersoort.DropDownLinkValueField = ""
        Me.APKMelding_Tellersoort.Location = New System.Drawing.Point(361, 25)
        Me.APKMelding_Tellersoort.Name = "APKMelding_Tellersoort"
        Me.APKMelding_Tellersoort.Properties.AllowFocused = False
        Me.APKMelding_Tellersoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKMelding_Tellersoort.Properties.DropDownRows = 1
        Me.APKMelding_Tellersoort.Properties.NullText = "Kies..."
        Me.APKMelding_Tellersoort.Properties.ShowFooter = False
        Me.APKMelding_Tellersoort.Properties.ShowHeader = False
        Me.APKMelding_Tellersoort.Size = New System.Drawing.Size(100, 22)
        Me.APKMelding_Tellersoort.TabIndex = 3
        '
        'APKMelding_IndicatieLichtZwaar
        '
        Me.APKMelding_IndicatieLichtZwaar.BindingField = Nothing
        Me.APKMelding_IndicatieLichtZwaar.BindingSource = Nothing
        Me.APKMelding_IndicatieLichtZwaar.ConstantsColumn = ""
        Me.APKMelding_IndicatieLichtZwaar.ConstantsController = Nothing
        Me.APKMelding_IndicatieLichtZwaar.ConstantsTable = ""
        Me.APKMelding_IndicatieLichtZwaar.ControlGroupController = Nothing
        Me.APKMelding_IndicatieLichtZwaar.DefaultValue = Nothing
        Me.APKMelding_IndicatieLichtZwaar.DropDownLinkConnectionString = ""
        Me.APKMelding_IndicatieLichtZwaar.DropDownLinkDataSource = Nothing
        Me.APKMelding_IndicatieLichtZwaar.DropDownLinkKeyField = ""
        Me.APKMelding_IndicatieLichtZwaar.DropDownLinkTable = ""
        Me.APKMelding_IndicatieLichtZwaar.DropDownLinkValueField = ""
        Me.APKMelding_IndicatieLichtZwaar.Location = New System.Drawing.Point(361, 73)
        Me.APKMelding_IndicatieLichtZwaar.Name = "APKMelding_IndicatieLichtZwaar"
        Me.APKMelding_IndicatieLichtZwaar.Properties.AllowFocused = False
        Me.APKMelding_IndicatieLichtZwaar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.APKMelding_IndicatieLichtZwaar.Properties.DropDownRows = 1
        Me.APKMelding_IndicatieLichtZwaar.Properties.NullText = "Kies..."
        Me.APKMelding_IndicatieLichtZwaar.Properties.ShowFooter = False
        Me.APKMelding_IndicatieLichtZwaar.Properties.ShowHeader = False
        Me.APKMelding_IndicatieLichtZwaar.Size = New System.Drawing.Size(100, 22)
        Me.APKMelding_IndicatieLichtZwaar.TabIndex = 7
        '
        'LabelControl210
        '
        Me.LabelControl210.ControlGroupController = Nothing
        Me.LabelControl210.DefaultValue = "Eigenaar"
        Me.LabelControl210.Location = New System.Drawing.Point(497, 1)
        Me.LabelControl210.Name = "LabelControl210"
        Me.LabelControl210.Size = New System.Drawing.Size(50, 22)
        Me.LabelControl210.StyleController = Me.ScStandaardTekst
        Me.LabelControl210.TabIndex = 26
        Me.LabelControl210.Text = "Eigenaar"
        '
        'LabelControl211
        '
        Me.LabelControl211.ControlGroupController = Nothing
        Me.LabelControl211.DefaultValue = "Merk"
    End Sub

End Class

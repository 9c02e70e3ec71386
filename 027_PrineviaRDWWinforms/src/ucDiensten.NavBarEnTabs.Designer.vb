Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        CType(Me.NAPCorrectie_CorrectieCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNAPBepaling.SuspendLayout()
        Me.TableLayoutPanel27.SuspendLayout()
        CType(Me.GroupControl27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl27.SuspendLayout()
        CType(Me.gcNAPBepaling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl28.SuspendLayout()
        Me.TableLayoutPanel28.SuspendLayout()
        CType(Me.NAPBepaling_Kenteken.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NAPBepaling_Kilometerstand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpOKR.SuspendLayout()
        Me.TableLayoutPanel47.SuspendLayout()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.gcOKR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl8.SuspendLayout()
        Me.TableLayoutPanel48.SuspendLayout()
        CType(Me.OKR_Kenteken.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OKR_Tellerstand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OKR_Tellersoort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OKR_Broncode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ScStandaardTekst
        '
        Me.ScStandaardTekst.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ScStandaardTekst.AppearanceFocused.Options.UseBackColor = True
        '
        'ScResultaatTekst
        '
        Me.ScResultaatTekst.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.Appearance.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceDisabled.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceDisabled.Options.UseTextOptions = True
        Me.ScResultaatTekst.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceDropDown.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceDropDownHeader.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceFocused.Options.UseFont = True
        Me.ScResultaatTekst.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ScResultaatTekst.AppearanceReadOnly.Options.UseFont = True
        '
        'PcTop
        '
        Me.PcTop.Controls.Add(Me.tlpMain)
        Me.PcTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PcTop.Padding = New System.Windows.Forms.Padding(0)
        Me.PcTop.Size = New System.Drawing.Size(1245, 619)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Appearance.Options.UseFont = True
        Me.UcFunctieToetsen.DelayedRedraw = False
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 619)
        Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(1245, 36)
        '
        'scBoldKlein
        '
        Me.scBoldKlein.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scBoldKlein.Appearance.Options.UseFont = True
        Me.scBoldKlein.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceDisabled.Options.UseFont = True
        Me.scBoldKlein.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceDropDown.Options.UseFont = True
        Me.scBoldKlein.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceDropDownHeader.Options.UseFont = True
        Me.scBoldKlein.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.scBoldKlein.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceFocused.Options.UseBackColor = True
        Me.scBoldKlein.AppearanceFocused.Options.UseFont = True
        Me.scBoldKlein.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceReadOnly.Options.UseFont = True
        '
        'tlpSideBar
        '
        Me.tlpSideBar.ColumnCount = 1
        Me.tlpSideBar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSideBar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpSideBar.ControlGroupController = Nothing
        Me.tlpSideBar.Controls.Add(Me.gcKeuringsinstantie, 0, 0)
        Me.tlpSideBar.Controls.Add(Me.GroupControl1, 0, 1)
        Me.tlpSideBar.Controls.Add(Me.PanelControl1, 0, 2)
        Me.tlpSideBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.tlpSideBar.Location = New System.Drawing.Point(0, 0)
        Me.tlpSideBar.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpSideBar.Name = "tlpSideBar"
        Me.tlpSideBar.RowCount = 3
        Me.tlpSideBar.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpSideBar.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpSideBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSideBar.Size = New System.Drawing.Size(185, 619)
        Me.tlpSideBar.TabIndex = 2
        '
        'gcKeuringsinstantie
        '
        Me.gcKeuringsinstantie.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.gcKeuringsinstantie.Appearance.Options.UseBackColor = True
        Me.gcKeuringsinstantie.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gcKeuringsinstantie.AppearanceCaption.Options.UseFont = True
        Me.gcKeuringsinstantie.CaptionImageOptions.Image = My.Resources.Resources.RDW_16x16
        Me.gcKeuringsinstantie.ControlGroupController = Nothing
        Me.gcKeuringsinstantie.Controls.Add(Me.TableLayoutPanel1)
        Me.gcKeuringsinstantie.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcKeuringsinstantie.Location = New System.Drawing.Point(0, 0)
        Me.gcKeuringsinstantie.Margin = New System.Windows.Forms.Padding(0, 0, 4, 4)
        Me.gcKeuringsinstantie.Name = "gcKeuringsinstantie"
        Me.gcKeuringsinstantie.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.gcKeuringsinstantie.Size = New System.Drawing.Size(181, 90)
        Me.gcKeuringsinstantie.TabIndex = 3
        Me.gcKeuringsinstantie.Text = "Keuringsinstantie"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl38, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl40, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl41, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl42, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblKINummer, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCusumStand, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl22, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl39, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBedrijfsnummer, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 22)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(177, 66)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'LabelControl38
        '
        Me.LabelControl38.ControlGroupController = Nothing
        Me.LabelControl38.DefaultValue = "KI-Nummer"
        Me.LabelControl38.Location = New System.Drawing.Point(3, 0)
        Me.LabelControl38.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelControl38.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl38.TabIndex = 1
        Me.LabelControl38.Text = "KI-Nummer"
        '
        'LabelControl40
        '
        Me.LabelControl40.ControlGroupController = Nothing
        Me.LabelControl40.DefaultValue = ":"
        Me.LabelControl40.Location = New System.Drawing.Point(82, 0)
        Me.LabelControl40.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl40.TabIndex = 1
        Me.LabelControl40.Text = ":"
        '
        'LabelControl41
        '
        Me.LabelControl41.ControlGroupController = Nothing
        Me.LabelControl41.DefaultValue = ":"
        Me.LabelControl41.Location = New System.Drawing.Point(82, 44)
        Me.LabelControl41.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl41.TabIndex = 1
        Me.LabelControl41.Text = ":"
        '
        'LabelControl42
        '
        Me.LabelControl42.ControlGroupController = Nothing
        Me.LabelControl42.DefaultValue = "Cusumstand"
        Me.LabelControl42.Location = New System.Drawing.Point(3, 44)
        Me.LabelControl42.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelControl42.Size = New System.Drawing.Size(73, 22)
        Me.LabelControl42.TabIndex = 1
        Me.LabelControl42.Text = "Cusumstand"
        '
        'lblKINummer
        '
        Me.lblKINummer.ControlGroupController = Nothing
        Me.lblKINummer.DefaultValue = "Onbekend"
        Me.lblKINummer.Location = New System.Drawing.Point(93, 0)
        Me.lblKINummer.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.lblKINummer.Name = "lblKINummer"
        Me.lblKINummer.Size = New System.Drawing.Size(57, 22)
        Me.lblKINummer.TabIndex = 1
        Me.lblKINummer.Text = "Onbekend"
        '
        'lblCusumStand
        '
        Me.lblCusumStand.ControlGroupController = Nothing
        Me.lblCusumStand.DefaultValue = "Onbekend"
        Me.lblCusumStand.Location = New System.Drawing.Point(93, 44)
        Me.lblCusumStand.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.lblCusumStand.Name = "lblCusumStand"
        Me.lblCusumStand.Size = New System.Drawing.Size(57, 22)
        Me.lblCusumStand.TabIndex = 1
        Me.lblCusumStand.Text = "Onbekend"
        '
        'LabelControl22
        '
        Me.LabelControl22.ControlGroupController = Nothing
        Me.LabelControl22.DefaultValue = "Bedrijfsnr."
        Me.LabelControl22.Location = New System.Drawing.Point(3, 22)
        Me.LabelControl22.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelControl22.Size = New System.Drawing.Size(62, 22)
        Me.LabelControl22.TabIndex = 1
        Me.LabelControl22.Text = "Bedrijfsnr."
        '
        'LabelControl39
        '
        Me.LabelControl39.ControlGroupController = Nothing
        Me.LabelControl39.DefaultValue = ":"
        Me.LabelControl39.Location = New System.Drawing.Point(82, 22)
        Me.LabelControl39.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl39.TabIndex = 1
        Me.LabelControl39.Text = ":"
        '
        'lblBedrijfsnummer
        '
        Me.lblBedrijfsnummer.ControlGroupController = Nothing
        Me.lblBedrijfsnummer.DefaultValue = "Onbekend"
        Me.lblBedrijfsnummer.Location = New System.Drawing.Point(93, 22)
        Me.lblBedrijfsnummer.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.lblBedrijfsnummer.Name = "lblBedrijfsnummer"
        Me.lblBedrijfsnummer.Size = New System.Drawing.Size(57, 22)
        Me.lblBedrijfsnummer.TabIndex = 1
        Me.lblBedrijfsnummer.Text = "Onbekend"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.ControlGroupController = Nothing
        Me.GroupControl1.Controls.Add(Me.rgProvider)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 94)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(0, 0, 4, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(181, 95)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Provider"
        '
        'rgProvider
        '
        Me.rgProvider.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.rgProvider.BindingField = Nothing
        Me.rgProvider.BindingSource = Nothing
        Me.rgProvider.ControlGroupController = Nothing
        Me.rgProvider.DefaultValue = Nothing
        Me.rgProvider.Location = New System.Drawing.Point(7, 43)
        Me.rgProvider.MinimumSize = New System.Drawing.Size(0, 25)
        Me.rgProvider.Name = "rgProvider"
        Me.rgProvider.NoSelectionHighlite = False
        Me.rgProvider.Properties.AllowFocused = False
        Me.rgProvider.Size = New System.Drawing.Size(167, 46)
        Me.rgProvider.TabIndex = 0
        Me.rgProvider.TabStop = False
        '
        'LabelControl1
        '
        Me.LabelControl1.ControlGroupController = Nothing
        Me.LabelControl1.DefaultValue = "Kies de gewenste provider."
        Me.LabelControl1.Location = New System.Drawing.Point(5, 22)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(155, 22)
        Me.LabelControl1.StyleController = Me.ScStandaardTekst
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Kies de gewenste provider."
        '
        'PanelControl1
        '
        Me.PanelControl1.ControlGroupController = Nothing
        Me.PanelControl1.Controls.Add(Me.nbcDiensten)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 193)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(0, 2, 4, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(181, 426)
        Me.PanelControl1.TabIndex = 2
        '
        'nbcDiensten
        '
        Me.nbcDiensten.ActiveGroup = Me.nbgAPK
        Me.nbcDiensten.AllowDrop = False
        Me.nbcDiensten.Appearance.NavigationPaneHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nbcDiensten.Appearance.NavigationPaneHeader.Options.UseFont = True
        Me.nbcDiensten.ControlGroupController = Nothing
        Me.nbcDiensten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbcDiensten.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.nbcDiensten.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nbgAPK, Me.nbgOKR, Me.nbgBPM, Me.nbgORx, Me.nbgDVS, Me.nbgOverige})
        Me.nbcDiensten.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.nbiBPM, Me.nbiDVSRijbewijs, Me.nbiAPKVoertuiggegevens, Me.nbiAPKMelding, Me.nbiAPKFormulier, Me.nbiAPKRaadplegen, Me.nbiOverigWijzigenPincode, Me.nbiOverigOpvragenKeuringsinstantie, Me.nbiOverigOpvragenKeurmeester, Me.nbiOverigeWijzigenKeurmeester, Me.nbiOKRTellerstand, Me.nbiORXAutodemontage, Me.nbiORXExportkenteken, Me.nbiORXExportverklaring, Me.nbiORXInBedrijfsvoorraad, Me.nbiORXBedrijfsvoorraadbewijs, Me.nbiORXVrijwaringsbewijs, Me.nbiORXWokstatus, Me.nbiORXInvoerenVerkoop, Me.nbiORXOpvragenOpenstaandeVerkopen, Me.nbiORXIntrekkenOpenstaandeVerkoop, Me.nbiORXOpvragenOpenstaandeAankopen, Me.nbiORXAanvragenTenaamstellingscodes, Me.nbiORXOpvragenOpenstaandeDocumentnummers, Me.nbiORXOpvragenVoorraadstatus, Me.nbiAPKTechnischecontrolepunten})
        Me.nbcDiensten.Location = New System.Drawing.Point(2, 2)
        Me.nbcDiensten.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.nbcDiensten.Margin = New System.Windows.Forms.Padding(0)
        Me.nbcDiensten.Name = "nbcDiensten"
        Me.nbcDiensten.OptionsNavPane.ExpandedWidth = 177
        Me.nbcDiensten.OptionsNavPane.ShowExpandButton = False
        Me.nbcDiensten.OptionsNavPane.ShowOverflowButton = False
        Me.nbcDiensten.OptionsNavPane.ShowOverflowPanel = False
        Me.nbcDiensten.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.nbcDiensten.Size = New System.Drawing.Size(177, 422)
        Me.nbcDiensten.TabIndex = 1
        Me.nbcDiensten.Text = "NavBarControl1"
        '
        'nbgAPK
        '
        Me.nbgAPK.Caption = "APK"
        Me.nbgAPK.Expanded = True
        Me.nbgAPK.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiAPKVoertuiggegevens), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiAPKMelding), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiAPKFormulier), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiAPKRaadplegen), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiAPKTechnischecontrolepunten)})
        Me.nbgAPK.Name = "nbgAPK"
        '
        'nbiAPKVoertuiggegevens
        '
        Me.nbiAPKVoertuiggegevens.Caption = "Raadplegen voertuig"
        Me.nbiAPKVoertuiggegevens.Hint = "Raadplegen voertuiggegevens"
        Me.nbiAPKVoertuiggegevens.Name = "nbiAPKVoertuiggegevens"
        '
        'nbiAPKMelding
        '
        Me.nbiAPKMelding.Caption = "APK melden"
        Me.nbiAPKMelding.Name = "nbiAPKMelding"
        '
        'nbiAPKFormulier
        '
        Me.nbiAPKFormulier.Caption = "APK formulieren"
        Me.nbiAPKFormulier.Name = "nbiAPKFormulier"
        '
        'nbiAPKRaadplegen
        '
        Me.nbiAPKRaadplegen.Caption = "APK raadplegen"
        Me.nbiAPKRaadplegen.Name = "nbiAPKRaadplegen"
        '
        'nbiAPKTechnischecontrolepunten
        '
        Me.nbiAPKTechnischecontrolepunten.Caption = "Lijst Controlepunten"
        Me.nbiAPKTechnischecontrolepunten.Hint = "Bijwerken van technischecontrolepunten t.b.v. APK melden"
        Me.nbiAPKTechnischecontrolepunten.Name = "nbiAPKTechnischecontrolepunten"
        '
        'nbgOKR
        '
        Me.nbgOKR.Caption = "OKR"
        Me.nbgOKR.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiOKRTellerstand)})
        Me.nbgOKR.Name = "nbgOKR"
        '
        'nbiOKRTellerstand
        '
        Me.nbiOKRTellerstand.Caption = "Tellerstand opvoeren"
        Me.nbiOKRTellerstand.Name = "nbiOKRTellerstand"
        '
        'nbgBPM
        '
        Me.nbgBPM.Caption = "BPM"
        Me.nbgBPM.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiBPM)})
        Me.nbgBPM.Name = "nbgBPM"
        '
        'nbiBPM
        '
        Me.nbiBPM.Caption = "BPM opvragen"
        Me.nbiBPM.Name = "nbiBPM"
        '
        'nbgORx
        '
        Me.nbgORx.Caption = "ORx"
        Me.nbgORx.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXInBedrijfsvoorraad), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXBedrijfsvoorraadbewijs), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXVrijwaringsbewijs), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXOpvragenVoorraadstatus), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXInvoerenVerkoop), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXIntrekkenOpenstaandeVerkoop), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXOpvragenOpenstaandeVerkopen), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXOpvragenOpenstaandeAankopen), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXAanvragenTenaamstellingscodes), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXOpvragenOpenstaandeDocumentnummers), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXAutodemontage), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXExportkenteken), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXExportverklaring), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiORXWokstatus)})
        Me.nbgORx.Name = "nbgORx"
        '
        'nbiORXInBedrijfsvoorraad
        '
        Me.nbiORXInBedrijfsvoorraad.Caption = "Opnemen in voorraad"
        Me.nbiORXInBedrijfsvoorraad.Name = "nbiORXInBedrijfsvoorraad"
        '
        'nbiORXBedrijfsvoorraadbewijs
        '
        Me.nbiORXBedrijfsvoorraadbewijs.Caption = "Voorraadbewijs"
        Me.nbiORXBedrijfsvoorraadbewijs.Hint = "Opvragen voorraadbewijs (PDF)"
        Me.nbiORXBedrijfsvoorraadbewijs.Name = "nbiORXBedrijfsvoorraadbewijs"
        '
        'nbiORXVrijwaringsbewijs
        '
        Me.nbiORXVrijwaringsbewijs.Caption = "Vrijwaringsbewijs"
        Me.nbiORXVrijwaringsbewijs.Hint = "Opvragen vrijwaringsbewijs (PDF)"
        Me.nbiORXVrijwaringsbewijs.Name = "nbiORXVrijwaringsbewijs"
        '
        'nbiORXOpvragenVoorraadstatus
        '
        Me.nbiORXOpvragenVoorraadstatus.Caption = "Voorraadstatus"
        Me.nbiORXOpvragenVoorraadstatus.Hint = "Opvragen voorraadstatus"
        Me.nbiORXOpvragenVoorraadstatus.Name = "nbiORXOpvragenVoorraadstatus"
        '
        'nbiORXInvoerenVerkoop
        '
        Me.nbiORXInvoerenVerkoop.Caption = "Invoeren verkoop"
        Me.nbiORXInvoerenVerkoop.Name = "nbiORXInvoerenVerkoop"
        '
        'nbiORXIntrekkenOpenstaandeVerkoop
        '
        Me.nbiORXIntrekkenOpenstaandeVerkoop.Caption = "Intrekken verkoop"
        Me.nbiORXIntrekkenOpenstaandeVerkoop.Hint = "Intrekken openstaande verkoop"
        Me.nbiORXIntrekkenOpenstaandeVerkoop.Name = "nbiORXIntrekkenOpenstaandeVerkoop"
        '
        'nbiORXOpvragenOpenstaandeVerkopen
        '
        Me.nbiORXOpvragenOpenstaandeVerkopen.Caption = "Opvragen verkopen"
        Me.nbiORXOpvragenOpenstaandeVerkopen.Hint = "Opvragen openstaande verkopen"
        Me.nbiORXOpvragenOpenstaandeVerkopen.Name = "nbiORXOpvragenOpenstaandeVerkopen"
        '
        'nbiORXOpvragenOpenstaandeAankopen
        '
        Me.nbiORXOpvragenOpenstaandeAankopen.Caption = "Opvragen aankopen"
        Me.nbiORXOpvragenOpenstaandeAankopen.Hint = "Opvragen openstaande inkopen"
        Me.nbiORXOpvragenOpenstaandeAankopen.Name = "nbiORXOpvragenOpenstaandeAankopen"
        '
        'nbiORXAanvragenTenaamstellingscodes
        '
        Me.nbiORXAanvragenTenaamstellingscodes.Caption = "Tenaamstellingscodes"
        Me.nbiORXAanvragenTenaamstellingscodes.Hint = "Aanvragen tenaamstellingscodes"
        Me.nbiORXAanvragenTenaamstellingscodes.Name = "nbiORXAanvragenTenaamstellingscodes"
        Me.nbiORXAanvragenTenaamstellingscodes.Visible = False
        '
        'nbiORXOpvragenOpenstaandeDocumentnummers
        '
        Me.nbiORXOpvragenOpenstaandeDocumentnummers.Caption = "Opvragen documentnrs."
        Me.nbiORXOpvragenOpenstaandeDocumentnummers.Hint = "Opvragen openstaande documentnummers"
        Me.nbiORXOpvragenOpenstaandeDocumentnummers.Name = "nbiORXOpvragenOpenstaandeDocumentnummers"
        Me.nbiORXOpvragenOpenstaandeDocumentnummers.Visible = False
        '
        'nbiORXAutodemontage
        '
        Me.nbiORXAutodemontage.Caption = "Auto demontage"
        Me.nbiORXAutodemontage.Name = "nbiORXAutodemontage"
        '
        'nbiORXExportkenteken
        '
        Me.nbiORXExportkenteken.Caption = "Exportkenteken"
        Me.nbiORXExportkenteken.Hint = "Aanvragen exportkenteken"
        Me.nbiORXExportkenteken.Name = "nbiORXExportkenteken"
        '
        'nbiORXExportverklaring
        '
        Me.nbiORXExportverklaring.Caption = "Exportverklaring"
        Me.nbiORXExportverklaring.Hint = "Aanvragen exportverklaring"
        Me.nbiORXExportverklaring.Name = "nbiORXExportverklaring"
        '
        'nbiORXWokstatus
        '
        Me.nbiORXWokstatus.Caption = "VRW-status"
        Me.nbiORXWokstatus.Name = "nbiORXWokstatus"
        '
        'nbgDVS
        '
        Me.nbgDVS.Caption = "DVS"
        Me.nbgDVS.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiDVSRijbewijs)})
        Me.nbgDVS.Name = "nbgDVS"
        '
        'nbiDVSRijbewijs
        '
        Me.nbiDVSRijbewijs.Caption = "Rijbewijs controleren"
        Me.nbiDVSRijbewijs.Name = "nbiDVSRijbewijs"
        '
        'nbgOverige
        '
        Me.nbgOverige.Caption = "Overige diensten"
        Me.nbgOverige.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiOverigWijzigenPincode), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiOverigOpvragenKeuringsinstantie), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiOverigOpvragenKeurmeester), New DevExpress.XtraNavBar.NavBarItemLink(Me.nbiOverigeWijzigenKeurmeester)})
        Me.nbgOverige.Name = "nbgOverige"
        '
        'nbiOverigWijzigenPincode
        '
        Me.nbiOverigWijzigenPincode.Caption = "Wijzigen pincode"
        Me.nbiOverigWijzigenPincode.Hint = "Pincode keurmeester wijzigen"
        Me.nbiOverigWijzigenPincode.Name = "nbiOverigWijzigenPincode"
        '
        'nbiOverigOpvragenKeuringsinstantie
        '
        Me.nbiOverigOpvragenKeuringsinstantie.Caption = "Opv. keuringsinstantie"
        Me.nbiOverigOpvragenKeuringsinstantie.Hint = "Opvragen keuringsinstantie gegevens"
        Me.nbiOverigOpvragenKeuringsinstantie.Name = "nbiOverigOpvragenKeuringsinstantie"
        '
        'nbiOverigOpvragenKeurmeester
        '
        Me.nbiOverigOpvragenKeurmeester.Caption = "Opv. keurmeester"
        Me.nbiOverigOpvragenKeurmeester.Hint = "Opvragen keurmeester gegevens"
        Me.nbiOverigOpvragenKeurmeester.Name = "nbiOverigOpvragenKeurmeester"
        '
        'nbiOverigeWijzigenKeurmeester
        '
        Me.nbiOverigeWijzigenKeurmeester.Caption = "Wijzigen keurmeester"
        Me.nbiOverigeWijzigenKeurmeester.Hint = "Adres keurmeester wijzigen"
        Me.nbiOverigeWijzigenKeurmeester.Name = "nbiOverigeWijzigenKeurmeester"
        '
        'pcDiensten
        '
        Me.pcDiensten.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.pcDiensten.Appearance.Options.UseBackColor = True
        Me.pcDiensten.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.pcDiensten.DefaultValue = Me.tpOrxInvoerenVerkoop
        Me.pcDiensten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pcDiensten.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Right
        Me.pcDiensten.Location = New System.Drawing.Point(185, 0)
        Me.pcDiensten.Margin = New System.Windows.Forms.Padding(0)
        Me.pcDiensten.Name = "pcDiensten"
        Me.pcDiensten.PaintStyleName = "Flat"
        Me.pcDiensten.SelectedTabPage = Me.tpStart
        Me.pcDiensten.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.pcDiensten.Size = New System.Drawing.Size(1060, 619)
        Me.pcDiensten.TabIndex = 3
        Me.pcDiensten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tpStart, Me.tpORxDemontage, Me.tpORxEKenteken, Me.tpORxEVerklaring, Me.tpORxInBedrijfsVrrd, Me.tpORxVrrdBewijs, Me.tpORxVrijBewijs, Me.tpORxWok, Me.tpOrxInvoerenVerkoop, Me.tpORxOpvragenOpenstaandeVerkopen, Me.tpORxIntrekkenOpenstaandeVerkoop, Me.tpORxOpvragenOpenstaandeInkopen, Me.tpORxOpvragenOpenstaandeDocumentnummers, Me.tpORxAanvragenTenaamstellingscodes, Me.tpORxOpvragenVoorraadstatus, Me.tpBPM, Me.tpDVS, Me.tpAPK_Melden, Me.tpAPKFormulier, Me.tpAPKRaadplegen, Me.tpAPKVoertuiggegevens, Me.tpAPKTCP, Me.tpAPKPincode, Me.tpOpvKeuringsInstantie, Me.tpOpvKeurmeester, Me.tpWijzKeurmeester, Me.tpNAPOpvoer, Me.tpNAPCorrectie, Me.tpNAPBepaling, Me.tpOKR})
        '
        'tpOrxInvoerenVerkoop
        '
        Me.tpOrxInvoerenVerkoop.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpOrxInvoerenVerkoop.Appearance.PageClient.Options.UseBackColor = True
        Me.tpOrxInvoerenVerkoop.Controls.Add(Me.TableLayoutPanel51)
        Me.tpOrxInvoerenVerkoop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpOrxInvoerenVerkoop.Name = "tpOrxInvoerenVerkoop"
        Me.tpOrxInvoerenVerkoop.Size = New System.Drawing.Size(832, 643)
        Me.tpOrxInvoerenVerkoop.Text = "Orx InvVerk"
        '
        'TableLayoutPanel51
        '
        Me.TableLayoutPanel51.ColumnCount = 1
        Me.TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel51.ControlGroupController = Nothing
        Me.TableLayoutPanel51.Controls.Add(Me.GroupControl46, 0, 1)
        Me.TableLayoutPanel51.Controls.Add(Me.GroupControl47, 0, 0)
        Me.TableLayoutPanel51.Controls.Add(Me.GroupControl48, 0, 2)
        Me.TableLayoutPanel51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel51.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel51.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel51.Name = "TableLayoutPanel51"
        Me.TableLayoutPanel51.RowCount = 3
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel51.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel51.TabIndex = 3
        '
        'GroupControl46
        '
        Me.GroupControl46.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl46.AppearanceCaption.Options.UseFont = True
        Me.GroupControl46.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl46.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl46.ControlGroupController = Nothing
        Me.GroupControl46.Controls.Add(Me.TableLayoutPanel52)
        Me.GroupControl46.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl46.Location = New System.Drawing.Point(0, 76)
        Me.GroupControl46.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.GroupControl46.Name = "GroupControl46"
        Me.GroupControl46.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl46.TabIndex = 2
        Me.GroupControl46.Text = "Gegevens koper"
        '
        'TableLayoutPanel52
        '
        Me.TableLayoutPanel52.ColumnCount = 4
        Me.TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 270.0!))
        Me.TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel52.ControlGroupController = Nothing
        Me.TableLayoutPanel52.Controls.Add(Me.LabelControl160, 0, 0)
        Me.TableLayoutPanel52.Controls.Add(Me.LabelControl170, 1, 0)
        Me.TableLayoutPanel52.Controls.Add(Me.ORxInvoerenVerkoop_BedrijfsnrKoper, 2, 0)
        Me.TableLayoutPanel52.Controls.Add(Me.ORxInvoerenVerkoop_Verwerk, 3, 0)
        Me.TableLayoutPanel52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel52.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel52.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel52.Name = "TableLayoutPanel52"
        Me.TableLayoutPanel52.RowCount = 1
        Me.TableLayoutPanel52.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel52.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel52.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel52.TabIndex = 1
        '
        'LabelControl160
        '
        Me.LabelControl160.ControlGroupController = Nothing
        Me.LabelControl160.DefaultValue = "Bedrijfsnummer koper"
        Me.LabelControl160.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl160.Name = "LabelControl160"
        Me.LabelControl160.Size = New System.Drawing.Size(127, 22)
        Me.LabelControl160.StyleController = Me.ScStandaardTekst
        Me.LabelControl160.TabIndex = 42
        Me.LabelControl160.Text = "Bedrijfsnummer koper"
        '
        'LabelControl170
        '
        Me.LabelControl170.ControlGroupController = Nothing
        Me.LabelControl170.DefaultValue = ":"
        Me.LabelControl170.Location = New System.Drawing.Point(183, 1)
        Me.LabelControl170.Name = "LabelControl170"
        Me.LabelControl170.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl170.StyleController = Me.ScStandaardTekst
        Me.LabelControl170.TabIndex = 43
        Me.LabelControl170.Text = ":"
        '
        'ORxInvoerenVerkoop_BedrijfsnrKoper
        '
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.AllowMouseWheel = True
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.BindingField = Nothing
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.BindingSource = Nothing
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.ConstantsColumn = ""
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.ConstantsController = Nothing
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.ConstantsTable = ""
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.ControlGroupController = Nothing
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.DefaultTabStop = False
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.DefaultValue = Nothing
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.FilterString = "0123456789"
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Location = New System.Drawing.Point(194, 1)
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.MandatoryField = True
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.MaxLength = 7
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.MaxValue = 9999999.0R
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Name = "ORxInvoerenVerkoop_BedrijfsnrKoper"
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties.Appearance.BorderColor = System.Drawing.Color.Blue
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties.Appearance.Options.UseBorderColor = True
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties.Mask.EditMask = "[0123456789]{0,7}"
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Properties.MaxLength = 7
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.Size = New System.Drawing.Size(254, 22)
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.TabIndex = 1
        Me.ORxInvoerenVerkoop_BedrijfsnrKoper.ToolTip = "Tussenvoegsels exporteur"
        '
        'ORxInvoerenVerkoop_Verwerk
        '
        Me.ORxInvoerenVerkoop_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxInvoerenVerkoop_Verwerk.ControlGroupController = Nothing
        Me.ORxInvoerenVerkoop_Verwerk.Location = New System.Drawing.Point(731, 1)
        Me.ORxInvoerenVerkoop_Verwerk.Name = "ORxInvoerenVerkoop_Verwerk"
        Me.ORxInvoerenVerkoop_Verwerk.Size = New System.Drawing.Size(94, 22)
        Me.ORxInvoerenVerkoop_Verwerk.StyleController = Me.ScStandaardTekst
        Me.ORxInvoerenVerkoop_Verwerk.TabIndex = 17
        Me.ORxInvoerenVerkoop_Verwerk.Text = "Invoeren"
        Me.ORxInvoerenVerkoop_Verwerk.Visible = False
        '
        'GroupControl47
        '
        Me.GroupControl47.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl47.AppearanceCaption.Options.UseFont = True
        Me.GroupControl47.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl47.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl47.ControlGroupController = Nothing
        Me.GroupControl47.Controls.Add(Me.TableLayoutPanel53)
        Me.GroupControl47.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl47.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl47.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl47.Name = "GroupControl47"
        Me.GroupControl47.Size = New System.Drawing.Size(832, 72)
        Me.GroupControl47.TabIndex = 1
        Me.GroupControl47.Text = "ORx Invoeren verkoop"
        '
        'TableLayoutPanel53
        '
        Me.TableLayoutPanel53.ColumnCount = 12
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel53.ControlGroupController = Nothing
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl287, 1, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl290, 5, 1)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl241, 0, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.ORxInvoerenVerkoop_Kenteken, 2, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl242, 5, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl284, 4, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.ORxInvoerenVerkoop_Meldcode, 6, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl256, 0, 1)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl277, 1, 1)
        Me.TableLayoutPanel53.Controls.Add(Me.ORxInvoerenVerkoop_Tellerstand, 2, 1)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl266, 4, 1)
        Me.TableLayoutPanel53.Controls.Add(Me.ORxInvoerenVerkoop_TellerSoort, 6, 1)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl282, 8, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.LabelControl271, 9, 0)
        Me.TableLayoutPanel53.Controls.Add(Me.ORxInvoerenVerkoop_WOKToestaan, 10, 0)
        Me.TableLayoutPanel53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel53.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel53.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel53.Name = "TableLayoutPanel53"
        Me.TableLayoutPanel53.RowCount = 2
        Me.TableLayoutPanel53.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel53.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel53.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel53.TabIndex = 2
        '
        'LabelControl287
        '
        Me.LabelControl287.ControlGroupController = Nothing
        Me.LabelControl287.DefaultValue = ":"
        Me.LabelControl287.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl287.Name = "LabelControl287"
        Me.LabelControl287.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl287.StyleController = Me.ScStandaardTekst
        Me.LabelControl287.TabIndex = 0
        Me.LabelControl287.Text = ":"
        '
        'LabelControl290
        '
        Me.LabelControl290.ControlGroupController = Nothing
        Me.LabelControl290.DefaultValue = ":"
        Me.LabelControl290.Location = New System.Drawing.Point(311, 25)
    End Sub

End Class

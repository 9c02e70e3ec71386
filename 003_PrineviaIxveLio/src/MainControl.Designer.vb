<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainControl
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.PanelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.lblGroepskeuze = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblAutotype = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.pbKenteken = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        Me.PanelControl2 = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.BackstageViewControl1 = New Prinevia.EasyCore.WinForms.EasyControls.BackstageViewControl()
        Me.BackstageViewClientControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.gcWinkelwagen = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.ArtikelBindingSource = New System.Windows.Forms.BindingSource()
        Me.gvWinkelwagen = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colWinkelwagenRemoveArtikel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribeRemoveArtikel = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colWinkelwagenAantal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riseWinkelwagenAantal = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.colWinkelwagenArtikelnr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWinkelwagenOmschrijving = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWinkelwagenFabrikant = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWinkelwagenBrutoprijs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWinkelwagenExtraInfo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rimeeWinkelwagenExtraInfo = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.bvccVoertuigen = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.tlpVoertuig = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.sccAutomerken = New Prinevia.IxveLio.SelectionControlColumn()
        Me.sccAutotypesCompleet = New Prinevia.IxveLio.SelectionControlColumn()
        Me.sccAutomodellen = New Prinevia.IxveLio.SelectionControlColumn()
        Me.sccAutotypes = New Prinevia.IxveLio.SelectionControlColumn()
        Me.bvccGroepen = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.bvccArtikelen = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.gcArtikelen = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.gvArtikelen = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAantal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.risiAantal = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.colToevoegen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribeAddButton = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colArtikelnr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOmschrijving = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFabrikant = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBrutoPrijs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVoorraad = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAanvullendeinformatie = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rimeeExtraInfo = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.colAfbeelding = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ripeAfbeelding = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.riieAfbeelding = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.bvtiWinkelwagen = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.BackstageViewItemSeparator1 = New DevExpress.XtraBars.Ribbon.BackstageViewItemSeparator()
        Me.bvtiVoertuig = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.bvtiGroepen = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.bvtiArtikelen = New DevExpress.XtraBars.Ribbon.BackstageViewTabItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.pbKenteken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.BackstageViewControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewControl1.SuspendLayout()
        Me.BackstageViewClientControl1.SuspendLayout()
        CType(Me.gcWinkelwagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArtikelBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvWinkelwagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeRemoveArtikel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riseWinkelwagenAantal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rimeeWinkelwagenExtraInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bvccVoertuigen.SuspendLayout()
        Me.tlpVoertuig.SuspendLayout()
        Me.bvccArtikelen.SuspendLayout()
        CType(Me.gcArtikelen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvArtikelen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.risiAantal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeAddButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rimeeExtraInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripeAfbeelding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riieAfbeelding, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PcTop.Controls.Add(Me.TableLayoutPanel1)
        Me.PcTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PcTop.Padding = New System.Windows.Forms.Padding(0)
        Me.PcTop.Size = New System.Drawing.Size(1279, 852)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Appearance.Options.UseFont = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 852)
        Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(0)
        Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(1279, 2)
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1279, 852)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.ControlGroupController = Nothing
        Me.PanelControl1.Controls.Add(Me.lblGroepskeuze)
        Me.PanelControl1.Controls.Add(Me.lblAutotype)
        Me.PanelControl1.Controls.Add(Me.pbKenteken)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1279, 64)
        Me.PanelControl1.TabIndex = 0
        '
        'lblGroepskeuze
        '
        Me.lblGroepskeuze.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroepskeuze.Appearance.Options.UseFont = True
        Me.lblGroepskeuze.ControlGroupController = Nothing
        Me.lblGroepskeuze.DefaultValue = "<groepen>"
        Me.lblGroepskeuze.Location = New System.Drawing.Point(241, 34)
        Me.lblGroepskeuze.MinimumSize = New System.Drawing.Size(0, 27)
        Me.lblGroepskeuze.Name = "lblGroepskeuze"
        Me.lblGroepskeuze.Size = New System.Drawing.Size(75, 27)
        Me.lblGroepskeuze.TabIndex = 1
        Me.lblGroepskeuze.Text = "<groepen>"
        '
        'lblAutotype
        '
        Me.lblAutotype.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutotype.Appearance.Options.UseFont = True
        Me.lblAutotype.ControlGroupController = Nothing
        Me.lblAutotype.DefaultValue = "<autotype>"
        Me.lblAutotype.Location = New System.Drawing.Point(241, 1)
        Me.lblAutotype.MinimumSize = New System.Drawing.Size(0, 27)
        Me.lblAutotype.Name = "lblAutotype"
        Me.lblAutotype.Size = New System.Drawing.Size(117, 27)
        Me.lblAutotype.TabIndex = 1
        Me.lblAutotype.Text = "<autotype>"
        '
        'pbKenteken
        '
        Me.pbKenteken.ControlGroupController = Nothing
        Me.pbKenteken.Location = New System.Drawing.Point(6, 6)
        Me.pbKenteken.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbKenteken.Name = "pbKenteken"
        Me.pbKenteken.Size = New System.Drawing.Size(229, 50)
        Me.pbKenteken.TabIndex = 0
        Me.pbKenteken.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.ControlGroupController = Nothing
        Me.PanelControl2.Controls.Add(Me.BackstageViewControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 68)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1279, 782)
        Me.PanelControl2.TabIndex = 1
        '
        'BackstageViewControl1
        '
        Me.BackstageViewControl1.ColorScheme = DevExpress.XtraBars.Ribbon.RibbonControlColorScheme.Yellow
        Me.BackstageViewControl1.ControlGroupController = Nothing
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl1)
        Me.BackstageViewControl1.Controls.Add(Me.bvccVoertuigen)
        Me.BackstageViewControl1.Controls.Add(Me.bvccGroepen)
        Me.BackstageViewControl1.Controls.Add(Me.bvccArtikelen)
        Me.BackstageViewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackstageViewControl1.Items.Add(Me.bvtiWinkelwagen)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewItemSeparator1)
        Me.BackstageViewControl1.Items.Add(Me.bvtiVoertuig)
        Me.BackstageViewControl1.Items.Add(Me.bvtiGroepen)
        Me.BackstageViewControl1.Items.Add(Me.bvtiArtikelen)
        Me.BackstageViewControl1.LeftPaneMinWidth = 200
        Me.BackstageViewControl1.Location = New System.Drawing.Point(2, 2)
        Me.BackstageViewControl1.Name = "BackstageViewControl1"
        Me.BackstageViewControl1.SelectedTab = Me.bvtiArtikelen
        Me.BackstageViewControl1.SelectedTabIndex = 4
        Me.BackstageViewControl1.Size = New System.Drawing.Size(1275, 778)
        Me.BackstageViewControl1.TabIndex = 0
        Me.BackstageViewControl1.TabStop = False
        Me.BackstageViewControl1.Text = "Menu"
        '
        'BackstageViewClientControl1
        '
        Me.BackstageViewClientControl1.Controls.Add(Me.gcWinkelwagen)
        Me.BackstageViewClientControl1.Location = New System.Drawing.Point(200, 0)
        Me.BackstageViewClientControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BackstageViewClientControl1.Name = "BackstageViewClientControl1"
        Me.BackstageViewClientControl1.Size = New System.Drawing.Size(1075, 778)
        Me.BackstageViewClientControl1.TabIndex = 0
        '
        'gcWinkelwagen
        '
        Me.gcWinkelwagen.ControlGroupController = Nothing
        Me.gcWinkelwagen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.gcWinkelwagen.DataSource = Me.ArtikelBindingSource
        Me.gcWinkelwagen.DefaultValue = Nothing
        Me.gcWinkelwagen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcWinkelwagen.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcWinkelwagen.Location = New System.Drawing.Point(0, 0)
        Me.gcWinkelwagen.MainView = Me.gvWinkelwagen
        Me.gcWinkelwagen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcWinkelwagen.Name = "gcWinkelwagen"
        Me.gcWinkelwagen.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riseWinkelwagenAantal, Me.ribeRemoveArtikel, Me.rimeeWinkelwagenExtraInfo})
        Me.gcWinkelwagen.Size = New System.Drawing.Size(1075, 778)
        Me.gcWinkelwagen.TabIndex = 2
        Me.gcWinkelwagen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvWinkelwagen})
        '
        'ArtikelBindingSource
        '
        Me.ArtikelBindingSource.DataSource = GetType(Prinevia.IxveLio.Artikel)
        '
        'gvWinkelwagen
        '
        Me.gvWinkelwagen.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvWinkelwagen.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvWinkelwagen.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvWinkelwagen.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvWinkelwagen.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.gvWinkelwagen.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvWinkelwagen.Appearance.FocusedRow.Options.UseFont = True
        Me.gvWinkelwagen.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvWinkelwagen.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvWinkelwagen.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvWinkelwagen.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.Black
        Me.gvWinkelwagen.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvWinkelwagen.Appearance.HideSelectionRow.Options.UseFont = True
        Me.gvWinkelwagen.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvWinkelwagen.Appearance.HorzLine.BackColor = System.Drawing.Color.Gainsboro
        Me.gvWinkelwagen.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvWinkelwagen.Appearance.VertLine.BackColor = System.Drawing.Color.Gainsboro
        Me.gvWinkelwagen.Appearance.VertLine.Options.UseBackColor = True
        Me.gvWinkelwagen.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvWinkelwagen.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colWinkelwagenRemoveArtikel, Me.colWinkelwagenAantal, Me.colWinkelwagenArtikelnr, Me.colWinkelwagenOmschrijving, Me.colWinkelwagenFabrikant, Me.colWinkelwagenBrutoprijs, Me.colWinkelwagenExtraInfo})
        Me.gvWinkelwagen.GridControl = Me.gcWinkelwagen
        Me.gvWinkelwagen.Name = "gvWinkelwagen"
        Me.gvWinkelwagen.OptionsCustomization.AllowFilter = False
        Me.gvWinkelwagen.OptionsCustomization.AllowGroup = False
        Me.gvWinkelwagen.OptionsMenu.EnableColumnMenu = False
        Me.gvWinkelwagen.OptionsMenu.EnableFooterMenu = False
        Me.gvWinkelwagen.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvWinkelwagen.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvWinkelwagen.OptionsView.EnableAppearanceEvenRow = True
        Me.gvWinkelwagen.OptionsView.ShowGroupPanel = False
        Me.gvWinkelwagen.OptionsView.ShowIndicator = False
        '
        'colWinkelwagenRemoveArtikel
        '
        Me.colWinkelwagenRemoveArtikel.Caption = " "
        Me.colWinkelwagenRemoveArtikel.ColumnEdit = Me.ribeRemoveArtikel
        Me.colWinkelwagenRemoveArtikel.MaxWidth = 22
        Me.colWinkelwagenRemoveArtikel.MinWidth = 22
        Me.colWinkelwagenRemoveArtikel.Name = "colWinkelwagenRemoveArtikel"
        Me.colWinkelwagenRemoveArtikel.Visible = True
        Me.colWinkelwagenRemoveArtikel.VisibleIndex = 0
        Me.colWinkelwagenRemoveArtikel.Width = 22
        '
        'ribeRemoveArtikel
        '
        Me.ribeRemoveArtikel.AutoHeight = False
        Me.ribeRemoveArtikel.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.Prinevia.IxveLio.My.Resources.Resources.error_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.ribeRemoveArtikel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ribeRemoveArtikel.Name = "ribeRemoveArtikel"
        Me.ribeRemoveArtikel.ReadOnly = True
        Me.ribeRemoveArtikel.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colWinkelwagenAantal
        '
        Me.colWinkelwagenAantal.AppearanceCell.Options.UseTextOptions = True
        Me.colWinkelwagenAantal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colWinkelwagenAantal.AppearanceHeader.Options.UseTextOptions = True
        Me.colWinkelwagenAantal.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colWinkelwagenAantal.Caption = "Aantal"
        Me.colWinkelwagenAantal.ColumnEdit = Me.riseWinkelwagenAantal
        Me.colWinkelwagenAantal.FieldName = "BestelAantal"
        Me.colWinkelwagenAantal.MaxWidth = 45
        Me.colWinkelwagenAantal.MinWidth = 45
        Me.colWinkelwagenAantal.Name = "colWinkelwagenAantal"
        Me.colWinkelwagenAantal.Visible = True
        Me.colWinkelwagenAantal.VisibleIndex = 1
        Me.colWinkelwagenAantal.Width = 45
        '
        'riseWinkelwagenAantal
        '
        Me.riseWinkelwagenAantal.AutoHeight = False
        Me.riseWinkelwagenAantal.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riseWinkelwagenAantal.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.riseWinkelwagenAantal.Name = "riseWinkelwagenAantal"
        '
        'colWinkelwagenArtikelnr
        '
        Me.colWinkelwagenArtikelnr.Caption = "Artikelnummer"
        Me.colWinkelwagenArtikelnr.FieldName = "Artikelnr"
        Me.colWinkelwagenArtikelnr.Name = "colWinkelwagenArtikelnr"
        Me.colWinkelwagenArtikelnr.OptionsColumn.AllowEdit = False
        Me.colWinkelwagenArtikelnr.Visible = True
        Me.colWinkelwagenArtikelnr.VisibleIndex = 2
        Me.colWinkelwagenArtikelnr.Width = 175
        '
        'colWinkelwagenOmschrijving
        '
        Me.colWinkelwagenOmschrijving.FieldName = "Omschrijving"
        Me.colWinkelwagenOmschrijving.Name = "colWinkelwagenOmschrijving"
        Me.colWinkelwagenOmschrijving.OptionsColumn.AllowEdit = False
        Me.colWinkelwagenOmschrijving.Visible = True
        Me.colWinkelwagenOmschrijving.VisibleIndex = 3
        Me.colWinkelwagenOmschrijving.Width = 352
        '
        'colWinkelwagenFabrikant
        '
        Me.colWinkelwagenFabrikant.FieldName = "Fabrikant"
        Me.colWinkelwagenFabrikant.Name = "colWinkelwagenFabrikant"
        Me.colWinkelwagenFabrikant.OptionsColumn.AllowEdit = False
        Me.colWinkelwagenFabrikant.Visible = True
        Me.colWinkelwagenFabrikant.VisibleIndex = 4
        Me.colWinkelwagenFabrikant.Width = 154
        '
        'colWinkelwagenBrutoprijs
        '
        Me.colWinkelwagenBrutoprijs.AppearanceCell.Options.UseTextOptions = True
        Me.colWinkelwagenBrutoprijs.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colWinkelwagenBrutoprijs.AppearanceHeader.Options.UseTextOptions = True
        Me.colWinkelwagenBrutoprijs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colWinkelwagenBrutoprijs.DisplayFormat.FormatString = "0.00"
        Me.colWinkelwagenBrutoprijs.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colWinkelwagenBrutoprijs.FieldName = "BrutoPrijs"
        Me.colWinkelwagenBrutoprijs.MaxWidth = 75
        Me.colWinkelwagenBrutoprijs.MinWidth = 75
        Me.colWinkelwagenBrutoprijs.Name = "colWinkelwagenBrutoprijs"
        Me.colWinkelwagenBrutoprijs.OptionsColumn.AllowEdit = False
        Me.colWinkelwagenBrutoprijs.Visible = True
        Me.colWinkelwagenBrutoprijs.VisibleIndex = 5
        '
        'colWinkelwagenExtraInfo
        '
        Me.colWinkelwagenExtraInfo.AppearanceHeader.Options.UseTextOptions = True
        Me.colWinkelwagenExtraInfo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colWinkelwagenExtraInfo.Caption = "Info"
        Me.colWinkelwagenExtraInfo.ColumnEdit = Me.rimeeWinkelwagenExtraInfo
        Me.colWinkelwagenExtraInfo.FieldName = "Aanvullendeinformatie"
        Me.colWinkelwagenExtraInfo.MaxWidth = 30
        Me.colWinkelwagenExtraInfo.MinWidth = 30
        Me.colWinkelwagenExtraInfo.Name = "colWinkelwagenExtraInfo"
        Me.colWinkelwagenExtraInfo.Visible = True
        Me.colWinkelwagenExtraInfo.VisibleIndex = 6
        Me.colWinkelwagenExtraInfo.Width = 30
        '
        'rimeeWinkelwagenExtraInfo
        '
        Me.rimeeWinkelwagenExtraInfo.AutoHeight = False
        Me.rimeeWinkelwagenExtraInfo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.Prinevia.IxveLio.My.Resources.Resources.information_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.rimeeWinkelwagenExtraInfo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.rimeeWinkelwagenExtraInfo.Name = "rimeeWinkelwagenExtraInfo"
        Me.rimeeWinkelwagenExtraInfo.ReadOnly = True
        Me.rimeeWinkelwagenExtraInfo.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'bvccVoertuigen
        '
        Me.bvccVoertuigen.Controls.Add(Me.tlpVoertuig)
        Me.bvccVoertuigen.Location = New System.Drawing.Point(200, 0)
        Me.bvccVoertuigen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bvccVoertuigen.Name = "bvccVoertuigen"
        Me.bvccVoertuigen.Size = New System.Drawing.Size(1075, 778)
        Me.bvccVoertuigen.TabIndex = 1
        '
        'tlpVoertuig
        '
        Me.tlpVoertuig.BackColor = System.Drawing.Color.White
        Me.tlpVoertuig.ColumnCount = 4
        Me.tlpVoertuig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVoertuig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVoertuig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVoertuig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVoertuig.ControlGroupController = Nothing
        Me.tlpVoertuig.Controls.Add(Me.sccAutomerken, 0, 0)
        Me.tlpVoertuig.Controls.Add(Me.sccAutotypesCompleet, 3, 0)
        Me.tlpVoertuig.Controls.Add(Me.sccAutomodellen, 1, 0)
        Me.tlpVoertuig.Controls.Add(Me.sccAutotypes, 2, 0)
        Me.tlpVoertuig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpVoertuig.Location = New System.Drawing.Point(0, 0)
        Me.tlpVoertuig.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpVoertuig.Name = "tlpVoertuig"
        Me.tlpVoertuig.RowCount = 1
        Me.tlpVoertuig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpVoertuig.Size = New System.Drawing.Size(1075, 778)
        Me.tlpVoertuig.TabIndex = 1
        '
        'sccAutomerken
        '
        Me.sccAutomerken.Data = Nothing
        Me.sccAutomerken.Dock = System.Windows.Forms.DockStyle.Left
        Me.sccAutomerken.HideWithoutdata = True
        Me.sccAutomerken.HighliteSelection = False
        Me.sccAutomerken.Location = New System.Drawing.Point(0, 0)
        Me.sccAutomerken.Margin = New System.Windows.Forms.Padding(0)
        Me.sccAutomerken.Name = "sccAutomerken"
        Me.sccAutomerken.Padding = New System.Windows.Forms.Padding(2)
        Me.sccAutomerken.Size = New System.Drawing.Size(260, 778)
        Me.sccAutomerken.TabIndex = 0
        Me.sccAutomerken.Tag = "automerken"
        '
        'sccAutotypesCompleet
        '
        Me.sccAutotypesCompleet.Data = Nothing
        Me.sccAutotypesCompleet.Dock = System.Windows.Forms.DockStyle.Left
        Me.sccAutotypesCompleet.HideWithoutdata = True
        Me.sccAutotypesCompleet.HighliteSelection = False
        Me.sccAutotypesCompleet.Location = New System.Drawing.Point(780, 0)
        Me.sccAutotypesCompleet.Margin = New System.Windows.Forms.Padding(0)
        Me.sccAutotypesCompleet.Name = "sccAutotypesCompleet"
        Me.sccAutotypesCompleet.Padding = New System.Windows.Forms.Padding(2)
        Me.sccAutotypesCompleet.Size = New System.Drawing.Size(260, 778)
        Me.sccAutotypesCompleet.TabIndex = 0
        Me.sccAutotypesCompleet.Tag = "autotypescompleet"
        '
        'sccAutomodellen
        '
        Me.sccAutomodellen.Data = Nothing
        Me.sccAutomodellen.Dock = System.Windows.Forms.DockStyle.Left
        Me.sccAutomodellen.HideWithoutdata = True
        Me.sccAutomodellen.HighliteSelection = False
        Me.sccAutomodellen.Location = New System.Drawing.Point(260, 0)
        Me.sccAutomodellen.Margin = New System.Windows.Forms.Padding(0)
        Me.sccAutomodellen.Name = "sccAutomodellen"
        Me.sccAutomodellen.Padding = New System.Windows.Forms.Padding(2)
        Me.sccAutomodellen.Size = New System.Drawing.Size(260, 778)
        Me.sccAutomodellen.TabIndex = 0
        Me.sccAutomodellen.Tag = "automodellen"
        '
        'sccAutotypes
        '
        Me.sccAutotypes.Data = Nothing
        Me.sccAutotypes.Dock = System.Windows.Forms.DockStyle.Left
        Me.sccAutotypes.HideWithoutdata = True
        Me.sccAutotypes.HighliteSelection = False
        Me.sccAutotypes.Location = New System.Drawing.Point(520, 0)
        Me.sccAutotypes.Margin = New System.Windows.Forms.Padding(0)
        Me.sccAutotypes.Name = "sccAutotypes"
        Me.sccAutotypes.Padding = New System.Windows.Forms.Padding(2)
        Me.sccAutotypes.Size = New System.Drawing.Size(260, 778)
        Me.sccAutotypes.TabIndex = 0
        Me.sccAutotypes.Tag = "autotypes"
        '
        'bvccGroepen
        '
        Me.bvccGroepen.Location = New System.Drawing.Point(200, 0)
        Me.bvccGroepen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bvccGroepen.Name = "bvccGroepen"
        Me.bvccGroepen.Size = New System.Drawing.Size(1075, 778)
        Me.bvccGroepen.TabIndex = 3
        '
        'bvccArtikelen
        '
        Me.bvccArtikelen.Controls.Add(Me.gcArtikelen)
        Me.bvccArtikelen.Location = New System.Drawing.Point(200, 0)
        Me.bvccArtikelen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bvccArtikelen.Name = "bvccArtikelen"
        Me.bvccArtikelen.Size = New System.Drawing.Size(1075, 778)
        Me.bvccArtikelen.TabIndex = 2
        '
        'gcArtikelen
        '
        Me.gcArtikelen.ControlGroupController = Nothing
        Me.gcArtikelen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.gcArtikelen.DataSource = Me.ArtikelBindingSource
        Me.gcArtikelen.DefaultValue = Nothing
        Me.gcArtikelen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtikelen.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcArtikelen.Location = New System.Drawing.Point(0, 0)
        Me.gcArtikelen.MainView = Me.gvArtikelen
        Me.gcArtikelen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcArtikelen.Name = "gcArtikelen"
        Me.gcArtikelen.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.risiAantal, Me.ribeAddButton, Me.rimeeExtraInfo, Me.riieAfbeelding, Me.ripeAfbeelding})
        Me.gcArtikelen.Size = New System.Drawing.Size(1075, 778)
        Me.gcArtikelen.TabIndex = 2
        Me.gcArtikelen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvArtikelen})
        '
        'gvArtikelen
        '
        Me.gvArtikelen.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvArtikelen.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvArtikelen.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvArtikelen.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvArtikelen.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.gvArtikelen.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvArtikelen.Appearance.FocusedRow.Options.UseFont = True
        Me.gvArtikelen.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvArtikelen.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvArtikelen.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvArtikelen.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.Black
        Me.gvArtikelen.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvArtikelen.Appearance.HideSelectionRow.Options.UseFont = True
        Me.gvArtikelen.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvArtikelen.Appearance.HorzLine.BackColor = System.Drawing.Color.Gainsboro
        Me.gvArtikelen.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvArtikelen.Appearance.VertLine.BackColor = System.Drawing.Color.Gainsboro
        Me.gvArtikelen.Appearance.VertLine.Options.UseBackColor = True
        Me.gvArtikelen.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvArtikelen.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAantal, Me.colToevoegen, Me.colArtikelnr, Me.colOmschrijving, Me.colFabrikant, Me.colBrutoPrijs, Me.colVoorraad, Me.colAanvullendeinformatie, Me.colAfbeelding})
        Me.gvArtikelen.GridControl = Me.gcArtikelen
        Me.gvArtikelen.Name = "gvArtikelen"
        Me.gvArtikelen.OptionsCustomization.AllowFilter = False
        Me.gvArtikelen.OptionsCustomization.AllowGroup = False
        Me.gvArtikelen.OptionsMenu.EnableColumnMenu = False
        Me.gvArtikelen.OptionsMenu.EnableFooterMenu = False
        Me.gvArtikelen.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvArtikelen.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvArtikelen.OptionsView.EnableAppearanceEvenRow = True
        Me.gvArtikelen.OptionsView.ShowGroupPanel = False
        Me.gvArtikelen.OptionsView.ShowIndicator = False
        Me.gvArtikelen.RowHeight = 65
        '
        'colAantal
        '
        Me.colAantal.AppearanceCell.Options.UseTextOptions = True
        Me.colAantal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colAantal.AppearanceHeader.Options.UseTextOptions = True
        Me.colAantal.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colAantal.Caption = "Aantal"
        Me.colAantal.ColumnEdit = Me.risiAantal
        Me.colAantal.FieldName = "BestelAantal"
        Me.colAantal.MaxWidth = 45
        Me.colAantal.MinWidth = 45
        Me.colAantal.Name = "colAantal"
        Me.colAantal.Visible = True
        Me.colAantal.VisibleIndex = 0
        Me.colAantal.Width = 45
        '
        'risiAantal
        '
        Me.risiAantal.AutoHeight = False
        Me.risiAantal.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.risiAantal.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.risiAantal.Name = "risiAantal"
        '
        'colToevoegen
        '
        Me.colToevoegen.Caption = " "
        Me.colToevoegen.ColumnEdit = Me.ribeAddButton
        Me.colToevoegen.MaxWidth = 22
        Me.colToevoegen.MinWidth = 22
        Me.colToevoegen.Name = "colToevoegen"
        Me.colToevoegen.Visible = True
        Me.colToevoegen.VisibleIndex = 1
        Me.colToevoegen.Width = 22
        '
        'ribeAddButton
        '
        Me.ribeAddButton.AutoHeight = False
        Me.ribeAddButton.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.Prinevia.IxveLio.My.Resources.Resources.add2_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.ribeAddButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ribeAddButton.Name = "ribeAddButton"
        Me.ribeAddButton.ReadOnly = True
        Me.ribeAddButton.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colArtikelnr
        '
        Me.colArtikelnr.Caption = "Artikelnummer"
        Me.colArtikelnr.FieldName = "Artikelnr"
        Me.colArtikelnr.Name = "colArtikelnr"
        Me.colArtikelnr.OptionsColumn.AllowEdit = False
        Me.colArtikelnr.Visible = True
        Me.colArtikelnr.VisibleIndex = 2
        Me.colArtikelnr.Width = 175
        '
        'colOmschrijving
        '
        Me.colOmschrijving.FieldName = "Omschrijving"
        Me.colOmschrijving.Name = "colOmschrijving"
        Me.colOmschrijving.OptionsColumn.AllowEdit = False
        Me.colOmschrijving.Visible = True
        Me.colOmschrijving.VisibleIndex = 3
        Me.colOmschrijving.Width = 352
        '
        'colFabrikant
        '
        Me.colFabrikant.FieldName = "Fabrikant"
        Me.colFabrikant.Name = "colFabrikant"
        Me.colFabrikant.OptionsColumn.AllowEdit = False
        Me.colFabrikant.Visible = True
        Me.colFabrikant.VisibleIndex = 4
        Me.colFabrikant.Width = 154
        '
        'colBrutoPrijs
        '
        Me.colBrutoPrijs.AppearanceCell.Options.UseTextOptions = True
        Me.colBrutoPrijs.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colBrutoPrijs.AppearanceHeader.Options.UseTextOptions = True
        Me.colBrutoPrijs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colBrutoPrijs.DisplayFormat.FormatString = "0.00"
        Me.colBrutoPrijs.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colBrutoPrijs.FieldName = "BrutoPrijs"
        Me.colBrutoPrijs.MaxWidth = 75
        Me.colBrutoPrijs.MinWidth = 75
        Me.colBrutoPrijs.Name = "colBrutoPrijs"
        Me.colBrutoPrijs.OptionsColumn.AllowEdit = False
        Me.colBrutoPrijs.Visible = True
        Me.colBrutoPrijs.VisibleIndex = 5
        '
        'colVoorraad
        '
        Me.colVoorraad.AppearanceHeader.Options.UseTextOptions = True
        Me.colVoorraad.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colVoorraad.DisplayFormat.FormatString = "0.00"
        Me.colVoorraad.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colVoorraad.FieldName = "Voorraad"
        Me.colVoorraad.MaxWidth = 75
        Me.colVoorraad.MinWidth = 75
        Me.colVoorraad.Name = "colVoorraad"
        Me.colVoorraad.OptionsColumn.AllowEdit = False
        Me.colVoorraad.Visible = True
        Me.colVoorraad.VisibleIndex = 6
        '
        'colAanvullendeinformatie
        '
        Me.colAanvullendeinformatie.AppearanceHeader.Options.UseTextOptions = True
        Me.colAanvullendeinformatie.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAanvullendeinformatie.Caption = "Info"
        Me.colAanvullendeinformatie.ColumnEdit = Me.rimeeExtraInfo
        Me.colAanvullendeinformatie.FieldName = "Aanvullendeinformatie"
        Me.colAanvullendeinformatie.MaxWidth = 30
        Me.colAanvullendeinformatie.MinWidth = 30
        Me.colAanvullendeinformatie.Name = "colAanvullendeinformatie"
        Me.colAanvullendeinformatie.Visible = True
        Me.colAanvullendeinformatie.VisibleIndex = 7
        Me.colAanvullendeinformatie.Width = 30
        '
        'rimeeExtraInfo
        '
        Me.rimeeExtraInfo.AutoHeight = False
        Me.rimeeExtraInfo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.Prinevia.IxveLio.My.Resources.Resources.information_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.rimeeExtraInfo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.rimeeExtraInfo.Name = "rimeeExtraInfo"
        Me.rimeeExtraInfo.ReadOnly = True
        Me.rimeeExtraInfo.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colAfbeelding
        '
        Me.colAfbeelding.AppearanceCell.Options.UseTextOptions = True
        Me.colAfbeelding.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAfbeelding.AppearanceHeader.Options.UseTextOptions = True
        Me.colAfbeelding.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAfbeelding.ColumnEdit = Me.ripeAfbeelding
        Me.colAfbeelding.FieldName = "Afbeelding"
        Me.colAfbeelding.MaxWidth = 85
        Me.colAfbeelding.MinWidth = 85
        Me.colAfbeelding.Name = "colAfbeelding"
        Me.colAfbeelding.Visible = True
        Me.colAfbeelding.VisibleIndex = 8
        Me.colAfbeelding.Width = 85
        '
        'ripeAfbeelding
        '
        Me.ripeAfbeelding.Name = "ripeAfbeelding"
        Me.ripeAfbeelding.NullText = "Geen afbeelding"
        Me.ripeAfbeelding.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.ripeAfbeelding.ZoomAccelerationFactor = 1.0R
        '
        'riieAfbeelding
        '
        Me.riieAfbeelding.AutoHeight = False
        Me.riieAfbeelding.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riieAfbeelding.Name = "riieAfbeelding"
        Me.riieAfbeelding.NullText = "Geen afbeelding"
        Me.riieAfbeelding.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'bvtiWinkelwagen
        '
        Me.bvtiWinkelwagen.Appearance.FontSizeDelta = -1
        Me.bvtiWinkelwagen.Appearance.Options.UseFont = True
        Me.bvtiWinkelwagen.AppearanceDisabled.FontSizeDelta = -1
        Me.bvtiWinkelwagen.AppearanceDisabled.Options.UseFont = True
        Me.bvtiWinkelwagen.AppearanceHover.FontSizeDelta = -1
        Me.bvtiWinkelwagen.AppearanceHover.Options.UseFont = True
        Me.bvtiWinkelwagen.AppearanceSelected.FontSizeDelta = -1
        Me.bvtiWinkelwagen.AppearanceSelected.Options.UseFont = True
        Me.bvtiWinkelwagen.Caption = "Winkelwagen"
        Me.bvtiWinkelwagen.ContentControl = Me.BackstageViewClientControl1
        Me.bvtiWinkelwagen.Glyph = Global.Prinevia.IxveLio.My.Resources.Resources.shopping_cart_empty_32x32
        Me.bvtiWinkelwagen.Name = "bvtiWinkelwagen"
        Me.bvtiWinkelwagen.Selected = False
        '
        'BackstageViewItemSeparator1
        '
        Me.BackstageViewItemSeparator1.Name = "BackstageViewItemSeparator1"
        '
        'bvtiVoertuig
        '
        Me.bvtiVoertuig.Appearance.FontSizeDelta = -1
        Me.bvtiVoertuig.Appearance.Options.UseFont = True
        Me.bvtiVoertuig.AppearanceDisabled.FontSizeDelta = -1
        Me.bvtiVoertuig.AppearanceDisabled.Options.UseFont = True
        Me.bvtiVoertuig.AppearanceHover.FontSizeDelta = -1
        Me.bvtiVoertuig.AppearanceHover.Options.UseFont = True
        Me.bvtiVoertuig.AppearanceSelected.FontSizeDelta = -1
        Me.bvtiVoertuig.AppearanceSelected.Options.UseFont = True
        Me.bvtiVoertuig.Caption = "Voertuig"
        Me.bvtiVoertuig.ContentControl = Me.bvccVoertuigen
        Me.bvtiVoertuig.Glyph = Global.Prinevia.IxveLio.My.Resources.Resources.car_sedan_blue_32x32
        Me.bvtiVoertuig.Name = "bvtiVoertuig"
        Me.bvtiVoertuig.Selected = False
        '
        'bvtiGroepen
        '
        Me.bvtiGroepen.Appearance.FontSizeDelta = -1
        Me.bvtiGroepen.Appearance.Options.UseFont = True
        Me.bvtiGroepen.AppearanceDisabled.FontSizeDelta = -1
        Me.bvtiGroepen.AppearanceDisabled.Options.UseFont = True
        Me.bvtiGroepen.AppearanceHover.FontSizeDelta = -1
        Me.bvtiGroepen.AppearanceHover.Options.UseFont = True
        Me.bvtiGroepen.AppearanceSelected.FontSizeDelta = -1
        Me.bvtiGroepen.AppearanceSelected.Options.UseFont = True
        Me.bvtiGroepen.Caption = "Groepen"
        Me.bvtiGroepen.ContentControl = Me.bvccGroepen
        Me.bvtiGroepen.Glyph = Global.Prinevia.IxveLio.My.Resources.Resources.cubes_32x32
        Me.bvtiGroepen.Name = "bvtiGroepen"
        Me.bvtiGroepen.Selected = False
        '
        'bvtiArtikelen
        '
        Me.bvtiArtikelen.Appearance.FontSizeDelta = -1
        Me.bvtiArtikelen.Appearance.Options.UseFont = True
        Me.bvtiArtikelen.AppearanceDisabled.FontSizeDelta = -1
        Me.bvtiArtikelen.AppearanceDisabled.Options.UseFont = True
        Me.bvtiArtikelen.AppearanceHover.FontSizeDelta = -1
        Me.bvtiArtikelen.AppearanceHover.Options.UseFont = True
        Me.bvtiArtikelen.AppearanceSelected.FontSizeDelta = -1
        Me.bvtiArtikelen.AppearanceSelected.Options.UseFont = True
        Me.bvtiArtikelen.Caption = "Artikelen"
        Me.bvtiArtikelen.ContentControl = Me.bvccArtikelen
        Me.bvtiArtikelen.Glyph = Global.Prinevia.IxveLio.My.Resources.Resources.box_view_32x32
        Me.bvtiArtikelen.Name = "bvtiArtikelen"
        Me.bvtiArtikelen.Selected = True
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        '
        'MainControl
        '
        Me.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Webshopkoppeling"
        Me.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.Name = "MainControl"
        Me.Size = New System.Drawing.Size(1279, 854)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.pbKenteken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.BackstageViewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackstageViewControl1.ResumeLayout(False)
        Me.BackstageViewClientControl1.ResumeLayout(False)
        CType(Me.gcWinkelwagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArtikelBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvWinkelwagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeRemoveArtikel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riseWinkelwagenAantal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rimeeWinkelwagenExtraInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bvccVoertuigen.ResumeLayout(False)
        Me.tlpVoertuig.ResumeLayout(False)
        Me.bvccArtikelen.ResumeLayout(False)
        CType(Me.gcArtikelen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvArtikelen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.risiAantal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeAddButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rimeeExtraInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripeAfbeelding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riieAfbeelding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents PanelControl1 As EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents PanelControl2 As EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents BackstageViewControl1 As EasyCore.WinForms.EasyControls.BackstageViewControl
    Friend WithEvents BackstageViewClientControl1 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents bvtiWinkelwagen As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents bvccVoertuigen As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents bvccArtikelen As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents BackstageViewItemSeparator1 As DevExpress.XtraBars.Ribbon.BackstageViewItemSeparator
    Friend WithEvents bvtiVoertuig As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents bvtiArtikelen As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ArtikelBindingSource As BindingSource
    Friend WithEvents gcWinkelwagen As EasyCore.WinForms.EasyControls.GridControl
    Friend WithEvents gvWinkelwagen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colWinkelwagenRemoveArtikel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ribeRemoveArtikel As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colWinkelwagenAantal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riseWinkelwagenAantal As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents colWinkelwagenArtikelnr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWinkelwagenOmschrijving As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWinkelwagenFabrikant As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWinkelwagenBrutoprijs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWinkelwagenExtraInfo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rimeeWinkelwagenExtraInfo As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents pbKenteken As EasyCore.WinForms.EasyControls.PictureBox
    Friend WithEvents lblGroepskeuze As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblAutotype As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents bvccGroepen As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents bvtiGroepen As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents gcArtikelen As EasyCore.WinForms.EasyControls.GridControl
    Friend WithEvents gvArtikelen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAantal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents risiAantal As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents colToevoegen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ribeAddButton As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colArtikelnr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOmschrijving As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFabrikant As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBrutoPrijs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVoorraad As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAanvullendeinformatie As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rimeeExtraInfo As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents colAfbeelding As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ripeAfbeelding As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents riieAfbeelding As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Friend WithEvents sccAutotypesCompleet As SelectionControlColumn
    Friend WithEvents sccAutotypes As SelectionControlColumn
    Friend WithEvents sccAutomodellen As SelectionControlColumn
    Friend WithEvents sccAutomerken As SelectionControlColumn
    Friend WithEvents tlpVoertuig As EasyCore.WinForms.EasyControls.TableLayoutPanel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdlWebshopDirectBestellen
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdlWebshopDirectBestellen))
        Me.tlpMain = New EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.gcBestelInformatie = New EasyCore.WinForms.EasyControls.GroupControl()
        Me.TableLayoutPanel1 = New EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.LabelControl4 = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.cgcReferentie = New EasyCore.WinForms.ucControlGroupController(Me.components)
        Me.LabelControl5 = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.cgcLeveroptie = New EasyCore.WinForms.ucControlGroupController(Me.components)
        Me.LabelControl6 = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl7 = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl8 = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblKenteken = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.txtOpmerking = New EasyCore.WinForms.EasyControls.TextEdit()
        Me.LabelControl1 = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.lueLevermethode = New EasyCore.WinForms.EasyControls.LookUpEdit()
        Me.lblInstructie = New EasyCore.WinForms.EasyControls.LabelControl()
        Me.gcBestelregels = New EasyCore.WinForms.EasyControls.GroupControl()
        Me.gcRegels = New EasyCore.WinForms.EasyControls.GridControl()
        Me.ArtikelBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvRegels = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colBestellen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAantal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colArtikelnr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOmschrijving = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMerk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBrutoprijs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNettoprijs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcBestelmethode = New EasyCore.WinForms.EasyControls.GroupControl()
        Me.rgBestelmethode = New EasyCore.WinForms.EasyControls.RadioGroup()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        CType(Me.gcBestelInformatie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBestelInformatie.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtOpmerking.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueLevermethode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcBestelregels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBestelregels.SuspendLayout()
        CType(Me.gcRegels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArtikelBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvRegels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcBestelmethode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBestelmethode.SuspendLayout()
        CType(Me.rgBestelmethode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PcTop.Size = New System.Drawing.Size(803, 436)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Appearance.Options.UseFont = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 436)
        Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(0)
        Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(803, 36)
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
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ControlGroupController = Nothing
        Me.tlpMain.Controls.Add(Me.gcBestelInformatie, 0, 1)
        Me.tlpMain.Controls.Add(Me.gcBestelregels, 0, 2)
        Me.tlpMain.Controls.Add(Me.gcBestelmethode, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(803, 436)
        Me.tlpMain.TabIndex = 0
        '
        'gcBestelInformatie
        '
        Me.gcBestelInformatie.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gcBestelInformatie.AppearanceCaption.Options.UseFont = True
        Me.gcBestelInformatie.AutoSize = True
        Me.gcBestelInformatie.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gcBestelInformatie.CaptionImageOptions.Image = CType(resources.GetObject("gcBestelInformatie.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gcBestelInformatie.ControlGroupController = Nothing
        Me.gcBestelInformatie.Controls.Add(Me.TableLayoutPanel1)
        Me.gcBestelInformatie.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcBestelInformatie.Location = New System.Drawing.Point(0, 50)
        Me.gcBestelInformatie.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.gcBestelInformatie.Name = "gcBestelInformatie"
        Me.gcBestelInformatie.Size = New System.Drawing.Size(803, 95)
        Me.gcBestelInformatie.TabIndex = 1
        Me.gcBestelInformatie.Text = "Bestelinformatie"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl6, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl8, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblKenteken, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtOpmerking, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lueLevermethode, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInstructie, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(799, 72)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelControl4
        '
        Me.LabelControl4.ControlGroupController = Me.cgcReferentie
        Me.LabelControl4.DefaultValue = "Referentie"
        Me.LabelControl4.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(59, 22)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "Referentie"
        '
        'LabelControl5
        '
        Me.LabelControl5.ControlGroupController = Me.cgcLeveroptie
        Me.LabelControl5.DefaultValue = ":"
        Me.LabelControl5.Location = New System.Drawing.Point(68, 25)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl5.TabIndex = 0
        Me.LabelControl5.Text = ":"
        '
        'LabelControl6
        '
        Me.LabelControl6.ControlGroupController = Me.cgcReferentie
        Me.LabelControl6.DefaultValue = ":"
        Me.LabelControl6.Location = New System.Drawing.Point(68, 49)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl6.TabIndex = 0
        Me.LabelControl6.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.ControlGroupController = Nothing
        Me.LabelControl7.DefaultValue = "Kenteken"
        Me.LabelControl7.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl7.TabIndex = 0
        Me.LabelControl7.Text = "Kenteken"
        '
        'LabelControl8
        '
        Me.LabelControl8.ControlGroupController = Nothing
        Me.LabelControl8.DefaultValue = ":"
        Me.LabelControl8.Location = New System.Drawing.Point(68, 1)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl8.TabIndex = 0
        Me.LabelControl8.Text = ":"
        '
        'lblKenteken
        '
        Me.lblKenteken.ControlGroupController = Nothing
        Me.lblKenteken.DefaultValue = "<>"
        Me.lblKenteken.Location = New System.Drawing.Point(79, 1)
        Me.lblKenteken.Name = "lblKenteken"
        Me.lblKenteken.Size = New System.Drawing.Size(18, 22)
        Me.lblKenteken.TabIndex = 0
        Me.lblKenteken.Text = "<>"
        '
        'txtOpmerking
        '
        Me.txtOpmerking.AllowMouseWheel = True
        Me.txtOpmerking.BindingField = Nothing
        Me.txtOpmerking.BindingSource = Nothing
        Me.txtOpmerking.ConstantsColumn = ""
        Me.txtOpmerking.ConstantsController = Nothing
        Me.txtOpmerking.ConstantsTable = ""
        Me.txtOpmerking.ControlGroupController = Me.cgcReferentie
        Me.txtOpmerking.DefaultTabStop = False
        Me.txtOpmerking.DefaultValue = Nothing
        Me.txtOpmerking.Location = New System.Drawing.Point(79, 49)
        Me.txtOpmerking.Name = "txtOpmerking"
        Me.txtOpmerking.Size = New System.Drawing.Size(260, 22)
        Me.txtOpmerking.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.ControlGroupController = Me.cgcLeveroptie
        Me.LabelControl1.DefaultValue = "Leveroptie"
        Me.LabelControl1.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 22)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Leveroptie"
        '
        'lueLevermethode
        '
        Me.lueLevermethode.BindingField = Nothing
        Me.lueLevermethode.BindingSource = Nothing
        Me.lueLevermethode.ConstantsColumn = ""
        Me.lueLevermethode.ConstantsController = Nothing
        Me.lueLevermethode.ConstantsTable = ""
        Me.lueLevermethode.ControlGroupController = Me.cgcLeveroptie
        Me.lueLevermethode.DefaultValue = Nothing
        Me.lueLevermethode.DropDownLinkConnectionString = ""
        Me.lueLevermethode.DropDownLinkDataSource = Nothing
        Me.lueLevermethode.DropDownLinkKeyField = ""
        Me.lueLevermethode.DropDownLinkTable = ""
        Me.lueLevermethode.DropDownLinkValueField = ""
        Me.lueLevermethode.Location = New System.Drawing.Point(79, 25)
        Me.lueLevermethode.MandatoryField = True
        Me.lueLevermethode.Name = "lueLevermethode"
        Me.lueLevermethode.Properties.AllowFocused = False
        Me.lueLevermethode.Properties.Appearance.BorderColor = System.Drawing.Color.Blue
        Me.lueLevermethode.Properties.Appearance.Options.UseBorderColor = True
        Me.lueLevermethode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueLevermethode.Properties.BestFitRowCount = 20
        Me.lueLevermethode.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lueLevermethode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueLevermethode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.lueLevermethode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DisplayText", "Leveroptie", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.lueLevermethode.Properties.DisplayMember = "DisplayText"
        Me.lueLevermethode.Properties.NullText = "Maak een keuze..."
        Me.lueLevermethode.Properties.ShowFooter = False
        Me.lueLevermethode.Properties.ShowHeader = False
        Me.lueLevermethode.Properties.ShowLines = False
        Me.lueLevermethode.Properties.ValidateOnEnterKey = True
        Me.lueLevermethode.Size = New System.Drawing.Size(260, 22)
        Me.lueLevermethode.TabIndex = 1
        '
        'lblInstructie
        '
        Me.lblInstructie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstructie.ControlGroupController = Nothing
        Me.lblInstructie.DefaultValue = resources.GetString("lblInstructie.DefaultValue")
        Me.lblInstructie.Location = New System.Drawing.Point(480, 1)
        Me.lblInstructie.Name = "lblInstructie"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblInstructie, 3)
        Me.lblInstructie.Size = New System.Drawing.Size(316, 64)
        Me.lblInstructie.TabIndex = 0
        Me.lblInstructie.Text = resources.GetString("lblInstructie.Text")
        '
        'gcBestelregels
        '
        Me.gcBestelregels.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gcBestelregels.AppearanceCaption.Options.UseFont = True
        Me.gcBestelregels.CaptionImageOptions.Image = CType(resources.GetObject("gcBestelregels.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gcBestelregels.ControlGroupController = Nothing
        Me.gcBestelregels.Controls.Add(Me.gcRegels)
        Me.gcBestelregels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcBestelregels.Location = New System.Drawing.Point(0, 149)
        Me.gcBestelregels.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.gcBestelregels.Name = "gcBestelregels"
        Me.gcBestelregels.Size = New System.Drawing.Size(803, 287)
        Me.gcBestelregels.TabIndex = 2
        Me.gcBestelregels.Text = "Bestelregels"
        '
        'gcRegels
        '
        Me.gcRegels.ControlGroupController = Nothing
        Me.gcRegels.Cursor = System.Windows.Forms.Cursors.Hand
        Me.gcRegels.DataSource = Me.ArtikelBindingSource
        Me.gcRegels.DefaultValue = Nothing
        Me.gcRegels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcRegels.Location = New System.Drawing.Point(2, 21)
        Me.gcRegels.MainView = Me.gvRegels
        Me.gcRegels.Margin = New System.Windows.Forms.Padding(0)
        Me.gcRegels.Name = "gcRegels"
        Me.gcRegels.Size = New System.Drawing.Size(799, 264)
        Me.gcRegels.TabIndex = 0
        Me.gcRegels.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvRegels})
        '
        'ArtikelBindingSource
        '
        Me.ArtikelBindingSource.DataSource = GetType(EasyCore.Types.Artikel)
        '
        'gvRegels
        '
        Me.gvRegels.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvRegels.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colBestellen, Me.colAantal, Me.colArtikelnr, Me.colOmschrijving, Me.colMerk, Me.colBrutoprijs, Me.colNettoprijs})
        Me.gvRegels.GridControl = Me.gcRegels
        Me.gvRegels.Name = "gvRegels"
        Me.gvRegels.OptionsCustomization.AllowFilter = False
        Me.gvRegels.OptionsCustomization.AllowGroup = False
        Me.gvRegels.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvRegels.OptionsView.ShowGroupPanel = False
        Me.gvRegels.OptionsView.ShowIndicator = False
        '
        'colBestellen
        '
        Me.colBestellen.AppearanceHeader.Options.UseTextOptions = True
        Me.colBestellen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBestellen.Caption = "Bestel"
        Me.colBestellen.FieldName = "Bestellen"
        Me.colBestellen.MaxWidth = 45
        Me.colBestellen.MinWidth = 45
        Me.colBestellen.Name = "colBestellen"
        Me.colBestellen.Visible = True
        Me.colBestellen.VisibleIndex = 0
        Me.colBestellen.Width = 67
        '
        'colAantal
        '
        Me.colAantal.AppearanceCell.Options.UseTextOptions = True
        Me.colAantal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colAantal.AppearanceHeader.Options.UseTextOptions = True
        Me.colAantal.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colAantal.FieldName = "Aantal"
        Me.colAantal.MaxWidth = 45
        Me.colAantal.MinWidth = 45
        Me.colAantal.Name = "colAantal"
        Me.colAantal.OptionsColumn.AllowEdit = False
        Me.colAantal.Visible = True
        Me.colAantal.VisibleIndex = 1
        Me.colAantal.Width = 45
        '
        'colArtikelnr
        '
        Me.colArtikelnr.FieldName = "Artikelnr"
        Me.colArtikelnr.MinWidth = 100
        Me.colArtikelnr.Name = "colArtikelnr"
        Me.colArtikelnr.OptionsColumn.AllowEdit = False
        Me.colArtikelnr.Visible = True
        Me.colArtikelnr.VisibleIndex = 2
        Me.colArtikelnr.Width = 128
        '
        'colOmschrijving
        '
        Me.colOmschrijving.FieldName = "Omschrijving"
        Me.colOmschrijving.MinWidth = 250
        Me.colOmschrijving.Name = "colOmschrijving"
        Me.colOmschrijving.OptionsColumn.AllowEdit = False
        Me.colOmschrijving.Visible = True
        Me.colOmschrijving.VisibleIndex = 3
        Me.colOmschrijving.Width = 322
        '
        'colMerk
        '
        Me.colMerk.FieldName = "Merk"
        Me.colMerk.MinWidth = 80
        Me.colMerk.Name = "colMerk"
        Me.colMerk.OptionsColumn.AllowEdit = False
        Me.colMerk.Visible = True
        Me.colMerk.VisibleIndex = 4
        Me.colMerk.Width = 159
        '
        'colBrutoprijs
        '
        Me.colBrutoprijs.AppearanceCell.Options.UseTextOptions = True
        Me.colBrutoprijs.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colBrutoprijs.AppearanceHeader.Options.UseTextOptions = True
        Me.colBrutoprijs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colBrutoprijs.Caption = "Brutostukprijs"
        Me.colBrutoprijs.DisplayFormat.FormatString = "0.00"
        Me.colBrutoprijs.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colBrutoprijs.FieldName = "Brutoprijs"
        Me.colBrutoprijs.MaxWidth = 95
        Me.colBrutoprijs.MinWidth = 95
        Me.colBrutoprijs.Name = "colBrutoprijs"
        Me.colBrutoprijs.OptionsColumn.AllowEdit = False
        Me.colBrutoprijs.Visible = True
        Me.colBrutoprijs.VisibleIndex = 5
        Me.colBrutoprijs.Width = 95
        '
        'colNettoprijs
        '
        Me.colNettoprijs.AppearanceCell.Options.UseTextOptions = True
        Me.colNettoprijs.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colNettoprijs.AppearanceHeader.Options.UseTextOptions = True
        Me.colNettoprijs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colNettoprijs.Caption = "Nettostukprijs"
        Me.colNettoprijs.DisplayFormat.FormatString = "0.00"
        Me.colNettoprijs.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colNettoprijs.FieldName = "Nettoprijs"
        Me.colNettoprijs.MaxWidth = 95
        Me.colNettoprijs.MinWidth = 95
        Me.colNettoprijs.Name = "colNettoprijs"
        Me.colNettoprijs.OptionsColumn.AllowEdit = False
        Me.colNettoprijs.Width = 95
        '
        'gcBestelmethode
        '
        Me.gcBestelmethode.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gcBestelmethode.AppearanceCaption.Options.UseFont = True
        Me.gcBestelmethode.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gcBestelmethode.ControlGroupController = Nothing
        Me.gcBestelmethode.Controls.Add(Me.rgBestelmethode)
        Me.gcBestelmethode.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcBestelmethode.Location = New System.Drawing.Point(0, 0)
        Me.gcBestelmethode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.gcBestelmethode.Name = "gcBestelmethode"
        Me.gcBestelmethode.Size = New System.Drawing.Size(803, 46)
        Me.gcBestelmethode.TabIndex = 0
        Me.gcBestelmethode.Text = "Bestelmethode"
        '
        'rgBestelmethode
        '
        Me.rgBestelmethode.BindingField = Nothing
        Me.rgBestelmethode.BindingSource = Nothing
        Me.rgBestelmethode.ControlGroupController = Nothing
        Me.rgBestelmethode.DefaultValue = Nothing
        Me.rgBestelmethode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rgBestelmethode.Location = New System.Drawing.Point(2, 21)
        Me.rgBestelmethode.Name = "rgBestelmethode"
        Me.rgBestelmethode.NoSelectionHighlite = False
        Me.rgBestelmethode.Properties.AllowFocused = False
        Me.rgBestelmethode.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgBestelmethode.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(False, "Direct bestellen via dit scherm"), New DevExpress.XtraEditors.Controls.RadioGroupItem(True, "Zelf de bestelling afronden in de webshop")})
        Me.rgBestelmethode.Size = New System.Drawing.Size(799, 24)
        Me.rgBestelmethode.TabIndex = 0
        Me.rgBestelmethode.TabStop = False
        '
        'mdlWebshopDirectBestellen
        '
        Me.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.Caption = "Direct bestellen"
        Me.CaptionImage = My.Resources.Resources.shopping_cart_16x16
        Me.CaptionImageLarge = My.Resources.Resources.shopping_cart_32x32
        Me.Name = "mdlWebshopDirectBestellen"
        Me.Size = New System.Drawing.Size(803, 472)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.gcBestelInformatie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBestelInformatie.ResumeLayout(False)
        Me.gcBestelInformatie.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.txtOpmerking.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueLevermethode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcBestelregels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBestelregels.ResumeLayout(False)
        CType(Me.gcRegels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArtikelBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvRegels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcBestelmethode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBestelmethode.ResumeLayout(False)
        CType(Me.rgBestelmethode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tlpMain As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents gcBestelInformatie As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents gcBestelregels As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents gcRegels As EasyCore.WinForms.EasyControls.GridControl
    Friend WithEvents gvRegels As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ArtikelBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colBestellen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAantal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colArtikelnr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOmschrijving As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMerk As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBrutoprijs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNettoprijs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TableLayoutPanel1 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LabelControl1 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl4 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl5 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl6 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lueLevermethode As EasyCore.WinForms.EasyControls.LookUpEdit
    Friend WithEvents LabelControl7 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl8 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblKenteken As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents txtOpmerking As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents cgcLeveroptie As EasyCore.WinForms.ucControlGroupController
    Friend WithEvents lblInstructie As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents cgcReferentie As EasyCore.WinForms.ucControlGroupController
    Friend WithEvents gcBestelmethode As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents rgBestelmethode As EasyCore.WinForms.EasyControls.RadioGroup
End Class

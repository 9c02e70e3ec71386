<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArtikelInfo
    Inherits Prinevia.EasyCore.WinForms.FrmBaseFunctionkeysDevX

    'Formulier overschrijft de methode Dispose om de lijst met onderdelen op te schonen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vereist voor de Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OPMERKING: De volgende procedure is vereist voor de Windows Form Designer
    'Kan worden gewijzigd met de Windows Form Designer.  
    'Wijzig deze niet met de code-editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArtikelInfo))
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.GroupControl1 = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.GcArtikelen = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.EcArtikelInfoBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.GvArtikelen = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colArtikelnummer = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOmschrijving = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVoorraadTotaal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RiCheckEditReadOnly = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GroupControl2 = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.TableLayoutPanel2 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.lblArtikelnr = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.EcArtikelInfoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblArtikelgroep = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl26 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl27 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl28 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblArtikelnummerLabel = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl30 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl31 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl32 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl33 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl34 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl35 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl36 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl37 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl38 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl39 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl40 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl41 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl42 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl43 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl44 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl45 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl46 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl47 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl48 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl49 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl50 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl51 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.gcInvoer = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.TableLayoutPanel5 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.LabelControl6 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl5 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.btnZoek = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.txtArtikelnr = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.txtAantal = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.GroupControl3 = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.TableLayoutPanel3 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.LabelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.GroupControl4 = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.TableLayoutPanel4 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.LabelControl3 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl4 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GcArtikelen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EcArtikelInfoBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GvArtikelen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RiCheckEditReadOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.EcArtikelInfoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcInvoer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcInvoer.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.txtArtikelnr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAantal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Appearance
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        '
        'PcTop
        '
        Me.PcTop.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.PcTop.Controls.Add(Me.TableLayoutPanel1)
        Me.PcTop.Size = New System.Drawing.Size(509, 567)
        '
        'ScStandaardTekst
        '
        Me.ScStandaardTekst.Appearance.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDisabled.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDown.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDownHeader.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceFocused.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceReadOnly.Options.UseFont = True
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControl2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gcInvoer, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(505, 563)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.CaptionImage = CType(resources.GetObject("GroupControl1.CaptionImage"), System.Drawing.Image)
        Me.GroupControl1.ControlGroupController = Nothing
        Me.GroupControl1.Controls.Add(Me.GcArtikelen)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 73)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(505, 123)
        Me.GroupControl1.TabIndex = 3
        Me.GroupControl1.Text = "Artikelen"
        '
        'GcArtikelen
        '
        Me.GcArtikelen.ControlGroupController = Nothing
        Me.GcArtikelen.DataSource = Me.EcArtikelInfoBindingSource1
        Me.GcArtikelen.DefaultValue = Nothing
        Me.GcArtikelen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GcArtikelen.EmbeddedNavigator.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GcArtikelen.Location = New System.Drawing.Point(2, 24)
        Me.GcArtikelen.MainView = Me.GvArtikelen
        Me.GcArtikelen.Margin = New System.Windows.Forms.Padding(0)
        Me.GcArtikelen.Name = "GcArtikelen"
        Me.GcArtikelen.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RiCheckEditReadOnly})
        Me.GcArtikelen.Size = New System.Drawing.Size(501, 97)
        Me.GcArtikelen.TabIndex = 6
        Me.GcArtikelen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GvArtikelen})
        '
        'EcArtikelInfoBindingSource1
        '
        Me.EcArtikelInfoBindingSource1.DataSource = GetType(Prinevia.EasyCore.EcArtikelInfo)
        '
        'GvArtikelen
        '
        Me.GvArtikelen.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.GvArtikelen.Appearance.ColumnFilterButtonActive.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.ColumnFilterButtonActive.Options.UseFont = True
        Me.GvArtikelen.Appearance.CustomizationFormHint.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.CustomizationFormHint.Options.UseFont = True
        Me.GvArtikelen.Appearance.DetailTip.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.DetailTip.Options.UseFont = True
        Me.GvArtikelen.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GvArtikelen.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GvArtikelen.Appearance.Empty.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GvArtikelen.Appearance.Empty.Options.UseBackColor = True
        Me.GvArtikelen.Appearance.Empty.Options.UseFont = True
        Me.GvArtikelen.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GvArtikelen.Appearance.EvenRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.EvenRow.Options.UseBackColor = True
        Me.GvArtikelen.Appearance.EvenRow.Options.UseFont = True
        Me.GvArtikelen.Appearance.FilterCloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.FilterCloseButton.Options.UseFont = True
        Me.GvArtikelen.Appearance.FilterPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.FilterPanel.Options.UseFont = True
        Me.GvArtikelen.Appearance.FixedLine.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.FixedLine.Options.UseFont = True
        Me.GvArtikelen.Appearance.FocusedCell.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.FocusedCell.Options.UseFont = True
        Me.GvArtikelen.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.FocusedRow.Options.UseFont = True
        Me.GvArtikelen.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.FooterPanel.Options.UseFont = True
        Me.GvArtikelen.Appearance.GroupButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.GroupButton.Options.UseFont = True
        Me.GvArtikelen.Appearance.GroupFooter.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.GroupFooter.Options.UseFont = True
        Me.GvArtikelen.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.GroupPanel.Options.UseFont = True
        Me.GvArtikelen.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.GroupRow.Options.UseFont = True
        Me.GvArtikelen.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.HeaderPanel.Options.UseFont = True
        Me.GvArtikelen.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.HideSelectionRow.Options.UseFont = True
        Me.GvArtikelen.Appearance.HorzLine.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.HorzLine.Options.UseFont = True
        Me.GvArtikelen.Appearance.OddRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.OddRow.Options.UseFont = True
        Me.GvArtikelen.Appearance.Preview.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.Preview.Options.UseFont = True
        Me.GvArtikelen.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.Row.Options.UseFont = True
        Me.GvArtikelen.Appearance.RowSeparator.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.RowSeparator.Options.UseFont = True
        Me.GvArtikelen.Appearance.SelectedRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.SelectedRow.Options.UseFont = True
        Me.GvArtikelen.Appearance.TopNewRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.TopNewRow.Options.UseFont = True
        Me.GvArtikelen.Appearance.VertLine.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.VertLine.Options.UseFont = True
        Me.GvArtikelen.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.Appearance.ViewCaption.Options.UseFont = True
        Me.GvArtikelen.AppearancePrint.EvenRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.FilterPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.FooterPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.GroupFooter.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.Lines.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.OddRow.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.Preview.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.AppearancePrint.Row.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GvArtikelen.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GvArtikelen.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colArtikelnummer, Me.colOmschrijving, Me.colVoorraadTotaal})
        Me.GvArtikelen.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GvArtikelen.GridControl = Me.GcArtikelen
        Me.GvArtikelen.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.GvArtikelen.Name = "GvArtikelen"
        Me.GvArtikelen.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GvArtikelen.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GvArtikelen.OptionsBehavior.Editable = False
        Me.GvArtikelen.OptionsCustomization.AllowFilter = False
        Me.GvArtikelen.OptionsCustomization.AllowGroup = False
        Me.GvArtikelen.OptionsDetail.AllowZoomDetail = False
        Me.GvArtikelen.OptionsDetail.EnableMasterViewMode = False
        Me.GvArtikelen.OptionsDetail.ShowDetailTabs = False
        Me.GvArtikelen.OptionsDetail.SmartDetailExpand = False
        Me.GvArtikelen.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GvArtikelen.OptionsMenu.EnableColumnMenu = False
        Me.GvArtikelen.OptionsMenu.EnableFooterMenu = False
        Me.GvArtikelen.OptionsMenu.EnableGroupPanelMenu = False
        Me.GvArtikelen.OptionsNavigation.UseTabKey = False
        Me.GvArtikelen.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GvArtikelen.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GvArtikelen.OptionsView.EnableAppearanceEvenRow = True
        Me.GvArtikelen.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GvArtikelen.OptionsView.ShowGroupPanel = False
        Me.GvArtikelen.OptionsView.ShowIndicator = False
        '
        'colArtikelnummer
        '
        Me.colArtikelnummer.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.colArtikelnummer.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.colArtikelnummer.FieldName = "Artikelnummer"
        Me.colArtikelnummer.Name = "colArtikelnummer"
        Me.colArtikelnummer.Visible = True
        Me.colArtikelnummer.VisibleIndex = 0
        Me.colArtikelnummer.Width = 123
        '
        'colOmschrijving
        '
        Me.colOmschrijving.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.colOmschrijving.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.colOmschrijving.FieldName = "Omschrijving"
        Me.colOmschrijving.Name = "colOmschrijving"
        Me.colOmschrijving.Visible = True
        Me.colOmschrijving.VisibleIndex = 1
        Me.colOmschrijving.Width = 253
        '
        'colVoorraadTotaal
        '
        Me.colVoorraadTotaal.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.colVoorraadTotaal.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.colVoorraadTotaal.FieldName = "VoorraadTotaal"
        Me.colVoorraadTotaal.Name = "colVoorraadTotaal"
        Me.colVoorraadTotaal.Visible = True
        Me.colVoorraadTotaal.VisibleIndex = 2
        Me.colVoorraadTotaal.Width = 111
        '
        'RiCheckEditReadOnly
        '
        Me.RiCheckEditReadOnly.AllowFocused = False
        Me.RiCheckEditReadOnly.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.RiCheckEditReadOnly.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.RiCheckEditReadOnly.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.RiCheckEditReadOnly.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.RiCheckEditReadOnly.AutoHeight = False
        Me.RiCheckEditReadOnly.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.X2
        Me.RiCheckEditReadOnly.Name = "RiCheckEditReadOnly"
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.CaptionImage = CType(resources.GetObject("GroupControl2.CaptionImage"), System.Drawing.Image)
        Me.GroupControl2.ControlGroupController = Nothing
        Me.GroupControl2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 196)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(505, 367)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Artikel gegevens"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.ControlGroupController = Nothing
        Me.TableLayoutPanel2.Controls.Add(Me.lblArtikelnr, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblArtikelgroep, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl26, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl27, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl28, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblArtikelnummerLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl30, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl31, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl32, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl33, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl34, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl35, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl36, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl37, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl38, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl39, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl40, 0, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl41, 0, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl42, 0, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl43, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl44, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl45, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl46, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl47, 1, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl48, 1, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl49, 1, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl50, 1, 13)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelControl51, 1, 15)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 17
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(501, 341)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'lblArtikelnr
        '
        Me.lblArtikelnr.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblArtikelnr.ControlGroupController = Nothing
        Me.lblArtikelnr.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Artikelnummer", True))
        Me.lblArtikelnr.DefaultValue = "H 140"
        Me.lblArtikelnr.Location = New System.Drawing.Point(203, 1)
        Me.lblArtikelnr.Name = "lblArtikelnr"
        Me.lblArtikelnr.Size = New System.Drawing.Size(37, 22)
        Me.lblArtikelnr.StyleController = Me.ScResultaatTekst
        Me.lblArtikelnr.TabIndex = 0
        Me.lblArtikelnr.Text = "H 140"
        '
        'EcArtikelInfoBindingSource
        '
        Me.EcArtikelInfoBindingSource.DataSource = GetType(Prinevia.EasyCore.EcArtikelInfo)
        '
        'lblArtikelgroep
        '
        Me.lblArtikelgroep.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblArtikelgroep.ControlGroupController = Nothing
        Me.lblArtikelgroep.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Artikelgroep", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblArtikelgroep.DefaultValue = "123"
        Me.lblArtikelgroep.Location = New System.Drawing.Point(203, 25)
        Me.lblArtikelgroep.Name = "lblArtikelgroep"
        Me.lblArtikelgroep.Size = New System.Drawing.Size(24, 22)
        Me.lblArtikelgroep.StyleController = Me.ScResultaatTekst
        Me.lblArtikelgroep.TabIndex = 0
        Me.lblArtikelgroep.Text = "123"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl26.ControlGroupController = Nothing
        Me.LabelControl26.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Omschrijving", True))
        Me.LabelControl26.DefaultValue = "REMBLOKSET"
        Me.LabelControl26.Location = New System.Drawing.Point(203, 49)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(81, 22)
        Me.LabelControl26.StyleController = Me.ScResultaatTekst
        Me.LabelControl26.TabIndex = 0
        Me.LabelControl26.Text = "REMBLOKSET"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl27.ControlGroupController = Nothing
        Me.LabelControl27.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "AanvullendeOmschrijving", True))
        Me.LabelControl27.DefaultValue = "Let op! Links en rechts verschillen"
        Me.LabelControl27.Location = New System.Drawing.Point(203, 73)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(221, 22)
        Me.LabelControl27.StyleController = Me.ScResultaatTekst
        Me.LabelControl27.TabIndex = 0
        Me.LabelControl27.Text = "Let op! Links en rechts verschillen"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl28.ControlGroupController = Nothing
        Me.LabelControl28.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Kourantheidscode", True))
        Me.LabelControl28.DefaultValue = "60"
        Me.LabelControl28.Location = New System.Drawing.Point(203, 97)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(16, 22)
        Me.LabelControl28.StyleController = Me.ScResultaatTekst
        Me.LabelControl28.TabIndex = 0
        Me.LabelControl28.Text = "60"
        '
        'lblArtikelnummerLabel
        '
        Me.lblArtikelnummerLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblArtikelnummerLabel.ControlGroupController = Nothing
        Me.lblArtikelnummerLabel.DefaultValue = "Artikelnummer"
        Me.lblArtikelnummerLabel.Location = New System.Drawing.Point(3, 1)
        Me.lblArtikelnummerLabel.Name = "lblArtikelnummerLabel"
        Me.lblArtikelnummerLabel.Size = New System.Drawing.Size(84, 22)
        Me.lblArtikelnummerLabel.StyleController = Me.ScStandaardTekst
        Me.lblArtikelnummerLabel.TabIndex = 0
        Me.lblArtikelnummerLabel.Text = "Artikelnummer"
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl30.ControlGroupController = Nothing
        Me.LabelControl30.DefaultValue = "Artikelgroep"
        Me.LabelControl30.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(69, 22)
        Me.LabelControl30.StyleController = Me.ScStandaardTekst
        Me.LabelControl30.TabIndex = 0
        Me.LabelControl30.Text = "Artikelgroep"
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl31.ControlGroupController = Nothing
        Me.LabelControl31.DefaultValue = "Omschrijving"
        Me.LabelControl31.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(74, 22)
        Me.LabelControl31.StyleController = Me.ScStandaardTekst
        Me.LabelControl31.TabIndex = 0
        Me.LabelControl31.Text = "Omschrijving"
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl32.ControlGroupController = Nothing
        Me.LabelControl32.DefaultValue = "Opmerking"
        Me.LabelControl32.Location = New System.Drawing.Point(3, 73)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(62, 22)
        Me.LabelControl32.StyleController = Me.ScStandaardTekst
        Me.LabelControl32.TabIndex = 0
        Me.LabelControl32.Text = "Opmerking"
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl33.ControlGroupController = Nothing
        Me.LabelControl33.DefaultValue = "Kourantheidscode"
        Me.LabelControl33.Location = New System.Drawing.Point(3, 97)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(101, 22)
        Me.LabelControl33.StyleController = Me.ScStandaardTekst
        Me.LabelControl33.TabIndex = 0
        Me.LabelControl33.Text = "Kourantheidscode"
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl34.ControlGroupController = Nothing
        Me.LabelControl34.DefaultValue = "Lengte"
        Me.LabelControl34.Location = New System.Drawing.Point(3, 121)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(38, 22)
        Me.LabelControl34.StyleController = Me.ScStandaardTekst
        Me.LabelControl34.TabIndex = 0
        Me.LabelControl34.Text = "Lengte"
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl35.ControlGroupController = Nothing
        Me.LabelControl35.DefaultValue = "Breedte"
        Me.LabelControl35.Location = New System.Drawing.Point(3, 145)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(44, 22)
        Me.LabelControl35.StyleController = Me.ScStandaardTekst
        Me.LabelControl35.TabIndex = 0
        Me.LabelControl35.Text = "Breedte"
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl36.ControlGroupController = Nothing
        Me.LabelControl36.DefaultValue = "Hoogte"
        Me.LabelControl36.Location = New System.Drawing.Point(3, 169)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(40, 22)
        Me.LabelControl36.StyleController = Me.ScStandaardTekst
        Me.LabelControl36.TabIndex = 0
        Me.LabelControl36.Text = "Hoogte"
        '
        'LabelControl37
        '
        Me.LabelControl37.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl37.ControlGroupController = Nothing
        Me.LabelControl37.DefaultValue = "Verkoopprijs"
        Me.LabelControl37.Location = New System.Drawing.Point(3, 193)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(72, 22)
        Me.LabelControl37.StyleController = Me.ScStandaardTekst
        Me.LabelControl37.TabIndex = 0
        Me.LabelControl37.Text = "Verkoopprijs"
        '
        'LabelControl38
        '
        Me.LabelControl38.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl38.ControlGroupController = Nothing
        Me.LabelControl38.DefaultValue = "Brutoprijs"
        Me.LabelControl38.Location = New System.Drawing.Point(3, 217)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(55, 22)
        Me.LabelControl38.StyleController = Me.ScStandaardTekst
        Me.LabelControl38.TabIndex = 0
        Me.LabelControl38.Text = "Brutoprijs"
        '
        'LabelControl39
        '
        Me.LabelControl39.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl39.ControlGroupController = Nothing
        Me.LabelControl39.DefaultValue = "Kortingspercentage"
        Me.LabelControl39.Location = New System.Drawing.Point(3, 241)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(110, 22)
        Me.LabelControl39.StyleController = Me.ScStandaardTekst
        Me.LabelControl39.TabIndex = 0
        Me.LabelControl39.Text = "Kortingspercentage"
        '
        'LabelControl40
        '
        Me.LabelControl40.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl40.ControlGroupController = Nothing
        Me.LabelControl40.DefaultValue = "Kortingscode"
        Me.LabelControl40.Location = New System.Drawing.Point(3, 265)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(73, 22)
        Me.LabelControl40.StyleController = Me.ScStandaardTekst
        Me.LabelControl40.TabIndex = 0
        Me.LabelControl40.Text = "Kortingscode"
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl41.ControlGroupController = Nothing
        Me.LabelControl41.DefaultValue = "Nettoprijs"
        Me.LabelControl41.Location = New System.Drawing.Point(3, 289)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(55, 22)
        Me.LabelControl41.StyleController = Me.ScStandaardTekst
        Me.LabelControl41.TabIndex = 0
        Me.LabelControl41.Text = "Nettoprijs"
        '
        'LabelControl42
        '
        Me.LabelControl42.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl42.ControlGroupController = Nothing
        Me.LabelControl42.DefaultValue = "Voorraad"
        Me.LabelControl42.Location = New System.Drawing.Point(3, 313)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(53, 22)
        Me.LabelControl42.StyleController = Me.ScStandaardTekst
        Me.LabelControl42.TabIndex = 0
        Me.LabelControl42.Text = "Voorraad"
        '
        'LabelControl43
        '
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl43.ControlGroupController = Nothing
        Me.LabelControl43.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Lengte", True))
        Me.LabelControl43.DefaultValue = "125 mm"
        Me.LabelControl43.Location = New System.Drawing.Point(203, 121)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(50, 22)
        Me.LabelControl43.StyleController = Me.ScResultaatTekst
        Me.LabelControl43.TabIndex = 0
        Me.LabelControl43.Text = "125 mm"
        '
        'LabelControl44
        '
        Me.LabelControl44.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl44.ControlGroupController = Nothing
        Me.LabelControl44.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Breedte", True))
        Me.LabelControl44.DefaultValue = "24 mm"
        Me.LabelControl44.Location = New System.Drawing.Point(203, 145)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(42, 22)
        Me.LabelControl44.StyleController = Me.ScResultaatTekst
        Me.LabelControl44.TabIndex = 0
        Me.LabelControl44.Text = "24 mm"
        '
        'LabelControl45
        '
        Me.LabelControl45.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl45.ControlGroupController = Nothing
        Me.LabelControl45.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Hoogte", True))
        Me.LabelControl45.DefaultValue = "66 mm"
        Me.LabelControl45.Location = New System.Drawing.Point(203, 169)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(42, 22)
        Me.LabelControl45.StyleController = Me.ScResultaatTekst
        Me.LabelControl45.TabIndex = 0
        Me.LabelControl45.Text = "66 mm"
        '
        'LabelControl46
        '
        Me.LabelControl46.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl46.ControlGroupController = Nothing
        Me.LabelControl46.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Verkoopprijs", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "C2"))
        Me.LabelControl46.DefaultValue = "€ 45,00"
        Me.LabelControl46.Location = New System.Drawing.Point(203, 193)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(48, 22)
        Me.LabelControl46.StyleController = Me.ScResultaatTekst
        Me.LabelControl46.TabIndex = 0
        Me.LabelControl46.Text = "€ 45,00"
        '
        'LabelControl47
        '
        Me.LabelControl47.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl47.ControlGroupController = Nothing
        Me.LabelControl47.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "BrutoPrijs", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "C2"))
        Me.LabelControl47.DefaultValue = "€ 35,00"
        Me.LabelControl47.Location = New System.Drawing.Point(203, 217)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(48, 22)
        Me.LabelControl47.StyleController = Me.ScResultaatTekst
        Me.LabelControl47.TabIndex = 0
        Me.LabelControl47.Text = "€ 35,00"
        '
        'LabelControl48
        '
        Me.LabelControl48.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl48.ControlGroupController = Nothing
        Me.LabelControl48.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "KortingsPercentage", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N2"))
        Me.LabelControl48.DefaultValue = "20%"
        Me.LabelControl48.Location = New System.Drawing.Point(203, 241)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(30, 22)
        Me.LabelControl48.StyleController = Me.ScResultaatTekst
        Me.LabelControl48.TabIndex = 0
        Me.LabelControl48.Text = "20%"
        '
        'LabelControl49
        '
        Me.LabelControl49.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl49.ControlGroupController = Nothing
        Me.LabelControl49.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "NettoPrijs", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "C2"))
        Me.LabelControl49.DefaultValue = "€ 28,00"
        Me.LabelControl49.Location = New System.Drawing.Point(203, 289)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(48, 22)
        Me.LabelControl49.StyleController = Me.ScResultaatTekst
        Me.LabelControl49.TabIndex = 0
        Me.LabelControl49.Text = "€ 28,00"
        '
        'LabelControl50
        '
        Me.LabelControl50.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl50.ControlGroupController = Nothing
        Me.LabelControl50.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "KortingsCode", True))
        Me.LabelControl50.DefaultValue = "Korting"
        Me.LabelControl50.Location = New System.Drawing.Point(203, 265)
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl50.Size = New System.Drawing.Size(47, 22)
        Me.LabelControl50.StyleController = Me.ScResultaatTekst
        Me.LabelControl50.TabIndex = 0
        Me.LabelControl50.Text = "Korting"
        '
        'LabelControl51
        '
        Me.LabelControl51.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl51.ControlGroupController = Nothing
        Me.LabelControl51.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "VoorraadTotaal", True))
        Me.LabelControl51.DefaultValue = "26"
        Me.LabelControl51.Location = New System.Drawing.Point(203, 313)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(16, 22)
        Me.LabelControl51.StyleController = Me.ScResultaatTekst
        Me.LabelControl51.TabIndex = 0
        Me.LabelControl51.Text = "26"
        '
        'gcInvoer
        '
        Me.gcInvoer.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gcInvoer.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gcInvoer.AppearanceCaption.Options.UseFont = True
        Me.gcInvoer.CaptionImage = CType(resources.GetObject("gcInvoer.CaptionImage"), System.Drawing.Image)
        Me.gcInvoer.ControlGroupController = Nothing
        Me.gcInvoer.Controls.Add(Me.TableLayoutPanel5)
        Me.gcInvoer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcInvoer.Location = New System.Drawing.Point(0, 0)
        Me.gcInvoer.Name = "gcInvoer"
        Me.gcInvoer.Size = New System.Drawing.Size(505, 73)
        Me.gcInvoer.TabIndex = 4
        Me.gcInvoer.Text = "Invoer"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.ControlGroupController = Nothing
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl6, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl5, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnZoek, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtArtikelnr, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtAantal, 1, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 24)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(501, 47)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl6.ControlGroupController = Nothing
        Me.LabelControl6.DefaultValue = "Aantal"
        Me.LabelControl6.Location = New System.Drawing.Point(3, 25)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(36, 22)
        Me.LabelControl6.StyleController = Me.ScStandaardTekst
        Me.LabelControl6.TabIndex = 2
        Me.LabelControl6.Text = "Aantal"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl5.ControlGroupController = Nothing
        Me.LabelControl5.DefaultValue = "Artikelnummer"
        Me.LabelControl5.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(84, 22)
        Me.LabelControl5.StyleController = Me.ScStandaardTekst
        Me.LabelControl5.TabIndex = 1
        Me.LabelControl5.Text = "Artikelnummer"
        '
        'btnZoek
        '
        Me.btnZoek.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnZoek.ControlGroupController = Nothing
        Me.btnZoek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnZoek.Location = New System.Drawing.Point(453, 1)
        Me.btnZoek.Name = "btnZoek"
        Me.TableLayoutPanel5.SetRowSpan(Me.btnZoek, 2)
        Me.btnZoek.Size = New System.Drawing.Size(45, 50)
        Me.btnZoek.TabIndex = 6
        Me.btnZoek.Text = "Zoek"
        '
        'txtArtikelnr
        '
        Me.txtArtikelnr.ControlGroupController = Nothing
        Me.txtArtikelnr.DefaultValue = Nothing
        Me.txtArtikelnr.Location = New System.Drawing.Point(203, 1)
        Me.txtArtikelnr.Name = "txtArtikelnr"
        Me.txtArtikelnr.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtArtikelnr.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtArtikelnr.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtArtikelnr.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtArtikelnr.Size = New System.Drawing.Size(221, 22)
        Me.txtArtikelnr.TabIndex = 4
        '
        'txtAantal
        '
        Me.txtAantal.ControlGroupController = Nothing
        Me.txtAantal.DefaultValue = Nothing
        Me.txtAantal.Location = New System.Drawing.Point(203, 25)
        Me.txtAantal.Name = "txtAantal"
        Me.txtAantal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtAantal.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtAantal.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtAantal.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtAantal.Size = New System.Drawing.Size(221, 22)
        Me.txtAantal.TabIndex = 5
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.CaptionImage = CType(resources.GetObject("GroupControl3.CaptionImage"), System.Drawing.Image)
        Me.GroupControl3.ControlGroupController = Nothing
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(200, 100)
        Me.GroupControl3.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ControlGroupController = Nothing
        Me.TableLayoutPanel3.Controls.Add(Me.LabelControl1, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl1.ControlGroupController = Nothing
        Me.LabelControl1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Artikelnummer", True))
        Me.LabelControl1.DefaultValue = "H 140"
        Me.LabelControl1.Location = New System.Drawing.Point(103, 1)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(37, 22)
        Me.LabelControl1.StyleController = Me.ScResultaatTekst
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "H 140"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl2.ControlGroupController = Nothing
        Me.LabelControl2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Artikelgroep", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LabelControl2.DefaultValue = "123"
        Me.LabelControl2.Location = New System.Drawing.Point(246, 25)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(24, 22)
        Me.LabelControl2.StyleController = Me.ScResultaatTekst
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "123"
        '
        'GroupControl4
        '
        Me.GroupControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.CaptionImage = CType(resources.GetObject("GroupControl4.CaptionImage"), System.Drawing.Image)
        Me.GroupControl4.ControlGroupController = Nothing
        Me.GroupControl4.Location = New System.Drawing.Point(0, 85)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(200, 100)
        Me.GroupControl4.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ControlGroupController = Nothing
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl3, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl3.ControlGroupController = Nothing
        Me.LabelControl3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Artikelnummer", True))
        Me.LabelControl3.DefaultValue = "H 140"
        Me.LabelControl3.Location = New System.Drawing.Point(103, 1)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(37, 22)
        Me.LabelControl3.StyleController = Me.ScResultaatTekst
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "H 140"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl4.ControlGroupController = Nothing
        Me.LabelControl4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.EcArtikelInfoBindingSource, "Artikelgroep", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LabelControl4.DefaultValue = "123"
        Me.LabelControl4.Location = New System.Drawing.Point(103, 25)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(24, 22)
        Me.LabelControl4.StyleController = Me.ScResultaatTekst
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "123"
        '
        'FrmArtikelInfo
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(513, 608)
        Me.Name = "FrmArtikelInfo"
        Me.Text = "ArtikelInfo"
        Me.TopMost = True
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GcArtikelen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EcArtikelInfoBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GvArtikelen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RiCheckEditReadOnly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.EcArtikelInfoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcInvoer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcInvoer.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.txtArtikelnr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAantal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl2 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents EcArtikelInfoBindingSource As BindingSource
    Friend WithEvents GroupControl1 As EasyCore.WinForms.EasyControls.GroupControl
    Public WithEvents GcArtikelen As EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents GvArtikelen As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents RiCheckEditReadOnly As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TableLayoutPanel2 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents lblArtikelnr As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblArtikelgroep As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl26 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl27 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl28 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents lblArtikelnummerLabel As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl30 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl31 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl32 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl33 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl34 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl35 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl36 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl37 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl38 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl39 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl40 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl41 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl42 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl43 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl44 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl45 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl46 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl47 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl48 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl49 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl50 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl51 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents EcArtikelInfoBindingSource1 As BindingSource
    Friend WithEvents colArtikelnummer As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOmschrijving As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVoorraadTotaal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl3 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel3 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LabelControl1 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl2 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents gcInvoer As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel5 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl4 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel4 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LabelControl3 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl4 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl6 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl5 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents btnZoek As EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents txtArtikelnr As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents txtAantal As EasyCore.WinForms.EasyControls.TextEdit
End Class

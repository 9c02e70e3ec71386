Imports Prinevia.EasyCore.WinForms.EasyControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMultiAPKBar
    Inherits Prinevia.EasyCore.WinForms.UcBaseDevX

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMultiAPKBar))
        Me.APKBarItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.GridControl1 = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.LayoutView1 = New DevExpress.XtraGrid.Views.Layout.LayoutView()
        Me.colStatusText = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colStatusText = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colSteekproefText = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colSteekproefText = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colKenteken = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colKenteken = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colAuto = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colAuto = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colEigenaarNaam = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colEigenaarNaam = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colKilometerstand = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colKilometerstand = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colAPKDatum = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colAPKDatum = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colMeldDatumTijd = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colMeldDatumTijd = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colKeurmeesterNaam = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colKeurmeesterNaam = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colPasnummer = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colPasnummer = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colStatus = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colStatus = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.colSteekproef = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_colSteekproef = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewCard1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewCard()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.btnWisAlles = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.btnWisAfgemeld = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.btnUp = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.btnDown = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.btnDelete = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.btnRefresh = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APKBarItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colStatusText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colSteekproefText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colKenteken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colAuto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colEigenaarNaam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colKilometerstand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colAPKDatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colMeldDatumTijd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colKeurmeesterNaam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colPasnummer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_colSteekproef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewCard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScStandaardTekst
        '
        Me.ScStandaardTekst.Appearance.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDisabled.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDown.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDownHeader.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ScStandaardTekst.AppearanceFocused.Options.UseBackColor = True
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
        'APKBarItemBindingSource
        '
        Me.APKBarItemBindingSource.DataSource = GetType(ucMultiAPKBar.APKBarItem)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.GridControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnWisAlles, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnWisAfgemeld, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnUp, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDown, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDelete, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnRefresh, 5, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(265, 662)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GridControl1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.GridControl1, 6)
        Me.GridControl1.ControlGroupController = Nothing
        Me.GridControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridControl1.DataSource = Me.APKBarItemBindingSource
        Me.GridControl1.DefaultValue = Nothing
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(3, 3)
        Me.GridControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridControl1.MainView = Me.LayoutView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(259, 632)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.ToolTipController = Me.ToolTipController1
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.LayoutView1})
        '
        'LayoutView1
        '
        Me.LayoutView1.Appearance.FieldCaption.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.LayoutView1.Appearance.FieldCaption.Options.UseFont = True
        Me.LayoutView1.Appearance.FieldValue.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.LayoutView1.Appearance.FieldValue.Options.UseFont = True
        Me.LayoutView1.CardCaptionFormat = "{0}: {4} {5}"
        Me.LayoutView1.CardMinSize = New System.Drawing.Size(224, 20)
        Me.LayoutView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.LayoutViewColumn() {Me.colStatusText, Me.colSteekproefText, Me.colKenteken, Me.colAuto, Me.colEigenaarNaam, Me.colKilometerstand, Me.colAPKDatum, Me.colMeldDatumTijd, Me.colKeurmeesterNaam, Me.colPasnummer, Me.colStatus, Me.colSteekproef})
        Me.LayoutView1.GridControl = Me.GridControl1
        Me.LayoutView1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutViewField_colStatus, Me.layoutViewField_colSteekproef})
        Me.LayoutView1.Name = "LayoutView1"
        Me.LayoutView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutView1.OptionsBehavior.Editable = False
        Me.LayoutView1.OptionsBehavior.ReadOnly = True
        Me.LayoutView1.OptionsCustomization.AllowFilter = False
        Me.LayoutView1.OptionsCustomization.AllowSort = False
        Me.LayoutView1.OptionsCustomization.ShowSaveLoadLayoutButtons = False
        Me.LayoutView1.OptionsFilter.AllowFilterEditor = False
        Me.LayoutView1.OptionsFind.AllowFindPanel = False
        Me.LayoutView1.OptionsItemText.TextToControlDistance = 3
        Me.LayoutView1.OptionsLayout.Columns.AddNewColumns = False
        Me.LayoutView1.OptionsLayout.Columns.RemoveOldColumns = False
        Me.LayoutView1.OptionsMultiRecordMode.MultiRowScrollBarOrientation = DevExpress.XtraGrid.Views.Layout.ScrollBarOrientation.Horizontal
        Me.LayoutView1.OptionsView.AllowHotTrackFields = False
        Me.LayoutView1.OptionsView.CardArrangeRule = DevExpress.XtraGrid.Views.Layout.LayoutCardArrangeRule.AllowPartialCards
        Me.LayoutView1.OptionsView.ContentAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutView1.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.LayoutView1.OptionsView.ShowHeaderPanel = False
        Me.LayoutView1.OptionsView.ViewMode = DevExpress.XtraGrid.Views.Layout.LayoutViewMode.Column
        Me.LayoutView1.TemplateCard = Me.LayoutViewCard1
        '
        'colStatusText
        '
        Me.colStatusText.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colStatusText.AppearanceCell.Options.UseFont = True
        Me.colStatusText.Caption = "Status"
        Me.colStatusText.FieldName = "StatusText"
        Me.colStatusText.LayoutViewField = Me.layoutViewField_colStatusText
        Me.colStatusText.Name = "colStatusText"
        Me.colStatusText.OptionsColumn.ReadOnly = True
        '
        'layoutViewField_colStatusText
        '
        Me.layoutViewField_colStatusText.EditorPreferredWidth = 150
        Me.layoutViewField_colStatusText.Location = New System.Drawing.Point(0, 0)
        Me.layoutViewField_colStatusText.Name = "layoutViewField_colStatusText"
        Me.layoutViewField_colStatusText.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colStatusText.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colStatusText.TextSize = New System.Drawing.Size(78, 16)
        '
        'colSteekproefText
        '
        Me.colSteekproefText.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colSteekproefText.AppearanceCell.Options.UseFont = True
        Me.colSteekproefText.Caption = "Steekproef"
        Me.colSteekproefText.FieldName = "SteekproefText"
        Me.colSteekproefText.LayoutViewField = Me.layoutViewField_colSteekproefText
        Me.colSteekproefText.Name = "colSteekproefText"
        Me.colSteekproefText.OptionsColumn.ReadOnly = True
        '
        'layoutViewField_colSteekproefText
        '
        Me.layoutViewField_colSteekproefText.EditorPreferredWidth = 150
        Me.layoutViewField_colSteekproefText.Location = New System.Drawing.Point(0, 18)
        Me.layoutViewField_colSteekproefText.Name = "layoutViewField_colSteekproefText"
        Me.layoutViewField_colSteekproefText.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colSteekproefText.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colSteekproefText.TextSize = New System.Drawing.Size(78, 16)
        '
        'colKenteken
        '
        Me.colKenteken.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colKenteken.AppearanceCell.Options.UseFont = True
        Me.colKenteken.FieldName = "Kenteken"
        Me.colKenteken.LayoutViewField = Me.layoutViewField_colKenteken
        Me.colKenteken.Name = "colKenteken"
        '
        'layoutViewField_colKenteken
        '
        Me.layoutViewField_colKenteken.EditorPreferredWidth = 150
        Me.layoutViewField_colKenteken.Location = New System.Drawing.Point(0, 36)
        Me.layoutViewField_colKenteken.Name = "layoutViewField_colKenteken"
        Me.layoutViewField_colKenteken.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colKenteken.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colKenteken.TextSize = New System.Drawing.Size(78, 16)
        '
        'colAuto
        '
        Me.colAuto.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colAuto.AppearanceCell.Options.UseFont = True
        Me.colAuto.FieldName = "Auto"
        Me.colAuto.LayoutViewField = Me.layoutViewField_colAuto
        Me.colAuto.Name = "colAuto"
        Me.colAuto.OptionsColumn.ReadOnly = True
        '
        'layoutViewField_colAuto
        '
        Me.layoutViewField_colAuto.EditorPreferredWidth = 150
        Me.layoutViewField_colAuto.Location = New System.Drawing.Point(0, 54)
        Me.layoutViewField_colAuto.Name = "layoutViewField_colAuto"
        Me.layoutViewField_colAuto.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colAuto.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colAuto.TextSize = New System.Drawing.Size(78, 16)
        '
        'colEigenaarNaam
        '
        Me.colEigenaarNaam.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colEigenaarNaam.AppearanceCell.Options.UseFont = True
        Me.colEigenaarNaam.Caption = "Eigenaar"
        Me.colEigenaarNaam.FieldName = "EigenaarNaam"
        Me.colEigenaarNaam.LayoutViewField = Me.layoutViewField_colEigenaarNaam
        Me.colEigenaarNaam.Name = "colEigenaarNaam"
        '
        'layoutViewField_colEigenaarNaam
        '
        Me.layoutViewField_colEigenaarNaam.EditorPreferredWidth = 150
        Me.layoutViewField_colEigenaarNaam.Location = New System.Drawing.Point(0, 72)
        Me.layoutViewField_colEigenaarNaam.Name = "layoutViewField_colEigenaarNaam"
        Me.layoutViewField_colEigenaarNaam.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colEigenaarNaam.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colEigenaarNaam.TextSize = New System.Drawing.Size(78, 16)
        '
        'colKilometerstand
        '
        Me.colKilometerstand.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colKilometerstand.AppearanceCell.Options.UseFont = True
        Me.colKilometerstand.AppearanceCell.Options.UseTextOptions = True
        Me.colKilometerstand.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colKilometerstand.Caption = "Tellerstand"
        Me.colKilometerstand.FieldName = "Kilometerstand"
        Me.colKilometerstand.LayoutViewField = Me.layoutViewField_colKilometerstand
        Me.colKilometerstand.Name = "colKilometerstand"
        '
        'layoutViewField_colKilometerstand
        '
        Me.layoutViewField_colKilometerstand.EditorPreferredWidth = 150
        Me.layoutViewField_colKilometerstand.Location = New System.Drawing.Point(0, 90)
        Me.layoutViewField_colKilometerstand.Name = "layoutViewField_colKilometerstand"
        Me.layoutViewField_colKilometerstand.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colKilometerstand.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colKilometerstand.TextSize = New System.Drawing.Size(78, 16)
        '
        'colAPKDatum
        '
        Me.colAPKDatum.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colAPKDatum.AppearanceCell.Options.UseFont = True
        Me.colAPKDatum.DisplayFormat.FormatString = "dd-MM-yyyy"
        Me.colAPKDatum.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colAPKDatum.FieldName = "APKDatum"
        Me.colAPKDatum.LayoutViewField = Me.layoutViewField_colAPKDatum
        Me.colAPKDatum.Name = "colAPKDatum"
        '
        'layoutViewField_colAPKDatum
        '
        Me.layoutViewField_colAPKDatum.EditorPreferredWidth = 150
        Me.layoutViewField_colAPKDatum.Location = New System.Drawing.Point(0, 108)
        Me.layoutViewField_colAPKDatum.Name = "layoutViewField_colAPKDatum"
        Me.layoutViewField_colAPKDatum.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colAPKDatum.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colAPKDatum.TextSize = New System.Drawing.Size(78, 16)
        '
        'colMeldDatumTijd
        '
        Me.colMeldDatumTijd.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colMeldDatumTijd.AppearanceCell.Options.UseFont = True
        Me.colMeldDatumTijd.Caption = "Melddatum"
        Me.colMeldDatumTijd.DisplayFormat.FormatString = "dd-MM-yyyy - HH:mm"
        Me.colMeldDatumTijd.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colMeldDatumTijd.FieldName = "MeldDatumTijd"
        Me.colMeldDatumTijd.LayoutViewField = Me.layoutViewField_colMeldDatumTijd
        Me.colMeldDatumTijd.Name = "colMeldDatumTijd"
        '
        'layoutViewField_colMeldDatumTijd
        '
        Me.layoutViewField_colMeldDatumTijd.EditorPreferredWidth = 150
        Me.layoutViewField_colMeldDatumTijd.Location = New System.Drawing.Point(0, 126)
        Me.layoutViewField_colMeldDatumTijd.Name = "layoutViewField_colMeldDatumTijd"
        Me.layoutViewField_colMeldDatumTijd.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colMeldDatumTijd.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colMeldDatumTijd.TextSize = New System.Drawing.Size(78, 16)
        '
        'colKeurmeesterNaam
        '
        Me.colKeurmeesterNaam.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colKeurmeesterNaam.AppearanceCell.Options.UseFont = True
        Me.colKeurmeesterNaam.Caption = "Keurmeester"
        Me.colKeurmeesterNaam.FieldName = "KeurmeesterNaam"
        Me.colKeurmeesterNaam.LayoutViewField = Me.layoutViewField_colKeurmeesterNaam
        Me.colKeurmeesterNaam.Name = "colKeurmeesterNaam"
        '
        'layoutViewField_colKeurmeesterNaam
        '
        Me.layoutViewField_colKeurmeesterNaam.EditorPreferredWidth = 150
        Me.layoutViewField_colKeurmeesterNaam.Location = New System.Drawing.Point(0, 144)
        Me.layoutViewField_colKeurmeesterNaam.Name = "layoutViewField_colKeurmeesterNaam"
        Me.layoutViewField_colKeurmeesterNaam.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colKeurmeesterNaam.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colKeurmeesterNaam.TextSize = New System.Drawing.Size(78, 16)
        '
        'colPasnummer
        '
        Me.colPasnummer.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colPasnummer.AppearanceCell.Options.UseFont = True
        Me.colPasnummer.FieldName = "Pasnummer"
        Me.colPasnummer.LayoutViewField = Me.layoutViewField_colPasnummer
        Me.colPasnummer.Name = "colPasnummer"
        '
        'layoutViewField_colPasnummer
        '
        Me.layoutViewField_colPasnummer.EditorPreferredWidth = 150
        Me.layoutViewField_colPasnummer.Location = New System.Drawing.Point(0, 162)
        Me.layoutViewField_colPasnummer.Name = "layoutViewField_colPasnummer"
        Me.layoutViewField_colPasnummer.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.layoutViewField_colPasnummer.Size = New System.Drawing.Size(221, 18)
        Me.layoutViewField_colPasnummer.TextSize = New System.Drawing.Size(78, 16)
        '
        'colStatus
        '
        Me.colStatus.FieldName = "Status"
        Me.colStatus.LayoutViewField = Me.layoutViewField_colStatus
        Me.colStatus.Name = "colStatus"
        '
        'layoutViewField_colStatus
        '
        Me.layoutViewField_colStatus.EditorPreferredWidth = 156
        Me.layoutViewField_colStatus.Location = New System.Drawing.Point(0, 0)
        Me.layoutViewField_colStatus.Name = "layoutViewField_colStatus"
        Me.layoutViewField_colStatus.Size = New System.Drawing.Size(220, 180)
        Me.layoutViewField_colStatus.TextSize = New System.Drawing.Size(65, 20)
        '
        'colSteekproef
        '
        Me.colSteekproef.FieldName = "Steekproef"
        Me.colSteekproef.LayoutViewField = Me.layoutViewField_colSteekproef
        Me.colSteekproef.Name = "colSteekproef"
        '
        'layoutViewField_colSteekproef
        '
        Me.layoutViewField_colSteekproef.EditorPreferredWidth = 156
        Me.layoutViewField_colSteekproef.Location = New System.Drawing.Point(0, 0)
        Me.layoutViewField_colSteekproef.Name = "layoutViewField_colSteekproef"
        Me.layoutViewField_colSteekproef.Size = New System.Drawing.Size(220, 180)
        Me.layoutViewField_colSteekproef.TextSize = New System.Drawing.Size(65, 20)
        '
        'LayoutViewCard1
        '
        Me.LayoutViewCard1.CustomizationFormText = "TemplateCard"
        Me.LayoutViewCard1.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutViewCard1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutViewField_colStatusText, Me.layoutViewField_colSteekproefText, Me.layoutViewField_colKenteken, Me.layoutViewField_colAuto, Me.layoutViewField_colEigenaarNaam, Me.layoutViewField_colKilometerstand, Me.layoutViewField_colAPKDatum, Me.layoutViewField_colMeldDatumTijd, Me.layoutViewField_colKeurmeesterNaam, Me.layoutViewField_colPasnummer})
        Me.LayoutViewCard1.Name = "layoutViewTemplateCard"
        Me.LayoutViewCard1.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutViewCard1.Text = "TemplateCard"
        '
        'btnWisAlles
        '
        Me.btnWisAlles.Appearance.Font = New System.Drawing.Font("Tahoma", 9.25!)
        Me.btnWisAlles.Appearance.Options.UseFont = True
        Me.btnWisAlles.ControlGroupController = Nothing
        Me.btnWisAlles.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnWisAlles.Location = New System.Drawing.Point(3, 639)
        Me.btnWisAlles.Name = "btnWisAlles"
        Me.btnWisAlles.Size = New System.Drawing.Size(70, 22)
        Me.btnWisAlles.TabIndex = 2
        Me.btnWisAlles.Text = "Wis alles"
        '
        'btnWisAfgemeld
        '
        Me.btnWisAfgemeld.Appearance.Font = New System.Drawing.Font("Tahoma", 9.25!)
        Me.btnWisAfgemeld.Appearance.Options.UseFont = True
        Me.btnWisAfgemeld.ControlGroupController = Nothing
        Me.btnWisAfgemeld.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnWisAfgemeld.Location = New System.Drawing.Point(79, 639)
        Me.btnWisAfgemeld.Name = "btnWisAfgemeld"
        Me.btnWisAfgemeld.Size = New System.Drawing.Size(70, 22)
        Me.btnWisAfgemeld.TabIndex = 3
        Me.btnWisAfgemeld.Text = "Wis gemeld"
        '
        'btnUp
        '
        Me.btnUp.ControlGroupController = Nothing
        Me.btnUp.ImageOptions.Image = My.Resources.Resources.nav_up_blue
        Me.btnUp.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnUp.Location = New System.Drawing.Point(183, 639)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(22, 22)
        Me.btnUp.TabIndex = 4
        Me.btnUp.ToolTip = "Verplaats geselecteerde omhoog"
        '
        'btnDown
        '
        Me.btnDown.ControlGroupController = Nothing
        Me.btnDown.ImageOptions.Image = My.Resources.Resources.nav_down_blue
        Me.btnDown.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDown.Location = New System.Drawing.Point(211, 639)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(22, 22)
        Me.btnDown.TabIndex = 5
        Me.btnDown.ToolTip = "Verplaats geselecteerde omlaag"
        '
        'btnDelete
        '
        Me.btnDelete.ControlGroupController = Nothing
        Me.btnDelete.ImageOptions.Image = CType(resources.GetObject("btnDelete.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDelete.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDelete.Location = New System.Drawing.Point(155, 639)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(22, 22)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.ToolTip = "Wis geselecteerde"
        '
        'btnRefresh
        '
        Me.btnRefresh.ControlGroupController = Nothing
        Me.btnRefresh.ImageOptions.Image = My.Resources.Resources.nav_refresh_blue
        Me.btnRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRefresh.Location = New System.Drawing.Point(239, 639)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(22, 22)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.ToolTip = "De lijst vernieuwen"
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Interval = 15000
        '
        'ucMultiAPKBar
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DisableSetFunctionKeys = True
        Me.MinimumSize = New System.Drawing.Size(265, 0)
        Me.Name = "ucMultiAPKBar"
        Me.Size = New System.Drawing.Size(265, 662)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APKBarItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colStatusText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colSteekproefText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colKenteken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colAuto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colEigenaarNaam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colKilometerstand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colAPKDatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colMeldDatumTijd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colKeurmeesterNaam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colPasnummer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_colSteekproef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewCard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents APKBarItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GridControl1 As Prinevia.EasyCore.WinForms.EasyControls.GridControl
    Friend WithEvents LayoutView1 As DevExpress.XtraGrid.Views.Layout.LayoutView
    Friend WithEvents colStatusText As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colSteekproefText As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colKenteken As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colAuto As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colEigenaarNaam As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colKilometerstand As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colAPKDatum As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colMeldDatumTijd As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colKeurmeesterNaam As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colPasnummer As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colStatus As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents colSteekproef As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents btnWisAlles As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents btnWisAfgemeld As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents btnUp As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents btnDown As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents btnDelete As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents layoutViewField_colStatusText As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colSteekproefText As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colKenteken As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colAuto As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colEigenaarNaam As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colKilometerstand As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colAPKDatum As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colMeldDatumTijd As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colKeurmeesterNaam As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colPasnummer As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colStatus As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_colSteekproef As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewCard1 As DevExpress.XtraGrid.Views.Layout.LayoutViewCard
    Friend WithEvents TableLayoutPanel1 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents btnRefresh As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
End Class

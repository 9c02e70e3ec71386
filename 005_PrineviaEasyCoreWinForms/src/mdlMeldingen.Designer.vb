<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class mdlMeldingen
    Inherits UcBaseFunctionkeysDevX

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdlMeldingen))
        Me.gcMeldingen = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.gvMeldingen = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colIcon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ricbSoort = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollectionSoort = New Prinevia.EasyCore.WinForms.EasyControls.ImageCollection()
        Me.colTijd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTitel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOmschrijving = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rimeOmschrijving = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMeldingen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMeldingen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ricbSoort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionSoort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rimeOmschrijving, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PcTop.Controls.Add(Me.gcMeldingen)
        Me.PcTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PcTop.Padding = New System.Windows.Forms.Padding(0)
        Me.PcTop.Size = New System.Drawing.Size(1238, 566)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Appearance.Options.UseFont = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 566)
        Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(0)
        Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(1238, 36)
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
        'gcMeldingen
        '
        Me.gcMeldingen.ControlGroupController = Nothing
        Me.gcMeldingen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.gcMeldingen.DefaultValue = Nothing
        Me.gcMeldingen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMeldingen.Location = New System.Drawing.Point(0, 0)
        Me.gcMeldingen.MainView = Me.gvMeldingen
        Me.gcMeldingen.Name = "gcMeldingen"
        Me.gcMeldingen.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ricbSoort, Me.rimeOmschrijving})
        Me.gcMeldingen.Size = New System.Drawing.Size(1238, 566)
        Me.gcMeldingen.TabIndex = 0
        Me.gcMeldingen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMeldingen})
        '
        'gvMeldingen
        '
        Me.gvMeldingen.Appearance.ColumnFilterButton.Options.UseTextOptions = True
        Me.gvMeldingen.Appearance.ColumnFilterButton.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.gvMeldingen.Appearance.EvenRow.BackColor = System.Drawing.Color.AliceBlue
        Me.gvMeldingen.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvMeldingen.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvMeldingen.Appearance.Row.Options.UseFont = True
        Me.gvMeldingen.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIcon, Me.colTijd, Me.colTitel, Me.colOmschrijving})
        Me.gvMeldingen.GridControl = Me.gcMeldingen
        Me.gvMeldingen.Name = "gvMeldingen"
        Me.gvMeldingen.OptionsBehavior.Editable = False
        Me.gvMeldingen.OptionsCustomization.AllowColumnMoving = False
        Me.gvMeldingen.OptionsCustomization.AllowFilter = False
        Me.gvMeldingen.OptionsCustomization.AllowGroup = False
        Me.gvMeldingen.OptionsDetail.EnableMasterViewMode = False
        Me.gvMeldingen.OptionsDetail.ShowDetailTabs = False
        Me.gvMeldingen.OptionsFilter.AllowMRUFilterList = False
        Me.gvMeldingen.OptionsMenu.EnableColumnMenu = False
        Me.gvMeldingen.OptionsMenu.EnableFooterMenu = False
        Me.gvMeldingen.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvMeldingen.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvMeldingen.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvMeldingen.OptionsSelection.UseIndicatorForSelection = False
        Me.gvMeldingen.OptionsView.EnableAppearanceEvenRow = True
        Me.gvMeldingen.OptionsView.RowAutoHeight = True
        Me.gvMeldingen.OptionsView.ShowGroupPanel = False
        Me.gvMeldingen.OptionsView.ShowIndicator = False
        Me.gvMeldingen.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvMeldingen.RowHeight = 20
        '
        'colIcon
        '
        Me.colIcon.AppearanceCell.Options.UseTextOptions = True
        Me.colIcon.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.colIcon.Caption = " "
        Me.colIcon.ColumnEdit = Me.ricbSoort
        Me.colIcon.FieldName = "Soort"
        Me.colIcon.MaxWidth = 32
        Me.colIcon.MinWidth = 32
        Me.colIcon.Name = "colIcon"
        Me.colIcon.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowOnlyInEditor
        Me.colIcon.ToolTip = "Melding soort"
        Me.colIcon.Visible = True
        Me.colIcon.VisibleIndex = 0
        Me.colIcon.Width = 32
        '
        'ricbSoort
        '
        Me.ricbSoort.AllowFocused = False
        Me.ricbSoort.Appearance.Options.UseTextOptions = True
        Me.ricbSoort.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.ricbSoort.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.ricbSoort.CycleOnDblClick = False
        Me.ricbSoort.HotTrackItems = False
        Me.ricbSoort.Name = "ricbSoort"
        Me.ricbSoort.ReadOnly = True
        Me.ricbSoort.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.ricbSoort.ShowToolTipForTrimmedText = DevExpress.Utils.DefaultBoolean.[False]
        Me.ricbSoort.SmallImages = Me.ImageCollectionSoort
        '
        'ImageCollectionSoort
        '
        Me.ImageCollectionSoort.ImageStream = CType(resources.GetObject("ImageCollectionSoort.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'colTijd
        '
        Me.colTijd.AppearanceCell.Options.UseFont = True
        Me.colTijd.AppearanceCell.Options.UseTextOptions = True
        Me.colTijd.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.colTijd.Caption = "Tijd"
        Me.colTijd.DisplayFormat.FormatString = "dd-MM HH:mm"
        Me.colTijd.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colTijd.FieldName = "Tijdstip"
        Me.colTijd.MaxWidth = 100
        Me.colTijd.MinWidth = 100
        Me.colTijd.Name = "colTijd"
        Me.colTijd.Visible = True
        Me.colTijd.VisibleIndex = 1
        Me.colTijd.Width = 100
        '
        'colTitel
        '
        Me.colTitel.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.colTitel.AppearanceCell.Options.UseFont = True
        Me.colTitel.AppearanceCell.Options.UseTextOptions = True
        Me.colTitel.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.colTitel.Caption = "Melding"
        Me.colTitel.FieldName = "Titel"
        Me.colTitel.Name = "colTitel"
        Me.colTitel.Visible = True
        Me.colTitel.VisibleIndex = 2
        Me.colTitel.Width = 300
        '
        'colOmschrijving
        '
        Me.colOmschrijving.AppearanceCell.Options.UseFont = True
        Me.colOmschrijving.AppearanceCell.Options.UseTextOptions = True
        Me.colOmschrijving.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.colOmschrijving.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colOmschrijving.Caption = "Omschrijving"
        Me.colOmschrijving.ColumnEdit = Me.rimeOmschrijving
        Me.colOmschrijving.FieldName = "Omschrijving"
        Me.colOmschrijving.Name = "colOmschrijving"
        Me.colOmschrijving.Visible = True
        Me.colOmschrijving.VisibleIndex = 3
        Me.colOmschrijving.Width = 583
        '
        'rimeOmschrijving
        '
        Me.rimeOmschrijving.Name = "rimeOmschrijving"
        '
        'mdlMeldingen
        '
        Me.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.Caption = "Helpdesk Melding Overzicht"
        Me.CaptionImage = Global.Prinevia.EasyCore.WinForms.My.Resources.Resources.Logo_16x16
        Me.CaptionImageLarge = Global.Prinevia.EasyCore.WinForms.My.Resources.Resources.sign_warning_32x32
        Me.Name = "mdlMeldingen"
        Me.Size = New System.Drawing.Size(1238, 602)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMeldingen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMeldingen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricbSoort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionSoort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rimeOmschrijving, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gcMeldingen As WinForms.EasyControls.GridControl
    Friend WithEvents gvMeldingen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colIcon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTijd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTitel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOmschrijving As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ricbSoort As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ImageCollectionSoort As WinForms.EasyControls.ImageCollection
    Friend WithEvents rimeOmschrijving As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
End Class

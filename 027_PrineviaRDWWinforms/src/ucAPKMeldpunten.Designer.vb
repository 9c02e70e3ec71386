<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAPKMeldpunten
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.gcAPKTCP = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.gvAPKTCP = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAantal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riteAantal = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colMeldpunt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ripceMeldpunt = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.colOpmerking = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riteOpmerking = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colIsGoed = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ripeIcoon = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.colVerwijderen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribeVerwijderen = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rilueMeldpunt = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.riceGerepareerd = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ToolTipController1 = New Prinevia.EasyCore.WinForms.EasyControls.ToolTipController()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAPKTCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAPKTCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riteAantal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripceMeldpunt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riteOpmerking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripeIcoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribeVerwijderen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rilueMeldpunt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riceGerepareerd, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'gcAPKTCP
        '
        Me.gcAPKTCP.ControlGroupController = Nothing
        Me.gcAPKTCP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.gcAPKTCP.DefaultValue = Nothing
        Me.gcAPKTCP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAPKTCP.EmbeddedNavigator.Appearance.Options.UseFont = True
        Me.gcAPKTCP.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcAPKTCP.Location = New System.Drawing.Point(0, 0)
        Me.gcAPKTCP.MainView = Me.gvAPKTCP
        Me.gcAPKTCP.Margin = New System.Windows.Forms.Padding(0)
        Me.gcAPKTCP.Name = "gcAPKTCP"
        Me.gcAPKTCP.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riteAantal, Me.rilueMeldpunt, Me.riteOpmerking, Me.ribeVerwijderen, Me.ripceMeldpunt, Me.riceGerepareerd, Me.ripeIcoon})
        Me.gcAPKTCP.Size = New System.Drawing.Size(868, 567)
        Me.gcAPKTCP.TabIndex = 8
        Me.gcAPKTCP.ToolTipController = Me.ToolTipController1
        Me.gcAPKTCP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAPKTCP})
        '
        'gvAPKTCP
        '
        Me.gvAPKTCP.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.gvAPKTCP.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gvAPKTCP.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAPKTCP.Appearance.Empty.Options.UseBackColor = True
        Me.gvAPKTCP.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAPKTCP.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvAPKTCP.Appearance.FocusedCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvAPKTCP.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvAPKTCP.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvAPKTCP.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAantal, Me.colMeldpunt, Me.colOpmerking, Me.colIsGoed, Me.colVerwijderen})
        Me.gvAPKTCP.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvAPKTCP.GridControl = Me.gcAPKTCP
        Me.gvAPKTCP.Name = "gvAPKTCP"
        Me.gvAPKTCP.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvAPKTCP.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAPKTCP.OptionsCustomization.AllowFilter = False
        Me.gvAPKTCP.OptionsCustomization.AllowGroup = False
        Me.gvAPKTCP.OptionsFilter.AllowColumnMRUFilterList = False
        Me.gvAPKTCP.OptionsMenu.EnableColumnMenu = False
        Me.gvAPKTCP.OptionsMenu.EnableFooterMenu = False
        Me.gvAPKTCP.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvAPKTCP.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvAPKTCP.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvAPKTCP.OptionsView.EnableAppearanceEvenRow = True
        Me.gvAPKTCP.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvAPKTCP.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvAPKTCP.OptionsView.ShowGroupPanel = False
        Me.gvAPKTCP.OptionsView.ShowIndicator = False
        '
        'colAantal
        '
        Me.colAantal.Caption = "Aantal"
        Me.colAantal.ColumnEdit = Me.riteAantal
        Me.colAantal.FieldName = "GebrekAantal"
        Me.colAantal.MaxWidth = 45
        Me.colAantal.MinWidth = 45
        Me.colAantal.Name = "colAantal"
        Me.colAantal.Visible = True
        Me.colAantal.VisibleIndex = 0
        Me.colAantal.Width = 45
        '
        'riteAantal
        '
        Me.riteAantal.AutoHeight = False
        Me.riteAantal.Mask.EditMask = "\d+"
        Me.riteAantal.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.riteAantal.Mask.ShowPlaceHolders = False
        Me.riteAantal.MaxLength = 2
        Me.riteAantal.Name = "riteAantal"
        '
        'colMeldpunt
        '
        Me.colMeldpunt.Caption = "Advies/controle/reparatiepunt"
        Me.colMeldpunt.ColumnEdit = Me.ripceMeldpunt
        Me.colMeldpunt.FieldName = "GebrekIdentificatie"
        Me.colMeldpunt.MinWidth = 199
        Me.colMeldpunt.Name = "colMeldpunt"
        Me.colMeldpunt.Visible = True
        Me.colMeldpunt.VisibleIndex = 1
        Me.colMeldpunt.Width = 383
        '
        'ripceMeldpunt
        '
        Me.ripceMeldpunt.AutoHeight = False
        Me.ripceMeldpunt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ripceMeldpunt.Name = "ripceMeldpunt"
        Me.ripceMeldpunt.NullValuePrompt = "Tik om te zoeken..."
        Me.ripceMeldpunt.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.ripceMeldpunt.SuppressMouseEventOnOuterMouseClick = True
        Me.ripceMeldpunt.ValidateOnEnterKey = True
        '
        'colOpmerking
        '
        Me.colOpmerking.Caption = "Toelichting"
        Me.colOpmerking.ColumnEdit = Me.riteOpmerking
        Me.colOpmerking.FieldName = "GebrekToelichting"
        Me.colOpmerking.MinWidth = 199
        Me.colOpmerking.Name = "colOpmerking"
        Me.colOpmerking.Visible = True
        Me.colOpmerking.VisibleIndex = 2
        Me.colOpmerking.Width = 360
        '
        'riteOpmerking
        '
        Me.riteOpmerking.AutoHeight = False
        Me.riteOpmerking.MaxLength = 30
        Me.riteOpmerking.Name = "riteOpmerking"
        '
        'colIsGoed
        '
        Me.colIsGoed.AppearanceHeader.Options.UseTextOptions = True
        Me.colIsGoed.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colIsGoed.Caption = "Actie"
        Me.colIsGoed.ColumnEdit = Me.ripeIcoon
        Me.colIsGoed.FieldName = "colIsGoed"
        Me.colIsGoed.MaxWidth = 45
        Me.colIsGoed.MinWidth = 45
        Me.colIsGoed.Name = "colIsGoed"
        Me.colIsGoed.UnboundType = DevExpress.Data.UnboundColumnType.[Object]
        Me.colIsGoed.Visible = True
        Me.colIsGoed.VisibleIndex = 3
        Me.colIsGoed.Width = 45
        '
        'ripeIcoon
        '
        Me.ripeIcoon.Name = "ripeIcoon"
        Me.ripeIcoon.NullText = " "
        Me.ripeIcoon.ReadOnly = True
        Me.ripeIcoon.ShowMenu = False
        Me.ripeIcoon.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        '
        'colVerwijderen
        '
        Me.colVerwijderen.Caption = " "
        Me.colVerwijderen.ColumnEdit = Me.ribeVerwijderen
        Me.colVerwijderen.MaxWidth = 24
        Me.colVerwijderen.MinWidth = 24
        Me.colVerwijderen.Name = "colVerwijderen"
        Me.colVerwijderen.OptionsColumn.AllowFocus = False
        Me.colVerwijderen.Visible = True
        Me.colVerwijderen.VisibleIndex = 4
        Me.colVerwijderen.Width = 24
        '
        'ribeVerwijderen
        '
        Me.ribeVerwijderen.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources._error
        Me.ribeVerwijderen.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ribeVerwijderen.Name = "ribeVerwijderen"
        Me.ribeVerwijderen.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'rilueMeldpunt
        '
        Me.rilueMeldpunt.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.rilueMeldpunt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rilueMeldpunt.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Delete)
        Me.rilueMeldpunt.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("apkr_Kode", "Code", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("apkr_Omschrijving", "Omschrijving", 250, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("apkr_ActieCode", "Actie", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.rilueMeldpunt.DisplayMember = "DisplayValue"
        Me.rilueMeldpunt.DropDownRows = 12
        Me.rilueMeldpunt.Name = "rilueMeldpunt"
        Me.rilueMeldpunt.NullText = "Kies het gewenste punt..."
        Me.rilueMeldpunt.PopupWidth = 700
        Me.rilueMeldpunt.ValidateOnEnterKey = True
        Me.rilueMeldpunt.ValueMember = "apkr_Kode"
        '
        'riceGerepareerd
        '
        Me.riceGerepareerd.AutoHeight = False
        Me.riceGerepareerd.Caption = "Check"
        Me.riceGerepareerd.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style15
        Me.riceGerepareerd.ImageOptions.ImageChecked = My.Resources.Resources.ok
        Me.riceGerepareerd.ImageOptions.ImageUnchecked = My.Resources.Resources.empty
        Me.riceGerepareerd.Name = "riceGerepareerd"
        '
        'ucAPKMeldpunten
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Controls.Add(Me.gcAPKTCP)
        Me.Name = "ucAPKMeldpunten"
        Me.Size = New System.Drawing.Size(868, 567)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAPKTCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAPKTCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riteAantal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripceMeldpunt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riteOpmerking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripeIcoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribeVerwijderen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rilueMeldpunt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceGerepareerd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents gcAPKTCP As Prinevia.EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents gvAPKTCP As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAantal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMeldpunt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOpmerking As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riteAantal As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents rilueMeldpunt As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents riteOpmerking As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ribeVerwijderen As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colVerwijderen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ripceMeldpunt As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents colIsGoed As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riceGerepareerd As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ripeIcoon As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents ToolTipController1 As Prinevia.EasyCore.WinForms.EasyControls.ToolTipController
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAPKGebrekenKeuze
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.tlGebreken = New Prinevia.EasyCore.WinForms.TreeList()
        Me.colOmschrijving = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colArtikelnummer = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colGebrekInfo = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ApkGebrekTreeNodeBindingSource = New System.Windows.Forms.BindingSource()
        CType(Me.tlGebreken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ApkGebrekTreeNodeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlGebreken
        '
        Me.tlGebreken.Appearance.EvenRow.BackColor = System.Drawing.Color.AliceBlue
        Me.tlGebreken.Appearance.EvenRow.Options.UseBackColor = True
        Me.tlGebreken.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colOmschrijving, Me.colArtikelnummer, Me.colGebrekInfo})
        Me.tlGebreken.DataSource = Me.ApkGebrekTreeNodeBindingSource
        Me.tlGebreken.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlGebreken.KeyFieldName = "NodeId"
        Me.tlGebreken.Location = New System.Drawing.Point(0, 0)
        Me.tlGebreken.Margin = New System.Windows.Forms.Padding(0)
        Me.tlGebreken.Name = "tlGebreken"
        Me.tlGebreken.OptionsBehavior.AllowCopyToClipboard = False
        Me.tlGebreken.OptionsBehavior.AllowQuickHideColumns = False
        Me.tlGebreken.OptionsBehavior.Editable = False
        Me.tlGebreken.OptionsBehavior.ExpandNodeOnDrag = False
        Me.tlGebreken.OptionsBehavior.ExpandNodesOnIncrementalSearch = True
        Me.tlGebreken.OptionsBehavior.ResizeNodes = False
        Me.tlGebreken.OptionsFilter.AllowColumnMRUFilterList = False
        Me.tlGebreken.OptionsFilter.AllowFilterEditor = False
        Me.tlGebreken.OptionsFilter.AllowMRUFilterList = False
        Me.tlGebreken.OptionsFilter.FilterMode = DevExpress.XtraTreeList.FilterMode.Extended
        Me.tlGebreken.OptionsLayout.AddNewColumns = False
        Me.tlGebreken.OptionsMenu.EnableColumnMenu = False
        Me.tlGebreken.OptionsMenu.EnableFooterMenu = False
        Me.tlGebreken.OptionsMenu.ShowAutoFilterRowItem = False
        Me.tlGebreken.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlGebreken.OptionsView.EnableAppearanceEvenRow = True
        Me.tlGebreken.OptionsView.ShowFocusedFrame = False
        Me.tlGebreken.OptionsView.ShowHorzLines = False
        Me.tlGebreken.OptionsView.ShowIndicator = False
        Me.tlGebreken.OptionsView.ShowVertLines = False
        Me.tlGebreken.ParentFieldName = "ParentNodeId"
        Me.tlGebreken.RootValue = "ROOT"
        Me.tlGebreken.ShowButtonMode = DevExpress.XtraTreeList.ShowButtonModeEnum.ShowOnlyInEditor
        Me.tlGebreken.Size = New System.Drawing.Size(557, 320)
        Me.tlGebreken.TabIndex = 18
        '
        'colOmschrijving
        '
        Me.colOmschrijving.FieldName = "Omschrijving"
        Me.colOmschrijving.MinWidth = 300
        Me.colOmschrijving.Name = "colOmschrijving"
        Me.colOmschrijving.OptionsColumn.AllowEdit = False
        Me.colOmschrijving.OptionsColumn.AllowSort = False
        Me.colOmschrijving.Visible = True
        Me.colOmschrijving.VisibleIndex = 0
        Me.colOmschrijving.Width = 300
        '
        'colArtikelnummer
        '
        Me.colArtikelnummer.FieldName = "Artikelnummer"
        Me.colArtikelnummer.Name = "colArtikelnummer"
        Me.colArtikelnummer.OptionsColumn.AllowEdit = False
        Me.colArtikelnummer.OptionsColumn.AllowSort = False
        Me.colArtikelnummer.Visible = True
        Me.colArtikelnummer.VisibleIndex = 1
        Me.colArtikelnummer.Width = 20
        '
        'colGebrekInfo
        '
        Me.colGebrekInfo.FieldName = "GebrekInfo"
        Me.colGebrekInfo.Name = "colGebrekInfo"
        '
        'ApkGebrekTreeNodeBindingSource
        '
        Me.ApkGebrekTreeNodeBindingSource.DataSource = GetType(Global.Prinevia.RDW.ApkGebrekTreeNode)
        '
        'ucAPKGebrekenKeuze
        '
        Me.Controls.Add(Me.tlGebreken)
        Me.DoubleBuffered = True
        Me.Name = "ucAPKGebrekenKeuze"
        Me.Size = New System.Drawing.Size(557, 320)
        CType(Me.tlGebreken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ApkGebrekTreeNodeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlGebreken As EasyCore.WinForms.TreeList
    Friend WithEvents colOmschrijving As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colArtikelnummer As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colGebrekInfo As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ApkGebrekTreeNodeBindingSource As System.Windows.Forms.BindingSource

End Class

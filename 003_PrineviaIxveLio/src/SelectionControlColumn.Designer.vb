<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectionControlColumn
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectionControlColumn))
        Me.groupMain = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.gcItems = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.gvItems = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colOmschrijving = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.groupMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupMain.SuspendLayout()
        CType(Me.gcItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupMain
        '
        Me.groupMain.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.groupMain.AppearanceCaption.Options.UseFont = True
        Me.groupMain.CaptionImage = CType(resources.GetObject("groupMain.CaptionImage"), System.Drawing.Image)
        Me.groupMain.ControlGroupController = Nothing
        Me.groupMain.Controls.Add(Me.gcItems)
        Me.groupMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupMain.Location = New System.Drawing.Point(0, 0)
        Me.groupMain.Name = "groupMain"
        Me.groupMain.Size = New System.Drawing.Size(220, 666)
        Me.groupMain.TabIndex = 0
        Me.groupMain.Text = "<Hoofdgroep>"
        '
        'gcItems
        '
        Me.gcItems.ControlGroupController = Nothing
        Me.gcItems.DefaultValue = Nothing
        Me.gcItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcItems.Location = New System.Drawing.Point(2, 21)
        Me.gcItems.MainView = Me.gvItems
        Me.gcItems.Name = "gcItems"
        Me.gcItems.Size = New System.Drawing.Size(216, 643)
        Me.gcItems.TabIndex = 0
        Me.gcItems.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvItems})
        '
        'gvItems
        '
        Me.gvItems.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvItems.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvItems.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvItems.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvItems.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.gvItems.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvItems.Appearance.FocusedRow.Options.UseFont = True
        Me.gvItems.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvItems.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvItems.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvItems.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.Black
        Me.gvItems.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvItems.Appearance.HideSelectionRow.Options.UseFont = True
        Me.gvItems.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvItems.Appearance.HorzLine.BackColor = System.Drawing.Color.Gainsboro
        Me.gvItems.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvItems.Appearance.VertLine.BackColor = System.Drawing.Color.Gainsboro
        Me.gvItems.Appearance.VertLine.Options.UseBackColor = True
        Me.gvItems.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colOmschrijving})
        Me.gvItems.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvItems.GridControl = Me.gcItems
        Me.gvItems.Name = "gvItems"
        Me.gvItems.OptionsBehavior.Editable = False
        Me.gvItems.OptionsCustomization.AllowFilter = False
        Me.gvItems.OptionsCustomization.AllowGroup = False
        Me.gvItems.OptionsMenu.EnableColumnMenu = False
        Me.gvItems.OptionsMenu.EnableFooterMenu = False
        Me.gvItems.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvItems.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvItems.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvItems.OptionsView.EnableAppearanceEvenRow = True
        Me.gvItems.OptionsView.ShowColumnHeaders = False
        Me.gvItems.OptionsView.ShowGroupPanel = False
        Me.gvItems.OptionsView.ShowIndicator = False
        '
        'colOmschrijving
        '
        Me.colOmschrijving.Caption = "Omschrijving"
        Me.colOmschrijving.FieldName = "Omschrijving"
        Me.colOmschrijving.Name = "colOmschrijving"
        Me.colOmschrijving.Visible = True
        Me.colOmschrijving.VisibleIndex = 0
        '
        'SelectionControlColumn
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.Controls.Add(Me.groupMain)
        Me.Name = "SelectionControlColumn"
        Me.Size = New System.Drawing.Size(220, 666)
        CType(Me.groupMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupMain.ResumeLayout(False)
        CType(Me.gcItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents groupMain As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents gcItems As EasyCore.WinForms.EasyControls.GridControl
    Friend WithEvents gvItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colOmschrijving As DevExpress.XtraGrid.Columns.GridColumn

End Class

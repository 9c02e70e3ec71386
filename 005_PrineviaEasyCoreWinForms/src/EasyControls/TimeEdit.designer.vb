Imports System.ComponentModel

Namespace EasyControls
<ToolboxItem(True), ToolboxBitmap(GetType(DevExpress.XtraEditors.TimeEdit))>
Partial Class TimeEdit

    Friend WithEvents fPropertiesTimeEdit As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents LayoutControlTimeEdit As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroupTimeEdit As DevExpress.XtraLayout.LayoutControlGroup

    Private Sub InitializeComponent()
        Me.fPropertiesTimeEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        Me.LayoutControlTimeEdit = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroupTimeEdit = New DevExpress.XtraLayout.LayoutControlGroup()
        CType(Me.fPropertiesTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fPropertiesTimeEdit
        '
        Me.fPropertiesTimeEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.fPropertiesTimeEdit.Name = "fProperties"
        '
        'LayoutControlTimeEdit
        '
        Me.LayoutControlTimeEdit.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlTimeEdit.Name = "LayoutControl1"
        Me.LayoutControlTimeEdit.Root = Me.LayoutControlGroupTimeEdit
        Me.LayoutControlTimeEdit.Size = New System.Drawing.Size(180, 120)
        Me.LayoutControlTimeEdit.TabIndex = 0
        Me.LayoutControlTimeEdit.Text = "LayoutControl1"
        '
        'LayoutControlGroupTimeEdit
        '
        Me.LayoutControlGroupTimeEdit.CustomizationFormText = "LayoutControlGroupTimeEdit"
        Me.LayoutControlGroupTimeEdit.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroupTimeEdit.GroupBordersVisible = False
        Me.LayoutControlGroupTimeEdit.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroupTimeEdit.Name = "LayoutControlGroup1"
        Me.LayoutControlGroupTimeEdit.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroupTimeEdit.Size = New System.Drawing.Size(180, 120)
        Me.LayoutControlGroupTimeEdit.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroupTimeEdit.Text = "LayoutControlGroup1"
        Me.LayoutControlGroupTimeEdit.TextVisible = False
        CType(Me.fPropertiesTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

Namespace EasyControls
  Partial Class DateEdit

    Private Sub InitializeComponent()
      Me.fProperties = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
      Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
      Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
      CType(Me.fProperties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.fProperties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'fProperties
      '
      Me.fProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.fProperties.Name = "fProperties"
      Me.fProperties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
      '
      'LayoutControl1
      '
      Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
      Me.LayoutControl1.Name = "LayoutControl1"
      Me.LayoutControl1.Root = Me.LayoutControlGroup1
      Me.LayoutControl1.Size = New System.Drawing.Size(180, 120)
      Me.LayoutControl1.TabIndex = 0
      Me.LayoutControl1.Text = "LayoutControl1"
      '
      'LayoutControlGroup1
      '
      Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
      Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
      Me.LayoutControlGroup1.GroupBordersVisible = False
      Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
      Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
      Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
      Me.LayoutControlGroup1.Size = New System.Drawing.Size(180, 120)
      Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
      Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
      Me.LayoutControlGroup1.TextVisible = False
      '
      'DateEdit
      '
      CType(Me.fProperties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.fProperties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fProperties As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup

  End Class
End Namespace

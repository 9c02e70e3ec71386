Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<ToolboxItem(True)>
<ToolboxBitmap(GetType(DevExpress.XtraEditors.ButtonEdit))>
Partial Class SelectieControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        TableLayoutPanel1 = New EasyControls.TableLayoutPanel()
        lstSelectieL = New EasyControls.ListBoxControl()
        lstSelectieR = New EasyControls.ListBoxControl()
        btnAdd = New EasyControls.SimpleButton()
        btnRemove = New EasyControls.SimpleButton()
        TableLayoutPanel1.SuspendLayout()
        CType(lstSelectieL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(lstSelectieR, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.ColumnCount = 3
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 50F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.ControlGroupController = Nothing
        TableLayoutPanel1.Controls.Add(lstSelectieL, 0, 0)
        TableLayoutPanel1.Controls.Add(lstSelectieR, 2, 0)
        TableLayoutPanel1.Controls.Add(btnAdd, 1, 1)
        TableLayoutPanel1.Controls.Add(btnRemove, 1, 2)
        TableLayoutPanel1.Dock = DockStyle.Fill
        TableLayoutPanel1.Location = New Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 4
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.Size = New Size(671, 186)
        TableLayoutPanel1.TabIndex = 1
        ' 
        ' lstSelectieL
        ' 
        lstSelectieL.ControlGroupController = Nothing
        lstSelectieL.Dock = DockStyle.Fill
        lstSelectieL.Location = New Point(3, 3)
        lstSelectieL.Name = "lstSelectieL"
        TableLayoutPanel1.SetRowSpan(lstSelectieL, 4)
        lstSelectieL.Size = New Size(304, 180)
        lstSelectieL.SortOrder = SortOrder.Ascending
        lstSelectieL.TabIndex = 0
        ' 
        ' lstSelectieR
        ' 
        lstSelectieR.ControlGroupController = Nothing
        lstSelectieR.Dock = DockStyle.Fill
        lstSelectieR.Location = New Point(363, 3)
        lstSelectieR.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        lstSelectieR.Name = "lstSelectieR"
        TableLayoutPanel1.SetRowSpan(lstSelectieR, 4)
        lstSelectieR.Size = New Size(305, 180)
        lstSelectieR.TabIndex = 1
        ' 
        ' btnAdd
        ' 
        btnAdd.AllowFocus = False
        btnAdd.Anchor = AnchorStyles.None
        btnAdd.Appearance.BackColor = Color.Transparent
        btnAdd.Appearance.BorderColor = Color.Transparent
        btnAdd.Appearance.Options.UseBackColor = True
        btnAdd.Appearance.Options.UseBorderColor = True
        btnAdd.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        btnAdd.ControlGroupController = Nothing
        btnAdd.Image = My.Resources.Resources.navigate_right2_32x32
        btnAdd.Location = New Point(315, 51)
        btnAdd.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        btnAdd.LookAndFeel.UseDefaultLookAndFeel = False
        btnAdd.Margin = New Padding(3, 1, 3, 2)
        btnAdd.Name = "btnAdd"
        btnAdd.Size = New Size(40, 40)
        btnAdd.TabIndex = 2
        ' 
        ' btnRemove
        ' 
        btnRemove.AllowFocus = False
        btnRemove.Anchor = AnchorStyles.None
        btnRemove.Appearance.BackColor = Color.Transparent
        btnRemove.Appearance.BorderColor = Color.Transparent
        btnRemove.Appearance.Options.UseBackColor = True
        btnRemove.Appearance.Options.UseBorderColor = True
        btnRemove.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        btnRemove.ControlGroupController = Nothing
        btnRemove.Image = My.Resources.Resources.navigate_left2_32x32
        btnRemove.Location = New Point(315, 95)
        btnRemove.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        btnRemove.LookAndFeel.UseDefaultLookAndFeel = False
        btnRemove.Margin = New Padding(3, 2, 3, 1)
        btnRemove.Name = "btnRemove"
        btnRemove.Size = New Size(40, 40)
        btnRemove.TabIndex = 3
        ' 
        ' SelectieControl
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(TableLayoutPanel1)
        Name = "SelectieControl"
        Size = New Size(671, 186)
        TableLayoutPanel1.ResumeLayout(False)
        CType(lstSelectieL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(lstSelectieR, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents TableLayoutPanel1 As EasyControls.TableLayoutPanel
    Friend WithEvents lstSelectieL As EasyControls.ListBoxControl
    Friend WithEvents lstSelectieR As EasyControls.ListBoxControl
    Friend WithEvents btnAdd As EasyControls.SimpleButton
    Friend WithEvents btnRemove As EasyControls.SimpleButton


End Class

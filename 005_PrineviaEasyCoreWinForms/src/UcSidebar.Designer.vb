<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcSidebar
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PcIcons = New DevExpress.XtraEditors.PanelControl()
        Me.NavBarControl = New Prinevia.EasyCore.WinForms.EasyControls.NavBarControl()
        Me.NbgInfo = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem1 = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarItem2 = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarItem3 = New DevExpress.XtraNavBar.NavBarItem()
        Me.NbgSysteem = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem4 = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarItem6 = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarItem5 = New DevExpress.XtraNavBar.NavBarItem()
        CType(Me.PcIcons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcIcons.SuspendLayout()
        CType(Me.NavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcIcons
        '
        Me.PcIcons.Controls.Add(Me.NavBarControl)
        Me.PcIcons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PcIcons.Location = New System.Drawing.Point(2, 2)
        Me.PcIcons.Margin = New System.Windows.Forms.Padding(0)
        Me.PcIcons.Name = "PcIcons"
        Me.PcIcons.Size = New System.Drawing.Size(76, 782)
        Me.PcIcons.TabIndex = 0
        '
        'NavBarControl
        '
        Me.NavBarControl.ActiveGroup = Me.NbgInfo
        Me.NavBarControl.AllowDrop = False
        Me.NavBarControl.Appearance.Item.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.NavBarControl.Appearance.Item.Options.UseFont = True
        Me.NavBarControl.Appearance.ItemActive.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.NavBarControl.Appearance.ItemActive.Options.UseFont = True
        Me.NavBarControl.Appearance.ItemDisabled.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.NavBarControl.Appearance.ItemDisabled.Options.UseFont = True
        Me.NavBarControl.Appearance.ItemHotTracked.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.NavBarControl.Appearance.ItemHotTracked.ForeColor = System.Drawing.Color.Blue
        Me.NavBarControl.Appearance.ItemHotTracked.Options.UseFont = True
        Me.NavBarControl.Appearance.ItemHotTracked.Options.UseForeColor = True
        Me.NavBarControl.Appearance.ItemPressed.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.NavBarControl.Appearance.ItemPressed.Options.UseFont = True
        Me.NavBarControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavBarControl.DragDropFlags = CType(0, DevExpress.XtraNavBar.NavBarDragDrop)
        Me.NavBarControl.ExplorerBarShowGroupButtons = False
        Me.NavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NbgInfo, Me.NbgSysteem})
        Me.NavBarControl.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.NavBarItem1, Me.NavBarItem2, Me.NavBarItem3, Me.NavBarItem4, Me.NavBarItem6})
        Me.NavBarControl.Location = New System.Drawing.Point(2, 2)
        Me.NavBarControl.Name = "NavBarControl"
        Me.NavBarControl.OptionsNavPane.ExpandedWidth = 104
        Me.NavBarControl.Size = New System.Drawing.Size(72, 778)
        Me.NavBarControl.TabIndex = 0
        Me.NavBarControl.Text = "Navigatiebalk"
        Me.NavBarControl.View = New DevExpress.XtraNavBar.ViewInfo.SkinExplorerBarViewInfoRegistrator()
        '
        'NbgInfo
        '
        Me.NbgInfo.Caption = "Informatie"
        Me.NbgInfo.Expanded = True
        Me.NbgInfo.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallImagesText
        Me.NbgInfo.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem1), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem2), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem3)})
        Me.NbgInfo.Name = "NbgInfo"
        '
        'NavBarItem1
        '
        Me.NavBarItem1.Caption = "Relaties"
        Me.NavBarItem1.Hint = "Klant en leverancier informatie"
        Me.NavBarItem1.LargeImage = My.Resources.Resources.index2
        Me.NavBarItem1.Name = "NavBarItem1"
        '
        'NavBarItem2
        '
        Me.NavBarItem2.Caption = "Producten"
        Me.NavBarItem2.Hint = "Product informatie"
        Me.NavBarItem2.LargeImage = My.Resources.Resources.box_view
        Me.NavBarItem2.Name = "NavBarItem2"
        '
        'NavBarItem3
        '
        Me.NavBarItem3.Caption = "Bedrijf"
        Me.NavBarItem3.Hint = "Bedrijfsinformatie"
        Me.NavBarItem3.LargeImage = My.Resources.Resources.chart_pie
        Me.NavBarItem3.Name = "NavBarItem3"
        '
        'NbgSysteem
        '
        Me.NbgSysteem.Caption = "Systeem"
        Me.NbgSysteem.Expanded = True
        Me.NbgSysteem.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallImagesText
        Me.NbgSysteem.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem4), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem6)})
        Me.NbgSysteem.Name = "NbgSysteem"
        '
        'NavBarItem4
        '
        Me.NavBarItem4.Caption = "Uitloggen"
        Me.NavBarItem4.Hint = "Gebruiker afmelden"
        Me.NavBarItem4.LargeImage = My.Resources.Resources.user_refresh
        Me.NavBarItem4.Name = "NavBarItem4"
        '
        'NavBarItem6
        '
        Me.NavBarItem6.Caption = "Instellingen"
        Me.NavBarItem6.Hint = "Programma instellingen"
        Me.NavBarItem6.LargeImage = My.Resources.Resources.preferences_edit
        Me.NavBarItem6.Name = "NavBarItem6"
        '
        'NavBarItem5
        '
        Me.NavBarItem5.Caption = "Klantinfo"
        Me.NavBarItem5.LargeImage = My.Resources.Resources.index2
        Me.NavBarItem5.Name = "NavBarItem5"
        '
        'UcSidebar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PcIcons)
        Me.MinimumSize = New System.Drawing.Size(80, 0)
        Me.Name = "UcSidebar"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(80, 786)
        CType(Me.PcIcons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcIcons.ResumeLayout(False)
        CType(Me.NavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents PcIcons As DevExpress.XtraEditors.PanelControl
    Friend WithEvents NbgInfo As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem5 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem2 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem3 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NbgSysteem As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem4 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem6 As DevExpress.XtraNavBar.NavBarItem
    Public WithEvents NavBarControl As DevExpress.XtraNavBar.NavBarControl
End Class

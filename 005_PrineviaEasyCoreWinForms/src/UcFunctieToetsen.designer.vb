<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcFunctieToetsen 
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcFunctieToetsen))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.TlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnF1 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF2 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF3 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF4 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF5 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF6 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF7 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF8 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF9 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF10 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF11 = New UcFunctieToetsen.FunctionButton()
        Me.BtnF12 = New UcFunctieToetsen.FunctionButton()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.TlpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.TlpButtons)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1281, 34)
        Me.PanelControl1.TabIndex = 0
        '
        'TlpButtons
        '
        Me.TlpButtons.ColumnCount = 13
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TlpButtons.Controls.Add(Me.BtnF1, 0, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF2, 1, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF3, 2, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF4, 3, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF5, 4, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF6, 5, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF7, 6, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF8, 7, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF9, 8, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF10, 9, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF11, 10, 0)
        Me.TlpButtons.Controls.Add(Me.BtnF12, 11, 0)
        Me.TlpButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlpButtons.Location = New System.Drawing.Point(2, 2)
        Me.TlpButtons.Name = "TlpButtons"
        Me.TlpButtons.RowCount = 1
        Me.TlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpButtons.Size = New System.Drawing.Size(1277, 30)
        Me.TlpButtons.TabIndex = 12
        '
        'BtnF1
        '
        Me.BtnF1.AllowFocus = False
        Me.BtnF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF1.Control = Nothing
        Me.BtnF1.Image = CType(resources.GetObject("BtnF1.Image"), System.Drawing.Image)
        Me.BtnF1.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF1.Location = New System.Drawing.Point(3, 4)
        Me.BtnF1.Name = "BtnF1"
        Me.BtnF1.Size = New System.Drawing.Size(100, 22)
        Me.BtnF1.TabIndex = 4
        Me.BtnF1.TabStop = False
        Me.BtnF1.Visible = False
        '
        'BtnF2
        '
        Me.BtnF2.AllowFocus = False
        Me.BtnF2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF2.Control = Nothing
        Me.BtnF2.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F2
        Me.BtnF2.Image = CType(resources.GetObject("BtnF2.Image"), System.Drawing.Image)
        Me.BtnF2.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF2.Location = New System.Drawing.Point(109, 4)
        Me.BtnF2.Name = "BtnF2"
        Me.BtnF2.Size = New System.Drawing.Size(100, 22)
        Me.BtnF2.TabIndex = 5
        Me.BtnF2.TabStop = False
        Me.BtnF2.Visible = False
        '
        'BtnF3
        '
        Me.BtnF3.AllowFocus = False
        Me.BtnF3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF3.Control = Nothing
        Me.BtnF3.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F3
        Me.BtnF3.Image = CType(resources.GetObject("BtnF3.Image"), System.Drawing.Image)
        Me.BtnF3.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF3.Location = New System.Drawing.Point(215, 4)
        Me.BtnF3.Name = "BtnF3"
        Me.BtnF3.Size = New System.Drawing.Size(100, 22)
        Me.BtnF3.TabIndex = 6
        Me.BtnF3.TabStop = False
        Me.BtnF3.Visible = False
        '
        'BtnF4
        '
        Me.BtnF4.AllowFocus = False
        Me.BtnF4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF4.Control = Nothing
        Me.BtnF4.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug
        Me.BtnF4.Image = CType(resources.GetObject("BtnF4.Image"), System.Drawing.Image)
        Me.BtnF4.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF4.Location = New System.Drawing.Point(321, 4)
        Me.BtnF4.Name = "BtnF4"
        Me.BtnF4.Size = New System.Drawing.Size(100, 22)
        Me.BtnF4.TabIndex = 1
        Me.BtnF4.TabStop = False
        Me.BtnF4.Visible = False
        '
        'BtnF5
        '
        Me.BtnF5.AllowFocus = False
        Me.BtnF5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF5.Control = Nothing
        Me.BtnF5.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F5_Verwijder
        Me.BtnF5.Image = CType(resources.GetObject("BtnF5.Image"), System.Drawing.Image)
        Me.BtnF5.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF5.Location = New System.Drawing.Point(427, 4)
        Me.BtnF5.Name = "BtnF5"
        Me.BtnF5.Size = New System.Drawing.Size(100, 22)
        Me.BtnF5.TabIndex = 2
        Me.BtnF5.TabStop = False
        Me.BtnF5.Visible = False
        '
        'BtnF6
        '
        Me.BtnF6.AllowFocus = False
        Me.BtnF6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF6.Control = Nothing
        Me.BtnF6.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F6_Zoek
        Me.BtnF6.Image = CType(resources.GetObject("BtnF6.Image"), System.Drawing.Image)
        Me.BtnF6.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF6.Location = New System.Drawing.Point(533, 4)
        Me.BtnF6.Name = "BtnF6"
        Me.BtnF6.Size = New System.Drawing.Size(100, 22)
        Me.BtnF6.TabIndex = 3
        Me.BtnF6.TabStop = False
        Me.BtnF6.Visible = False
        '
        'BtnF7
        '
        Me.BtnF7.AllowFocus = False
        Me.BtnF7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF7.Control = Nothing
        Me.BtnF7.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F7_Onderhoud
        Me.BtnF7.Image = CType(resources.GetObject("BtnF7.Image"), System.Drawing.Image)
        Me.BtnF7.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF7.Location = New System.Drawing.Point(639, 4)
        Me.BtnF7.Name = "BtnF7"
        Me.BtnF7.Size = New System.Drawing.Size(100, 22)
        Me.BtnF7.TabIndex = 10
        Me.BtnF7.TabStop = False
        Me.BtnF7.Visible = False
        '
        'BtnF8
        '
        Me.BtnF8.AllowFocus = False
        Me.BtnF8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF8.Control = Nothing
        Me.BtnF8.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8
        Me.BtnF8.Image = CType(resources.GetObject("BtnF8.Image"), System.Drawing.Image)
        Me.BtnF8.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF8.Location = New System.Drawing.Point(745, 4)
        Me.BtnF8.Name = "BtnF8"
        Me.BtnF8.Size = New System.Drawing.Size(100, 22)
        Me.BtnF8.TabIndex = 11
        Me.BtnF8.TabStop = False
        Me.BtnF8.Visible = False
        '
        'BtnF9
        '
        Me.BtnF9.AllowFocus = False
        Me.BtnF9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF9.Control = Nothing
        Me.BtnF9.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F9_Opslaan
        Me.BtnF9.Image = CType(resources.GetObject("BtnF9.Image"), System.Drawing.Image)
        Me.BtnF9.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF9.Location = New System.Drawing.Point(851, 4)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.Size = New System.Drawing.Size(100, 22)
        Me.BtnF9.TabIndex = 12
        Me.BtnF9.TabStop = False
        Me.BtnF9.Visible = False
        '
        'BtnF10
        '
        Me.BtnF10.AllowFocus = False
        Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF10.Control = Nothing
        Me.BtnF10.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F10
        Me.BtnF10.Image = CType(resources.GetObject("BtnF10.Image"), System.Drawing.Image)
        Me.BtnF10.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF10.Location = New System.Drawing.Point(957, 4)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.Size = New System.Drawing.Size(100, 22)
        Me.BtnF10.TabIndex = 7
        Me.BtnF10.TabStop = False
        Me.BtnF10.Visible = False
        '
        'BtnF11
        '
        Me.BtnF11.AllowFocus = False
        Me.BtnF11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF11.Control = Nothing
        Me.BtnF11.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F11
        Me.BtnF11.Image = CType(resources.GetObject("BtnF11.Image"), System.Drawing.Image)
        Me.BtnF11.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF11.Location = New System.Drawing.Point(1063, 4)
        Me.BtnF11.Name = "BtnF11"
        Me.BtnF11.Size = New System.Drawing.Size(100, 22)
        Me.BtnF11.TabIndex = 8
        Me.BtnF11.TabStop = False
        Me.BtnF11.Visible = False
        '
        'BtnF12
        '
        Me.BtnF12.AllowFocus = False
        Me.BtnF12.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnF12.Control = Nothing
        Me.BtnF12.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk
        Me.BtnF12.Image = CType(resources.GetObject("BtnF12.Image"), System.Drawing.Image)
        Me.BtnF12.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.BtnF12.Location = New System.Drawing.Point(1169, 4)
        Me.BtnF12.Name = "BtnF12"
        Me.BtnF12.Size = New System.Drawing.Size(100, 22)
        Me.BtnF12.TabIndex = 9
        Me.BtnF12.TabStop = False
        Me.BtnF12.Visible = False
        '
        'UcFunctieToetsen
        '
        Me.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.PanelControl1)
        Me.DoubleBuffered = True
        Me.Name = "UcFunctieToetsen"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(1285, 38)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.TlpButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TlpButtons As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents BtnF1 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF2 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF3 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF4 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF5 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF6 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF7 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF8 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF9 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF10 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF11 As UcFunctieToetsen.FunctionButton
    Friend WithEvents BtnF12 As UcFunctieToetsen.FunctionButton

End Class

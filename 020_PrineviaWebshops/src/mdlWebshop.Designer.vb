<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.CLSCompliant(False)>
Partial Class mdlWebshop
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdlWebshop))
        Me.GroupControlMain = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.WebBrowserMG = New Prinevia.Webshops.ucMultiBrowser()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlMain.SuspendLayout()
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
        Me.PcTop.Controls.Add(Me.GroupControlMain)
        Me.PcTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PcTop.Padding = New System.Windows.Forms.Padding(0)
        Me.PcTop.Size = New System.Drawing.Size(1002, 664)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Appearance.Options.UseFont = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 664)
        Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(0)
        Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(1002, 37)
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
        'GroupControlMain
        '
        Me.GroupControlMain.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControlMain.AppearanceCaption.Options.UseFont = True
        Me.GroupControlMain.CaptionImage = CType(resources.GetObject("GroupControlMain.CaptionImage"), System.Drawing.Image)
        Me.GroupControlMain.ControlGroupController = Nothing
        Me.GroupControlMain.Controls.Add(Me.WebBrowserMG)
        Me.GroupControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControlMain.Location = New System.Drawing.Point(0, 0)
        Me.GroupControlMain.Name = "GroupControlMain"
        Me.GroupControlMain.Size = New System.Drawing.Size(1002, 664)
        Me.GroupControlMain.TabIndex = 0
        Me.GroupControlMain.Text = "Hbase online"
        '
        'WebBrowserMG
        '
        Me.WebBrowserMG.AllowWebbrowserDrop = False
        Me.WebBrowserMG.ControlGroupController = Nothing
        Me.WebBrowserMG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserMG.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowserMG.Location = New System.Drawing.Point(2, 21)
        Me.WebBrowserMG.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserMG.Name = "WebBrowserMG"
        Me.WebBrowserMG.ScriptErrorsSuppressed = True
        Me.WebBrowserMG.Size = New System.Drawing.Size(998, 641)
        Me.WebBrowserMG.TabIndex = 0
        Me.WebBrowserMG.WebBrowserShortcutsEnabled = False
        '
        'mdlWebshop
        '
        Me.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.Caption = "Webshop"
        Me.Name = "mdlWebshop"
        Me.Size = New System.Drawing.Size(1002, 701)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupControlMain As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents WebBrowserMG As ucMultiBrowser
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckUpdate
    Inherits Prinevia.EasyCore.WinForms.FrmBaseFunctionkeysDevX

    'Form overrides dispose to clean up the component list.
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
        Me.PanelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.WebBrowser1 = New Prinevia.EasyCore.WinForms.EasyControls.WebBrowser()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pcTop
        '
        Me.PcTop.Controls.Add(Me.PanelControl1)
        Me.PcTop.Size = New System.Drawing.Size(505, 446)
        '
        'ScStandaardTekst
        '
        Me.ScStandaardTekst.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ScStandaardTekst.Appearance.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ScStandaardTekst.AppearanceDisabled.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ScStandaardTekst.AppearanceDropDown.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ScStandaardTekst.AppearanceDropDownHeader.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ScStandaardTekst.AppearanceFocused.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.75!)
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
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.WebBrowser1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(501, 442)
        Me.PanelControl1.TabIndex = 0
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowNavigation = False
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(2, 2)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(497, 438)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.Url = New System.Uri(My.Settings.VersionPageUrl, System.UriKind.Absolute)
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'frmCheckUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(509, 487)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCheckUpdate"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Easy-work versie informatie"
        Me.TopMost = True
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

  Friend WithEvents PanelControl1 As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
  Friend WithEvents WebBrowser1 As Prinevia.EasyCore.WinForms.EasyControls.WebBrowser
End Class

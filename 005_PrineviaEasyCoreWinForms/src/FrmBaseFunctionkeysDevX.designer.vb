<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBaseFunctionkeysDevX
    Inherits Prinevia.EasyCore.WinForms.FrmBaseDevX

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
        Me.UcFunctieToetsen = New UcFunctieToetsen()
        Me.PcTop = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScStandaardTekst
        '
        Me.ScStandaardTekst.Appearance.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDisabled.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDown.Options.UseFont = True
        Me.ScStandaardTekst.AppearanceDropDownHeader.Options.UseFont = True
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
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 793)
        Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UcFunctieToetsen.Name = "UcFunctieToetsen"
        Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(2)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(1017, 36)
        Me.UcFunctieToetsen.TabIndex = 2
        Me.UcFunctieToetsen.TabStop = False
        Me.UcFunctieToetsen.VerbergAlsNietActief = True
        '
        'PcTop
        '
        Me.PcTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PcTop.ControlGroupController = Nothing
        Me.PcTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PcTop.Location = New System.Drawing.Point(2, 2)
        Me.PcTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PcTop.Name = "PcTop"
        Me.PcTop.Padding = New System.Windows.Forms.Padding(2)
        Me.PcTop.Size = New System.Drawing.Size(1017, 791)
        Me.PcTop.TabIndex = 3
        '
        'FrmBaseFunctionkeysDevX
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1021, 831)
        Me.Controls.Add(Me.PcTop)
        Me.Controls.Add(Me.UcFunctieToetsen)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "FrmBaseFunctionkeysDevX"
        Me.Text = "FrmBaseFunctionkeysDevX"
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Protected WithEvents PcTop As EasyControls.PanelControl

    Public WithEvents UcFunctieToetsen As UcFunctieToetsen

End Class

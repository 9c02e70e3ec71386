<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageDialog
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
		Me.PictureEdit1 = New Prinevia.EasyCore.WinForms.EasyControls.PictureEdit()
		CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PcTop.SuspendLayout()
		CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'PcTop
		'
		Me.PcTop.Appearance.BackColor = System.Drawing.Color.White
		Me.PcTop.Appearance.Options.UseBackColor = True
		Me.PcTop.Controls.Add(Me.PictureEdit1)
		Me.PcTop.Margin = New System.Windows.Forms.Padding(0)
		Me.PcTop.Size = New System.Drawing.Size(580, 422)
		'
		'UcFunctieToetsen
		'
		Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.White
		Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
		Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 424)
		Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(0)
		Me.UcFunctieToetsen.Size = New System.Drawing.Size(580, 36)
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
		'PictureEdit1
		'
		Me.PictureEdit1.ControlGroupController = Nothing
		Me.PictureEdit1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PictureEdit1.Location = New System.Drawing.Point(2, 2)
		Me.PictureEdit1.Margin = New System.Windows.Forms.Padding(0)
		Me.PictureEdit1.Name = "PictureEdit1"
		Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.PictureEdit1.Properties.NullText = "Geen afbeelding"
		Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
		Me.PictureEdit1.ShowMenuOnLeftClick = False
		Me.PictureEdit1.Size = New System.Drawing.Size(576, 418)
		Me.PictureEdit1.TabIndex = 0
		'
		'ImageDialog
		'
		Me.ClientSize = New System.Drawing.Size(584, 462)
		Me.MinimumSize = New System.Drawing.Size(300, 250)
		Me.Name = "ImageDialog"
		CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PcTop.ResumeLayout(False)
		CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents PictureEdit1 As EasyCore.WinForms.EasyControls.PictureEdit
End Class

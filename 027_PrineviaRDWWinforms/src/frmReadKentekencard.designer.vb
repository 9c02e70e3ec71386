<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReadKentekencard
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
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.pbCardFront = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        Me.pbCardBack = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        Me.lblMessage = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbCardFront, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCardBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.Controls.Add(Me.TableLayoutPanel1)
        Me.PcTop.Size = New System.Drawing.Size(910, 345)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 347)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(910, 36)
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.pbCardFront, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pbCardBack, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMessage, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(906, 341)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pbCardFront
        '
        Me.pbCardFront.ControlGroupController = Nothing
        Me.pbCardFront.Location = New System.Drawing.Point(0, 65)
        Me.pbCardFront.Margin = New System.Windows.Forms.Padding(0)
        Me.pbCardFront.MaximumSize = New System.Drawing.Size(440, 276)
        Me.pbCardFront.MinimumSize = New System.Drawing.Size(440, 276)
        Me.pbCardFront.Name = "pbCardFront"
        Me.pbCardFront.Size = New System.Drawing.Size(440, 276)
        Me.pbCardFront.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCardFront.TabIndex = 0
        Me.pbCardFront.TabStop = False
        '
        'pbCardBack
        '
        Me.pbCardBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbCardBack.ControlGroupController = Nothing
        Me.pbCardBack.Location = New System.Drawing.Point(466, 65)
        Me.pbCardBack.Margin = New System.Windows.Forms.Padding(0)
        Me.pbCardBack.MaximumSize = New System.Drawing.Size(440, 276)
        Me.pbCardBack.MinimumSize = New System.Drawing.Size(440, 276)
        Me.pbCardBack.Name = "pbCardBack"
        Me.pbCardBack.Size = New System.Drawing.Size(440, 276)
        Me.pbCardBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCardBack.TabIndex = 0
        Me.pbCardBack.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Appearance.ForeColor = System.Drawing.Color.Red
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblMessage, 2)
        Me.lblMessage.ControlGroupController = Nothing
        Me.lblMessage.DefaultValue = "LabelControl1"
        Me.lblMessage.Location = New System.Drawing.Point(3, 1)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(167, 29)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "LabelControl1"
        '
        'frmReadKentekencard
        '
        Me.ClientSize = New System.Drawing.Size(914, 385)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmReadKentekencard"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Kentekenkaartlezer"
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.pbCardFront, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCardBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents pbCardFront As Prinevia.EasyCore.WinForms.EasyControls.PictureBox
    Friend WithEvents pbCardBack As Prinevia.EasyCore.WinForms.EasyControls.PictureBox
    Friend WithEvents lblMessage As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
End Class

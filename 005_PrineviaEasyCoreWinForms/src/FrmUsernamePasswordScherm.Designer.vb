<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUsernamePasswordScherm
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
        Me.components = New System.ComponentModel.Container()
        Me.PanelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.txtGebruikersnaam = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LabelControl3 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.lblVeldnaam = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LblOmschrijving = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.txtWachtwoord = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtGebruikersnaam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWachtwoord.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.AutoSize = True
        Me.PcTop.Controls.Add(Me.PanelControl1)
        Me.PcTop.Size = New System.Drawing.Size(399, 85)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 87)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(399, 36)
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
        Me.PanelControl1.AutoSize = True
        Me.PanelControl1.ControlGroupController = Nothing
        Me.PanelControl1.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(395, 81)
        Me.PanelControl1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.txtGebruikersnaam, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVeldnaam, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblOmschrijving, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelControl2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtWachtwoord, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(391, 77)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtGebruikersnaam
        '
        Me.txtGebruikersnaam.AllowMouseWheel = True
        Me.txtGebruikersnaam.BindingField = Nothing
        Me.txtGebruikersnaam.BindingSource = Nothing
        Me.txtGebruikersnaam.ConstantsColumn = ""
        Me.txtGebruikersnaam.ConstantsController = Nothing
        Me.txtGebruikersnaam.ConstantsTable = ""
        Me.txtGebruikersnaam.ControlGroupController = Nothing
        Me.txtGebruikersnaam.DefaultTabStop = False
        Me.txtGebruikersnaam.DefaultValue = Nothing
        Me.txtGebruikersnaam.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtGebruikersnaam.Location = New System.Drawing.Point(113, 29)
        Me.txtGebruikersnaam.Name = "txtGebruikersnaam"
        Me.txtGebruikersnaam.Size = New System.Drawing.Size(275, 22)
        Me.txtGebruikersnaam.StyleController = Me.ScStandaardTekst
        Me.txtGebruikersnaam.TabIndex = 9
        '
        'LabelControl3
        '
        Me.LabelControl3.ControlGroupController = Nothing
        Me.LabelControl3.DefaultValue = ":"
        Me.LabelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl3.Location = New System.Drawing.Point(102, 29)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl3.StyleController = Me.ScStandaardTekst
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = ":"
        '
        'lblVeldnaam
        '
        Me.lblVeldnaam.ControlGroupController = Nothing
        Me.lblVeldnaam.DefaultValue = "Gebruikersnaam"
        Me.lblVeldnaam.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblVeldnaam.Location = New System.Drawing.Point(3, 29)
        Me.lblVeldnaam.Name = "lblVeldnaam"
        Me.lblVeldnaam.Size = New System.Drawing.Size(93, 22)
        Me.lblVeldnaam.StyleController = Me.ScStandaardTekst
        Me.lblVeldnaam.TabIndex = 7
        Me.lblVeldnaam.Text = "Gebruikersnaam"
        '
        'LblOmschrijving
        '
        Me.LblOmschrijving.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.TableLayoutPanel1.SetColumnSpan(Me.LblOmschrijving, 3)
        Me.LblOmschrijving.ControlGroupController = Nothing
        Me.LblOmschrijving.DefaultValue = "Scherm uitleg en informatie."
        Me.LblOmschrijving.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblOmschrijving.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LblOmschrijving.LineVisible = True
        Me.LblOmschrijving.Location = New System.Drawing.Point(3, 1)
        Me.LblOmschrijving.Margin = New System.Windows.Forms.Padding(3, 1, 3, 4)
        Me.LblOmschrijving.Name = "LblOmschrijving"
        Me.LblOmschrijving.Padding = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.LblOmschrijving.Size = New System.Drawing.Size(385, 23)
        Me.LblOmschrijving.StyleController = Me.ScStandaardTekst
        Me.LblOmschrijving.TabIndex = 6
        Me.LblOmschrijving.Text = "Scherm uitleg en informatie."
        '
        'LabelControl1
        '
        Me.LabelControl1.ControlGroupController = Nothing
        Me.LabelControl1.DefaultValue = "Wachtwoord"
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl1.Location = New System.Drawing.Point(3, 53)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(72, 22)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Wachtwoord"
        '
        'LabelControl2
        '
        Me.LabelControl2.ControlGroupController = Nothing
        Me.LabelControl2.DefaultValue = ":"
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl2.Location = New System.Drawing.Point(102, 53)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = ":"
        '
        'txtWachtwoord
        '
        Me.txtWachtwoord.AllowMouseWheel = True
        Me.txtWachtwoord.BindingField = Nothing
        Me.txtWachtwoord.BindingSource = Nothing
        Me.txtWachtwoord.ConstantsColumn = ""
        Me.txtWachtwoord.ConstantsController = Nothing
        Me.txtWachtwoord.ConstantsTable = ""
        Me.txtWachtwoord.ControlGroupController = Nothing
        Me.txtWachtwoord.DefaultTabStop = False
        Me.txtWachtwoord.DefaultValue = Nothing
        Me.txtWachtwoord.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtWachtwoord.EnterMoveNextControl = False
        Me.txtWachtwoord.Location = New System.Drawing.Point(113, 53)
        Me.txtWachtwoord.Name = "txtWachtwoord"
        Me.txtWachtwoord.Properties.UseSystemPasswordChar = True
        Me.txtWachtwoord.Properties.ValidateOnEnterKey = True
        Me.txtWachtwoord.Size = New System.Drawing.Size(275, 22)
        Me.txtWachtwoord.TabIndex = 9
        '
        'FrmUsernamePasswordScherm
        '
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(403, 125)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmUsernamePasswordScherm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Tekst invoer..."
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        Me.PcTop.PerformLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.txtGebruikersnaam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWachtwoord.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelControl1 As EasyControls.PanelControl
    Friend WithEvents TableLayoutPanel1 As EasyControls.TableLayoutPanel
    Friend WithEvents LblOmschrijving As EasyControls.LabelControl
    Friend WithEvents lblVeldnaam As EasyControls.LabelControl
    Friend WithEvents LabelControl3 As EasyControls.LabelControl
    Public WithEvents txtGebruikersnaam As EasyControls.TextEdit
    Friend WithEvents LabelControl1 As EasyControls.LabelControl
    Friend WithEvents LabelControl2 As EasyControls.LabelControl
    Public WithEvents txtWachtwoord As EasyControls.TextEdit
End Class

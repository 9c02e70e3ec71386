<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKladblok
    Inherits FrmBaseFunctionkeysDevX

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKladblok))
        Me.pnlText = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.reText = New Prinevia.EasyCore.WinForms.EasyControls.RichEditControl()
        Me.tlpMain = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.pnlNieuweRegelInfo = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.LabelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.PictureBox1 = New Prinevia.EasyCore.WinForms.EasyControls.PictureBox()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlText.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        CType(Me.pnlNieuweRegelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNieuweRegelInfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.Controls.Add(Me.tlpMain)
        Me.PcTop.Size = New System.Drawing.Size(488, 365)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.UcFunctieToetsen.Appearance.Options.UseBackColor = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(2, 367)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(488, 36)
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
        'pnlText
        '
        Me.pnlText.ControlGroupController = Nothing
        Me.pnlText.Controls.Add(Me.reText)
        Me.pnlText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlText.Location = New System.Drawing.Point(0, 0)
        Me.pnlText.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlText.Name = "pnlText"
        Me.pnlText.Size = New System.Drawing.Size(484, 335)
        Me.pnlText.TabIndex = 0
        '
        'reText
        '
        Me.reText.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.reText.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.reText.ControlGroupController = Nothing
        Me.reText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.reText.Location = New System.Drawing.Point(2, 2)
        Me.reText.Margin = New System.Windows.Forms.Padding(0)
        Me.reText.Name = "reText"
        Me.reText.Options.DocumentCapabilities.Bookmarks = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.CharacterStyle = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.FloatingObjects = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.HeadersFooters = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.Hyperlinks = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.InlinePictures = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.Numbering.Bulleted = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.Numbering.MultiLevel = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.Numbering.Simple = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.Paragraphs = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.reText.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.ParagraphTabs = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.Sections = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.Tables = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.TableStyle = DevExpress.XtraRichEdit.DocumentCapability.Disabled
        Me.reText.Options.DocumentCapabilities.TabSymbol = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.reText.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.reText.Options.MailMerge.KeepLastParagraph = False
        Me.reText.ShowCaretInReadOnly = False
        Me.reText.Size = New System.Drawing.Size(480, 331)
        Me.reText.TabIndex = 1
        Me.reText.Text = "RichEditControl1"
        Me.reText.Unit = DevExpress.Office.DocumentUnit.Point
        Me.reText.Views.SimpleView.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.reText.Views.SimpleView.Padding = New DevExpress.Portable.PortablePadding(0)
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ControlGroupController = Nothing
        Me.tlpMain.Controls.Add(Me.pnlText, 0, 0)
        Me.tlpMain.Controls.Add(Me.pnlNieuweRegelInfo, 0, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(2, 2)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.Size = New System.Drawing.Size(484, 361)
        Me.tlpMain.TabIndex = 1
        '
        'pnlNieuweRegelInfo
        '
        Me.pnlNieuweRegelInfo.ControlGroupController = Nothing
        Me.pnlNieuweRegelInfo.Controls.Add(Me.LabelControl1)
        Me.pnlNieuweRegelInfo.Controls.Add(Me.PictureBox1)
        Me.pnlNieuweRegelInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlNieuweRegelInfo.Location = New System.Drawing.Point(0, 339)
        Me.pnlNieuweRegelInfo.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.pnlNieuweRegelInfo.Name = "pnlNieuweRegelInfo"
        Me.pnlNieuweRegelInfo.Size = New System.Drawing.Size(484, 22)
        Me.pnlNieuweRegelInfo.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.ControlGroupController = Nothing
        Me.LabelControl1.DefaultValue = "Nieuwe regel: Shift+Enter"
        Me.LabelControl1.Location = New System.Drawing.Point(22, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(125, 22)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Nieuwe regel: Shift+Enter"
        '
        'PictureBox1
        '
        Me.PictureBox1.ControlGroupController = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'FrmKladblok
        '
        Me.ClientSize = New System.Drawing.Size(492, 405)
        Me.Name = "FrmKladblok"
        Me.Text = "Kladblok"
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlText.ResumeLayout(False)
        Me.tlpMain.ResumeLayout(False)
        CType(Me.pnlNieuweRegelInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNieuweRegelInfo.ResumeLayout(False)
        Me.pnlNieuweRegelInfo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlText As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents reText As Prinevia.EasyCore.WinForms.EasyControls.RichEditControl
    Friend WithEvents tlpMain As EasyControls.TableLayoutPanel
    Friend WithEvents pnlNieuweRegelInfo As Prinevia.EasyCore.WinForms.EasyControls.PanelControl
    Friend WithEvents PictureBox1 As Prinevia.EasyCore.WinForms.EasyControls.PictureBox
    Friend WithEvents LabelControl1 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
End Class

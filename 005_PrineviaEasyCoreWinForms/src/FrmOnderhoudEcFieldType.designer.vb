<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOnderhoudEcFieldType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOnderhoudEcFieldType))
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.GroupControl1 = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.TableLayoutPanel2 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.lstFieldTypes = New Prinevia.EasyCore.WinForms.EasyControls.ImageListBoxControl()
        Me.GroupControl2 = New Prinevia.EasyCore.WinForms.EasyControls.GroupControl()
        Me.TableLayoutPanel3 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.TableLayoutPanel4 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.CboDataType = New Prinevia.EasyCore.WinForms.EasyControls.ComboBoxEdit()
        Me.EcFieldTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LabelControl1 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LblNaam = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TxtNaam = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LblTextStyle = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.CboTextStyle = New Prinevia.EasyCore.WinForms.EasyControls.ComboBoxEdit()
        Me.LabelControl2 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TxtNrOfDecimals = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LabelControl3 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TxtMaxLength = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LabelControl4 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl5 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TxtMinValue = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.TxtMaxValue = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LabelControl6 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl7 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.LabelControl8 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TxtFormatString = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.TxtCustomFilterString = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.TxtDefaultValue = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LabelControl9 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.CboAlignment = New Prinevia.EasyCore.WinForms.EasyControls.ComboBoxEdit()
        Me.LabelControl10 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.ChkSelectTextOnFocus = New Prinevia.EasyCore.WinForms.EasyControls.CheckEdit()
        Me.LabelControl11 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.ChkAllowNegative = New Prinevia.EasyCore.WinForms.EasyControls.CheckEdit()
        Me.TableLayoutPanel5 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel()
        Me.LabelControl12 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TxtOmschrijving = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        Me.LabelControl13 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.ChkMagTotaliseren = New Prinevia.EasyCore.WinForms.EasyControls.CheckEdit()
        Me.LabelControl14 = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.TxtSearchWindowName = New Prinevia.EasyCore.WinForms.EasyControls.TextEdit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.lstFieldTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.CboDataType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EcFieldTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNaam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboTextStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtNrOfDecimals.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMaxLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMinValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMaxValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFormatString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCustomFilterString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDefaultValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboAlignment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkSelectTextOnFocus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkAllowNegative.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.TxtOmschrijving.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkMagTotaliseren.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSearchWindowName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcTop
        '
        Me.PcTop.Controls.Add(Me.TableLayoutPanel1)
        Me.PcTop.Size = New System.Drawing.Size(1007, 516)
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
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.23372!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.76628!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControl2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 98.4375!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 1.5625!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1003, 512)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImage = CType(resources.GetObject("GroupControl1.CaptionImage"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(240, 504)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Veld types"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.55131!))
        Me.TableLayoutPanel2.Controls.Add(Me.lstFieldTypes, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(8)
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(236, 478)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lstFieldTypes
        '
        Me.lstFieldTypes.DisplayMember = "Naam"
        Me.lstFieldTypes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFieldTypes.Location = New System.Drawing.Point(11, 9)
        Me.lstFieldTypes.Name = "lstFieldTypes"
        Me.lstFieldTypes.Size = New System.Drawing.Size(214, 460)
        Me.lstFieldTypes.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImage = CType(resources.GetObject("GroupControl2.CaptionImage"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(246, 0)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(757, 504)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Veld gegevens"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 364.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 270.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(2, 24)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(8)
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 578.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(753, 478)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.CboDataType, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.LblNaam, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtNaam, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblTextStyle, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.CboTextStyle, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl2, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtNrOfDecimals, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl3, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtMaxLength, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl4, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl5, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtMinValue, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtMaxValue, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl6, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl7, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl8, 0, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtFormatString, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtCustomFilterString, 1, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.TxtDefaultValue, 1, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl9, 0, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.CboAlignment, 1, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl10, 0, 13)
        Me.TableLayoutPanel4.Controls.Add(Me.ChkSelectTextOnFocus, 1, 13)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelControl11, 0, 14)
        Me.TableLayoutPanel4.Controls.Add(Me.ChkAllowNegative, 1, 14)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(11, 11)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 16
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(358, 572)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'CboDataType
        '
        Me.CboDataType.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "DataType", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CboDataType.Location = New System.Drawing.Point(182, 49)
        Me.CboDataType.Name = "CboDataType"
        Me.CboDataType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboDataType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboDataType.Size = New System.Drawing.Size(122, 20)
        Me.CboDataType.TabIndex = 5
        '
        'EcFieldTypeBindingSource
        '
        Me.EcFieldTypeBindingSource.DataSource = GetType(Prinevia.EasyCore.EcFieldType)
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(48, 22)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Data type"
        '
        'LblNaam
        '
        Me.LblNaam.Location = New System.Drawing.Point(3, 1)
        Me.LblNaam.Name = "LblNaam"
        Me.LblNaam.Size = New System.Drawing.Size(27, 22)
        Me.LblNaam.TabIndex = 0
        Me.LblNaam.Text = "Naam"
        '
        'TxtNaam
        '
        Me.TxtNaam.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "Naam", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtNaam.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtNaam.Location = New System.Drawing.Point(182, 1)
        Me.TxtNaam.Name = "TxtNaam"
        Me.TxtNaam.Size = New System.Drawing.Size(173, 20)
        Me.TxtNaam.TabIndex = 1
        '
        'LblTextStyle
        '
        Me.LblTextStyle.Location = New System.Drawing.Point(3, 25)
        Me.LblTextStyle.Name = "LblTextStyle"
        Me.LblTextStyle.Size = New System.Drawing.Size(48, 22)
        Me.LblTextStyle.TabIndex = 2
        Me.LblTextStyle.Text = "Text style"
        '
        'CboTextStyle
        '
        Me.CboTextStyle.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "TextStyle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CboTextStyle.Location = New System.Drawing.Point(182, 25)
        Me.CboTextStyle.Name = "CboTextStyle"
        Me.CboTextStyle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboTextStyle.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboTextStyle.Size = New System.Drawing.Size(122, 20)
        Me.CboTextStyle.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(3, 73)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(81, 22)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Aantal decimalen"
        '
        'TxtNrOfDecimals
        '
        Me.TxtNrOfDecimals.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "NrOfDecimals", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtNrOfDecimals.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.GeheelGetalPositief
        Me.TxtNrOfDecimals.Location = New System.Drawing.Point(182, 73)
        Me.TxtNrOfDecimals.MaxDecimals = 0
        Me.TxtNrOfDecimals.MaxValue = 255R
        Me.TxtNrOfDecimals.Name = "TxtNrOfDecimals"
        Me.TxtNrOfDecimals.Properties.Mask.EditMask = "\d+"
        Me.TxtNrOfDecimals.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtNrOfDecimals.Size = New System.Drawing.Size(122, 20)
        Me.TxtNrOfDecimals.TabIndex = 7
        Me.TxtNrOfDecimals.UseMinMax = True
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(3, 97)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(77, 22)
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = "Maximum lengte"
        '
        'TxtMaxLength
        '
        Me.TxtMaxLength.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "MaxLength", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtMaxLength.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.GeheelGetalPositief
        Me.TxtMaxLength.Location = New System.Drawing.Point(182, 97)
        Me.TxtMaxLength.MaxDecimals = 0
        Me.TxtMaxLength.MaxValue = 1024R
        Me.TxtMaxLength.Name = "TxtMaxLength"
        Me.TxtMaxLength.Properties.Mask.EditMask = "\d+"
        Me.TxtMaxLength.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtMaxLength.Size = New System.Drawing.Size(122, 20)
        Me.TxtMaxLength.TabIndex = 9
        Me.TxtMaxLength.UseMinMax = True
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(3, 121)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(79, 22)
        Me.LabelControl4.TabIndex = 10
        Me.LabelControl4.Text = "Minimum waarde"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(3, 145)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(83, 22)
        Me.LabelControl5.TabIndex = 11
        Me.LabelControl5.Text = "Maximum waarde"
        '
        'TxtMinValue
        '
        Me.TxtMinValue.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "MinValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtMinValue.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.GeheelGetalPositief
        Me.TxtMinValue.Location = New System.Drawing.Point(182, 121)
        Me.TxtMinValue.MaxDecimals = 0
        Me.TxtMinValue.Name = "TxtMinValue"
        Me.TxtMinValue.Properties.Mask.EditMask = "\d+"
        Me.TxtMinValue.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtMinValue.Size = New System.Drawing.Size(122, 20)
        Me.TxtMinValue.TabIndex = 12
        '
        'TxtMaxValue
        '
        Me.TxtMaxValue.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "MaxValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtMaxValue.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.GeheelGetalPositief
        Me.TxtMaxValue.Location = New System.Drawing.Point(182, 145)
        Me.TxtMaxValue.MaxDecimals = 0
        Me.TxtMaxValue.Name = "TxtMaxValue"
        Me.TxtMaxValue.Properties.Mask.EditMask = "\d+"
        Me.TxtMaxValue.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtMaxValue.Size = New System.Drawing.Size(122, 20)
        Me.TxtMaxValue.TabIndex = 13
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(3, 189)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(64, 22)
        Me.LabelControl6.TabIndex = 14
        Me.LabelControl6.Text = "Format string"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(3, 213)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(91, 22)
        Me.LabelControl7.TabIndex = 15
        Me.LabelControl7.Text = "Custom filter string"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(3, 237)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(64, 22)
        Me.LabelControl8.TabIndex = 16
        Me.LabelControl8.Text = "Default value"
        '
        'TxtFormatString
        '
        Me.TxtFormatString.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "FormatString", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtFormatString.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtFormatString.Location = New System.Drawing.Point(182, 189)
        Me.TxtFormatString.Name = "TxtFormatString"
        Me.TxtFormatString.Size = New System.Drawing.Size(173, 20)
        Me.TxtFormatString.TabIndex = 17
        '
        'TxtCustomFilterString
        '
        Me.TxtCustomFilterString.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "CustomFilterString", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtCustomFilterString.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtCustomFilterString.Location = New System.Drawing.Point(182, 213)
        Me.TxtCustomFilterString.Name = "TxtCustomFilterString"
        Me.TxtCustomFilterString.Size = New System.Drawing.Size(173, 20)
        Me.TxtCustomFilterString.TabIndex = 18
        '
        'TxtDefaultValue
        '
        Me.TxtDefaultValue.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "DefaultValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtDefaultValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtDefaultValue.Location = New System.Drawing.Point(182, 237)
        Me.TxtDefaultValue.Name = "TxtDefaultValue"
        Me.TxtDefaultValue.Size = New System.Drawing.Size(173, 20)
        Me.TxtDefaultValue.TabIndex = 19
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(3, 281)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(47, 22)
        Me.LabelControl9.TabIndex = 20
        Me.LabelControl9.Text = "Alignment"
        '
        'CboAlignment
        '
        Me.CboAlignment.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "Alignment", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CboAlignment.Location = New System.Drawing.Point(182, 281)
        Me.CboAlignment.Name = "CboAlignment"
        Me.CboAlignment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboAlignment.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboAlignment.Size = New System.Drawing.Size(122, 20)
        Me.CboAlignment.TabIndex = 21
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(3, 305)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(96, 22)
        Me.LabelControl10.TabIndex = 22
        Me.LabelControl10.Text = "Select text on focus"
        '
        'ChkSelectTextOnFocus
        '
        Me.ChkSelectTextOnFocus.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "SelectTextOnFocus", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ChkSelectTextOnFocus.Location = New System.Drawing.Point(182, 305)
        Me.ChkSelectTextOnFocus.Name = "ChkSelectTextOnFocus"
        Me.ChkSelectTextOnFocus.Properties.Caption = ""
        Me.ChkSelectTextOnFocus.Size = New System.Drawing.Size(75, 19)
        Me.ChkSelectTextOnFocus.TabIndex = 23
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(3, 329)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(70, 22)
        Me.LabelControl11.TabIndex = 24
        Me.LabelControl11.Text = "Allow negative"
        '
        'ChkAllowNegative
        '
        Me.ChkAllowNegative.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "AllowNegative", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ChkAllowNegative.Location = New System.Drawing.Point(182, 329)
        Me.ChkAllowNegative.Name = "ChkAllowNegative"
        Me.ChkAllowNegative.Properties.Caption = ""
        Me.ChkAllowNegative.Size = New System.Drawing.Size(75, 24)
        Me.ChkAllowNegative.TabIndex = 25
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl12, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TxtOmschrijving, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl13, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.ChkMagTotaliseren, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl14, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.TxtSearchWindowName, 1, 3)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(375, 11)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 476.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(367, 572)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(61, 22)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Omschrijving"
        '
        'TxtOmschrijving
        '
        Me.TxtOmschrijving.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "Omschrijving", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtOmschrijving.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtOmschrijving.Location = New System.Drawing.Point(186, 1)
        Me.TxtOmschrijving.Name = "TxtOmschrijving"
        Me.TxtOmschrijving.Size = New System.Drawing.Size(178, 22)
        Me.TxtOmschrijving.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(74, 22)
        Me.LabelControl13.TabIndex = 2
        Me.LabelControl13.Text = "Mag totaliseren"
        '
        'ChkMagTotaliseren
        '
        Me.ChkMagTotaliseren.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "MagTotaliseren", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ChkMagTotaliseren.Location = New System.Drawing.Point(186, 49)
        Me.ChkMagTotaliseren.Name = "ChkMagTotaliseren"
        Me.ChkMagTotaliseren.Properties.Caption = ""
        Me.ChkMagTotaliseren.Size = New System.Drawing.Size(75, 24)
        Me.ChkMagTotaliseren.TabIndex = 26
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(3, 73)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(101, 22)
        Me.LabelControl14.TabIndex = 27
        Me.LabelControl14.Text = "Search window name"
        '
        'TxtSearchWindowName
        '
        Me.TxtSearchWindowName.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.EcFieldTypeBindingSource, "SearchWindowName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtSearchWindowName.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtSearchWindowName.Location = New System.Drawing.Point(186, 73)
        Me.TxtSearchWindowName.Name = "TxtSearchWindowName"
        Me.TxtSearchWindowName.Size = New System.Drawing.Size(178, 22)
        Me.TxtSearchWindowName.TabIndex = 28
        '
        'FrmOnderhoudEcFieldType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1011, 557)
        Me.Name = "FrmOnderhoudEcFieldType"
        Me.Text = "Onderhoud veld types (EcFieldType)"
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.lstFieldTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.CboDataType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EcFieldTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNaam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboTextStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtNrOfDecimals.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMaxLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMinValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMaxValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFormatString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCustomFilterString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDefaultValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboAlignment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkSelectTextOnFocus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkAllowNegative.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.TxtOmschrijving.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkMagTotaliseren.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSearchWindowName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl1 As EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel2 As EasyControls.TableLayoutPanel
    Friend WithEvents lstFieldTypes As EasyControls.ImageListBoxControl
    Friend WithEvents GroupControl2 As EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel3 As EasyControls.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As EasyControls.TableLayoutPanel
    Friend WithEvents LblNaam As EasyControls.LabelControl
    Friend WithEvents TxtNaam As EasyControls.TextEdit
    Friend WithEvents LblTextStyle As EasyControls.LabelControl
    Friend WithEvents CboTextStyle As EasyControls.ComboBoxEdit
    Friend WithEvents TableLayoutPanel5 As EasyControls.TableLayoutPanel
    Friend WithEvents CboDataType As EasyControls.ComboBoxEdit
    Friend WithEvents LabelControl1 As EasyControls.LabelControl
    Friend WithEvents EcFieldTypeBindingSource As BindingSource
    Friend WithEvents LabelControl2 As EasyControls.LabelControl
    Friend WithEvents TxtNrOfDecimals As EasyControls.TextEdit
    Friend WithEvents LabelControl3 As EasyControls.LabelControl
    Friend WithEvents TxtMaxLength As EasyControls.TextEdit
    Friend WithEvents LabelControl4 As EasyControls.LabelControl
    Friend WithEvents LabelControl5 As EasyControls.LabelControl
    Friend WithEvents TxtMinValue As EasyControls.TextEdit
    Friend WithEvents TxtMaxValue As EasyControls.TextEdit
    Friend WithEvents LabelControl6 As EasyControls.LabelControl
    Friend WithEvents LabelControl7 As EasyControls.LabelControl
    Friend WithEvents LabelControl8 As EasyControls.LabelControl
    Friend WithEvents TxtFormatString As EasyControls.TextEdit
    Friend WithEvents TxtCustomFilterString As EasyControls.TextEdit
    Friend WithEvents TxtDefaultValue As EasyControls.TextEdit
    Friend WithEvents LabelControl9 As EasyControls.LabelControl
    Friend WithEvents CboAlignment As EasyControls.ComboBoxEdit
    Friend WithEvents LabelControl10 As EasyControls.LabelControl
    Friend WithEvents ChkSelectTextOnFocus As EasyControls.CheckEdit
    Friend WithEvents LabelControl11 As EasyControls.LabelControl
    Friend WithEvents ChkAllowNegative As EasyControls.CheckEdit
    Friend WithEvents LabelControl12 As EasyControls.LabelControl
    Friend WithEvents TxtOmschrijving As EasyControls.TextEdit
    Friend WithEvents LabelControl13 As EasyControls.LabelControl
    Friend WithEvents ChkMagTotaliseren As EasyControls.CheckEdit
    Friend WithEvents LabelControl14 As EasyControls.LabelControl
    Friend WithEvents TxtSearchWindowName As EasyControls.TextEdit
End Class

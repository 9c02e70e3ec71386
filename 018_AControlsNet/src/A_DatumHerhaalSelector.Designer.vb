<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_DatumHerhaalSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.acb_Herhalen = New A_Checkbox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPageYear = New System.Windows.Forms.TabPage()
        Me.cbJaar_Maand1 = New A_ComboBox()
        Me.cbJaar_Maand2 = New A_ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.RBJaar2 = New System.Windows.Forms.RadioButton()
        Me.RBJaar1 = New System.Windows.Forms.RadioButton()
        Me.cbJaar_Dag = New A_ComboBox()
        Me.cbJaar_Zoveelste = New A_ComboBox()
        Me.tbJaar_Dag = New A_TextV3()
        Me.TabPageMonth = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RBMaand2 = New System.Windows.Forms.RadioButton()
        Me.rbMaand1 = New System.Windows.Forms.RadioButton()
        Me.tbMaand_Maanden2 = New A_TextV3()
        Me.cbMaand_Dag = New A_ComboBox()
        Me.cbMaand_Zoveelste = New A_ComboBox()
        Me.tbMaand_Maanden = New A_TextV3()
        Me.tbMaand_Dag = New A_TextV3()
        Me.TabPageWeek = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.label23 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbWeek_Zondag = New A_Checkbox()
        Me.cbWeek_Zaterdag = New A_Checkbox()
        Me.cbWeek_Vrijdag = New A_Checkbox()
        Me.cbWeek_Donderdag = New A_Checkbox()
        Me.cbWeek_Woensdag = New A_Checkbox()
        Me.cbWeek_Dinsdag = New A_Checkbox()
        Me.cbWeek_Maandag = New A_Checkbox()
        Me.tbWeek_Weken = New A_TextV3()
        Me.TabPageDay = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbDag_Dagen = New A_TextV3()
        Me.GroupBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPageYear.SuspendLayout()
        Me.TabPageMonth.SuspendLayout()
        Me.TabPageWeek.SuspendLayout()
        Me.TabPageDay.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox
        '
        Me.GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox.Controls.Add(Me.Panel1)
        Me.GroupBox.Controls.Add(Me.TabControl)
        Me.GroupBox.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(469, 107)
        Me.GroupBox.TabIndex = 1
        Me.GroupBox.TabStop = False
        Me.GroupBox.Text = "Herhalingsinstellingen"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtpEndDate)
        Me.Panel1.Controls.Add(Me.acb_Herhalen)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Location = New System.Drawing.Point(12, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(178, 20)
        Me.Panel1.TabIndex = 1
        '
        'dtpEndDate
        '
        Me.dtpEndDate.CustomFormat = "dd-MM-yyy"
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndDate.Location = New System.Drawing.Point(85, 0)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(82, 20)
        Me.dtpEndDate.TabIndex = 3
        '
        'acb_Herhalen
        '
        Me.acb_Herhalen.ColorBackground = System.Drawing.Color.White
        Me.acb_Herhalen.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.acb_Herhalen.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.acb_Herhalen.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.acb_Herhalen.DataFieldName = ""
        Me.acb_Herhalen.DataTableName = ""
        Me.acb_Herhalen.DataType = Nothing
        Me.acb_Herhalen.FieldContainsError = False
        Me.acb_Herhalen.FieldMandatory = False
        Me.acb_Herhalen.IconType = Enums.IconTypes.None
        Me.acb_Herhalen.LabelEnabled = False
        Me.acb_Herhalen.LabelText = ""
        Me.acb_Herhalen.LabelWidth = 150
        Me.acb_Herhalen.Location = New System.Drawing.Point(0, -1)
        Me.acb_Herhalen.MinimumSize = New System.Drawing.Size(0, 20)
        Me.acb_Herhalen.Name = "acb_Herhalen"
        Me.acb_Herhalen.Size = New System.Drawing.Size(13, 20)
        Me.acb_Herhalen.TabIndex = 2
        Me.acb_Herhalen.ToolTip = ""
        Me.acb_Herhalen.Value = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "herhalen t/m"
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl.Controls.Add(Me.TabPageYear)
        Me.TabControl.Controls.Add(Me.TabPageMonth)
        Me.TabControl.Controls.Add(Me.TabPageWeek)
        Me.TabControl.Controls.Add(Me.TabPageDay)
        Me.TabControl.Location = New System.Drawing.Point(2, 15)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl.RightToLeftLayout = True
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(464, 89)
        Me.TabControl.TabIndex = 4
        '
        'TabPageYear
        '
        Me.TabPageYear.Controls.Add(Me.cbJaar_Maand1)
        Me.TabPageYear.Controls.Add(Me.cbJaar_Maand2)
        Me.TabPageYear.Controls.Add(Me.Label17)
        Me.TabPageYear.Controls.Add(Me.Label18)
        Me.TabPageYear.Controls.Add(Me.Label20)
        Me.TabPageYear.Controls.Add(Me.Label21)
        Me.TabPageYear.Controls.Add(Me.RBJaar2)
        Me.TabPageYear.Controls.Add(Me.RBJaar1)
        Me.TabPageYear.Controls.Add(Me.cbJaar_Dag)
        Me.TabPageYear.Controls.Add(Me.cbJaar_Zoveelste)
        Me.TabPageYear.Controls.Add(Me.tbJaar_Dag)
        Me.TabPageYear.Location = New System.Drawing.Point(4, 25)
        Me.TabPageYear.Name = "TabPageYear"
        Me.TabPageYear.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPageYear.Size = New System.Drawing.Size(456, 60)
        Me.TabPageYear.TabIndex = 3
        Me.TabPageYear.Tag = "4"
        Me.TabPageYear.Text = "Per jaar"
        Me.TabPageYear.UseVisualStyleBackColor = True
        '
        'cbJaar_Maand1
        '
        Me.cbJaar_Maand1.ColorBackground = System.Drawing.Color.White
        Me.cbJaar_Maand1.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbJaar_Maand1.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbJaar_Maand1.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbJaar_Maand1.DataFieldName = ""
        Me.cbJaar_Maand1.DataSource = Nothing
        Me.cbJaar_Maand1.DataTableName = ""
        Me.cbJaar_Maand1.DataType = Nothing
        Me.cbJaar_Maand1.DisplayMember = ""
        Me.cbJaar_Maand1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbJaar_Maand1.FieldContainsError = False
        Me.cbJaar_Maand1.FieldMandatory = False
        Me.cbJaar_Maand1.FormatString = ""
        Me.cbJaar_Maand1.IconType = Enums.IconTypes.None
        Me.cbJaar_Maand1.LabelEnabled = False
        Me.cbJaar_Maand1.LabelText = ""
        Me.cbJaar_Maand1.LabelWidth = 150
        Me.cbJaar_Maand1.Location = New System.Drawing.Point(152, 4)
        Me.cbJaar_Maand1.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbJaar_Maand1.Name = "cbJaar_Maand1"
        Me.cbJaar_Maand1.SelectedIndex = -1
        Me.cbJaar_Maand1.SelectedValue = Nothing
        Me.cbJaar_Maand1.Size = New System.Drawing.Size(91, 21)
        Me.cbJaar_Maand1.TabIndex = 20
        Me.cbJaar_Maand1.Text = "A_ComboBox1"
        Me.cbJaar_Maand1.ToolTip = ""
        Me.cbJaar_Maand1.Value = Nothing
        Me.cbJaar_Maand1.ValueMember = ""
        '
        'cbJaar_Maand2
        '
        Me.cbJaar_Maand2.ColorBackground = System.Drawing.Color.White
        Me.cbJaar_Maand2.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbJaar_Maand2.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbJaar_Maand2.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbJaar_Maand2.DataFieldName = ""
        Me.cbJaar_Maand2.DataSource = Nothing
        Me.cbJaar_Maand2.DataTableName = ""
        Me.cbJaar_Maand2.DataType = Nothing
        Me.cbJaar_Maand2.DisplayMember = ""
        Me.cbJaar_Maand2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbJaar_Maand2.FieldContainsError = False
        Me.cbJaar_Maand2.FieldMandatory = False
        Me.cbJaar_Maand2.FormatString = ""
        Me.cbJaar_Maand2.IconType = Enums.IconTypes.None
        Me.cbJaar_Maand2.LabelEnabled = False
        Me.cbJaar_Maand2.LabelText = ""
        Me.cbJaar_Maand2.LabelWidth = 150
        Me.cbJaar_Maand2.Location = New System.Drawing.Point(305, 27)
        Me.cbJaar_Maand2.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbJaar_Maand2.Name = "cbJaar_Maand2"
        Me.cbJaar_Maand2.SelectedIndex = -1
        Me.cbJaar_Maand2.SelectedValue = Nothing
        Me.cbJaar_Maand2.Size = New System.Drawing.Size(91, 21)
        Me.cbJaar_Maand2.TabIndex = 23
        Me.cbJaar_Maand2.Text = "A_ComboBox5"
        Me.cbJaar_Maand2.ToolTip = ""
        Me.cbJaar_Maand2.Value = Nothing
        Me.cbJaar_Maand2.ValueMember = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(243, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "van maand"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(26, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "iedere"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(88, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 13)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "van maand"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(26, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "dag"
        '
        'RBJaar2
        '
        Me.RBJaar2.AutoSize = True
        Me.RBJaar2.Location = New System.Drawing.Point(6, 31)
        Me.RBJaar2.Name = "RBJaar2"
        Me.RBJaar2.Size = New System.Drawing.Size(14, 13)
        Me.RBJaar2.TabIndex = 18
        Me.RBJaar2.UseVisualStyleBackColor = True
        '
        'RBJaar1
        '
        Me.RBJaar1.AutoSize = True
        Me.RBJaar1.Checked = True
        Me.RBJaar1.Location = New System.Drawing.Point(6, 7)
        Me.RBJaar1.Name = "RBJaar1"
        Me.RBJaar1.Size = New System.Drawing.Size(14, 13)
        Me.RBJaar1.TabIndex = 17
        Me.RBJaar1.TabStop = True
        Me.RBJaar1.UseVisualStyleBackColor = True
        '
        'cbJaar_Dag
        '
        Me.cbJaar_Dag.ColorBackground = System.Drawing.Color.White
        Me.cbJaar_Dag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbJaar_Dag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbJaar_Dag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbJaar_Dag.DataFieldName = ""
        Me.cbJaar_Dag.DataSource = Nothing
        Me.cbJaar_Dag.DataTableName = ""
        Me.cbJaar_Dag.DataType = Nothing
        Me.cbJaar_Dag.DisplayMember = ""
        Me.cbJaar_Dag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbJaar_Dag.FieldContainsError = False
        Me.cbJaar_Dag.FieldMandatory = False
        Me.cbJaar_Dag.FormatString = ""
        Me.cbJaar_Dag.IconType = Enums.IconTypes.None
        Me.cbJaar_Dag.LabelEnabled = False
        Me.cbJaar_Dag.LabelText = ""
        Me.cbJaar_Dag.LabelWidth = 150
        Me.cbJaar_Dag.Location = New System.Drawing.Point(152, 27)
        Me.cbJaar_Dag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbJaar_Dag.Name = "cbJaar_Dag"
        Me.cbJaar_Dag.SelectedIndex = -1
        Me.cbJaar_Dag.SelectedValue = Nothing
        Me.cbJaar_Dag.Size = New System.Drawing.Size(91, 21)
        Me.cbJaar_Dag.TabIndex = 22
        Me.cbJaar_Dag.Text = "A_ComboBox3"
        Me.cbJaar_Dag.ToolTip = ""
        Me.cbJaar_Dag.Value = Nothing
        Me.cbJaar_Dag.ValueMember = ""
        '
        'cbJaar_Zoveelste
        '
        Me.cbJaar_Zoveelste.ColorBackground = System.Drawing.Color.White
        Me.cbJaar_Zoveelste.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbJaar_Zoveelste.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbJaar_Zoveelste.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbJaar_Zoveelste.DataFieldName = ""
        Me.cbJaar_Zoveelste.DataSource = Nothing
        Me.cbJaar_Zoveelste.DataTableName = ""
        Me.cbJaar_Zoveelste.DataType = Nothing
        Me.cbJaar_Zoveelste.DisplayMember = ""
        Me.cbJaar_Zoveelste.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbJaar_Zoveelste.FieldContainsError = False
        Me.cbJaar_Zoveelste.FieldMandatory = False
        Me.cbJaar_Zoveelste.FormatString = ""
        Me.cbJaar_Zoveelste.IconType = Enums.IconTypes.None
        Me.cbJaar_Zoveelste.LabelEnabled = False
        Me.cbJaar_Zoveelste.LabelText = ""
        Me.cbJaar_Zoveelste.LabelWidth = 150
        Me.cbJaar_Zoveelste.Location = New System.Drawing.Point(68, 27)
        Me.cbJaar_Zoveelste.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbJaar_Zoveelste.Name = "cbJaar_Zoveelste"
        Me.cbJaar_Zoveelste.SelectedIndex = -1
        Me.cbJaar_Zoveelste.SelectedValue = Nothing
        Me.cbJaar_Zoveelste.Size = New System.Drawing.Size(78, 21)
        Me.cbJaar_Zoveelste.TabIndex = 21
        Me.cbJaar_Zoveelste.Text = "A_ComboBox4"
        Me.cbJaar_Zoveelste.ToolTip = ""
        Me.cbJaar_Zoveelste.Value = Nothing
        Me.cbJaar_Zoveelste.ValueMember = ""
        '
        'tbJaar_Dag
        '
        Me.tbJaar_Dag.BackColor = System.Drawing.Color.Transparent
        Me.tbJaar_Dag.ColorBackground = System.Drawing.Color.White
        Me.tbJaar_Dag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.tbJaar_Dag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.tbJaar_Dag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.tbJaar_Dag.ControlStyle = Enums.ControlStyles.Numeric
        Me.tbJaar_Dag.DataFieldName = ""
        Me.tbJaar_Dag.DataTableName = ""
        Me.tbJaar_Dag.DataType = Nothing
        Me.tbJaar_Dag.FieldContainsError = False
        Me.tbJaar_Dag.FieldMandatory = False
        Me.tbJaar_Dag.FilterString = "0123456789-.,"
        Me.tbJaar_Dag.FilterStringMode = Enums.FilterStringModes.Characters_Allowed
        Me.tbJaar_Dag.FormatString = ""
        Me.tbJaar_Dag.IconType = Enums.IconTypes.None
        Me.tbJaar_Dag.InvalidDateAction = Enums.InvalidDateActions.Set_To_Zero
        Me.tbJaar_Dag.LabelEnabled = False
        Me.tbJaar_Dag.LabelText = ""
        Me.tbJaar_Dag.LabelWidth = 150
        Me.tbJaar_Dag.Location = New System.Drawing.Point(55, 5)
        Me.tbJaar_Dag.Margin = New System.Windows.Forms.Padding(1)
        Me.tbJaar_Dag.MaskString = ""
        Me.tbJaar_Dag.MaxLength = 255
        Me.tbJaar_Dag.MaxValue = 31.0R
        Me.tbJaar_Dag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.tbJaar_Dag.MinValue = 1.0R
        Me.tbJaar_Dag.MultiLine = False
        Me.tbJaar_Dag.Name = "tbJaar_Dag"
        Me.tbJaar_Dag.ReadOnly = False
        Me.tbJaar_Dag.SelectTextOnFocus = False
        Me.tbJaar_Dag.Size = New System.Drawing.Size(30, 20)
        Me.tbJaar_Dag.TabIndex = 19
        Me.tbJaar_Dag.Text = "0"
        Me.tbJaar_Dag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbJaar_Dag.ToolTip = ""
        Me.tbJaar_Dag.UseMinMax = True
        Me.tbJaar_Dag.Value = 0
        '
        'TabPageMonth
        '
        Me.TabPageMonth.Controls.Add(Me.Label14)
        Me.TabPageMonth.Controls.Add(Me.Label15)
        Me.TabPageMonth.Controls.Add(Me.Label13)
        Me.TabPageMonth.Controls.Add(Me.Label12)
        Me.TabPageMonth.Controls.Add(Me.Label11)
        Me.TabPageMonth.Controls.Add(Me.Label10)
        Me.TabPageMonth.Controls.Add(Me.RBMaand2)
        Me.TabPageMonth.Controls.Add(Me.rbMaand1)
        Me.TabPageMonth.Controls.Add(Me.tbMaand_Maanden2)
        Me.TabPageMonth.Controls.Add(Me.cbMaand_Dag)
        Me.TabPageMonth.Controls.Add(Me.cbMaand_Zoveelste)
        Me.TabPageMonth.Controls.Add(Me.tbMaand_Maanden)
        Me.TabPageMonth.Controls.Add(Me.tbMaand_Dag)
        Me.TabPageMonth.Location = New System.Drawing.Point(4, 25)
        Me.TabPageMonth.Name = "TabPageMonth"
        Me.TabPageMonth.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPageMonth.Size = New System.Drawing.Size(456, 60)
        Me.TabPageMonth.TabIndex = 2
        Me.TabPageMonth.Tag = "3"
        Me.TabPageMonth.Text = "Per maand"
        Me.TabPageMonth.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(356, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "maand(en)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(263, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "van iedere"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "iedere"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(181, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "maand(en)"
        Me.Label12.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(89, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "van iedere"
        Me.Label11.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "dag"
        Me.Label10.Visible = False
        '
        'RBMaand2
        '
        Me.RBMaand2.AutoSize = True
        Me.RBMaand2.Location = New System.Drawing.Point(6, 46)
        Me.RBMaand2.Name = "RBMaand2"
        Me.RBMaand2.Size = New System.Drawing.Size(14, 13)
        Me.RBMaand2.TabIndex = 1
        Me.RBMaand2.UseVisualStyleBackColor = True
        Me.RBMaand2.Visible = False
        '
        'rbMaand1
        '
        Me.rbMaand1.AutoSize = True
        Me.rbMaand1.Checked = True
        Me.rbMaand1.Location = New System.Drawing.Point(6, 28)
        Me.rbMaand1.Name = "rbMaand1"
        Me.rbMaand1.Size = New System.Drawing.Size(14, 13)
        Me.rbMaand1.TabIndex = 0
        Me.rbMaand1.TabStop = True
        Me.rbMaand1.UseVisualStyleBackColor = True
        Me.rbMaand1.Visible = False
        '
        'tbMaand_Maanden2
        '
        Me.tbMaand_Maanden2.BackColor = System.Drawing.Color.Transparent
        Me.tbMaand_Maanden2.ColorBackground = System.Drawing.Color.White
        Me.tbMaand_Maanden2.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.tbMaand_Maanden2.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.tbMaand_Maanden2.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.tbMaand_Maanden2.ControlStyle = Enums.ControlStyles.Numeric
        Me.tbMaand_Maanden2.DataFieldName = ""
        Me.tbMaand_Maanden2.DataTableName = ""
        Me.tbMaand_Maanden2.DataType = Nothing
        Me.tbMaand_Maanden2.FieldContainsError = False
        Me.tbMaand_Maanden2.FieldMandatory = False
        Me.tbMaand_Maanden2.FilterString = "0123456789"
        Me.tbMaand_Maanden2.FilterStringMode = Enums.FilterStringModes.Characters_Allowed
        Me.tbMaand_Maanden2.FormatString = ""
        Me.tbMaand_Maanden2.IconType = Enums.IconTypes.None
        Me.tbMaand_Maanden2.InvalidDateAction = Enums.InvalidDateActions.Set_To_Zero
        Me.tbMaand_Maanden2.LabelEnabled = False
        Me.tbMaand_Maanden2.LabelText = ""
        Me.tbMaand_Maanden2.LabelWidth = 150
        Me.tbMaand_Maanden2.Location = New System.Drawing.Point(324, 4)
        Me.tbMaand_Maanden2.Margin = New System.Windows.Forms.Padding(1)
        Me.tbMaand_Maanden2.MaskString = ""
        Me.tbMaand_Maanden2.MaxLength = 255
        Me.tbMaand_Maanden2.MaxValue = 12.0R
        Me.tbMaand_Maanden2.MinimumSize = New System.Drawing.Size(0, 20)
        Me.tbMaand_Maanden2.MinValue = 1.0R
        Me.tbMaand_Maanden2.MultiLine = False
        Me.tbMaand_Maanden2.Name = "tbMaand_Maanden2"
        Me.tbMaand_Maanden2.ReadOnly = False
        Me.tbMaand_Maanden2.SelectTextOnFocus = False
        Me.tbMaand_Maanden2.Size = New System.Drawing.Size(30, 20)
        Me.tbMaand_Maanden2.TabIndex = 16
        Me.tbMaand_Maanden2.Text = "0"
        Me.tbMaand_Maanden2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMaand_Maanden2.ToolTip = ""
        Me.tbMaand_Maanden2.UseMinMax = True
        Me.tbMaand_Maanden2.Value = 0
        '
        'cbMaand_Dag
        '
        Me.cbMaand_Dag.ColorBackground = System.Drawing.Color.White
        Me.cbMaand_Dag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbMaand_Dag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbMaand_Dag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbMaand_Dag.DataFieldName = ""
        Me.cbMaand_Dag.DataSource = Nothing
        Me.cbMaand_Dag.DataTableName = ""
        Me.cbMaand_Dag.DataType = Nothing
        Me.cbMaand_Dag.DisplayMember = ""
        Me.cbMaand_Dag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbMaand_Dag.FieldContainsError = False
        Me.cbMaand_Dag.FieldMandatory = False
        Me.cbMaand_Dag.FormatString = ""
        Me.cbMaand_Dag.IconType = Enums.IconTypes.None
        Me.cbMaand_Dag.LabelEnabled = False
        Me.cbMaand_Dag.LabelText = ""
        Me.cbMaand_Dag.LabelWidth = 150
        Me.cbMaand_Dag.Location = New System.Drawing.Point(131, 3)
        Me.cbMaand_Dag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbMaand_Dag.Name = "cbMaand_Dag"
        Me.cbMaand_Dag.SelectedIndex = -1
        Me.cbMaand_Dag.SelectedValue = Nothing
        Me.cbMaand_Dag.Size = New System.Drawing.Size(130, 21)
        Me.cbMaand_Dag.TabIndex = 15
        Me.cbMaand_Dag.Text = "A_ComboBox2"
        Me.cbMaand_Dag.ToolTip = ""
        Me.cbMaand_Dag.Value = Nothing
        Me.cbMaand_Dag.ValueMember = ""
        '
        'cbMaand_Zoveelste
        '
        Me.cbMaand_Zoveelste.ColorBackground = System.Drawing.Color.White
        Me.cbMaand_Zoveelste.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbMaand_Zoveelste.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbMaand_Zoveelste.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbMaand_Zoveelste.DataFieldName = ""
        Me.cbMaand_Zoveelste.DataSource = Nothing
        Me.cbMaand_Zoveelste.DataTableName = ""
        Me.cbMaand_Zoveelste.DataType = Nothing
        Me.cbMaand_Zoveelste.DisplayMember = ""
        Me.cbMaand_Zoveelste.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbMaand_Zoveelste.FieldContainsError = False
        Me.cbMaand_Zoveelste.FieldMandatory = False
        Me.cbMaand_Zoveelste.FormatString = ""
        Me.cbMaand_Zoveelste.IconType = Enums.IconTypes.None
        Me.cbMaand_Zoveelste.LabelEnabled = False
        Me.cbMaand_Zoveelste.LabelText = ""
        Me.cbMaand_Zoveelste.LabelWidth = 150
        Me.cbMaand_Zoveelste.Location = New System.Drawing.Point(47, 3)
        Me.cbMaand_Zoveelste.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbMaand_Zoveelste.Name = "cbMaand_Zoveelste"
        Me.cbMaand_Zoveelste.SelectedIndex = -1
        Me.cbMaand_Zoveelste.SelectedValue = Nothing
        Me.cbMaand_Zoveelste.Size = New System.Drawing.Size(78, 21)
        Me.cbMaand_Zoveelste.TabIndex = 14
        Me.cbMaand_Zoveelste.Text = "A_ComboBox1"
        Me.cbMaand_Zoveelste.ToolTip = ""
        Me.cbMaand_Zoveelste.Value = Nothing
        Me.cbMaand_Zoveelste.ValueMember = ""
        '
        'tbMaand_Maanden
        '
        Me.tbMaand_Maanden.BackColor = System.Drawing.Color.Transparent
        Me.tbMaand_Maanden.ColorBackground = System.Drawing.Color.White
        Me.tbMaand_Maanden.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.tbMaand_Maanden.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.tbMaand_Maanden.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.tbMaand_Maanden.ControlStyle = Enums.ControlStyles.Numeric
        Me.tbMaand_Maanden.DataFieldName = ""
        Me.tbMaand_Maanden.DataTableName = ""
        Me.tbMaand_Maanden.DataType = Nothing
        Me.tbMaand_Maanden.FieldContainsError = False
        Me.tbMaand_Maanden.FieldMandatory = False
        Me.tbMaand_Maanden.FilterString = "0123456789-.,"
        Me.tbMaand_Maanden.FilterStringMode = Enums.FilterStringModes.Characters_Allowed
        Me.tbMaand_Maanden.FormatString = ""
        Me.tbMaand_Maanden.IconType = Enums.IconTypes.None
        Me.tbMaand_Maanden.InvalidDateAction = Enums.InvalidDateActions.Set_To_Zero
        Me.tbMaand_Maanden.LabelEnabled = False
        Me.tbMaand_Maanden.LabelText = ""
        Me.tbMaand_Maanden.LabelWidth = 150
        Me.tbMaand_Maanden.Location = New System.Drawing.Point(150, 26)
        Me.tbMaand_Maanden.Margin = New System.Windows.Forms.Padding(1)
        Me.tbMaand_Maanden.MaskString = ""
        Me.tbMaand_Maanden.MaxLength = 255
        Me.tbMaand_Maanden.MaxValue = 0.0R
        Me.tbMaand_Maanden.MinimumSize = New System.Drawing.Size(0, 20)
        Me.tbMaand_Maanden.MinValue = 0.0R
        Me.tbMaand_Maanden.MultiLine = False
        Me.tbMaand_Maanden.Name = "tbMaand_Maanden"
        Me.tbMaand_Maanden.ReadOnly = False
        Me.tbMaand_Maanden.SelectTextOnFocus = False
        Me.tbMaand_Maanden.Size = New System.Drawing.Size(30, 20)
        Me.tbMaand_Maanden.TabIndex = 5
        Me.tbMaand_Maanden.Text = "0"
        Me.tbMaand_Maanden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMaand_Maanden.ToolTip = ""
        Me.tbMaand_Maanden.UseMinMax = False
        Me.tbMaand_Maanden.Value = 0
        Me.tbMaand_Maanden.Visible = False
        '
        'tbMaand_Dag
        '
        Me.tbMaand_Dag.BackColor = System.Drawing.Color.Transparent
        Me.tbMaand_Dag.ColorBackground = System.Drawing.Color.White
        Me.tbMaand_Dag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.tbMaand_Dag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.tbMaand_Dag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.tbMaand_Dag.ControlStyle = Enums.ControlStyles.Numeric
        Me.tbMaand_Dag.DataFieldName = ""
        Me.tbMaand_Dag.DataTableName = ""
        Me.tbMaand_Dag.DataType = Nothing
        Me.tbMaand_Dag.FieldContainsError = False
        Me.tbMaand_Dag.FieldMandatory = False
        Me.tbMaand_Dag.FilterString = "0123456789-.,"
        Me.tbMaand_Dag.FilterStringMode = Enums.FilterStringModes.Characters_Allowed
        Me.tbMaand_Dag.FormatString = ""
        Me.tbMaand_Dag.IconType = Enums.IconTypes.None
        Me.tbMaand_Dag.InvalidDateAction = Enums.InvalidDateActions.Set_To_Zero
        Me.tbMaand_Dag.LabelEnabled = False
        Me.tbMaand_Dag.LabelText = ""
        Me.tbMaand_Dag.LabelWidth = 150
        Me.tbMaand_Dag.Location = New System.Drawing.Point(55, 26)
        Me.tbMaand_Dag.Margin = New System.Windows.Forms.Padding(1)
        Me.tbMaand_Dag.MaskString = ""
        Me.tbMaand_Dag.MaxLength = 255
        Me.tbMaand_Dag.MaxValue = 0.0R
        Me.tbMaand_Dag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.tbMaand_Dag.MinValue = 0.0R
        Me.tbMaand_Dag.MultiLine = False
        Me.tbMaand_Dag.Name = "tbMaand_Dag"
        Me.tbMaand_Dag.ReadOnly = False
        Me.tbMaand_Dag.SelectTextOnFocus = False
        Me.tbMaand_Dag.Size = New System.Drawing.Size(30, 20)
        Me.tbMaand_Dag.TabIndex = 3
        Me.tbMaand_Dag.Text = "0"
        Me.tbMaand_Dag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMaand_Dag.ToolTip = ""
        Me.tbMaand_Dag.UseMinMax = False
        Me.tbMaand_Dag.Value = 0
        Me.tbMaand_Dag.Visible = False
        '
        'TabPageWeek
        '
        Me.TabPageWeek.Controls.Add(Me.Label7)
        Me.TabPageWeek.Controls.Add(Me.Label8)
        Me.TabPageWeek.Controls.Add(Me.label23)
        Me.TabPageWeek.Controls.Add(Me.Label6)
        Me.TabPageWeek.Controls.Add(Me.Label5)
        Me.TabPageWeek.Controls.Add(Me.Label4)
        Me.TabPageWeek.Controls.Add(Me.Label3)
        Me.TabPageWeek.Controls.Add(Me.Label2)
        Me.TabPageWeek.Controls.Add(Me.cbWeek_Zondag)
        Me.TabPageWeek.Controls.Add(Me.cbWeek_Zaterdag)
        Me.TabPageWeek.Controls.Add(Me.cbWeek_Vrijdag)
        Me.TabPageWeek.Controls.Add(Me.cbWeek_Donderdag)
        Me.TabPageWeek.Controls.Add(Me.cbWeek_Woensdag)
        Me.TabPageWeek.Controls.Add(Me.cbWeek_Dinsdag)
        Me.TabPageWeek.Controls.Add(Me.cbWeek_Maandag)
        Me.TabPageWeek.Controls.Add(Me.tbWeek_Weken)
        Me.TabPageWeek.Location = New System.Drawing.Point(4, 25)
        Me.TabPageWeek.Name = "TabPageWeek"
        Me.TabPageWeek.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPageWeek.Size = New System.Drawing.Size(456, 60)
        Me.TabPageWeek.TabIndex = 1
        Me.TabPageWeek.Tag = "2"
        Me.TabPageWeek.Text = "Per week"
        Me.TabPageWeek.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(188, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "zondag"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(106, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "zaterdag"
        '
        'label23
        '
        Me.label23.AutoSize = True
        Me.label23.Location = New System.Drawing.Point(23, 47)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(38, 13)
        Me.label23.TabIndex = 14
        Me.label23.Text = "vrijdag"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(273, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "donderdag"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(188, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "woensdag"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(106, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "dinsdag"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "maandag"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(125, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(191, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "we(e)k(en) op de onderstaande dagen:"
        '
        'cbWeek_Zondag
        '
        Me.cbWeek_Zondag.ColorBackground = System.Drawing.Color.White
        Me.cbWeek_Zondag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbWeek_Zondag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbWeek_Zondag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbWeek_Zondag.DataFieldName = ""
        Me.cbWeek_Zondag.DataTableName = ""
        Me.cbWeek_Zondag.DataType = Nothing
        Me.cbWeek_Zondag.FieldContainsError = False
        Me.cbWeek_Zondag.FieldMandatory = False
        Me.cbWeek_Zondag.IconType = Enums.IconTypes.None
        Me.cbWeek_Zondag.LabelEnabled = False
        Me.cbWeek_Zondag.LabelText = ""
        Me.cbWeek_Zondag.LabelWidth = 150
        Me.cbWeek_Zondag.Location = New System.Drawing.Point(171, 43)
        Me.cbWeek_Zondag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbWeek_Zondag.Name = "cbWeek_Zondag"
        Me.cbWeek_Zondag.Size = New System.Drawing.Size(15, 20)
        Me.cbWeek_Zondag.TabIndex = 13
        Me.cbWeek_Zondag.ToolTip = ""
        Me.cbWeek_Zondag.Value = False
        '
        'cbWeek_Zaterdag
        '
        Me.cbWeek_Zaterdag.ColorBackground = System.Drawing.Color.White
        Me.cbWeek_Zaterdag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbWeek_Zaterdag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbWeek_Zaterdag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbWeek_Zaterdag.DataFieldName = ""
        Me.cbWeek_Zaterdag.DataTableName = ""
        Me.cbWeek_Zaterdag.DataType = Nothing
        Me.cbWeek_Zaterdag.FieldContainsError = False
        Me.cbWeek_Zaterdag.FieldMandatory = False
        Me.cbWeek_Zaterdag.IconType = Enums.IconTypes.None
        Me.cbWeek_Zaterdag.LabelEnabled = False
        Me.cbWeek_Zaterdag.LabelText = ""
        Me.cbWeek_Zaterdag.LabelWidth = 150
        Me.cbWeek_Zaterdag.Location = New System.Drawing.Point(89, 43)
        Me.cbWeek_Zaterdag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbWeek_Zaterdag.Name = "cbWeek_Zaterdag"
        Me.cbWeek_Zaterdag.Size = New System.Drawing.Size(15, 20)
        Me.cbWeek_Zaterdag.TabIndex = 12
        Me.cbWeek_Zaterdag.ToolTip = ""
        Me.cbWeek_Zaterdag.Value = False
        '
        'cbWeek_Vrijdag
        '
        Me.cbWeek_Vrijdag.ColorBackground = System.Drawing.Color.White
        Me.cbWeek_Vrijdag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbWeek_Vrijdag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbWeek_Vrijdag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbWeek_Vrijdag.DataFieldName = ""
        Me.cbWeek_Vrijdag.DataTableName = ""
        Me.cbWeek_Vrijdag.DataType = Nothing
        Me.cbWeek_Vrijdag.FieldContainsError = False
        Me.cbWeek_Vrijdag.FieldMandatory = False
        Me.cbWeek_Vrijdag.IconType = Enums.IconTypes.None
        Me.cbWeek_Vrijdag.LabelEnabled = False
        Me.cbWeek_Vrijdag.LabelText = ""
        Me.cbWeek_Vrijdag.LabelWidth = 150
        Me.cbWeek_Vrijdag.Location = New System.Drawing.Point(6, 43)
        Me.cbWeek_Vrijdag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbWeek_Vrijdag.Name = "cbWeek_Vrijdag"
        Me.cbWeek_Vrijdag.Size = New System.Drawing.Size(15, 20)
        Me.cbWeek_Vrijdag.TabIndex = 11
        Me.cbWeek_Vrijdag.ToolTip = ""
        Me.cbWeek_Vrijdag.Value = False
        '
        'cbWeek_Donderdag
        '
        Me.cbWeek_Donderdag.ColorBackground = System.Drawing.Color.White
        Me.cbWeek_Donderdag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbWeek_Donderdag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbWeek_Donderdag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbWeek_Donderdag.DataFieldName = ""
        Me.cbWeek_Donderdag.DataTableName = ""
        Me.cbWeek_Donderdag.DataType = Nothing
        Me.cbWeek_Donderdag.FieldContainsError = False
        Me.cbWeek_Donderdag.FieldMandatory = False
        Me.cbWeek_Donderdag.IconType = Enums.IconTypes.None
        Me.cbWeek_Donderdag.LabelEnabled = False
        Me.cbWeek_Donderdag.LabelText = ""
        Me.cbWeek_Donderdag.LabelWidth = 150
        Me.cbWeek_Donderdag.Location = New System.Drawing.Point(256, 24)
        Me.cbWeek_Donderdag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbWeek_Donderdag.Name = "cbWeek_Donderdag"
        Me.cbWeek_Donderdag.Size = New System.Drawing.Size(15, 20)
        Me.cbWeek_Donderdag.TabIndex = 10
        Me.cbWeek_Donderdag.ToolTip = ""
        Me.cbWeek_Donderdag.Value = False
        '
        'cbWeek_Woensdag
        '
        Me.cbWeek_Woensdag.ColorBackground = System.Drawing.Color.White
        Me.cbWeek_Woensdag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbWeek_Woensdag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbWeek_Woensdag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbWeek_Woensdag.DataFieldName = ""
        Me.cbWeek_Woensdag.DataTableName = ""
        Me.cbWeek_Woensdag.DataType = Nothing
        Me.cbWeek_Woensdag.FieldContainsError = False
        Me.cbWeek_Woensdag.FieldMandatory = False
        Me.cbWeek_Woensdag.IconType = Enums.IconTypes.None
        Me.cbWeek_Woensdag.LabelEnabled = False
        Me.cbWeek_Woensdag.LabelText = ""
        Me.cbWeek_Woensdag.LabelWidth = 150
        Me.cbWeek_Woensdag.Location = New System.Drawing.Point(171, 24)
        Me.cbWeek_Woensdag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbWeek_Woensdag.Name = "cbWeek_Woensdag"
        Me.cbWeek_Woensdag.Size = New System.Drawing.Size(15, 20)
        Me.cbWeek_Woensdag.TabIndex = 9
        Me.cbWeek_Woensdag.ToolTip = ""
        Me.cbWeek_Woensdag.Value = False
        '
        'cbWeek_Dinsdag
        '
        Me.cbWeek_Dinsdag.ColorBackground = System.Drawing.Color.White
        Me.cbWeek_Dinsdag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbWeek_Dinsdag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbWeek_Dinsdag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbWeek_Dinsdag.DataFieldName = ""
        Me.cbWeek_Dinsdag.DataTableName = ""
        Me.cbWeek_Dinsdag.DataType = Nothing
        Me.cbWeek_Dinsdag.FieldContainsError = False
        Me.cbWeek_Dinsdag.FieldMandatory = False
        Me.cbWeek_Dinsdag.IconType = Enums.IconTypes.None
        Me.cbWeek_Dinsdag.LabelEnabled = False
        Me.cbWeek_Dinsdag.LabelText = ""
        Me.cbWeek_Dinsdag.LabelWidth = 150
        Me.cbWeek_Dinsdag.Location = New System.Drawing.Point(89, 24)
        Me.cbWeek_Dinsdag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbWeek_Dinsdag.Name = "cbWeek_Dinsdag"
        Me.cbWeek_Dinsdag.Size = New System.Drawing.Size(15, 20)
        Me.cbWeek_Dinsdag.TabIndex = 8
        Me.cbWeek_Dinsdag.ToolTip = ""
        Me.cbWeek_Dinsdag.Value = False
        '
        'cbWeek_Maandag
        '
        Me.cbWeek_Maandag.ColorBackground = System.Drawing.Color.White
        Me.cbWeek_Maandag.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.cbWeek_Maandag.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.cbWeek_Maandag.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.cbWeek_Maandag.DataFieldName = ""
        Me.cbWeek_Maandag.DataTableName = ""
        Me.cbWeek_Maandag.DataType = Nothing
        Me.cbWeek_Maandag.FieldContainsError = False
        Me.cbWeek_Maandag.FieldMandatory = False
        Me.cbWeek_Maandag.IconType = Enums.IconTypes.None
        Me.cbWeek_Maandag.LabelEnabled = False
        Me.cbWeek_Maandag.LabelText = ""
        Me.cbWeek_Maandag.LabelWidth = 150
        Me.cbWeek_Maandag.Location = New System.Drawing.Point(6, 24)
        Me.cbWeek_Maandag.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cbWeek_Maandag.Name = "cbWeek_Maandag"
        Me.cbWeek_Maandag.Size = New System.Drawing.Size(15, 20)
        Me.cbWeek_Maandag.TabIndex = 7
        Me.cbWeek_Maandag.ToolTip = ""
        Me.cbWeek_Maandag.Value = False
        '
        'tbWeek_Weken
        '
        Me.tbWeek_Weken.BackColor = System.Drawing.Color.Transparent
        Me.tbWeek_Weken.ColorBackground = System.Drawing.Color.White
        Me.tbWeek_Weken.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.tbWeek_Weken.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.tbWeek_Weken.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.tbWeek_Weken.ControlStyle = Enums.ControlStyles.Numeric
        Me.tbWeek_Weken.DataFieldName = ""
        Me.tbWeek_Weken.DataTableName = ""
        Me.tbWeek_Weken.DataType = Nothing
        Me.tbWeek_Weken.FieldContainsError = False
        Me.tbWeek_Weken.FieldMandatory = False
        Me.tbWeek_Weken.FilterString = "0123456789"
        Me.tbWeek_Weken.FilterStringMode = Enums.FilterStringModes.Characters_Allowed
        Me.tbWeek_Weken.FormatString = ""
        Me.tbWeek_Weken.IconType = Enums.IconTypes.None
        Me.tbWeek_Weken.InvalidDateAction = Enums.InvalidDateActions.Set_To_Zero
        Me.tbWeek_Weken.LabelEnabled = True
        Me.tbWeek_Weken.LabelText = "Herhaal iedere"
        Me.tbWeek_Weken.LabelWidth = 80
        Me.tbWeek_Weken.Location = New System.Drawing.Point(4, 4)
        Me.tbWeek_Weken.Margin = New System.Windows.Forms.Padding(1)
        Me.tbWeek_Weken.MaskString = ""
        Me.tbWeek_Weken.MaxLength = 255
        Me.tbWeek_Weken.MaxValue = 52.0R
        Me.tbWeek_Weken.MinimumSize = New System.Drawing.Size(0, 20)
        Me.tbWeek_Weken.MinValue = 1.0R
        Me.tbWeek_Weken.MultiLine = False
        Me.tbWeek_Weken.Name = "tbWeek_Weken"
        Me.tbWeek_Weken.ReadOnly = False
        Me.tbWeek_Weken.SelectTextOnFocus = False
        Me.tbWeek_Weken.Size = New System.Drawing.Size(113, 20)
        Me.tbWeek_Weken.TabIndex = 6
        Me.tbWeek_Weken.Text = "1"
        Me.tbWeek_Weken.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbWeek_Weken.ToolTip = ""
        Me.tbWeek_Weken.UseMinMax = True
        Me.tbWeek_Weken.Value = 1
        '
        'TabPageDay
        '
        Me.TabPageDay.Controls.Add(Me.Label1)
        Me.TabPageDay.Controls.Add(Me.tbDag_Dagen)
        Me.TabPageDay.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDay.Name = "TabPageDay"
        Me.TabPageDay.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPageDay.Size = New System.Drawing.Size(456, 60)
        Me.TabPageDay.TabIndex = 0
        Me.TabPageDay.Tag = "1"
        Me.TabPageDay.Text = "Per dag"
        Me.TabPageDay.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(125, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "dag(en)"
        '
        'tbDag_Dagen
        '
        Me.tbDag_Dagen.BackColor = System.Drawing.Color.Transparent
        Me.tbDag_Dagen.ColorBackground = System.Drawing.Color.White
        Me.tbDag_Dagen.ColorBackgroundError = System.Drawing.Color.LightSalmon
        Me.tbDag_Dagen.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
        Me.tbDag_Dagen.ColorBackgroundSelected = System.Drawing.Color.LightYellow
        Me.tbDag_Dagen.ControlStyle = Enums.ControlStyles.Numeric
        Me.tbDag_Dagen.DataFieldName = ""
        Me.tbDag_Dagen.DataTableName = ""
        Me.tbDag_Dagen.DataType = Nothing
        Me.tbDag_Dagen.FieldContainsError = False
        Me.tbDag_Dagen.FieldMandatory = False
        Me.tbDag_Dagen.FilterString = "0123456789"
        Me.tbDag_Dagen.FilterStringMode = Enums.FilterStringModes.Characters_Allowed
        Me.tbDag_Dagen.FormatString = ""
        Me.tbDag_Dagen.IconType = Enums.IconTypes.Blank
        Me.tbDag_Dagen.InvalidDateAction = Enums.InvalidDateActions.Set_To_Zero
        Me.tbDag_Dagen.LabelEnabled = True
        Me.tbDag_Dagen.LabelText = "Herhaal iedere"
        Me.tbDag_Dagen.LabelWidth = 80
        Me.tbDag_Dagen.Location = New System.Drawing.Point(4, 4)
        Me.tbDag_Dagen.Margin = New System.Windows.Forms.Padding(1)
        Me.tbDag_Dagen.MaskString = ""
        Me.tbDag_Dagen.MaxLength = 255
        Me.tbDag_Dagen.MaxValue = 31.0R
        Me.tbDag_Dagen.MinimumSize = New System.Drawing.Size(0, 20)
        Me.tbDag_Dagen.MinValue = 1.0R
        Me.tbDag_Dagen.MultiLine = False
        Me.tbDag_Dagen.Name = "tbDag_Dagen"
        Me.tbDag_Dagen.ReadOnly = False
        Me.tbDag_Dagen.SelectTextOnFocus = False
        Me.tbDag_Dagen.Size = New System.Drawing.Size(113, 20)
        Me.tbDag_Dagen.TabIndex = 5
        Me.tbDag_Dagen.Text = "1"
        Me.tbDag_Dagen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDag_Dagen.ToolTip = ""
        Me.tbDag_Dagen.UseMinMax = True
        Me.tbDag_Dagen.Value = 1
        '
        'A_DatumHerhaalSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox)
        Me.MinimumSize = New System.Drawing.Size(0, 107)
        Me.Name = "A_DatumHerhaalSelector"
        Me.Size = New System.Drawing.Size(469, 107)
        Me.GroupBox.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPageYear.ResumeLayout(False)
        Me.TabPageYear.PerformLayout()
        Me.TabPageMonth.ResumeLayout(False)
        Me.TabPageMonth.PerformLayout()
        Me.TabPageWeek.ResumeLayout(False)
        Me.TabPageWeek.PerformLayout()
        Me.TabPageDay.ResumeLayout(False)
        Me.TabPageDay.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPageDay As TabPage
    Friend WithEvents TabPageWeek As TabPage
    Friend WithEvents TabPageMonth As TabPage
    Friend WithEvents TabPageYear As TabPage
    Friend WithEvents tbDag_Dagen As A_TextV3
    Friend WithEvents Label1 As Label
    Friend WithEvents cbWeek_Maandag As A_Checkbox
    Friend WithEvents Label2 As Label
    Friend WithEvents tbWeek_Weken As A_TextV3
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cbWeek_Dinsdag As A_Checkbox
    Friend WithEvents Label7 As Label
    Friend WithEvents cbWeek_Zondag As A_Checkbox
    Friend WithEvents Label8 As Label
    Friend WithEvents cbWeek_Zaterdag As A_Checkbox
    Friend WithEvents label23 As Label
    Friend WithEvents cbWeek_Vrijdag As A_Checkbox
    Friend WithEvents Label6 As Label
    Friend WithEvents cbWeek_Donderdag As A_Checkbox
    Friend WithEvents Label5 As Label
    Friend WithEvents cbWeek_Woensdag As A_Checkbox
    Friend WithEvents Label12 As Label
    Friend WithEvents tbMaand_Maanden As A_TextV3
    Friend WithEvents Label11 As Label
    Friend WithEvents tbMaand_Dag As A_TextV3
    Friend WithEvents Label10 As Label
    Friend WithEvents RBMaand2 As RadioButton
    Friend WithEvents rbMaand1 As RadioButton
    Friend WithEvents cbMaand_Zoveelste As A_ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents tbMaand_Maanden2 As A_TextV3
    Friend WithEvents Label15 As Label
    Friend WithEvents cbMaand_Dag As A_ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents cbJaar_Dag As A_ComboBox
    Friend WithEvents cbJaar_Zoveelste As A_ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents tbJaar_Dag As A_TextV3
    Friend WithEvents Label21 As Label
    Friend WithEvents RBJaar2 As RadioButton
    Friend WithEvents RBJaar1 As RadioButton
    Friend WithEvents cbJaar_Maand2 As A_ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents acb_Herhalen As A_Checkbox
    Friend WithEvents Label16 As Label
    Friend WithEvents cbJaar_Maand1 As A_ComboBox
    Friend WithEvents dtpEndDate As DateTimePicker
End Class

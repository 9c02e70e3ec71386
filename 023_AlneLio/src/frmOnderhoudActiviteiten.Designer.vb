<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnderhoudActiviteiten
    Inherits A_Controls_Net.DORDAZA_BaseForm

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
		Me.gbSelectie = New System.Windows.Forms.GroupBox
		Me.txtActiviteitID = New A_Controls_Net.A_TextV3
		Me.gbInstellingen = New System.Windows.Forms.GroupBox
		Me.cbAbsentie = New A_Controls_Net.A_Checkbox
		Me.txtOmschrijving = New A_Controls_Net.A_TextV3
		Me.txtNaam = New A_Controls_Net.A_TextV3
		Me.gbSelectie.SuspendLayout()
		Me.gbInstellingen.SuspendLayout()
		Me.SuspendLayout()
		'
		'gbSelectie
		'
		Me.gbSelectie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.gbSelectie.Controls.Add(Me.txtActiviteitID)
		Me.gbSelectie.Location = New System.Drawing.Point(8, 4)
		Me.gbSelectie.Name = "gbSelectie"
		Me.gbSelectie.Size = New System.Drawing.Size(426, 40)
		Me.gbSelectie.TabIndex = 2
		Me.gbSelectie.TabStop = False
		Me.gbSelectie.Text = "Selectie"
		'
		'txtActiviteitID
		'
		Me.txtActiviteitID.BackColor = System.Drawing.Color.Transparent
		Me.txtActiviteitID.ColorBackground = System.Drawing.Color.White
		Me.txtActiviteitID.ColorBackgroundError = System.Drawing.Color.LightSalmon
		Me.txtActiviteitID.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
		Me.txtActiviteitID.ColorBackgroundSelected = System.Drawing.Color.LightYellow
		Me.txtActiviteitID.ControlStyle = CType(3, A_Controls_Net.Enums.ControlStyles)
		Me.txtActiviteitID.DataFieldName = "pact_ActiviteitID"
		Me.txtActiviteitID.DataTableName = "PlanningActiviteit"
		Me.txtActiviteitID.DataType = Nothing
		Me.txtActiviteitID.FieldContainsError = False
		Me.txtActiviteitID.FieldMandatory = True
		Me.txtActiviteitID.FilterString = "0123456789-.,"
		Me.txtActiviteitID.FilterStringMode = A_Controls_Net.Enums.FilterStringModes.Custom
		Me.txtActiviteitID.FormatString = "000000"
		Me.txtActiviteitID.IconType = A_Controls_Net.Enums.IconTypes.OK_Required
		Me.txtActiviteitID.InvalidDateAction = A_Controls_Net.Enums.InvalidDateActions.ResetControl
		Me.txtActiviteitID.LabelEnabled = True
		Me.txtActiviteitID.LabelText = "Activiteitnummer"
		Me.txtActiviteitID.LabelWidth = 120
		Me.txtActiviteitID.Location = New System.Drawing.Point(3, 13)
		Me.txtActiviteitID.Margin = New System.Windows.Forms.Padding(1)
		Me.txtActiviteitID.MaskString = ""
		Me.txtActiviteitID.MaxLength = 255
		Me.txtActiviteitID.MaxValue = 0
		Me.txtActiviteitID.MinimumSize = New System.Drawing.Size(0, 20)
		Me.txtActiviteitID.MinValue = 0
		Me.txtActiviteitID.MultiLine = False
		Me.txtActiviteitID.Name = "txtActiviteitID"
		Me.txtActiviteitID.ReadOnly = False
		Me.txtActiviteitID.SelectTextOnFocus = True
		Me.txtActiviteitID.Size = New System.Drawing.Size(213, 20)
		Me.txtActiviteitID.TabIndex = 0
		Me.txtActiviteitID.Text = "000000"
		Me.txtActiviteitID.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtActiviteitID.ToolTip = ""
		Me.txtActiviteitID.UseMinMax = False
		Me.txtActiviteitID.Value = 0
		'
		'gbInstellingen
		'
		Me.gbInstellingen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.gbInstellingen.Controls.Add(Me.cbAbsentie)
		Me.gbInstellingen.Controls.Add(Me.txtOmschrijving)
		Me.gbInstellingen.Controls.Add(Me.txtNaam)
		Me.gbInstellingen.Location = New System.Drawing.Point(8, 48)
		Me.gbInstellingen.Name = "gbInstellingen"
		Me.gbInstellingen.Size = New System.Drawing.Size(426, 84)
		Me.gbInstellingen.TabIndex = 3
		Me.gbInstellingen.TabStop = False
		Me.gbInstellingen.Text = "Instellingen"
		'
		'cbAbsentie
		'
		Me.cbAbsentie.ColorBackground = System.Drawing.Color.White
		Me.cbAbsentie.ColorBackgroundError = System.Drawing.Color.LightSalmon
		Me.cbAbsentie.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
		Me.cbAbsentie.ColorBackgroundSelected = System.Drawing.Color.LightYellow
		Me.cbAbsentie.DataFieldName = "pact_Absentie"
		Me.cbAbsentie.DataTableName = "PlanningActiviteit"
		Me.cbAbsentie.DataType = Nothing
		Me.cbAbsentie.FieldContainsError = False
		Me.cbAbsentie.FieldMandatory = False
		Me.cbAbsentie.IconType = A_Controls_Net.Enums.IconTypes.None
		Me.cbAbsentie.LabelEnabled = True
		Me.cbAbsentie.LabelText = "Afwezig"
		Me.cbAbsentie.LabelWidth = 120
		Me.cbAbsentie.Location = New System.Drawing.Point(4, 59)
		Me.cbAbsentie.MinimumSize = New System.Drawing.Size(0, 20)
		Me.cbAbsentie.Name = "cbAbsentie"
		Me.cbAbsentie.Size = New System.Drawing.Size(303, 20)
		Me.cbAbsentie.TabIndex = 3
		Me.cbAbsentie.ToolTip = ""
		Me.cbAbsentie.Value = False
		'
		'txtOmschrijving
		'
		Me.txtOmschrijving.BackColor = System.Drawing.Color.Transparent
		Me.txtOmschrijving.ColorBackground = System.Drawing.Color.White
		Me.txtOmschrijving.ColorBackgroundError = System.Drawing.Color.LightSalmon
		Me.txtOmschrijving.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
		Me.txtOmschrijving.ColorBackgroundSelected = System.Drawing.Color.LightYellow
		Me.txtOmschrijving.ControlStyle = A_Controls_Net.Enums.ControlStyles.A_Text
		Me.txtOmschrijving.DataFieldName = "pact_Omschrijving"
		Me.txtOmschrijving.DataTableName = "PlanningActiviteit"
		Me.txtOmschrijving.DataType = Nothing
		Me.txtOmschrijving.FieldContainsError = False
		Me.txtOmschrijving.FieldMandatory = False
		Me.txtOmschrijving.FilterString = ""
		Me.txtOmschrijving.FilterStringMode = CType(100, A_Controls_Net.Enums.FilterStringModes)
		Me.txtOmschrijving.FormatString = ""
		Me.txtOmschrijving.IconType = A_Controls_Net.Enums.IconTypes.None
		Me.txtOmschrijving.InvalidDateAction = A_Controls_Net.Enums.InvalidDateActions.ResetControl
		Me.txtOmschrijving.LabelEnabled = True
		Me.txtOmschrijving.LabelText = "Activiteitomschrijving"
		Me.txtOmschrijving.LabelWidth = 120
		Me.txtOmschrijving.Location = New System.Drawing.Point(4, 39)
		Me.txtOmschrijving.Margin = New System.Windows.Forms.Padding(1)
		Me.txtOmschrijving.MaskString = ""
		Me.txtOmschrijving.MaxLength = 255
		Me.txtOmschrijving.MaxValue = 0
		Me.txtOmschrijving.MinimumSize = New System.Drawing.Size(0, 20)
		Me.txtOmschrijving.MinValue = 0
		Me.txtOmschrijving.MultiLine = False
		Me.txtOmschrijving.Name = "txtOmschrijving"
		Me.txtOmschrijving.ReadOnly = False
		Me.txtOmschrijving.SelectTextOnFocus = False
		Me.txtOmschrijving.Size = New System.Drawing.Size(414, 20)
		Me.txtOmschrijving.TabIndex = 2
		Me.txtOmschrijving.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtOmschrijving.ToolTip = ""
		Me.txtOmschrijving.UseMinMax = False
		Me.txtOmschrijving.Value = ""
		'
		'txtNaam
		'
		Me.txtNaam.BackColor = System.Drawing.Color.Transparent
		Me.txtNaam.ColorBackground = System.Drawing.Color.White
		Me.txtNaam.ColorBackgroundError = System.Drawing.Color.LightSalmon
		Me.txtNaam.ColorBackgroundMandatory = System.Drawing.Color.Moccasin
		Me.txtNaam.ColorBackgroundSelected = System.Drawing.Color.LightYellow
		Me.txtNaam.ControlStyle = A_Controls_Net.Enums.ControlStyles.A_Text
		Me.txtNaam.DataFieldName = "pact_Naam"
		Me.txtNaam.DataTableName = "PlanningActiviteit"
		Me.txtNaam.DataType = Nothing
		Me.txtNaam.FieldContainsError = False
		Me.txtNaam.FieldMandatory = True
		Me.txtNaam.FilterString = ""
		Me.txtNaam.FilterStringMode = CType(100, A_Controls_Net.Enums.FilterStringModes)
		Me.txtNaam.FormatString = ""
		Me.txtNaam.IconType = A_Controls_Net.Enums.IconTypes.OK_Required
		Me.txtNaam.InvalidDateAction = A_Controls_Net.Enums.InvalidDateActions.ResetControl
		Me.txtNaam.LabelEnabled = True
		Me.txtNaam.LabelText = "Activiteitnaam"
		Me.txtNaam.LabelWidth = 120
		Me.txtNaam.Location = New System.Drawing.Point(4, 17)
		Me.txtNaam.Margin = New System.Windows.Forms.Padding(1)
		Me.txtNaam.MaskString = ""
		Me.txtNaam.MaxLength = 255
		Me.txtNaam.MaxValue = 0
		Me.txtNaam.MinimumSize = New System.Drawing.Size(0, 20)
		Me.txtNaam.MinValue = 0
		Me.txtNaam.MultiLine = False
		Me.txtNaam.Name = "txtNaam"
		Me.txtNaam.ReadOnly = False
		Me.txtNaam.SelectTextOnFocus = False
		Me.txtNaam.Size = New System.Drawing.Size(305, 20)
		Me.txtNaam.TabIndex = 1
		Me.txtNaam.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtNaam.ToolTip = ""
		Me.txtNaam.UseMinMax = False
		Me.txtNaam.Value = ""
		'
		'frmOnderhoudActiviteiten
		'
		Me.ClientSize = New System.Drawing.Size(442, 190)
		Me.Controls.Add(Me.gbInstellingen)
		Me.Controls.Add(Me.gbSelectie)
		Me.MinimumSize = New System.Drawing.Size(450, 217)
		Me.Name = "frmOnderhoudActiviteiten"
		Me.Text = "Onderhoud activiteiten"
		Me.Controls.SetChildIndex(Me.gbSelectie, 0)
		Me.Controls.SetChildIndex(Me.gbInstellingen, 0)
		Me.gbSelectie.ResumeLayout(False)
		Me.gbInstellingen.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents gbSelectie As System.Windows.Forms.GroupBox
	Friend WithEvents txtActiviteitID As A_Controls_Net.A_TextV3
	Friend WithEvents gbInstellingen As System.Windows.Forms.GroupBox
	Friend WithEvents cbAbsentie As A_Controls_Net.A_Checkbox
	Friend WithEvents txtOmschrijving As A_Controls_Net.A_TextV3
	Friend WithEvents txtNaam As A_Controls_Net.A_TextV3

End Class

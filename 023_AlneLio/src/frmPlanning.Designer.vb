<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanning
    Inherits A_Controls_Net.DORDAZA_BaseForm

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.gbNavigatie = New System.Windows.Forms.GroupBox()
        Me.cbAppointmentFilter = New System.Windows.Forms.ComboBox()
        Me.btnVandaag = New System.Windows.Forms.Button()
        Me.cbPeriode = New System.Windows.Forms.ComboBox()
        Me.btnMaandVooruit = New System.Windows.Forms.Button()
        Me.btnMaandTerug = New System.Windows.Forms.Button()
        Me.btnWeekVooruit = New System.Windows.Forms.Button()
        Me.btnWeekTerug = New System.Windows.Forms.Button()
        Me.dtpBegindatumPeriode = New System.Windows.Forms.DateTimePicker()
        Me.gbPlanning = New System.Windows.Forms.GroupBox()
        Me.flpDagen = New System.Windows.Forms.FlowLayoutPanel()
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.gbNavigatie.SuspendLayout()
        Me.gbPlanning.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNavigatie
        '
        Me.gbNavigatie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNavigatie.Controls.Add(Me.cbAppointmentFilter)
        Me.gbNavigatie.Controls.Add(Me.btnVandaag)
        Me.gbNavigatie.Controls.Add(Me.cbPeriode)
        Me.gbNavigatie.Controls.Add(Me.btnMaandVooruit)
        Me.gbNavigatie.Controls.Add(Me.btnMaandTerug)
        Me.gbNavigatie.Controls.Add(Me.btnWeekVooruit)
        Me.gbNavigatie.Controls.Add(Me.btnWeekTerug)
        Me.gbNavigatie.Controls.Add(Me.dtpBegindatumPeriode)
        Me.gbNavigatie.Location = New System.Drawing.Point(5, 0)
        Me.gbNavigatie.Name = "gbNavigatie"
        Me.gbNavigatie.Size = New System.Drawing.Size(724, 51)
        Me.gbNavigatie.TabIndex = 0
        Me.gbNavigatie.TabStop = False
        Me.gbNavigatie.Text = "Navigatie"
        '
        'cbAppointmentFilter
        '
        Me.cbAppointmentFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAppointmentFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAppointmentFilter.FormattingEnabled = True
        Me.cbAppointmentFilter.Location = New System.Drawing.Point(501, 19)
        Me.cbAppointmentFilter.Name = "cbAppointmentFilter"
        Me.cbAppointmentFilter.Size = New System.Drawing.Size(121, 21)
        Me.cbAppointmentFilter.TabIndex = 8
        '
        'btnVandaag
        '
        Me.btnVandaag.Location = New System.Drawing.Point(144, 18)
        Me.btnVandaag.Name = "btnVandaag"
        Me.btnVandaag.Size = New System.Drawing.Size(59, 23)
        Me.btnVandaag.TabIndex = 6
        Me.btnVandaag.Text = "Vandaag"
        Me.btnVandaag.UseVisualStyleBackColor = True
        '
        'cbPeriode
        '
        Me.cbPeriode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbPeriode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPeriode.Enabled = False
        Me.cbPeriode.FormattingEnabled = True
        Me.cbPeriode.Location = New System.Drawing.Point(625, 19)
        Me.cbPeriode.Name = "cbPeriode"
        Me.cbPeriode.Size = New System.Drawing.Size(93, 21)
        Me.cbPeriode.TabIndex = 5
        '
        'btnMaandVooruit
        '
        Me.btnMaandVooruit.Location = New System.Drawing.Point(209, 18)
        Me.btnMaandVooruit.Name = "btnMaandVooruit"
        Me.btnMaandVooruit.Size = New System.Drawing.Size(63, 23)
        Me.btnMaandVooruit.TabIndex = 4
        Me.btnMaandVooruit.Text = "Maand >>"
        Me.btnMaandVooruit.UseVisualStyleBackColor = True
        '
        'btnMaandTerug
        '
        Me.btnMaandTerug.Location = New System.Drawing.Point(75, 18)
        Me.btnMaandTerug.Name = "btnMaandTerug"
        Me.btnMaandTerug.Size = New System.Drawing.Size(63, 23)
        Me.btnMaandTerug.TabIndex = 3
        Me.btnMaandTerug.Text = "<< Maand"
        Me.btnMaandTerug.UseVisualStyleBackColor = True
        '
        'btnWeekVooruit
        '
        Me.btnWeekVooruit.Location = New System.Drawing.Point(278, 18)
        Me.btnWeekVooruit.Name = "btnWeekVooruit"
        Me.btnWeekVooruit.Size = New System.Drawing.Size(63, 23)
        Me.btnWeekVooruit.TabIndex = 2
        Me.btnWeekVooruit.Text = "Week >>"
        Me.btnWeekVooruit.UseVisualStyleBackColor = True
        '
        'btnWeekTerug
        '
        Me.btnWeekTerug.Location = New System.Drawing.Point(6, 18)
        Me.btnWeekTerug.Name = "btnWeekTerug"
        Me.btnWeekTerug.Size = New System.Drawing.Size(63, 23)
        Me.btnWeekTerug.TabIndex = 1
        Me.btnWeekTerug.Text = "<< Week"
        Me.btnWeekTerug.UseVisualStyleBackColor = True
        '
        'dtpBegindatumPeriode
        '
        Me.dtpBegindatumPeriode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpBegindatumPeriode.CustomFormat = "dddd dd-MM-yyyy"
        Me.dtpBegindatumPeriode.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBegindatumPeriode.Location = New System.Drawing.Point(347, 19)
        Me.dtpBegindatumPeriode.MinimumSize = New System.Drawing.Size(4, 21)
        Me.dtpBegindatumPeriode.Name = "dtpBegindatumPeriode"
        Me.dtpBegindatumPeriode.Size = New System.Drawing.Size(150, 21)
        Me.dtpBegindatumPeriode.TabIndex = 0
        '
        'gbPlanning
        '
        Me.gbPlanning.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPlanning.Controls.Add(Me.flpDagen)
        Me.gbPlanning.Location = New System.Drawing.Point(6, 52)
        Me.gbPlanning.Name = "gbPlanning"
        Me.gbPlanning.Size = New System.Drawing.Size(723, 382)
        Me.gbPlanning.TabIndex = 1
        Me.gbPlanning.TabStop = False
        Me.gbPlanning.Text = "Planning"
        '
        'flpDagen
        '
        Me.flpDagen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpDagen.AutoScroll = True
        Me.flpDagen.Location = New System.Drawing.Point(6, 16)
        Me.flpDagen.Margin = New System.Windows.Forms.Padding(0)
        Me.flpDagen.Name = "flpDagen"
        Me.flpDagen.Size = New System.Drawing.Size(711, 360)
        Me.flpDagen.TabIndex = 2
        Me.flpDagen.WrapContents = False
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Interval = 900000
        '
        'frmPlanning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 489)
        Me.Controls.Add(Me.gbPlanning)
        Me.Controls.Add(Me.gbNavigatie)
        Me.DoubleBuffered = True
        Me.Name = "frmPlanning"
        Me.Text = "frmPlanning"
        Me.Controls.SetChildIndex(Me.gbNavigatie, 0)
        Me.Controls.SetChildIndex(Me.gbPlanning, 0)
        Me.gbNavigatie.ResumeLayout(False)
        Me.gbPlanning.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gbNavigatie As System.Windows.Forms.GroupBox
    Friend WithEvents dtpBegindatumPeriode As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbPlanning As System.Windows.Forms.GroupBox
    Friend WithEvents btnWeekTerug As System.Windows.Forms.Button
    Friend WithEvents btnMaandVooruit As System.Windows.Forms.Button
    Friend WithEvents btnMaandTerug As System.Windows.Forms.Button
    Friend WithEvents btnWeekVooruit As System.Windows.Forms.Button
    Friend WithEvents cbPeriode As System.Windows.Forms.ComboBox
    Friend WithEvents btnVandaag As System.Windows.Forms.Button
    Friend WithEvents flpDagen As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cbAppointmentFilter As System.Windows.Forms.ComboBox
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_TextV3
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.mtbInput = New MaskedTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(0, 3)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(39, 13)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Label1"
        '
        'pbIcon
        '
        Me.pbIcon.Location = New System.Drawing.Point(73, 2)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(16, 16)
        Me.pbIcon.TabIndex = 2
        Me.pbIcon.TabStop = False
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(93, 0)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(100, 20)
        Me.txtInput.TabIndex = 3
        '
        'mtbInput
        '
        Me.mtbInput.Location = New System.Drawing.Point(199, 0)
        Me.mtbInput.Name = "mtbInput"
        Me.mtbInput.Size = New System.Drawing.Size(100, 20)
        Me.mtbInput.TabIndex = 4
        '
        'A_TextV3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.mtbInput)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.pbIcon)
        Me.Controls.Add(Me.lblDescription)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "A_TextV3"
        Me.Size = New System.Drawing.Size(305, 33)
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblDescription As Label
    Friend WithEvents pbIcon As PictureBox
    Friend WithEvents txtInput As TextBox
    Friend WithEvents mtbInput As MaskedTextBox
    Friend WithEvents ToolTip1 As ToolTip
End Class

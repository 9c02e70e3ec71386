<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcProgrammaContainer
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.PcProgramma = New DevExpress.XtraEditors.PanelControl()
        CType(Me.PcProgramma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PcProgramma
        '
        Me.PcProgramma.Appearance.BackColor = System.Drawing.Color.White
        Me.PcProgramma.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PcProgramma.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.PcProgramma.Appearance.Options.UseBackColor = True
        Me.PcProgramma.ContentImage = Global.Prinevia.EasyCore.WinForms.My.Resources.Resources.Logo_Groot
        Me.PcProgramma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PcProgramma.Location = New System.Drawing.Point(2, 2)
        Me.PcProgramma.Name = "PcProgramma"
        Me.PcProgramma.Size = New System.Drawing.Size(892, 691)
        Me.PcProgramma.TabIndex = 0
        '
        'UcProgrammaContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PcProgramma)
        Me.Name = "UcProgrammaContainer"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(896, 695)
        CType(Me.PcProgramma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PcProgramma As DevExpress.XtraEditors.PanelControl
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDayStrip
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
        Me.components = New System.ComponentModel.Container()
        Me.gbDag = New System.Windows.Forms.GroupBox()
        Me.lblUren = New System.Windows.Forms.Label()
        Me.lblAantalAfspraken = New System.Windows.Forms.Label()
        Me.flpAfspraken = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMIOpenen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIVerwijderen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIWerkorder = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbDag.SuspendLayout()
        Me.ContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDag
        '
        Me.gbDag.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDag.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbDag.Controls.Add(Me.lblUren)
        Me.gbDag.Controls.Add(Me.lblAantalAfspraken)
        Me.gbDag.Controls.Add(Me.flpAfspraken)
        Me.gbDag.Controls.Add(Me.btnAdd)
        Me.gbDag.Controls.Add(Me.Label2)
        Me.gbDag.Controls.Add(Me.Label1)
        Me.gbDag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDag.Location = New System.Drawing.Point(0, 0)
        Me.gbDag.Margin = New System.Windows.Forms.Padding(0)
        Me.gbDag.MinimumSize = New System.Drawing.Size(133, 240)
        Me.gbDag.Name = "gbDag"
        Me.gbDag.Padding = New System.Windows.Forms.Padding(0)
        Me.gbDag.Size = New System.Drawing.Size(133, 240)
        Me.gbDag.TabIndex = 0
        Me.gbDag.TabStop = False
        Me.gbDag.Text = "Woensdag 29-12"
        '
        'lblUren
        '
        Me.lblUren.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUren.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUren.Location = New System.Drawing.Point(84, 224)
        Me.lblUren.Name = "lblUren"
        Me.lblUren.Size = New System.Drawing.Size(39, 13)
        Me.lblUren.TabIndex = 7
        Me.lblUren.Text = "00:00"
        Me.lblUren.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAantalAfspraken
        '
        Me.lblAantalAfspraken.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAantalAfspraken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAantalAfspraken.Location = New System.Drawing.Point(14, 224)
        Me.lblAantalAfspraken.Name = "lblAantalAfspraken"
        Me.lblAantalAfspraken.Size = New System.Drawing.Size(39, 13)
        Me.lblAantalAfspraken.TabIndex = 6
        Me.lblAantalAfspraken.Text = "0"
        Me.lblAantalAfspraken.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'flpAfspraken
        '
        Me.flpAfspraken.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpAfspraken.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpAfspraken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.flpAfspraken.Location = New System.Drawing.Point(2, 45)
        Me.flpAfspraken.Margin = New System.Windows.Forms.Padding(2)
        Me.flpAfspraken.MinimumSize = New System.Drawing.Size(129, 162)
        Me.flpAfspraken.Name = "flpAfspraken"
        Me.flpAfspraken.Size = New System.Drawing.Size(129, 162)
        Me.flpAfspraken.TabIndex = 5
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(4, 16)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(124, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Afspraak toevoegen"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(88, 209)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Uren"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 209)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Afspraken"
        '
        'ContextMenuStrip
        '
        Me.ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIOpenen, Me.TSMIVerwijderen, Me.ToolStripSeparator1, Me.TSMIWerkorder})
        Me.ContextMenuStrip.Name = "ContextMenuStrip"
        Me.ContextMenuStrip.Size = New System.Drawing.Size(161, 98)
        '
        'TSMIOpenen
        '
        Me.TSMIOpenen.Name = "TSMIOpenen"
        Me.TSMIOpenen.Size = New System.Drawing.Size(160, 22)
        Me.TSMIOpenen.Text = "Openen"
        '
        'TSMIVerwijderen
        '
        Me.TSMIVerwijderen.Name = "TSMIVerwijderen"
        Me.TSMIVerwijderen.Size = New System.Drawing.Size(160, 22)
        Me.TSMIVerwijderen.Text = "Verwijderen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(157, 6)
        '
        'TSMIWerkorder
        '
        Me.TSMIWerkorder.Name = "TSMIWerkorder"
        Me.TSMIWerkorder.Size = New System.Drawing.Size(160, 22)
        Me.TSMIWerkorder.Text = "Naar werkorder"
        '
        'ucDayStrip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.gbDag)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.MinimumSize = New System.Drawing.Size(133, 240)
        Me.Name = "ucDayStrip"
        Me.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Size = New System.Drawing.Size(133, 240)
        Me.gbDag.ResumeLayout(False)
        Me.gbDag.PerformLayout()
        Me.ContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbDag As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents flpAfspraken As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblAantalAfspraken As System.Windows.Forms.Label
    Friend WithEvents lblUren As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip As ContextMenuStrip
    Friend WithEvents TSMIOpenen As ToolStripMenuItem
    Friend WithEvents TSMIVerwijderen As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TSMIWerkorder As ToolStripMenuItem
End Class

Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CardFront
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnleVR = New System.Windows.Forms.Panel()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblC13_2 = New System.Windows.Forms.Label()
        Me.lblC11_2 = New System.Windows.Forms.Label()
        Me.lblDocumentnummer = New System.Windows.Forms.Label()
        Me.lblC13_1 = New System.Windows.Forms.Label()
        Me.lblC12 = New System.Windows.Forms.Label()
        Me.lblC11_1 = New System.Windows.Forms.Label()
        Me.lblB2 = New System.Windows.Forms.Label()
        Me.lblB1 = New System.Windows.Forms.Label()
        Me.lblMeldcode = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.pnleVR.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnleVR
        '
        Me.pnleVR.BackColor = System.Drawing.Color.Transparent
        Me.pnleVR.Controls.Add(Me.lblI)
        Me.pnleVR.Controls.Add(Me.lblC13_2)
        Me.pnleVR.Controls.Add(Me.lblC11_2)
        Me.pnleVR.Controls.Add(Me.lblDocumentnummer)
        Me.pnleVR.Controls.Add(Me.lblC13_1)
        Me.pnleVR.Controls.Add(Me.lblC12)
        Me.pnleVR.Controls.Add(Me.lblC11_1)
        Me.pnleVR.Controls.Add(Me.lblB2)
        Me.pnleVR.Controls.Add(Me.lblB1)
        Me.pnleVR.Controls.Add(Me.lblMeldcode)
        Me.pnleVR.Controls.Add(Me.lblA)
        Me.pnleVR.Location = New System.Drawing.Point(191, 101)
        Me.pnleVR.Name = "pnleVR"
        Me.pnleVR.Size = New System.Drawing.Size(394, 266)
        Me.pnleVR.TabIndex = 3
        '
        'lblI
        '
        Me.lblI.AutoSize = True
        Me.lblI.BackColor = System.Drawing.Color.Transparent
        Me.lblI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.Location = New System.Drawing.Point(4, 81)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(73, 19)
        Me.lblI.TabIndex = 29
        Me.lblI.Text = "1234567890"
        Me.lblI.UseCompatibleTextRendering = True
        '
        'lblC13_2
        '
        Me.lblC13_2.AutoSize = True
        Me.lblC13_2.BackColor = System.Drawing.Color.Transparent
        Me.lblC13_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC13_2.Location = New System.Drawing.Point(4, 177)
        Me.lblC13_2.Name = "lblC13_2"
        Me.lblC13_2.Size = New System.Drawing.Size(279, 19)
        Me.lblC13_2.TabIndex = 28
        Me.lblC13_2.Text = "1234567890123456789012345678901234567890"
        Me.lblC13_2.UseCompatibleTextRendering = True
        '
        'lblC11_2
        '
        Me.lblC11_2.AutoSize = True
        Me.lblC11_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC11_2.Location = New System.Drawing.Point(3, 120)
        Me.lblC11_2.Name = "lblC11_2"
        Me.lblC11_2.Size = New System.Drawing.Size(301, 24)
        Me.lblC11_2.TabIndex = 27
        Me.lblC11_2.Text = "Oldenbarneveld Oetgens van Waveren"
        Me.lblC11_2.UseCompatibleTextRendering = True
        '
        'lblDocumentnummer
        '
        Me.lblDocumentnummer.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblDocumentnummer.AutoSize = True
        Me.lblDocumentnummer.BackColor = System.Drawing.Color.Transparent
        Me.lblDocumentnummer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocumentnummer.Location = New System.Drawing.Point(252, 232)
        Me.lblDocumentnummer.Name = "lblDocumentnummer"
        Me.lblDocumentnummer.Size = New System.Drawing.Size(97, 24)
        Me.lblDocumentnummer.TabIndex = 26
        Me.lblDocumentnummer.Text = "1234567890"
        Me.lblDocumentnummer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDocumentnummer.UseCompatibleTextRendering = True
        '
        'lblC13_1
        '
        Me.lblC13_1.AutoSize = True
        Me.lblC13_1.BackColor = System.Drawing.Color.Transparent
        Me.lblC13_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC13_1.Location = New System.Drawing.Point(4, 159)
        Me.lblC13_1.Name = "lblC13_1"
        Me.lblC13_1.Size = New System.Drawing.Size(279, 19)
        Me.lblC13_1.TabIndex = 19
        Me.lblC13_1.Text = "1234567890123456789012345678901234567890"
        Me.lblC13_1.UseCompatibleTextRendering = True
        '
        'lblC12
        '
        Me.lblC12.AutoSize = True
        Me.lblC12.BackColor = System.Drawing.Color.Transparent
        Me.lblC12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC12.Location = New System.Drawing.Point(3, 140)
        Me.lblC12.Name = "lblC12"
        Me.lblC12.Size = New System.Drawing.Size(73, 19)
        Me.lblC12.TabIndex = 16
        Me.lblC12.Text = "1234567890"
        Me.lblC12.UseCompatibleTextRendering = True
        '
        'lblC11_1
        '
        Me.lblC11_1.AutoSize = True
        Me.lblC11_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC11_1.Location = New System.Drawing.Point(3, 99)
        Me.lblC11_1.Name = "lblC11_1"
        Me.lblC11_1.Size = New System.Drawing.Size(301, 24)
        Me.lblC11_1.TabIndex = 14
        Me.lblC11_1.Text = "Oldenbarneveld Oetgens van Waveren"
        Me.lblC11_1.UseCompatibleTextRendering = True
        '
        'lblB2
        '
        Me.lblB2.AutoSize = True
        Me.lblB2.BackColor = System.Drawing.Color.Transparent
        Me.lblB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB2.Location = New System.Drawing.Point(3, 63)
        Me.lblB2.Name = "lblB2"
        Me.lblB2.Size = New System.Drawing.Size(73, 19)
        Me.lblB2.TabIndex = 12
        Me.lblB2.Text = "1234567890"
        Me.lblB2.UseCompatibleTextRendering = True
        '
        'lblB1
        '
        Me.lblB1.AutoSize = True
        Me.lblB1.BackColor = System.Drawing.Color.Transparent
        Me.lblB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB1.Location = New System.Drawing.Point(3, 45)
        Me.lblB1.Name = "lblB1"
        Me.lblB1.Size = New System.Drawing.Size(73, 19)
        Me.lblB1.TabIndex = 11
        Me.lblB1.Text = "1234567890"
        Me.lblB1.UseCompatibleTextRendering = True
        '
        'lblMeldcode
        '
        Me.lblMeldcode.AutoSize = True
        Me.lblMeldcode.BackColor = System.Drawing.Color.Transparent
        Me.lblMeldcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeldcode.Location = New System.Drawing.Point(3, 24)
        Me.lblMeldcode.Name = "lblMeldcode"
        Me.lblMeldcode.Size = New System.Drawing.Size(33, 19)
        Me.lblMeldcode.TabIndex = 8
        Me.lblMeldcode.Text = "1234"
        Me.lblMeldcode.UseCompatibleTextRendering = True
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.Location = New System.Drawing.Point(3, 3)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(86, 24)
        Me.lblA.TabIndex = 6
        Me.lblA.Text = "00-RDW-0"
        Me.lblA.UseCompatibleTextRendering = True
        '
        'CardFront
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = My.Resources.Resources.kentekenbewijs_vk_new
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Controls.Add(Me.pnleVR)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximumSize = New System.Drawing.Size(586, 369)
        Me.MinimumSize = New System.Drawing.Size(586, 369)
        Me.Name = "CardFront"
        Me.Size = New System.Drawing.Size(586, 369)
        Me.pnleVR.ResumeLayout(False)
        Me.pnleVR.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnleVR As Panel
    Private WithEvents lblI As Label
    Private WithEvents lblC13_2 As Label
    Private WithEvents lblC11_2 As Label
    Private WithEvents lblDocumentnummer As Label
    Private WithEvents lblC13_1 As Label
    Private WithEvents lblC12 As Label
    Private WithEvents lblC11_1 As Label
    Private WithEvents lblB2 As Label
    Private WithEvents lblB1 As Label
    Private WithEvents lblMeldcode As Label
    Private WithEvents lblA As Label
End Class

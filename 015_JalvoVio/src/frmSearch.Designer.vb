<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Me.gbInformatie = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnShowAll = New System.Windows.Forms.Button()
        Me.btnZoek = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbSearchItems = New System.Windows.Forms.GroupBox()
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        Me.gbInformatie.SuspendLayout
        Me.gbSearchItems.SuspendLayout
        CType(Me.dgvSearchResults,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'gbInformatie
        '
        Me.gbInformatie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gbInformatie.Controls.Add(Me.Label2)
        Me.gbInformatie.Controls.Add(Me.btnShowAll)
        Me.gbInformatie.Controls.Add(Me.btnZoek)
        Me.gbInformatie.Controls.Add(Me.txtSearch)
        Me.gbInformatie.Controls.Add(Me.Label1)
        Me.gbInformatie.Location = New System.Drawing.Point(5, 5)
        Me.gbInformatie.Name = "gbInformatie"
        Me.gbInformatie.Size = New System.Drawing.Size(684, 61)
        Me.gbInformatie.TabIndex = 2
        Me.gbInformatie.TabStop = false
        Me.gbInformatie.Text = "Zoeken"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(415, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "(Gebruik * om op meer termen te zoeken)"
        '
        'btnShowAll
        '
        Me.btnShowAll.Location = New System.Drawing.Point(334, 30)
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAll.TabIndex = 3
        Me.btnShowAll.Text = "Toon alles"
        Me.btnShowAll.UseVisualStyleBackColor = true
        '
        'btnZoek
        '
        Me.btnZoek.Location = New System.Drawing.Point(253, 30)
        Me.btnZoek.Name = "btnZoek"
        Me.btnZoek.Size = New System.Drawing.Size(75, 23)
        Me.btnZoek.TabIndex = 2
        Me.btnZoek.Text = "Zoeken"
        Me.btnZoek.UseVisualStyleBackColor = true
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(7, 32)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(240, 20)
        Me.txtSearch.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Zoektermen:"
        '
        'gbSearchItems
        '
        Me.gbSearchItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gbSearchItems.Controls.Add(Me.dgvSearchResults)
        Me.gbSearchItems.Location = New System.Drawing.Point(5, 72)
        Me.gbSearchItems.Name = "gbSearchItems"
        Me.gbSearchItems.Size = New System.Drawing.Size(684, 382)
        Me.gbSearchItems.TabIndex = 3
        Me.gbSearchItems.TabStop = false
        Me.gbSearchItems.Text = "Resultaten"
        '
        'dgvSearchResults
        '
        Me.dgvSearchResults.AllowUserToAddRows = false
        Me.dgvSearchResults.AllowUserToDeleteRows = false
        Me.dgvSearchResults.AllowUserToResizeRows = false
        Me.dgvSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dgvSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchResults.Location = New System.Drawing.Point(6, 19)
        Me.dgvSearchResults.Name = "dgvSearchResults"
        Me.dgvSearchResults.Size = New System.Drawing.Size(672, 357)
        Me.dgvSearchResults.TabIndex = 0
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 511)
        Me.Controls.Add(Me.gbInformatie)
        Me.Controls.Add(Me.gbSearchItems)
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(650, 500)
        Me.Name = "frmSearch"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zoeken..."
        Me.TopMost = true
        Me.Controls.SetChildIndex(Me.gbSearchItems, 0)
        Me.Controls.SetChildIndex(Me.gbInformatie, 0)
        Me.gbInformatie.ResumeLayout(false)
        Me.gbInformatie.PerformLayout
        Me.gbSearchItems.ResumeLayout(false)
        CType(Me.dgvSearchResults,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents gbInformatie As System.Windows.Forms.GroupBox
    Friend WithEvents gbSearchItems As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnZoek As System.Windows.Forms.Button
    Friend WithEvents btnShowAll As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

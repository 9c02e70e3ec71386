<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKeuzeScherm
    Inherits Prinevia.EasyCore.WinForms.FrmBaseDevX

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKeuzeScherm))
        Me.TableLayoutPanel1 = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.LblOmschrijving = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.IlbKeuzes = New Prinevia.EasyCore.WinForms.EasyControls.ImageListBoxControl()
        Me.btnSelecteer = New Prinevia.EasyCore.WinForms.EasyControls.SimpleButton()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.IlbKeuzes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'TableLayoutPanel1
        '
        CType(Me.TableLayoutPanel1, System.Windows.Forms.Panel).AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ControlGroupController = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.LblOmschrijving, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.IlbKeuzes, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSelecteer, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(333, 89)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LblOmschrijving
        '
        Me.LblOmschrijving.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LblOmschrijving.ControlGroupController = Nothing
        Me.LblOmschrijving.DefaultValue = "Keuzescherm uitleg en informatie."
        Me.LblOmschrijving.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblOmschrijving.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LblOmschrijving.LineVisible = True
        Me.LblOmschrijving.Location = New System.Drawing.Point(3, 1)
        Me.LblOmschrijving.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.LblOmschrijving.MinimumSize = New System.Drawing.Size(0, 27)
        Me.LblOmschrijving.Name = "LblOmschrijving"
        Me.LblOmschrijving.Padding = New System.Windows.Forms.Padding(3, 4, 3, 1)
        Me.LblOmschrijving.Size = New System.Drawing.Size(327, 27)
        Me.LblOmschrijving.StyleController = Me.ScResultaatTekst
        Me.LblOmschrijving.TabIndex = 6
        Me.LblOmschrijving.Text = "Keuzescherm uitleg en informatie."
        '
        'IlbKeuzes
        '
        Me.IlbKeuzes.ControlGroupController = Nothing
        Me.IlbKeuzes.Cursor = System.Windows.Forms.Cursors.Default
        Me.IlbKeuzes.Dock = System.Windows.Forms.DockStyle.Top
        Me.IlbKeuzes.IncrementalSearch = True
        Me.IlbKeuzes.ItemHeight = 22
        Me.IlbKeuzes.Location = New System.Drawing.Point(4, 35)
        Me.IlbKeuzes.Margin = New System.Windows.Forms.Padding(4, 7, 4, 0)
        Me.IlbKeuzes.MinimumSize = New System.Drawing.Size(0, 27)
        Me.IlbKeuzes.Name = "IlbKeuzes"
        Me.IlbKeuzes.ShowFocusRect = False
        Me.IlbKeuzes.Size = New System.Drawing.Size(325, 27)
        Me.IlbKeuzes.StyleController = Me.ScStandaardTekst
        Me.IlbKeuzes.TabIndex = 7
        '
        'btnSelecteer
        '
        Me.btnSelecteer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelecteer.ControlGroupController = Nothing
        Me.btnSelecteer.Location = New System.Drawing.Point(229, 66)
        Me.btnSelecteer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.btnSelecteer.Name = "btnSelecteer"
        Me.btnSelecteer.Size = New System.Drawing.Size(100, 22)
        Me.btnSelecteer.TabIndex = 8
        Me.btnSelecteer.Text = "Selecteer"
        Me.btnSelecteer.Visible = False
        '
        'FrmKeuzeScherm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(337, 98)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("FrmKeuzeScherm.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "FrmKeuzeScherm"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 2, 7)
        Me.Text = "Maak uw keuze..."
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.IlbKeuzes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LblOmschrijving As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents IlbKeuzes As Prinevia.EasyCore.WinForms.EasyControls.ImageListBoxControl
    Friend WithEvents btnSelecteer As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
End Class

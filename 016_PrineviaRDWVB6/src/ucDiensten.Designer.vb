Imports DevExpress.XtraEditors.Repository

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucDiensten
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ActieveAutoGegevens1 As Prinevia.RDW.Winforms.CAutoGegevens = New Prinevia.RDW.Winforms.CAutoGegevens()
        Me.RiCheckEditReadOnly = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.UcDiensten1 = New Prinevia.RDW.Winforms.ucDiensten()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.RiCheckEditReadOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RiCheckEditReadOnly
        '
        Me.RiCheckEditReadOnly.AllowFocused = False
        Me.RiCheckEditReadOnly.AutoHeight = False
        Me.RiCheckEditReadOnly.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        Me.RiCheckEditReadOnly.Name = "RiCheckEditReadOnly"
        '
        'UcDiensten1
        '
        Me.UcDiensten1.ActieveAutoGegevens = ActieveAutoGegevens1
        Me.UcDiensten1.Appearance.Options.UseFont = True
        UcDiensten1.Caption = ""
        UcDiensten1.CaptionImage = Nothing
        UcDiensten1.CaptionImageLarge = Nothing
        UcDiensten1.CertificateName = ""
        UcDiensten1.ConnectionString = ""
        UcDiensten1.DialogResult = DialogResult.Cancel
        Me.UcDiensten1.Dock = System.Windows.Forms.DockStyle.Fill
        UcDiensten1.ExterneUcFunctieToetsen = Nothing
        UcDiensten1.ExternKentekenZoekScherm = Nothing
        Me.UcDiensten1.Location = New System.Drawing.Point(0, 0)
        Me.UcDiensten1.Margin = New System.Windows.Forms.Padding(0)
        Me.UcDiensten1.Name = "UcDiensten1"
        UcDiensten1.PathTempFiles = Nothing
        Me.UcDiensten1.Size = New System.Drawing.Size(1055, 689)
        UcDiensten1.Steekproef_Huisnummer = "0"
        UcDiensten1.Steekproef_HuisnummerToevoeging = ""
        UcDiensten1.Steekproef_Landcode = "NL"
        UcDiensten1.Steekproef_Postcode = ""
        UcDiensten1.Steekproef_Straat = ""
        UcDiensten1.Steekproef_Woonplaats = ""
        Me.UcDiensten1.TabIndex = 0
        UcDiensten1.TestMode = True
        UcDiensten1.VB6Modus = True
        '
        'ucDiensten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.UcDiensten1)
        Me.Name = "ucDiensten"
        Me.Size = New System.Drawing.Size(1055, 689)
        CType(Me.RiCheckEditReadOnly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcDiensten1 As Winforms.ucDiensten
    Friend WithEvents RiCheckEditReadOnly As RepositoryItemCheckEdit
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel

End Class

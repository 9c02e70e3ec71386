<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDocumentViewer
    Inherits UcBaseFunctionkeysDevX

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pcMain As Prinevia.EasyCore.WinForms.EasyControls.PanelControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents gcSimpleGrid As Prinevia.EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents gvSimpleGrid As DevExpress.XtraGrid.Views.Grid.GridView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pcMain = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.gcSimpleGrid = New Prinevia.EasyCore.WinForms.EasyControls.GridControl()
        Me.gvSimpleGrid = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PcTop.SuspendLayout()
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcMain.SuspendLayout()
        CType(Me.gcSimpleGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSimpleGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScStandaardTekst
        '
        Me.ScStandaardTekst.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ScStandaardTekst.AppearanceFocused.Options.UseBackColor = True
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
        'PcTop
        '
        Me.PcTop.Controls.Add(Me.pcMain)
        Me.PcTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PcTop.Padding = New System.Windows.Forms.Padding(0)
        Me.PcTop.Size = New System.Drawing.Size(1186, 820)
        '
        'UcFunctieToetsen
        '
        Me.UcFunctieToetsen.Appearance.Options.UseFont = True
        Me.UcFunctieToetsen.Location = New System.Drawing.Point(0, 820)
        Me.UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(0)
        Me.UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.UcFunctieToetsen.Size = New System.Drawing.Size(1186, 46)
        '
        'scBoldKlein
        '
        Me.scBoldKlein.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scBoldKlein.Appearance.Options.UseFont = True
        Me.scBoldKlein.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceDisabled.Options.UseFont = True
        Me.scBoldKlein.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceDropDown.Options.UseFont = True
        Me.scBoldKlein.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceDropDownHeader.Options.UseFont = True
        Me.scBoldKlein.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.scBoldKlein.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceFocused.Options.UseBackColor = True
        Me.scBoldKlein.AppearanceFocused.Options.UseFont = True
        Me.scBoldKlein.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.scBoldKlein.AppearanceReadOnly.Options.UseFont = True
        '
        'pcMain
        '
        Me.pcMain.AutoSize = True
        Me.pcMain.ControlGroupController = Nothing
        Me.pcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pcMain.Location = New System.Drawing.Point(0, 0)
        Me.pcMain.Margin = New System.Windows.Forms.Padding(0)
        Me.pcMain.Name = "pcMain"
        Me.pcMain.Size = New System.Drawing.Size(1186, 820)
        Me.pcMain.TabIndex = 1
        '
        'gcSimpleGrid
        '
        Me.gcSimpleGrid.ControlGroupController = Nothing
        Me.gcSimpleGrid.DefaultValue = Nothing
        Me.gcSimpleGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSimpleGrid.Location = New System.Drawing.Point(2, 2)
        Me.gcSimpleGrid.MainView = Me.gvSimpleGrid
        Me.gcSimpleGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.gcSimpleGrid.Name = "gcSimpleGrid"
        Me.gcSimpleGrid.Size = New System.Drawing.Size(1182, 816)
        Me.gcSimpleGrid.TabIndex = 8
        '
        'gvSimpleGrid
        '
        Me.gvSimpleGrid.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.gvSimpleGrid.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gvSimpleGrid.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvSimpleGrid.Appearance.Empty.Options.UseBackColor = True
        Me.gvSimpleGrid.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvSimpleGrid.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvSimpleGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvSimpleGrid.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvSimpleGrid.GridControl = Me.gcSimpleGrid
        Me.gvSimpleGrid.Name = "gvSimpleGrid"
        Me.gvSimpleGrid.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvSimpleGrid.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvSimpleGrid.OptionsBehavior.Editable = False
        Me.gvSimpleGrid.OptionsCustomization.AllowFilter = False
        Me.gvSimpleGrid.OptionsCustomization.AllowGroup = False
        Me.gvSimpleGrid.OptionsFilter.AllowColumnMRUFilterList = False
        Me.gvSimpleGrid.OptionsMenu.EnableColumnMenu = False
        Me.gvSimpleGrid.OptionsMenu.EnableFooterMenu = False
        Me.gvSimpleGrid.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvSimpleGrid.OptionsNavigation.UseTabKey = False
        Me.gvSimpleGrid.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvSimpleGrid.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvSimpleGrid.OptionsView.EnableAppearanceEvenRow = True
        Me.gvSimpleGrid.OptionsView.ShowColumnHeaders = False
        Me.gvSimpleGrid.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvSimpleGrid.OptionsView.ShowGroupPanel = False
        Me.gvSimpleGrid.OptionsView.ShowIndicator = False
        '
        'UcDocumentViewer
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.Caption = "Voorbeeldweergave"
        Me.CaptionImage = My.Resources.Resources.document_16x16
        Me.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.Name = "UcDocumentViewer"
        CType(Me.ScStandaardTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScResultaatTekst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PcTop.ResumeLayout(False)
        Me.PcTop.PerformLayout()
        CType(Me.scBoldKlein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcMain.ResumeLayout(False)
        CType(Me.gcSimpleGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSimpleGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

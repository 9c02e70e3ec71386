<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucInfoPanelChart
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SimpleDiagram3D1 As DevExpress.XtraCharts.SimpleDiagram3D = New DevExpress.XtraCharts.SimpleDiagram3D()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim Pie3DSeriesLabel1 As DevExpress.XtraCharts.Pie3DSeriesLabel = New DevExpress.XtraCharts.Pie3DSeriesLabel()
        Dim Pie3DSeriesView1 As DevExpress.XtraCharts.Pie3DSeriesView = New DevExpress.XtraCharts.Pie3DSeriesView()
        Dim Pie3DSeriesLabel2 As DevExpress.XtraCharts.Pie3DSeriesLabel = New DevExpress.XtraCharts.Pie3DSeriesLabel()
        Dim Pie3DSeriesView2 As DevExpress.XtraCharts.Pie3DSeriesView = New DevExpress.XtraCharts.Pie3DSeriesView()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlContent = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.tlpContent = New Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel(Me.components)
        Me.ChartControl1 = New Prinevia.EasyCore.WinForms.EasyControls.ChartControl()
        Me.lueSetKeuze = New Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit()
        Me.lblSubTitle = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.pnlTitlebar = New Prinevia.EasyCore.WinForms.EasyControls.PanelControl()
        Me.lblTitle = New Prinevia.EasyCore.WinForms.EasyControls.LabelControl()
        Me.tlpMain.SuspendLayout()
        CType(Me.pnlContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlContent.SuspendLayout()
        Me.tlpContent.SuspendLayout()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SimpleDiagram3D1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueSetKeuze.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTitlebar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitlebar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.pnlContent, 0, 1)
        Me.tlpMain.Controls.Add(Me.pnlTitlebar, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(19, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(185, 396)
        Me.tlpMain.TabIndex = 0
        '
        'pnlContent
        '
        Me.pnlContent.ControlGroupController = Nothing
        Me.pnlContent.Controls.Add(Me.tlpContent)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 23)
        Me.pnlContent.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(185, 373)
        Me.pnlContent.TabIndex = 0
        '
        'tlpContent
        '
        Me.tlpContent.ColumnCount = 1
        Me.tlpContent.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpContent.ControlGroupController = Nothing
        Me.tlpContent.Controls.Add(Me.ChartControl1, 0, 2)
        Me.tlpContent.Controls.Add(Me.lueSetKeuze, 0, 0)
        Me.tlpContent.Controls.Add(Me.lblSubTitle, 0, 1)
        Me.tlpContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpContent.Location = New System.Drawing.Point(2, 2)
        Me.tlpContent.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpContent.MaximumSize = New System.Drawing.Size(181, 0)
        Me.tlpContent.MinimumSize = New System.Drawing.Size(181, 0)
        Me.tlpContent.Name = "tlpContent"
        Me.tlpContent.RowCount = 3
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpContent.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpContent.Size = New System.Drawing.Size(181, 369)
        Me.tlpContent.TabIndex = 1
        '
        'ChartControl1
        '
        Me.ChartControl1.BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartControl1.ControlGroupController = Nothing
        Me.ChartControl1.CrosshairEnabled = DevExpress.Utils.DefaultBoolean.[False]
        SimpleDiagram3D1.LayoutDirection = DevExpress.XtraCharts.LayoutDirection.Vertical
        SimpleDiagram3D1.PerspectiveAngle = 10
        SimpleDiagram3D1.RotationAngleX = 132
        SimpleDiagram3D1.RotationType = DevExpress.XtraCharts.RotationType.UseAngles
        SimpleDiagram3D1.VerticalScrollPercent = 10.0R
        Me.ChartControl1.Diagram = SimpleDiagram3D1
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.EmptyChartText.Text = " "
        Me.ChartControl1.Enabled = False
        Me.ChartControl1.Legend.AlignmentHorizontal = DevExpress.XtraCharts.LegendAlignmentHorizontal.Center
        Me.ChartControl1.Legend.AlignmentVertical = DevExpress.XtraCharts.LegendAlignmentVertical.BottomOutside
        Me.ChartControl1.Legend.Border.Color = System.Drawing.Color.DodgerBlue
        Me.ChartControl1.Legend.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartControl1.Legend.LegendID = -1
        Me.ChartControl1.Legend.Margins.Bottom = 4
        Me.ChartControl1.Legend.Margins.Left = 4
        Me.ChartControl1.Legend.Margins.Right = 4
        Me.ChartControl1.Legend.Margins.Top = 4
        Me.ChartControl1.Legend.MarkerSize = New System.Drawing.Size(16, 16)
        Me.ChartControl1.Location = New System.Drawing.Point(0, 50)
        Me.ChartControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.Padding.Bottom = 4
        Me.ChartControl1.Padding.Left = 4
        Me.ChartControl1.Padding.Right = 4
        Me.ChartControl1.Padding.Top = 0
        Me.ChartControl1.PaletteName = "Module"
        Series1.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
        Series1.CrosshairHighlightPoints = DevExpress.Utils.DefaultBoolean.[False]
        Series1.CrosshairLabelVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Pie3DSeriesLabel1.Position = DevExpress.XtraCharts.PieSeriesLabelPosition.Outside
        Pie3DSeriesLabel1.TextPattern = "{VP:P2}"
        Series1.Label = Pie3DSeriesLabel1
        Series1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Series1.LegendTextPattern = "{A}: {VP:P2}"
        Series1.Name = "Cumulatief"
        Series1.SeriesID = 0
        Series1.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Descending
        Series1.SeriesPointsSortingKey = DevExpress.XtraCharts.SeriesPointKey.Value_1
        Series1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.[False]
        Pie3DSeriesView1.ExplodeMode = DevExpress.XtraCharts.PieExplodeMode.All
        Series1.View = Pie3DSeriesView1
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Pie3DSeriesLabel2.TextPattern = "{VP:G4}"
        Me.ChartControl1.SeriesTemplate.Label = Pie3DSeriesLabel2
        Me.ChartControl1.SeriesTemplate.View = Pie3DSeriesView2
        Me.ChartControl1.Size = New System.Drawing.Size(181, 319)
        Me.ChartControl1.SmallChartText.Text = " "
        Me.ChartControl1.TabIndex = 1
        '
        'lueSetKeuze
        '
        Me.lueSetKeuze.BindingField = Nothing
        Me.lueSetKeuze.BindingSource = Nothing
        Me.lueSetKeuze.ConstantsColumn = ""
        Me.lueSetKeuze.ConstantsController = Nothing
        Me.lueSetKeuze.ConstantsTable = ""
        Me.lueSetKeuze.ControlGroupController = Nothing
        Me.lueSetKeuze.DefaultValue = Nothing
        Me.lueSetKeuze.Dock = System.Windows.Forms.DockStyle.Top
        Me.lueSetKeuze.DropDownLinkConnectionString = ""
        Me.lueSetKeuze.DropDownLinkDataSource = Nothing
        Me.lueSetKeuze.DropDownLinkKeyField = ""
        Me.lueSetKeuze.DropDownLinkTable = ""
        Me.lueSetKeuze.DropDownLinkValueField = ""
        Me.lueSetKeuze.Location = New System.Drawing.Point(2, 2)
        Me.lueSetKeuze.Margin = New System.Windows.Forms.Padding(2)
        Me.lueSetKeuze.Name = "lueSetKeuze"
        Me.lueSetKeuze.Properties.AllowFocused = False
        Me.lueSetKeuze.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueSetKeuze.Properties.BestFitRowCount = 10
        Me.lueSetKeuze.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueSetKeuze.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        Me.lueSetKeuze.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Set")})
        Me.lueSetKeuze.Properties.DisplayMember = "Name"
        Me.lueSetKeuze.Properties.DropDownRows = 5
        Me.lueSetKeuze.Properties.NullText = "Maak een keuze..."
        Me.lueSetKeuze.Properties.ShowFooter = False
        Me.lueSetKeuze.Properties.ShowHeader = False
        Me.lueSetKeuze.Properties.ShowLines = False
        Me.lueSetKeuze.Properties.ValidateOnEnterKey = True
        Me.lueSetKeuze.Properties.ValueMember = "ID"
        Me.lueSetKeuze.Size = New System.Drawing.Size(177, 22)
        Me.lueSetKeuze.TabIndex = 2
        '
        'lblSubTitle
        '
        Me.lblSubTitle.AutoEllipsis = True
        Me.lblSubTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblSubTitle.ControlGroupController = Nothing
        Me.lblSubTitle.DefaultValue = "<>"
        Me.lblSubTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubTitle.Location = New System.Drawing.Point(3, 27)
        Me.lblSubTitle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblSubTitle.Name = "lblSubTitle"
        Me.lblSubTitle.Size = New System.Drawing.Size(175, 22)
        Me.lblSubTitle.TabIndex = 3
        Me.lblSubTitle.Text = "<>"
        '
        'pnlTitlebar
        '
        Me.pnlTitlebar.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlTitlebar.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlTitlebar.Appearance.Options.UseBackColor = True
        Me.pnlTitlebar.ControlGroupController = Nothing
        Me.pnlTitlebar.Controls.Add(Me.lblTitle)
        Me.pnlTitlebar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitlebar.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitlebar.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTitlebar.MaximumSize = New System.Drawing.Size(0, 24)
        Me.pnlTitlebar.MinimumSize = New System.Drawing.Size(0, 24)
        Me.pnlTitlebar.Name = "pnlTitlebar"
        Me.pnlTitlebar.Size = New System.Drawing.Size(185, 24)
        Me.pnlTitlebar.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseForeColor = True
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTitle.ControlGroupController = Nothing
        Me.lblTitle.DefaultValue = "<>"
        Me.lblTitle.Location = New System.Drawing.Point(16, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(152, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "<>"
        '
        'ucInfoPanelChart
        '
        Me.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.tlpMain)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucInfoPanelChart"
        Me.Padding = New System.Windows.Forms.Padding(19, 0, 0, 19)
        Me.Size = New System.Drawing.Size(204, 415)
        Me.tlpMain.ResumeLayout(False)
        CType(Me.pnlContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlContent.ResumeLayout(False)
        Me.tlpContent.ResumeLayout(False)
        Me.tlpContent.PerformLayout()
        CType(SimpleDiagram3D1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueSetKeuze.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTitlebar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitlebar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents pnlContent As EasyControls.PanelControl
    Friend WithEvents pnlTitlebar As EasyControls.PanelControl
    Friend WithEvents lblTitle As EasyControls.LabelControl
    Friend WithEvents tlpContent As EasyControls.TableLayoutPanel
    Private WithEvents lueSetKeuze As EasyControls.LookUpEdit
    Private WithEvents ChartControl1 As EasyControls.ChartControl
    Friend WithEvents lblSubTitle As EasyControls.LabelControl
End Class

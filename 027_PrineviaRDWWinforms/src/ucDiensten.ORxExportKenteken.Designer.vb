Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports Prinevia.RDW
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports Prinevia.QuickORM
Imports DevExpress.XtraEditors.Controls
Imports Prinevia.RDW.WinForms.ucDiensten.RdwDienst
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Runtime.CompilerServices


Partial Public Class ucDiensten
       Inherits UcBaseFunctionkeysDevX


#Region " Windows Form Designer generated code "

	<DebuggerStepThrough()>
	Private Sub InitializeComponentPart6()

		Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucDiensten))
		Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
		Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
		Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
		Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
		Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
		Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
		Me.ORxExportKnt_TussenvoegselsExporteur.ControlGroupController = Nothing
		Me.ORxExportKnt_TussenvoegselsExporteur.DefaultTabStop = False
		Me.ORxExportKnt_TussenvoegselsExporteur.DefaultValue = Nothing
		Me.ORxExportKnt_TussenvoegselsExporteur.Location = New System.Drawing.Point(194, 25)
		Me.ORxExportKnt_TussenvoegselsExporteur.Name = "ORxExportKnt_TussenvoegselsExporteur"
		Me.ORxExportKnt_TussenvoegselsExporteur.Size = New System.Drawing.Size(68, 22)
		Me.ORxExportKnt_TussenvoegselsExporteur.TabIndex = 1
		Me.ORxExportKnt_TussenvoegselsExporteur.ToolTip = "Tussenvoegsels exporteur"
		Me.ORxExportKnt_AchternaamExporteur.AllowMouseWheel = True
		Me.ORxExportKnt_AchternaamExporteur.BindingField = Nothing
		Me.ORxExportKnt_AchternaamExporteur.BindingSource = Nothing
		Me.ORxExportKnt_AchternaamExporteur.ConstantsColumn = ""
		Me.ORxExportKnt_AchternaamExporteur.ConstantsController = Nothing
		Me.ORxExportKnt_AchternaamExporteur.ConstantsTable = ""
		Me.ORxExportKnt_AchternaamExporteur.ControlGroupController = Nothing
		Me.ORxExportKnt_AchternaamExporteur.DefaultTabStop = False
		Me.ORxExportKnt_AchternaamExporteur.DefaultValue = Nothing
		Me.ORxExportKnt_AchternaamExporteur.Location = New System.Drawing.Point(269, 25)
		Me.ORxExportKnt_AchternaamExporteur.Name = "ORxExportKnt_AchternaamExporteur"
		Me.ORxExportKnt_AchternaamExporteur.Size = New System.Drawing.Size(180, 22)
		Me.ORxExportKnt_AchternaamExporteur.TabIndex = 2
		Me.ORxExportKnt_AchternaamExporteur.ToolTip = "Achternaam exporteur"
		Me.LabelControl192.ControlGroupController = Nothing
		Me.LabelControl192.DefaultValue = "Legitimatie plaats, landcode"
		Me.LabelControl192.Location = New System.Drawing.Point(3, 73)
		Me.LabelControl192.Name = "LabelControl192"
		Me.LabelControl192.Size = New System.Drawing.Size(159, 22)
		Me.LabelControl192.StyleController = Me.ScStandaardTekst
		Me.LabelControl192.TabIndex = 46
		Me.LabelControl192.Text = "Legitimatie plaats, landcode"
		Me.LabelControl193.ControlGroupController = Nothing
		Me.LabelControl193.DefaultValue = ":"
		Me.LabelControl193.Location = New System.Drawing.Point(183, 73)
		Me.LabelControl193.Name = "LabelControl193"
		Me.LabelControl193.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl193.StyleController = Me.ScStandaardTekst
		Me.LabelControl193.TabIndex = 47
		Me.LabelControl193.Text = ":"
		Me.ORxExportKnt_LegitimatieLand.BindingField = Nothing
		Me.ORxExportKnt_LegitimatieLand.BindingSource = Nothing
		Me.ORxExportKnt_LegitimatieLand.ConstantsColumn = ""
		Me.ORxExportKnt_LegitimatieLand.ConstantsController = Nothing
		Me.ORxExportKnt_LegitimatieLand.ConstantsTable = ""
		Me.ORxExportKnt_LegitimatieLand.ControlGroupController = Nothing
		Me.ORxExportKnt_LegitimatieLand.DefaultValue = Nothing
		Me.ORxExportKnt_LegitimatieLand.DropDownLinkConnectionString = ""
		Me.ORxExportKnt_LegitimatieLand.DropDownLinkDataSource = Nothing
		Me.ORxExportKnt_LegitimatieLand.DropDownLinkKeyField = ""
		Me.ORxExportKnt_LegitimatieLand.DropDownLinkTable = ""
		Me.ORxExportKnt_LegitimatieLand.DropDownLinkValueField = ""
		Me.ORxExportKnt_LegitimatieLand.Location = New System.Drawing.Point(456, 73)
		Me.ORxExportKnt_LegitimatieLand.Name = "ORxExportKnt_LegitimatieLand"
		Me.ORxExportKnt_LegitimatieLand.Properties.AllowFocused = False
		Me.ORxExportKnt_LegitimatieLand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.ORxExportKnt_LegitimatieLand.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Code")})
		Me.ORxExportKnt_LegitimatieLand.Properties.DisplayMember = "Value"
		Me.ORxExportKnt_LegitimatieLand.Properties.DropDownRows = 8
		Me.ORxExportKnt_LegitimatieLand.Properties.NullText = "[Maak een keuze...]"
		Me.ORxExportKnt_LegitimatieLand.Properties.ShowFooter = False
		Me.ORxExportKnt_LegitimatieLand.Properties.ValueMember = "Value"
		Me.ORxExportKnt_LegitimatieLand.Size = New System.Drawing.Size(68, 22)
		Me.ORxExportKnt_LegitimatieLand.TabIndex = 6
		Me.ORxExportKnt_LegitimatieLand.ToolTip = "Legitimatie landcode"
		Me.ORxExportKnt_LegitimatiePlaats.AllowMouseWheel = True
		Me.ORxExportKnt_LegitimatiePlaats.BindingField = Nothing
		Me.ORxExportKnt_LegitimatiePlaats.BindingSource = Nothing
		Me.TableLayoutPanel33.SetColumnSpan(Me.ORxExportKnt_LegitimatiePlaats, 2)
		Me.ORxExportKnt_LegitimatiePlaats.ConstantsColumn = ""
		Me.ORxExportKnt_LegitimatiePlaats.ConstantsController = Nothing
		Me.ORxExportKnt_LegitimatiePlaats.ConstantsTable = ""
		Me.ORxExportKnt_LegitimatiePlaats.ControlGroupController = Nothing
		Me.ORxExportKnt_LegitimatiePlaats.DefaultTabStop = False
		Me.ORxExportKnt_LegitimatiePlaats.DefaultValue = Nothing
		Me.ORxExportKnt_LegitimatiePlaats.Location = New System.Drawing.Point(194, 73)
		Me.ORxExportKnt_LegitimatiePlaats.Name = "ORxExportKnt_LegitimatiePlaats"
		Me.ORxExportKnt_LegitimatiePlaats.Size = New System.Drawing.Size(254, 22)
		Me.ORxExportKnt_LegitimatiePlaats.TabIndex = 5
		Me.ORxExportKnt_LegitimatiePlaats.ToolTip = "Legitimatie plaats"
		Me.LabelControl195.ControlGroupController = Nothing
		Me.LabelControl195.DefaultValue = ":"
		Me.LabelControl195.Location = New System.Drawing.Point(183, 121)
		Me.LabelControl195.Name = "LabelControl195"
		Me.LabelControl195.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl195.StyleController = Me.ScStandaardTekst
		Me.LabelControl195.TabIndex = 50
		Me.LabelControl195.Text = ":"
		Me.LabelControl194.ControlGroupController = Nothing
		Me.LabelControl194.DefaultValue = "Geboortedatum"
		Me.LabelControl194.Location = New System.Drawing.Point(3, 121)
		Me.LabelControl194.Name = "LabelControl194"
		Me.LabelControl194.Size = New System.Drawing.Size(88, 22)
		Me.LabelControl194.StyleController = Me.ScStandaardTekst
		Me.LabelControl194.TabIndex = 51
		Me.LabelControl194.Text = "Geboortedatum"
		Me.ORxExportKnt_GeboorteDatum.AllowMouseWheel = True
		Me.TableLayoutPanel33.SetColumnSpan(Me.ORxExportKnt_GeboorteDatum, 2)
		Me.ORxExportKnt_GeboorteDatum.ConstantsColumn = Nothing
		Me.ORxExportKnt_GeboorteDatum.ConstantsController = Nothing
		Me.ORxExportKnt_GeboorteDatum.ConstantsTable = Nothing
		Me.ORxExportKnt_GeboorteDatum.ControlGroupController = Nothing
		Me.ORxExportKnt_GeboorteDatum.DateTimeNullable = Nothing
		Me.ORxExportKnt_GeboorteDatum.DefaultValue = Nothing
		Me.ORxExportKnt_GeboorteDatum.EditValue = Nothing
		Me.ORxExportKnt_GeboorteDatum.Location = New System.Drawing.Point(194, 121)
		Me.ORxExportKnt_GeboorteDatum.Name = "ORxExportKnt_GeboorteDatum"
		Me.ORxExportKnt_GeboorteDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.ORxExportKnt_GeboorteDatum.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.ORxExportKnt_GeboorteDatum.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
		Me.ORxExportKnt_GeboorteDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
		Me.ORxExportKnt_GeboorteDatum.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_GeboorteDatum.TabIndex = 8
		Me.LabelControl196.ControlGroupController = Nothing
		Me.LabelControl196.DefaultValue = "Legitimatie datum"
		Me.LabelControl196.Location = New System.Drawing.Point(3, 97)
		Me.LabelControl196.Name = "LabelControl196"
		Me.LabelControl196.Size = New System.Drawing.Size(102, 22)
		Me.LabelControl196.StyleController = Me.ScStandaardTekst
		Me.LabelControl196.TabIndex = 53
		Me.LabelControl196.Text = "Legitimatie datum"
		Me.LabelControl197.ControlGroupController = Nothing
		Me.LabelControl197.DefaultValue = ":"
		Me.LabelControl197.Location = New System.Drawing.Point(183, 97)
		Me.LabelControl197.Name = "LabelControl197"
		Me.LabelControl197.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl197.StyleController = Me.ScStandaardTekst
		Me.LabelControl197.TabIndex = 54
		Me.LabelControl197.Text = ":"
		Me.ORxExportKnt_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ORxExportKnt_Verwerk.ControlGroupController = Nothing
		Me.ORxExportKnt_Verwerk.Location = New System.Drawing.Point(731, 169)
		Me.ORxExportKnt_Verwerk.Name = "ORxExportKnt_Verwerk"
		Me.ORxExportKnt_Verwerk.Size = New System.Drawing.Size(94, 22)
		Me.ORxExportKnt_Verwerk.StyleController = Me.ScStandaardTekst
		Me.ORxExportKnt_Verwerk.TabIndex = 17
		Me.ORxExportKnt_Verwerk.Text = "Aanvragen"
		Me.ORxExportKnt_Verwerk.Visible = False
		Me.GroupControl31.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
		Me.GroupControl31.AppearanceCaption.Options.UseFont = True
		Me.GroupControl31.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl31.CaptionImageOptions.Image"), System.Drawing.Image)
		Me.GroupControl31.ControlGroupController = Nothing
		Me.GroupControl31.Controls.Add(Me.TableLayoutPanel32)
		Me.GroupControl31.Dock = System.Windows.Forms.DockStyle.Top
		Me.GroupControl31.Location = New System.Drawing.Point(0, 0)
		Me.GroupControl31.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
		Me.GroupControl31.Name = "GroupControl31"
		Me.GroupControl31.Size = New System.Drawing.Size(832, 120)
		Me.GroupControl31.TabIndex = 1
		Me.GroupControl31.Text = "ORx Exportkenteken aanvragen (OREH)"
		Me.TableLayoutPanel32.ColumnCount = 12
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
		Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel32.ControlGroupController = Nothing
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl104, 0, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl107, 1, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Kenteken, 2, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Tellerstand_lbl, 0, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl124, 4, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl125, 1, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl126, 5, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Tellerstand, 2, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Tellersoort, 6, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl236, 1, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl237, 5, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl238, 9, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl239, 4, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl240, 8, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Kentekencardcode1, 6, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Kentekencardcode2, 10, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl129, 8, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl128, 9, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Kentekencardaanvragen, 10, 3)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl118, 0, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Meldcode, 2, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl140, 7, 2)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl81, 0, 0)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl86, 1, 0)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Documenttype, 2, 0)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl141, 4, 0)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl32, 4, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl33, 5, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl34, 8, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.LabelControl35, 9, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Lamineercode1, 6, 1)
		Me.TableLayoutPanel32.Controls.Add(Me.ORxExportKnt_Lamineercode2, 10, 1)
		Me.TableLayoutPanel32.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel32.Location = New System.Drawing.Point(2, 21)
		Me.TableLayoutPanel32.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.TableLayoutPanel32.Name = "TableLayoutPanel32"
		Me.TableLayoutPanel32.RowCount = 4
		Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TableLayoutPanel32.Size = New System.Drawing.Size(828, 97)
		Me.TableLayoutPanel32.TabIndex = 2
		Me.LabelControl104.ControlGroupController = Nothing
		Me.LabelControl104.DefaultValue = "Kenteken"
		Me.LabelControl104.Location = New System.Drawing.Point(3, 25)
		Me.LabelControl104.Name = "LabelControl104"
		Me.LabelControl104.Size = New System.Drawing.Size(52, 22)
		Me.LabelControl104.StyleController = Me.ScStandaardTekst
		Me.LabelControl104.TabIndex = 2
		Me.LabelControl104.Text = "Kenteken"
		Me.LabelControl107.ControlGroupController = Nothing
		Me.LabelControl107.DefaultValue = ":"
		Me.LabelControl107.Location = New System.Drawing.Point(93, 25)
		Me.LabelControl107.Name = "LabelControl107"
		Me.LabelControl107.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl107.StyleController = Me.ScStandaardTekst
		Me.LabelControl107.TabIndex = 1
		Me.LabelControl107.Text = ":"
		Me.ORxExportKnt_Kenteken.AllowMouseWheel = True
		Me.ORxExportKnt_Kenteken.BindingField = Nothing
		Me.ORxExportKnt_Kenteken.BindingSource = Nothing
		Me.ORxExportKnt_Kenteken.ConstantsColumn = ""
		Me.ORxExportKnt_Kenteken.ConstantsController = Nothing
		Me.ORxExportKnt_Kenteken.ConstantsTable = ""
		Me.ORxExportKnt_Kenteken.ControlGroupController = Nothing
		Me.ORxExportKnt_Kenteken.DefaultTabStop = False
		Me.ORxExportKnt_Kenteken.DefaultValue = Nothing
		Me.ORxExportKnt_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.MMKNumber
		Me.ORxExportKnt_Kenteken.Location = New System.Drawing.Point(104, 25)
		Me.ORxExportKnt_Kenteken.MaxLength = 6
		Me.ORxExportKnt_Kenteken.Name = "ORxExportKnt_Kenteken"
		Me.ORxExportKnt_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
		Me.ORxExportKnt_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
		Me.ORxExportKnt_Kenteken.Properties.MaxLength = 6
		Me.ORxExportKnt_Kenteken.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_Kenteken.TabIndex = 1
		Me.ORxExportKnt_Tellerstand_lbl.ControlGroupController = Nothing
		Me.ORxExportKnt_Tellerstand_lbl.DefaultValue = "Tellerstand"
		Me.ORxExportKnt_Tellerstand_lbl.Location = New System.Drawing.Point(3, 73)
		Me.ORxExportKnt_Tellerstand_lbl.Name = "ORxExportKnt_Tellerstand_lbl"
		Me.ORxExportKnt_Tellerstand_lbl.Size = New System.Drawing.Size(64, 22)
		Me.ORxExportKnt_Tellerstand_lbl.StyleController = Me.ScStandaardTekst
		Me.ORxExportKnt_Tellerstand_lbl.TabIndex = 17
		Me.ORxExportKnt_Tellerstand_lbl.Text = "Tellerstand"
		Me.LabelControl124.ControlGroupController = Nothing
		Me.LabelControl124.DefaultValue = "Tellersoort"
		Me.LabelControl124.Location = New System.Drawing.Point(250, 73)
		Me.LabelControl124.Name = "LabelControl124"
		Me.LabelControl124.Size = New System.Drawing.Size(62, 22)
		Me.LabelControl124.StyleController = Me.ScStandaardTekst
		Me.LabelControl124.TabIndex = 18
		Me.LabelControl124.Text = "Tellersoort"
		Me.LabelControl125.ControlGroupController = Nothing
		Me.LabelControl125.DefaultValue = ":"
		Me.LabelControl125.Location = New System.Drawing.Point(93, 73)
		Me.LabelControl125.Name = "LabelControl125"
		Me.LabelControl125.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl125.StyleController = Me.ScStandaardTekst
		Me.LabelControl125.TabIndex = 19
		Me.LabelControl125.Text = ":"
		Me.LabelControl126.ControlGroupController = Nothing
		Me.LabelControl126.DefaultValue = ":"
		Me.LabelControl126.Location = New System.Drawing.Point(347, 73)
		Me.LabelControl126.Name = "LabelControl126"
		Me.LabelControl126.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl126.StyleController = Me.ScStandaardTekst
		Me.LabelControl126.TabIndex = 15
		Me.LabelControl126.Text = ":"
		Me.ORxExportKnt_Tellerstand.AllowMouseWheel = True
		Me.ORxExportKnt_Tellerstand.BindingField = Nothing
		Me.ORxExportKnt_Tellerstand.BindingSource = Nothing
		Me.ORxExportKnt_Tellerstand.ConstantsColumn = ""
		Me.ORxExportKnt_Tellerstand.ConstantsController = Nothing
		Me.ORxExportKnt_Tellerstand.ConstantsTable = ""
		Me.ORxExportKnt_Tellerstand.ControlGroupController = Nothing
		Me.ORxExportKnt_Tellerstand.DefaultTabStop = False
		Me.ORxExportKnt_Tellerstand.DefaultValue = "0"
		Me.ORxExportKnt_Tellerstand.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.Numeriek
		Me.ORxExportKnt_Tellerstand.EditValue = "0"
		Me.ORxExportKnt_Tellerstand.Location = New System.Drawing.Point(104, 73)
		Me.ORxExportKnt_Tellerstand.MaxLength = 7
		Me.ORxExportKnt_Tellerstand.MaxValue = 9999999.0R
		Me.ORxExportKnt_Tellerstand.Name = "ORxExportKnt_Tellerstand"
		Me.ORxExportKnt_Tellerstand.Properties.Mask.EditMask = "\d{0,7}"
		Me.ORxExportKnt_Tellerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
		Me.ORxExportKnt_Tellerstand.Properties.MaxLength = 7
		Me.ORxExportKnt_Tellerstand.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_Tellerstand.TabIndex = 7
		Me.ORxExportKnt_Tellerstand.UseMinMax = True
		Me.ORxExportKnt_Tellersoort.BindingField = Nothing
		Me.ORxExportKnt_Tellersoort.BindingSource = Nothing
		Me.ORxExportKnt_Tellersoort.ConstantsColumn = ""
		Me.ORxExportKnt_Tellersoort.ConstantsController = Nothing
		Me.ORxExportKnt_Tellersoort.ConstantsTable = ""
		Me.ORxExportKnt_Tellersoort.ControlGroupController = Nothing
		Me.ORxExportKnt_Tellersoort.DefaultValue = Nothing
		Me.ORxExportKnt_Tellersoort.DropDownLinkConnectionString = ""
		Me.ORxExportKnt_Tellersoort.DropDownLinkDataSource = Nothing
		Me.ORxExportKnt_Tellersoort.DropDownLinkKeyField = ""
		Me.ORxExportKnt_Tellersoort.DropDownLinkTable = ""
		Me.ORxExportKnt_Tellersoort.DropDownLinkValueField = ""
		Me.ORxExportKnt_Tellersoort.Location = New System.Drawing.Point(358, 73)
		Me.ORxExportKnt_Tellersoort.Name = "ORxExportKnt_Tellersoort"
		Me.ORxExportKnt_Tellersoort.Properties.AllowFocused = False
		Me.ORxExportKnt_Tellersoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.ORxExportKnt_Tellersoort.Properties.DropDownRows = 1
		Me.ORxExportKnt_Tellersoort.Properties.NullText = "[Maak een keuze...]"
		Me.ORxExportKnt_Tellersoort.Properties.ShowFooter = False
		Me.ORxExportKnt_Tellersoort.Properties.ShowHeader = False
		Me.ORxExportKnt_Tellersoort.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_Tellersoort.TabIndex = 8
		Me.LabelControl236.ControlGroupController = Nothing
		Me.LabelControl236.DefaultValue = ":"
		Me.LabelControl236.Location = New System.Drawing.Point(93, 49)
		Me.LabelControl236.Name = "LabelControl236"
		Me.LabelControl236.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl236.StyleController = Me.ScStandaardTekst
		Me.LabelControl236.TabIndex = 34
		Me.LabelControl236.Text = ":"
		Me.LabelControl237.ControlGroupController = Nothing
		Me.LabelControl237.DefaultValue = ":"
		Me.LabelControl237.Location = New System.Drawing.Point(347, 49)
		Me.LabelControl237.Name = "LabelControl237"
		Me.LabelControl237.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl237.StyleController = Me.ScStandaardTekst
		Me.LabelControl237.TabIndex = 35
		Me.LabelControl237.Text = ":"
		Me.LabelControl238.ControlGroupController = Nothing
		Me.LabelControl238.DefaultValue = ":"
		Me.LabelControl238.Location = New System.Drawing.Point(625, 49)
		Me.LabelControl238.Name = "LabelControl238"
		Me.LabelControl238.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl238.StyleController = Me.ScStandaardTekst
		Me.LabelControl238.TabIndex = 36
		Me.LabelControl238.Text = ":"
		Me.LabelControl239.ControlGroupController = Nothing
		Me.LabelControl239.DefaultValue = "Cardcode deel 1"
		Me.LabelControl239.Location = New System.Drawing.Point(250, 49)
		Me.LabelControl239.Name = "LabelControl239"
		Me.LabelControl239.Size = New System.Drawing.Size(93, 22)
		Me.LabelControl239.StyleController = Me.ScStandaardTekst
		Me.LabelControl239.TabIndex = 37
		Me.LabelControl239.Text = "Cardcode deel 1"
		Me.LabelControl240.ControlGroupController = Nothing
		Me.LabelControl240.DefaultValue = "Cardcode deel 2"
		Me.LabelControl240.Location = New System.Drawing.Point(497, 49)
		Me.LabelControl240.Name = "LabelControl240"
		Me.LabelControl240.Size = New System.Drawing.Size(93, 22)
		Me.LabelControl240.StyleController = Me.ScStandaardTekst
		Me.LabelControl240.TabIndex = 38
		Me.LabelControl240.Text = "Cardcode deel 2"
		Me.ORxExportKnt_Kentekencardcode1.AllowMouseWheel = True
		Me.ORxExportKnt_Kentekencardcode1.BindingField = Nothing
		Me.ORxExportKnt_Kentekencardcode1.BindingSource = Nothing
		Me.ORxExportKnt_Kentekencardcode1.ConstantsColumn = ""
		Me.ORxExportKnt_Kentekencardcode1.ConstantsController = Nothing
		Me.ORxExportKnt_Kentekencardcode1.ConstantsTable = ""
		Me.ORxExportKnt_Kentekencardcode1.ControlGroupController = Me.ORxExportKnt_CGCKentekenCard
		Me.ORxExportKnt_Kentekencardcode1.DefaultTabStop = False
		Me.ORxExportKnt_Kentekencardcode1.DefaultValue = Nothing
		Me.ORxExportKnt_Kentekencardcode1.Location = New System.Drawing.Point(358, 49)
		Me.ORxExportKnt_Kentekencardcode1.MaxLength = 4
		Me.ORxExportKnt_Kentekencardcode1.Name = "ORxExportKnt_Kentekencardcode1"
		Me.ORxExportKnt_Kentekencardcode1.Properties.MaxLength = 4
		Me.ORxExportKnt_Kentekencardcode1.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_Kentekencardcode1.TabIndex = 5
		Me.ORxExportKnt_Kentekencardcode2.AllowMouseWheel = True
		Me.ORxExportKnt_Kentekencardcode2.BindingField = Nothing
		Me.ORxExportKnt_Kentekencardcode2.BindingSource = Nothing
		Me.ORxExportKnt_Kentekencardcode2.ConstantsColumn = ""
		Me.ORxExportKnt_Kentekencardcode2.ConstantsController = Nothing
		Me.ORxExportKnt_Kentekencardcode2.ConstantsTable = ""
		Me.ORxExportKnt_Kentekencardcode2.ControlGroupController = Me.ORxExportKnt_CGCKentekenCard
		Me.ORxExportKnt_Kentekencardcode2.DefaultTabStop = False
		Me.ORxExportKnt_Kentekencardcode2.DefaultValue = Nothing
		Me.ORxExportKnt_Kentekencardcode2.Location = New System.Drawing.Point(636, 49)
		Me.ORxExportKnt_Kentekencardcode2.MaxLength = 5
		Me.ORxExportKnt_Kentekencardcode2.Name = "ORxExportKnt_Kentekencardcode2"
		Me.ORxExportKnt_Kentekencardcode2.Properties.MaxLength = 5
		Me.ORxExportKnt_Kentekencardcode2.Size = New System.Drawing.Size(99, 22)
		Me.ORxExportKnt_Kentekencardcode2.TabIndex = 6
		Me.LabelControl129.ControlGroupController = Nothing
		Me.LabelControl129.DefaultValue = "Nieuwe kentekencard"
		Me.LabelControl129.Location = New System.Drawing.Point(497, 73)
		Me.LabelControl129.Name = "LabelControl129"
		Me.LabelControl129.Size = New System.Drawing.Size(122, 22)
		Me.LabelControl129.StyleController = Me.ScStandaardTekst
		Me.LabelControl129.TabIndex = 28
		Me.LabelControl129.Text = "Nieuwe kentekencard"
		Me.LabelControl128.ControlGroupController = Nothing
		Me.LabelControl128.DefaultValue = ":"
		Me.LabelControl128.Location = New System.Drawing.Point(625, 73)
		Me.LabelControl128.Name = "LabelControl128"
		Me.LabelControl128.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl128.StyleController = Me.ScStandaardTekst
		Me.LabelControl128.TabIndex = 32
		Me.LabelControl128.Text = ":"
		Me.ORxExportKnt_Kentekencardaanvragen.BindingField = Nothing
		Me.ORxExportKnt_Kentekencardaanvragen.BindingSource = Nothing
		Me.ORxExportKnt_Kentekencardaanvragen.ControlGroupController = Nothing
		Me.ORxExportKnt_Kentekencardaanvragen.DefaultValue = False
		Me.ORxExportKnt_Kentekencardaanvragen.Location = New System.Drawing.Point(636, 73)
		Me.ORxExportKnt_Kentekencardaanvragen.Name = "ORxExportKnt_Kentekencardaanvragen"
		Me.ORxExportKnt_Kentekencardaanvragen.NoSelectionHighlite = True
		Me.ORxExportKnt_Kentekencardaanvragen.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
		Me.ORxExportKnt_Kentekencardaanvragen.Properties.AppearanceFocused.Options.UseBackColor = True
		Me.ORxExportKnt_Kentekencardaanvragen.Properties.Caption = "aanvragen"
		Me.ORxExportKnt_Kentekencardaanvragen.Size = New System.Drawing.Size(99, 20)
		Me.ORxExportKnt_Kentekencardaanvragen.TabIndex = 9
		Me.LabelControl118.ControlGroupController = Nothing
		Me.LabelControl118.DefaultValue = "Meldcode"
		Me.LabelControl118.Location = New System.Drawing.Point(3, 49)
		Me.LabelControl118.Name = "LabelControl118"
		Me.LabelControl118.Size = New System.Drawing.Size(54, 22)
		Me.LabelControl118.StyleController = Me.ScStandaardTekst
		Me.LabelControl118.TabIndex = 3
		Me.LabelControl118.Text = "Meldcode"
		Me.ORxExportKnt_Meldcode.AllowMouseWheel = True
		Me.ORxExportKnt_Meldcode.BindingField = Nothing
		Me.ORxExportKnt_Meldcode.BindingSource = Nothing
		Me.ORxExportKnt_Meldcode.ConstantsColumn = ""
		Me.ORxExportKnt_Meldcode.ConstantsController = Nothing
		Me.ORxExportKnt_Meldcode.ConstantsTable = ""
		Me.ORxExportKnt_Meldcode.ControlGroupController = Nothing
		Me.ORxExportKnt_Meldcode.DefaultTabStop = False
		Me.ORxExportKnt_Meldcode.DefaultValue = Nothing
		Me.ORxExportKnt_Meldcode.Location = New System.Drawing.Point(104, 49)
		Me.ORxExportKnt_Meldcode.MaxLength = 4
		Me.ORxExportKnt_Meldcode.Name = "ORxExportKnt_Meldcode"
		Me.ORxExportKnt_Meldcode.Properties.MaxLength = 4
		Me.ORxExportKnt_Meldcode.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_Meldcode.TabIndex = 4
		Me.LabelControl140.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.LabelControl140.ControlGroupController = Nothing
		Me.LabelControl140.DefaultValue = "en"
		Me.LabelControl140.Location = New System.Drawing.Point(470, 49)
		Me.LabelControl140.Name = "LabelControl140"
		Me.LabelControl140.Size = New System.Drawing.Size(14, 22)
		Me.LabelControl140.StyleController = Me.ScStandaardTekst
		Me.LabelControl140.TabIndex = 54
		Me.LabelControl140.Text = "en"
		Me.LabelControl81.ControlGroupController = Nothing
		Me.LabelControl81.DefaultValue = "Documenttype"
		Me.LabelControl81.Location = New System.Drawing.Point(3, 1)
		Me.LabelControl81.Name = "LabelControl81"
		Me.LabelControl81.Size = New System.Drawing.Size(81, 22)
		Me.LabelControl81.StyleController = Me.ScStandaardTekst
		Me.LabelControl81.TabIndex = 61
		Me.LabelControl81.Text = "Documenttype"
		Me.LabelControl86.ControlGroupController = Nothing
		Me.LabelControl86.DefaultValue = ":"
		Me.LabelControl86.Location = New System.Drawing.Point(93, 1)
		Me.LabelControl86.Name = "LabelControl86"
		Me.LabelControl86.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl86.StyleController = Me.ScStandaardTekst
		Me.LabelControl86.TabIndex = 0
		Me.LabelControl86.Text = ":"
		Me.ORxExportKnt_Documenttype.BindingField = Nothing
		Me.ORxExportKnt_Documenttype.BindingSource = Nothing
		Me.ORxExportKnt_Documenttype.ConstantsColumn = ""
		Me.ORxExportKnt_Documenttype.ConstantsController = Nothing
		Me.ORxExportKnt_Documenttype.ConstantsTable = ""
		Me.ORxExportKnt_Documenttype.ControlGroupController = Nothing
		Me.ORxExportKnt_Documenttype.DefaultValue = Nothing
		Me.ORxExportKnt_Documenttype.DropDownLinkConnectionString = ""
		Me.ORxExportKnt_Documenttype.DropDownLinkDataSource = Nothing
		Me.ORxExportKnt_Documenttype.DropDownLinkKeyField = ""
		Me.ORxExportKnt_Documenttype.DropDownLinkTable = ""
		Me.ORxExportKnt_Documenttype.DropDownLinkValueField = ""
		Me.ORxExportKnt_Documenttype.Location = New System.Drawing.Point(104, 1)
		Me.ORxExportKnt_Documenttype.Name = "ORxExportKnt_Documenttype"
		Me.ORxExportKnt_Documenttype.Properties.AllowFocused = False
		Me.ORxExportKnt_Documenttype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.ORxExportKnt_Documenttype.Properties.DropDownRows = 1
		Me.ORxExportKnt_Documenttype.Properties.NullText = "Selecteer..."
		Me.ORxExportKnt_Documenttype.Properties.ShowFooter = False
		Me.ORxExportKnt_Documenttype.Properties.ShowHeader = False
		Me.ORxExportKnt_Documenttype.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_Documenttype.TabIndex = 0
		Me.LabelControl141.ControlGroupController = Nothing
		Me.LabelControl141.DefaultValue = "Vul het kenteken en de meldcode in. Vul ook de deel 1 en 2 codes in bij een kent" &
	"ekencard."
		Me.LabelControl141.Location = New System.Drawing.Point(250, 1)
		Me.LabelControl141.Name = "LabelControl141"
		Me.LabelControl141.Size = New System.Drawing.Size(518, 22)
		Me.LabelControl141.StyleController = Me.ScStandaardTekst
		Me.LabelControl141.TabIndex = 55
		Me.LabelControl141.Text = "Vul het kenteken en de meldcode in. Vul ook de deel 1 en 2 codes in bij een kent" &
	"ekencard."
		Me.LabelControl32.ControlGroupController = Nothing
		Me.LabelControl32.DefaultValue = "Lamineercode 1"
		Me.LabelControl32.Location = New System.Drawing.Point(250, 25)
		Me.LabelControl32.Name = "LabelControl32"
		Me.LabelControl32.Size = New System.Drawing.Size(91, 22)
		ToolTipTitleItem1.Text = "Lamineercode eerste kentekenplaat"
		ToolTipItem1.LeftIndent = 6
		ToolTipItem1.Text = "Vul hier de lamineercode (10 posities) van de eerste kentekenplaat in." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indien een positie niet leesbaar is moet u een X invullen."
		SuperToolTip1.Items.Add(ToolTipTitleItem1)
		SuperToolTip1.Items.Add(ToolTipItem1)
		Me.LabelControl32.SuperTip = SuperToolTip1
		Me.LabelControl32.TabIndex = 37
		Me.LabelControl32.Text = "Lamineercode 1"
		Me.LabelControl33.ControlGroupController = Nothing
		Me.LabelControl33.DefaultValue = ":"
		Me.LabelControl33.Location = New System.Drawing.Point(347, 25)
		Me.LabelControl33.Name = "LabelControl33"
		Me.LabelControl33.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl33.TabIndex = 2
		Me.LabelControl33.Text = ":"
		Me.LabelControl34.ControlGroupController = Nothing
		Me.LabelControl34.DefaultValue = "Lamineercode 2"
		Me.LabelControl34.Location = New System.Drawing.Point(497, 25)
		Me.LabelControl34.Name = "LabelControl34"
		Me.LabelControl34.Size = New System.Drawing.Size(91, 22)
		ToolTipTitleItem2.Text = "Lamineercode tweede kentekenplaat"
		ToolTipItem2.LeftIndent = 6
		ToolTipItem2.Text = "Indien er een tweede kentekenplaat behoort bij dit voertuig vul hier de lamineerc" &
	"ode (10 posities) van de tweede kentekenplaat in." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indien een positie niet leesbaar is moet u een " &
	"X invullen."
		SuperToolTip2.Items.Add(ToolTipTitleItem2)
		SuperToolTip2.Items.Add(ToolTipItem2)
		Me.LabelControl34.SuperTip = SuperToolTip2
		Me.LabelControl34.TabIndex = 37
		Me.LabelControl34.Text = "Lamineercode 2"
		Me.LabelControl35.ControlGroupController = Nothing
		Me.LabelControl35.DefaultValue = ":"
		Me.LabelControl35.Location = New System.Drawing.Point(625, 25)
		Me.LabelControl35.Name = "LabelControl35"
		Me.LabelControl35.Size = New System.Drawing.Size(5, 22)
		Me.LabelControl35.TabIndex = 36
		Me.LabelControl35.Text = ":"
		Me.ORxExportKnt_Lamineercode1.AllowMouseWheel = True
		Me.ORxExportKnt_Lamineercode1.BindingField = Nothing
		Me.ORxExportKnt_Lamineercode1.BindingSource = Nothing
		Me.ORxExportKnt_Lamineercode1.ConstantsColumn = ""
		Me.ORxExportKnt_Lamineercode1.ConstantsController = Nothing
		Me.ORxExportKnt_Lamineercode1.ConstantsTable = ""
		Me.ORxExportKnt_Lamineercode1.ControlGroupController = Nothing
		Me.ORxExportKnt_Lamineercode1.DefaultTabStop = False
		Me.ORxExportKnt_Lamineercode1.DefaultValue = Nothing
		Me.ORxExportKnt_Lamineercode1.FilterString = "1234567890X"
		Me.ORxExportKnt_Lamineercode1.Location = New System.Drawing.Point(358, 25)
		Me.ORxExportKnt_Lamineercode1.MaxLength = 10
		Me.ORxExportKnt_Lamineercode1.Name = "ORxExportKnt_Lamineercode1"
		Me.ORxExportKnt_Lamineercode1.Properties.Mask.EditMask = "[1234567890X]{0,10}"
		Me.ORxExportKnt_Lamineercode1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
		Me.ORxExportKnt_Lamineercode1.Properties.MaxLength = 10
		Me.ORxExportKnt_Lamineercode1.Size = New System.Drawing.Size(100, 22)
		Me.ORxExportKnt_Lamineercode1.TabIndex = 3
		Me.ORxExportKnt_Lamineercode2.AllowMouseWheel = True
		Me.ORxExportKnt_Lamineercode2.BindingField = Nothing
		Me.ORxExportKnt_Lamineercode2.BindingSource = Nothing
		Me.ORxExportKnt_Lamineercode2.ConstantsColumn = ""
		Me.ORxExportKnt_Lamineercode2.ConstantsController = Nothing
		Me.ORxExportKnt_Lamineercode2.ConstantsTable = ""
		Me.ORxExportKnt_Lamineercode2.ControlGroupController = Nothing
		Me.ORxExportKnt_Lamineercode2.DefaultTabStop = False
		Me.ORxExportKnt_Lamineercode2.DefaultValue = Nothing
		Me.ORxExportKnt_Lamineercode2.FilterString = "1234567890X"
		Me.ORxExportKnt_Lamineercode2.Location = New System.Drawing.Point(636, 25)
		Me.ORxExportKnt_Lamineercode2.MaxLength = 10
		Me.ORxExportKnt_Lamineercode2.Name = "ORxExportKnt_Lamineercode2"
		Me.ORxExportKnt_Lamineercode2.Properties.Mask.EditMask = "[1234567890X]{0,10}"
		Me.ORxExportKnt_Lamineercode2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
		Me.ORxExportKnt_Lamineercode2.Properties.MaxLength = 10
		Me.ORxExportKnt_Lamineercode2.Size = New System.Drawing.Size(99, 22)
		Me.ORxExportKnt_Lamineercode2.TabIndex = 3
		Me.GroupControl32.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
		Me.GroupControl32.AppearanceCaption.Options.UseFont = True
		Me.GroupControl32.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl32.CaptionImageOptions.Image"), System.Drawing.Image)
		Me.GroupControl32.ControlGroupController = Nothing
		Me.GroupControl32.Controls.Add(Me.gcORxEKenteken)
		Me.GroupControl32.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GroupControl32.Location = New System.Drawing.Point(0, 344)
		Me.GroupControl32.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.GroupControl32.Name = "GroupControl32"
		Me.GroupControl32.Size = New System.Drawing.Size(832, 299)
		Me.GroupControl32.TabIndex = 0
		Me.GroupControl32.Text = "Resultaat ORx Exportkenteken aanvragen (OREH)"
		Me.gcORxEKenteken.ControlGroupController = Nothing
		Me.gcORxEKenteken.DefaultValue = Nothing
		Me.gcORxEKenteken.Dock = System.Windows.Forms.DockStyle.Fill
		Me.gcORxEKenteken.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.gcORxEKenteken.Location = New System.Drawing.Point(2, 21)
		Me.gcORxEKenteken.MainView = Me.GridView27
		Me.gcORxEKenteken.Margin = New System.Windows.Forms.Padding(0)


	End Sub

#End Region

End Class

Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'Opmerking: de volgende procedure is vereist voor de Windows Form Designer
    'Deze kan worden gewijzigd met behulp van de Windows Form Designer.  
    'Gebruik niet de code-editor om deze te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucDiensten))
        Dim SuperToolTip32 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.ORxInBedrijfsVrrd_Meldcode.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Meldcode.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Meldcode.ControlGroupController = Me.ORxInBedrijfsVrrd_CGCKenteken
        Me.ORxInBedrijfsVrrd_Meldcode.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Meldcode.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Meldcode.Location = New System.Drawing.Point(321, 25)
        Me.ORxInBedrijfsVrrd_Meldcode.MaxLength = 4
        Me.ORxInBedrijfsVrrd_Meldcode.Name = "ORxInBedrijfsVrrd_Meldcode"
        Me.ORxInBedrijfsVrrd_Meldcode.Properties.MaxLength = 4
        Me.ORxInBedrijfsVrrd_Meldcode.Size = New System.Drawing.Size(100, 22)
        Me.ORxInBedrijfsVrrd_Meldcode.TabIndex = 2
        '
        'LabelControl173
        '
        Me.LabelControl173.ControlGroupController = Nothing
        Me.LabelControl173.DefaultValue = ":"
        Me.LabelControl173.Location = New System.Drawing.Point(310, 49)
        Me.LabelControl173.Name = "LabelControl173"
        Me.LabelControl173.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl173.StyleController = Me.ScStandaardTekst
        Me.LabelControl173.TabIndex = 15
        Me.LabelControl173.Text = ":"
        '
        'ORxInBedrijfsVrrd_Tellerstand_lbl
        '
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.DefaultValue = "Tellerstand"
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.Location = New System.Drawing.Point(3, 73)
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.Name = "ORxInBedrijfsVrrd_Tellerstand_lbl"
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.Size = New System.Drawing.Size(64, 22)
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.StyleController = Me.ScStandaardTekst
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.TabIndex = 17
        Me.ORxInBedrijfsVrrd_Tellerstand_lbl.Text = "Tellerstand"
        '
        'ORxInBedrijfsVrrd_Tellerstand
        '
        Me.ORxInBedrijfsVrrd_Tellerstand.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Tellerstand.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Tellerstand.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Tellerstand.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Tellerstand.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Tellerstand.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Tellerstand.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_Tellerstand.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Tellerstand.DefaultValue = "0"
        Me.ORxInBedrijfsVrrd_Tellerstand.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.LeadingZeros
        Me.ORxInBedrijfsVrrd_Tellerstand.EditValue = "0"
        Me.ORxInBedrijfsVrrd_Tellerstand.Location = New System.Drawing.Point(104, 73)
        Me.ORxInBedrijfsVrrd_Tellerstand.MaxLength = 7
        Me.ORxInBedrijfsVrrd_Tellerstand.MaxValue = 9999999.0R
        Me.ORxInBedrijfsVrrd_Tellerstand.Name = "ORxInBedrijfsVrrd_Tellerstand"
        Me.ORxInBedrijfsVrrd_Tellerstand.Properties.Mask.EditMask = "\d{0,7}"
        Me.ORxInBedrijfsVrrd_Tellerstand.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxInBedrijfsVrrd_Tellerstand.Properties.MaxLength = 7
        Me.ORxInBedrijfsVrrd_Tellerstand.Size = New System.Drawing.Size(100, 22)
        Me.ORxInBedrijfsVrrd_Tellerstand.TabIndex = 10
        Me.ORxInBedrijfsVrrd_Tellerstand.UseMinMax = True
        '
        'LabelControl171
        '
        Me.LabelControl171.ControlGroupController = Nothing
        Me.LabelControl171.DefaultValue = "Tellersoort"
        Me.LabelControl171.Location = New System.Drawing.Point(240, 73)
        Me.LabelControl171.Name = "LabelControl171"
        Me.LabelControl171.Size = New System.Drawing.Size(62, 22)
        Me.LabelControl171.StyleController = Me.ScStandaardTekst
        Me.LabelControl171.TabIndex = 18
        Me.LabelControl171.Text = "Tellersoort"
        '
        'ORxInBedrijfsVrrd_Tellersoort
        '
        Me.ORxInBedrijfsVrrd_Tellersoort.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Tellersoort.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Tellersoort.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Tellersoort.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Tellersoort.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Tellersoort.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_Tellersoort.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Tellersoort.DropDownLinkConnectionString = ""
        Me.ORxInBedrijfsVrrd_Tellersoort.DropDownLinkDataSource = Nothing
        Me.ORxInBedrijfsVrrd_Tellersoort.DropDownLinkKeyField = ""
        Me.ORxInBedrijfsVrrd_Tellersoort.DropDownLinkTable = ""
        Me.ORxInBedrijfsVrrd_Tellersoort.DropDownLinkValueField = ""
        Me.ORxInBedrijfsVrrd_Tellersoort.Location = New System.Drawing.Point(321, 73)
        Me.ORxInBedrijfsVrrd_Tellersoort.Name = "ORxInBedrijfsVrrd_Tellersoort"
        Me.ORxInBedrijfsVrrd_Tellersoort.Properties.AllowFocused = False
        Me.ORxInBedrijfsVrrd_Tellersoort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxInBedrijfsVrrd_Tellersoort.Properties.DropDownRows = 1
        Me.ORxInBedrijfsVrrd_Tellersoort.Properties.NullText = "[Maak een keuze...]"
        Me.ORxInBedrijfsVrrd_Tellersoort.Properties.ShowFooter = False
        Me.ORxInBedrijfsVrrd_Tellersoort.Properties.ShowHeader = False
        Me.ORxInBedrijfsVrrd_Tellersoort.Size = New System.Drawing.Size(100, 22)
        Me.ORxInBedrijfsVrrd_Tellersoort.TabIndex = 11
        '
        'LabelControl175
        '
        Me.LabelControl175.ControlGroupController = Nothing
        Me.LabelControl175.DefaultValue = ":"
        Me.LabelControl175.Location = New System.Drawing.Point(93, 73)
        Me.LabelControl175.Name = "LabelControl175"
        Me.LabelControl175.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl175.StyleController = Me.ScStandaardTekst
        Me.LabelControl175.TabIndex = 32
        Me.LabelControl175.Text = ":"
        '
        'LabelControl176
        '
        Me.LabelControl176.ControlGroupController = Nothing
        Me.LabelControl176.DefaultValue = ":"
        Me.LabelControl176.Location = New System.Drawing.Point(310, 73)
        Me.LabelControl176.Name = "LabelControl176"
        Me.LabelControl176.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl176.StyleController = Me.ScStandaardTekst
        Me.LabelControl176.TabIndex = 33
        Me.LabelControl176.Text = ":"
        '
        'LabelControl178
        '
        Me.LabelControl178.ControlGroupController = Nothing
        Me.LabelControl178.DefaultValue = "WoK toestaan"
        Me.LabelControl178.Location = New System.Drawing.Point(457, 73)
        Me.LabelControl178.Name = "LabelControl178"
        Me.LabelControl178.Size = New System.Drawing.Size(79, 22)
        Me.LabelControl178.StyleController = Me.ScStandaardTekst
        Me.LabelControl178.TabIndex = 37
        Me.LabelControl178.Text = "WoK toestaan"
        '
        'LabelControl179
        '
        Me.LabelControl179.ControlGroupController = Nothing
        Me.LabelControl179.DefaultValue = ":"
        Me.LabelControl179.Location = New System.Drawing.Point(543, 73)
        Me.LabelControl179.Name = "LabelControl179"
        Me.LabelControl179.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl179.StyleController = Me.ScStandaardTekst
        Me.LabelControl179.TabIndex = 38
        Me.LabelControl179.Text = ":"
        '
        'LabelControl174
        '
        Me.LabelControl174.ControlGroupController = Nothing
        Me.LabelControl174.DefaultValue = "Duplicaatcode"
        Me.LabelControl174.Location = New System.Drawing.Point(457, 25)
        Me.LabelControl174.Name = "LabelControl174"
        Me.LabelControl174.Size = New System.Drawing.Size(79, 22)
        Me.LabelControl174.StyleController = Me.ScStandaardTekst
        Me.LabelControl174.TabIndex = 3
        Me.LabelControl174.Text = "Duplicaatcode"
        '
        'LabelControl172
        '
        Me.LabelControl172.ControlGroupController = Nothing
        Me.LabelControl172.DefaultValue = ":"
        Me.LabelControl172.Location = New System.Drawing.Point(543, 25)
        Me.LabelControl172.Name = "LabelControl172"
        Me.LabelControl172.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl172.StyleController = Me.ScStandaardTekst
        Me.LabelControl172.TabIndex = 2
        Me.LabelControl172.Text = ":"
        '
        'ORxInBedrijfsVrrd_Duplicaatcode
        '
        Me.ORxInBedrijfsVrrd_Duplicaatcode.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Duplicaatcode.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Duplicaatcode.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Duplicaatcode.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Duplicaatcode.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Duplicaatcode.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Duplicaatcode.ControlGroupController = Me.ORxInBedrijfsVrrd_CGCKenteken
        Me.ORxInBedrijfsVrrd_Duplicaatcode.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Duplicaatcode.DefaultValue = "00"
        Me.ORxInBedrijfsVrrd_Duplicaatcode.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.LeadingZeros
        Me.ORxInBedrijfsVrrd_Duplicaatcode.EditValue = "00"
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Location = New System.Drawing.Point(554, 25)
        Me.ORxInBedrijfsVrrd_Duplicaatcode.MaxLength = 2
        Me.ORxInBedrijfsVrrd_Duplicaatcode.MaxValue = 99.0R
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Name = "ORxInBedrijfsVrrd_Duplicaatcode"
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Properties.DisplayFormat.FormatString = "00"
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Properties.Mask.EditMask = "\d{0,2}"
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Properties.MaxLength = 2
        Me.ORxInBedrijfsVrrd_Duplicaatcode.Size = New System.Drawing.Size(24, 22)
        Me.ORxInBedrijfsVrrd_Duplicaatcode.TabIndex = 4
        '
        'LabelControl177
        '
        Me.LabelControl177.ControlGroupController = Nothing
        Me.LabelControl177.DefaultValue = "Controleletter"
        Me.LabelControl177.Location = New System.Drawing.Point(652, 25)
        Me.LabelControl177.Name = "LabelControl177"
        Me.LabelControl177.Size = New System.Drawing.Size(78, 22)
        Me.LabelControl177.StyleController = Me.ScStandaardTekst
        Me.LabelControl177.TabIndex = 34
        Me.LabelControl177.Text = "Controleletter"
        '
        'LabelControl257
        '
        Me.LabelControl257.ControlGroupController = Nothing
        Me.LabelControl257.DefaultValue = ":"
        Me.LabelControl257.Location = New System.Drawing.Point(780, 25)
        Me.LabelControl257.Name = "LabelControl257"
        Me.LabelControl257.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl257.StyleController = Me.ScStandaardTekst
        Me.LabelControl257.TabIndex = 39
        Me.LabelControl257.Text = ":"
        '
        'ORxInBedrijfsVrrd_Controleletter
        '
        Me.ORxInBedrijfsVrrd_Controleletter.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Controleletter.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Controleletter.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Controleletter.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Controleletter.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Controleletter.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Controleletter.ControlGroupController = Me.ORxInBedrijfsVrrd_CGCKenteken
        Me.ORxInBedrijfsVrrd_Controleletter.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Controleletter.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Controleletter.Location = New System.Drawing.Point(791, 25)
        Me.ORxInBedrijfsVrrd_Controleletter.MaxLength = 1
        Me.ORxInBedrijfsVrrd_Controleletter.Name = "ORxInBedrijfsVrrd_Controleletter"
        Me.ORxInBedrijfsVrrd_Controleletter.Properties.MaxLength = 1
        Me.ORxInBedrijfsVrrd_Controleletter.Size = New System.Drawing.Size(22, 22)
        Me.ORxInBedrijfsVrrd_Controleletter.TabIndex = 5
        '
        'LabelControl258
        '
        Me.LabelControl258.ControlGroupController = Nothing
        Me.LabelControl258.DefaultValue = ":"
        Me.LabelControl258.Location = New System.Drawing.Point(93, 49)
        Me.LabelControl258.Name = "LabelControl258"
        Me.LabelControl258.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl258.StyleController = Me.ScStandaardTekst
        Me.LabelControl258.TabIndex = 40
        Me.LabelControl258.Text = ":"
        '
        'LabelControl259
        '
        Me.LabelControl259.ControlGroupController = Nothing
        Me.LabelControl259.DefaultValue = "Kentekencardnr."
        Me.LabelControl259.Location = New System.Drawing.Point(3, 49)
        Me.LabelControl259.Name = "LabelControl259"
        Me.LabelControl259.Size = New System.Drawing.Size(93, 22)
        Me.LabelControl259.StyleController = Me.ScStandaardTekst
        Me.LabelControl259.TabIndex = 41
        Me.LabelControl259.Text = "Kentekencardnr."
        '
        'LabelControl260
        '
        Me.LabelControl260.ControlGroupController = Nothing
        Me.LabelControl260.DefaultValue = "Code deel 1"
        Me.LabelControl260.Location = New System.Drawing.Point(240, 49)
        Me.LabelControl260.Name = "LabelControl260"
        Me.LabelControl260.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl260.StyleController = Me.ScStandaardTekst
        Me.LabelControl260.TabIndex = 42
        Me.LabelControl260.Text = "Code deel 1"
        '
        'LabelControl261
        '
        Me.LabelControl261.ControlGroupController = Nothing
        Me.LabelControl261.DefaultValue = ":"
        Me.LabelControl261.Location = New System.Drawing.Point(543, 49)
        Me.LabelControl261.Name = "LabelControl261"
        Me.LabelControl261.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl261.StyleController = Me.ScStandaardTekst
        Me.LabelControl261.TabIndex = 43
        Me.LabelControl261.Text = ":"
        '
        'LabelControl262
        '
        Me.LabelControl262.ControlGroupController = Nothing
        Me.LabelControl262.DefaultValue = "Code deel 2"
        Me.LabelControl262.Location = New System.Drawing.Point(457, 49)
        Me.LabelControl262.Name = "LabelControl262"
        Me.LabelControl262.Size = New System.Drawing.Size(68, 22)
        Me.LabelControl262.StyleController = Me.ScStandaardTekst
        Me.LabelControl262.TabIndex = 44
        Me.LabelControl262.Text = "Code deel 2"
        '
        'LabelControl263
        '
        Me.LabelControl263.ControlGroupController = Nothing
        Me.LabelControl263.DefaultValue = "Voertuigrapport"
        Me.LabelControl263.Location = New System.Drawing.Point(652, 49)
        Me.LabelControl263.Name = "LabelControl263"
        Me.LabelControl263.Size = New System.Drawing.Size(90, 22)
        Me.LabelControl263.StyleController = Me.ScStandaardTekst
        Me.LabelControl263.TabIndex = 45
        Me.LabelControl263.Text = "Voertuigrapport"
        Me.LabelControl263.ToolTip = "Voertuigrapport aanvragen"
        '
        'LabelControl264
        '
        Me.LabelControl264.ControlGroupController = Nothing
        Me.LabelControl264.DefaultValue = ":"
        Me.LabelControl264.Location = New System.Drawing.Point(780, 49)
        Me.LabelControl264.Name = "LabelControl264"
        Me.LabelControl264.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl264.StyleController = Me.ScStandaardTekst
        Me.LabelControl264.TabIndex = 7
        Me.LabelControl264.Text = ":"
        '
        'ORxInBedrijfsVrrd_Kentekencardnr
        '
        Me.ORxInBedrijfsVrrd_Kentekencardnr.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Kentekencardnr.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardnr.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardnr.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Kentekencardnr.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardnr.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Kentekencardnr.ControlGroupController = Me.ORxInBedrijfsVrrd_CGCKentekenCard
        Me.ORxInBedrijfsVrrd_Kentekencardnr.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Kentekencardnr.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardnr.Location = New System.Drawing.Point(104, 49)
        Me.ORxInBedrijfsVrrd_Kentekencardnr.MaxLength = 10
        Me.ORxInBedrijfsVrrd_Kentekencardnr.Name = "ORxInBedrijfsVrrd_Kentekencardnr"
        Me.ORxInBedrijfsVrrd_Kentekencardnr.Properties.MaxLength = 10
        Me.ORxInBedrijfsVrrd_Kentekencardnr.Size = New System.Drawing.Size(100, 22)
        Me.ORxInBedrijfsVrrd_Kentekencardnr.TabIndex = 6
        '
        'ORxInBedrijfsVrrd_Kentekencardcode1
        '
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.ControlGroupController = Me.ORxInBedrijfsVrrd_CGCKentekenCard
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.Location = New System.Drawing.Point(321, 49)
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.MaxLength = 4
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.Name = "ORxInBedrijfsVrrd_Kentekencardcode1"
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.Properties.MaxLength = 4
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.Size = New System.Drawing.Size(100, 22)
        Me.ORxInBedrijfsVrrd_Kentekencardcode1.TabIndex = 7
        '
        'ORxInBedrijfsVrrd_Kentekencardcode2
        '
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.AllowMouseWheel = True
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.ControlGroupController = Me.ORxInBedrijfsVrrd_CGCKentekenCard
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.DefaultTabStop = False
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.Location = New System.Drawing.Point(554, 49)
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.MaxLength = 5
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.Name = "ORxInBedrijfsVrrd_Kentekencardcode2"
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.Properties.MaxLength = 5
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.Size = New System.Drawing.Size(62, 22)
        Me.ORxInBedrijfsVrrd_Kentekencardcode2.TabIndex = 8
        '
        'ORxInBedrijfsVrrd_Voertuigrapport
        '
        Me.ORxInBedrijfsVrrd_Voertuigrapport.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Voertuigrapport.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Voertuigrapport.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_Voertuigrapport.DefaultValue = False
        Me.ORxInBedrijfsVrrd_Voertuigrapport.Location = New System.Drawing.Point(791, 49)
        Me.ORxInBedrijfsVrrd_Voertuigrapport.Name = "ORxInBedrijfsVrrd_Voertuigrapport"
        Me.ORxInBedrijfsVrrd_Voertuigrapport.NoSelectionHighlite = True
        Me.ORxInBedrijfsVrrd_Voertuigrapport.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.ORxInBedrijfsVrrd_Voertuigrapport.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ORxInBedrijfsVrrd_Voertuigrapport.Properties.Caption = ""
        Me.ORxInBedrijfsVrrd_Voertuigrapport.Size = New System.Drawing.Size(22, 22)
        Me.ORxInBedrijfsVrrd_Voertuigrapport.TabIndex = 9
        '
        'LabelControl90
        '
        Me.LabelControl90.ControlGroupController = Nothing
        Me.LabelControl90.DefaultValue = "Documenttype"
        Me.LabelControl90.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl90.Name = "LabelControl90"
        Me.LabelControl90.Size = New System.Drawing.Size(81, 22)
        Me.LabelControl90.StyleController = Me.ScStandaardTekst
        Me.LabelControl90.TabIndex = 53
        Me.LabelControl90.Text = "Documenttype"
        '
        'LabelControl91
        '
        Me.LabelControl91.ControlGroupController = Nothing
        Me.LabelControl91.DefaultValue = ":"
        Me.LabelControl91.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl91.Name = "LabelControl91"
        Me.LabelControl91.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl91.StyleController = Me.ScStandaardTekst
        Me.LabelControl91.TabIndex = 0
        Me.LabelControl91.Text = ":"
        '
        'ORxInBedrijfsVrrd_Documenttype
        '
        Me.ORxInBedrijfsVrrd_Documenttype.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_Documenttype.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_Documenttype.ConstantsColumn = ""
        Me.ORxInBedrijfsVrrd_Documenttype.ConstantsController = Nothing
        Me.ORxInBedrijfsVrrd_Documenttype.ConstantsTable = ""
        Me.ORxInBedrijfsVrrd_Documenttype.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_Documenttype.DefaultValue = Nothing
        Me.ORxInBedrijfsVrrd_Documenttype.DropDownLinkConnectionString = ""
        Me.ORxInBedrijfsVrrd_Documenttype.DropDownLinkDataSource = Nothing
        Me.ORxInBedrijfsVrrd_Documenttype.DropDownLinkKeyField = ""
        Me.ORxInBedrijfsVrrd_Documenttype.DropDownLinkTable = ""
        Me.ORxInBedrijfsVrrd_Documenttype.DropDownLinkValueField = ""
        Me.ORxInBedrijfsVrrd_Documenttype.Location = New System.Drawing.Point(104, 1)
        Me.ORxInBedrijfsVrrd_Documenttype.Name = "ORxInBedrijfsVrrd_Documenttype"
        Me.ORxInBedrijfsVrrd_Documenttype.Properties.AllowFocused = False
        Me.ORxInBedrijfsVrrd_Documenttype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ORxInBedrijfsVrrd_Documenttype.Properties.DropDownRows = 1
        Me.ORxInBedrijfsVrrd_Documenttype.Properties.NullText = "Selecteer..."
        Me.ORxInBedrijfsVrrd_Documenttype.Properties.ShowFooter = False
        Me.ORxInBedrijfsVrrd_Documenttype.Properties.ShowHeader = False
        Me.ORxInBedrijfsVrrd_Documenttype.Size = New System.Drawing.Size(100, 22)
        Me.ORxInBedrijfsVrrd_Documenttype.TabIndex = 0
        '
        'LabelControl265
        '
        Me.LabelControl265.ControlGroupController = Nothing
        Me.LabelControl265.DefaultValue = "Vul de kenteken regel of de kentekencard regel in."
        Me.LabelControl265.Location = New System.Drawing.Point(240, 1)
        Me.LabelControl265.Name = "LabelControl265"
        Me.LabelControl265.Size = New System.Drawing.Size(288, 22)
        Me.LabelControl265.StyleController = Me.ScStandaardTekst
        Me.LabelControl265.TabIndex = 47
        Me.LabelControl265.Text = "Vul de kenteken regel of de kentekencard regel in."
        '
        'LabelControl43
        '
        Me.LabelControl43.ControlGroupController = Nothing
        Me.LabelControl43.DefaultValue = "Nieuwe kentekencard"
        Me.LabelControl43.Location = New System.Drawing.Point(652, 73)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(122, 22)
        Me.LabelControl43.TabIndex = 45
        Me.LabelControl43.Text = "Nieuwe kentekencard"
        '
        'LabelControl44
        '
        Me.LabelControl44.ControlGroupController = Nothing
        Me.LabelControl44.DefaultValue = ":"
        Me.LabelControl44.Location = New System.Drawing.Point(780, 73)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl44.TabIndex = 7
        Me.LabelControl44.Text = ":"
        '
        'ORxInBedrijfsVrrd_NieuweKentekencardAanvragen
        '
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.DefaultValue = False
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Location = New System.Drawing.Point(791, 73)
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Name = "ORxInBedrijfsVrrd_NieuweKentekencardAanvragen"
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.NoSelectionHighlite = True
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Properties.Caption = "aanvragen"
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Size = New System.Drawing.Size(83, 20)
        Me.ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.TabIndex = 13
        '
        'ORxInBedrijfsVrrd_Verwerk
        '
        Me.ORxInBedrijfsVrrd_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxInBedrijfsVrrd_Verwerk.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_Verwerk.Location = New System.Drawing.Point(880, 73)
        Me.ORxInBedrijfsVrrd_Verwerk.MinimumSize = New System.Drawing.Size(73, 22)
        Me.ORxInBedrijfsVrrd_Verwerk.Name = "ORxInBedrijfsVrrd_Verwerk"
        Me.ORxInBedrijfsVrrd_Verwerk.Size = New System.Drawing.Size(73, 22)
        Me.ORxInBedrijfsVrrd_Verwerk.TabIndex = 14
        Me.ORxInBedrijfsVrrd_Verwerk.Text = "Versturen"
        Me.ORxInBedrijfsVrrd_Verwerk.Visible = False
        '
        'ORxInBedrijfsVrrd_WachtOpKeurenToestaan
        '
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.BindingField = Nothing
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.BindingSource = Nothing
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.ControlGroupController = Nothing
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.DefaultValue = False
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Location = New System.Drawing.Point(554, 73)
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Name = "ORxInBedrijfsVrrd_WachtOpKeurenToestaan"
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.NoSelectionHighlite = True
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Properties.Caption = ""
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Size = New System.Drawing.Size(22, 22)
        ToolTipTitleItem39.Text = "WoK toestaan"
        ToolTipItem39.Text = "Wacht op keuren toestaan op dit voertuig."
        SuperToolTip32.Items.Add(ToolTipTitleItem39)
        SuperToolTip32.Items.Add(ToolTipItem39)
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.SuperTip = SuperToolTip32
        Me.ORxInBedrijfsVrrd_WachtOpKeurenToestaan.TabIndex = 12
        '
        'GroupControl40
        '
        Me.GroupControl40.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl40.AppearanceCaption.Options.UseFont = True
        Me.GroupControl40.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl40.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl40.ControlGroupController = Nothing
        Me.GroupControl40.Controls.Add(Me.gcORxInBedrijfsVrrd)
        Me.GroupControl40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl40.Location = New System.Drawing.Point(0, 124)
        Me.GroupControl40.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl40.Name = "GroupControl40"
        Me.GroupControl40.Size = New System.Drawing.Size(832, 519)
        Me.GroupControl40.TabIndex = 0
        Me.GroupControl40.Text = "Resultaat ORx Opnemen in voorraad"
        '
        'gcORxInBedrijfsVrrd
        '
        Me.gcORxInBedrijfsVrrd.ControlGroupController = Nothing
        Me.gcORxInBedrijfsVrrd.DefaultValue = Nothing
        Me.gcORxInBedrijfsVrrd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxInBedrijfsVrrd.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxInBedrijfsVrrd.Location = New System.Drawing.Point(2, 21)
        Me.gcORxInBedrijfsVrrd.MainView = Me.GridView33
        Me.gcORxInBedrijfsVrrd.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxInBedrijfsVrrd.Name = "gcORxInBedrijfsVrrd"
        Me.gcORxInBedrijfsVrrd.Size = New System.Drawing.Size(828, 496)
        Me.gcORxInBedrijfsVrrd.TabIndex = 0
        Me.gcORxInBedrijfsVrrd.TabStop = False
        Me.gcORxInBedrijfsVrrd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView33, Me.GridView34})
        '
        'GridView33
        '
        Me.GridView33.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView33.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView33.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView33.Appearance.Empty.Options.UseBackColor = True
        Me.GridView33.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView33.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView33.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView33.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView33.GridControl = Me.gcORxInBedrijfsVrrd
        Me.GridView33.Name = "GridView33"
        Me.GridView33.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView33.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView33.OptionsBehavior.Editable = False
        Me.GridView33.OptionsCustomization.AllowFilter = False
        Me.GridView33.OptionsCustomization.AllowGroup = False
        Me.GridView33.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView33.OptionsMenu.EnableColumnMenu = False
        Me.GridView33.OptionsMenu.EnableFooterMenu = False
        Me.GridView33.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView33.OptionsNavigation.UseTabKey = False
        Me.GridView33.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView33.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView33.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView33.OptionsView.ShowColumnHeaders = False
        Me.GridView33.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView33.OptionsView.ShowGroupPanel = False
        Me.GridView33.OptionsView.ShowIndicator = False
        '
        'GridView34
        '
        Me.GridView34.GridControl = Me.gcORxInBedrijfsVrrd
        Me.GridView34.Name = "GridView34"
        '
        'tpORxVrrdBewijs
        '
        Me.tpORxVrrdBewijs.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tpORxVrrdBewijs.Appearance.PageClient.Options.UseBackColor = True
        Me.tpORxVrrdBewijs.Controls.Add(Me.TableLayoutPanel41)
        Me.tpORxVrrdBewijs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpORxVrrdBewijs.Name = "tpORxVrrdBewijs"
        Me.tpORxVrrdBewijs.Size = New System.Drawing.Size(832, 643)
        Me.tpORxVrrdBewijs.Text = "ORx VrrdBew"
        '
        'TableLayoutPanel41
        '
        Me.TableLayoutPanel41.ColumnCount = 1
        Me.TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel41.ControlGroupController = Nothing
        Me.TableLayoutPanel41.Controls.Add(Me.GroupControl41, 0, 1)
        Me.TableLayoutPanel41.Controls.Add(Me.GroupControl42, 0, 0)
        Me.TableLayoutPanel41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel41.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel41.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel41.Name = "TableLayoutPanel41"
        Me.TableLayoutPanel41.RowCount = 2
        Me.TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel41.Size = New System.Drawing.Size(832, 643)
        Me.TableLayoutPanel41.TabIndex = 6
        '
        'GroupControl41
        '
        Me.GroupControl41.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl41.AppearanceCaption.Options.UseFont = True
        Me.GroupControl41.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl41.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl41.ControlGroupController = Nothing
        Me.GroupControl41.Controls.Add(Me.gcORxVrrdBewijs)
        Me.GroupControl41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl41.Location = New System.Drawing.Point(0, 52)
        Me.GroupControl41.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.GroupControl41.Name = "GroupControl41"
        Me.GroupControl41.Size = New System.Drawing.Size(832, 591)
        Me.GroupControl41.TabIndex = 3
        Me.GroupControl41.Text = "Resultaat ORx Opvragen voorraadbewijs"
        '
        'gcORxVrrdBewijs
        '
        Me.gcORxVrrdBewijs.ControlGroupController = Nothing
        Me.gcORxVrrdBewijs.DefaultValue = Nothing
        Me.gcORxVrrdBewijs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcORxVrrdBewijs.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gcORxVrrdBewijs.Location = New System.Drawing.Point(2, 21)
        Me.gcORxVrrdBewijs.MainView = Me.GridView35
        Me.gcORxVrrdBewijs.Margin = New System.Windows.Forms.Padding(0)
        Me.gcORxVrrdBewijs.Name = "gcORxVrrdBewijs"
        Me.gcORxVrrdBewijs.Size = New System.Drawing.Size(828, 568)
        Me.gcORxVrrdBewijs.TabIndex = 7
        Me.gcORxVrrdBewijs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView35, Me.GridView36})
        '
        'GridView35
        '
        Me.GridView35.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridView35.Appearance.Empty.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GridView35.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView35.Appearance.Empty.Options.UseBackColor = True
        Me.GridView35.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView35.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView35.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView35.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView35.GridControl = Me.gcORxVrrdBewijs
        Me.GridView35.Name = "GridView35"
        Me.GridView35.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView35.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView35.OptionsBehavior.Editable = False
        Me.GridView35.OptionsCustomization.AllowFilter = False
        Me.GridView35.OptionsCustomization.AllowGroup = False
        Me.GridView35.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView35.OptionsMenu.EnableColumnMenu = False
        Me.GridView35.OptionsMenu.EnableFooterMenu = False
        Me.GridView35.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView35.OptionsNavigation.UseTabKey = False
        Me.GridView35.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView35.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView35.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView35.OptionsView.ShowColumnHeaders = False
        Me.GridView35.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView35.OptionsView.ShowGroupPanel = False
        Me.GridView35.OptionsView.ShowIndicator = False
        '
        'GridView36
        '
        Me.GridView36.GridControl = Me.gcORxVrrdBewijs
        Me.GridView36.Name = "GridView36"
        '
        'GroupControl42
        '
        Me.GroupControl42.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupControl42.AppearanceCaption.Options.UseFont = True
        Me.GroupControl42.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl42.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl42.ControlGroupController = Nothing
        Me.GroupControl42.Controls.Add(Me.TableLayoutPanel42)
        Me.GroupControl42.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl42.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl42.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.GroupControl42.Name = "GroupControl42"
        Me.GroupControl42.Size = New System.Drawing.Size(832, 48)
        Me.GroupControl42.TabIndex = 1
        Me.GroupControl42.Text = "ORx Opvragen voorraadbewijs"
        '
        'TableLayoutPanel42
        '
        Me.TableLayoutPanel42.ColumnCount = 4
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel42.ControlGroupController = Nothing
        Me.TableLayoutPanel42.Controls.Add(Me.ORxVrrdBewijs_Kenteken, 2, 0)
        Me.TableLayoutPanel42.Controls.Add(Me.LabelControl180, 1, 0)
        Me.TableLayoutPanel42.Controls.Add(Me.LabelControl181, 0, 0)
        Me.TableLayoutPanel42.Controls.Add(Me.ORxVrrdBewijs_Verwerk, 3, 0)
        Me.TableLayoutPanel42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel42.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel42.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel42.Name = "TableLayoutPanel42"
        Me.TableLayoutPanel42.RowCount = 1
        Me.TableLayoutPanel42.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel42.Size = New System.Drawing.Size(828, 25)
        Me.TableLayoutPanel42.TabIndex = 0
        '
        'ORxVrrdBewijs_Kenteken
        '
        Me.ORxVrrdBewijs_Kenteken.AllowMouseWheel = True
        Me.ORxVrrdBewijs_Kenteken.BindingField = Nothing
        Me.ORxVrrdBewijs_Kenteken.BindingSource = Nothing
        Me.ORxVrrdBewijs_Kenteken.ConstantsColumn = ""
        Me.ORxVrrdBewijs_Kenteken.ConstantsController = Nothing
        Me.ORxVrrdBewijs_Kenteken.ConstantsTable = ""
        Me.ORxVrrdBewijs_Kenteken.ControlGroupController = Nothing
        Me.ORxVrrdBewijs_Kenteken.DefaultTabStop = False
        Me.ORxVrrdBewijs_Kenteken.DefaultValue = Nothing
        Me.ORxVrrdBewijs_Kenteken.DisplayFormat = Prinevia.EasyCore.WinForms.EasyControls.EcGlobals.EcDisplayFormat.UpperCase
        Me.ORxVrrdBewijs_Kenteken.Location = New System.Drawing.Point(104, 1)
        Me.ORxVrrdBewijs_Kenteken.MaxLength = 6
        Me.ORxVrrdBewijs_Kenteken.Name = "ORxVrrdBewijs_Kenteken"
        Me.ORxVrrdBewijs_Kenteken.Properties.Mask.EditMask = "[0-9A-Z]{6}"
        Me.ORxVrrdBewijs_Kenteken.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ORxVrrdBewijs_Kenteken.Properties.MaxLength = 6
        Me.ORxVrrdBewijs_Kenteken.Size = New System.Drawing.Size(100, 22)
        Me.ORxVrrdBewijs_Kenteken.TabIndex = 0
        '
        'LabelControl180
        '
        Me.LabelControl180.ControlGroupController = Nothing
        Me.LabelControl180.DefaultValue = ":"
        Me.LabelControl180.Location = New System.Drawing.Point(93, 1)
        Me.LabelControl180.Name = "LabelControl180"
        Me.LabelControl180.Size = New System.Drawing.Size(5, 22)
        Me.LabelControl180.StyleController = Me.ScStandaardTekst
        Me.LabelControl180.TabIndex = 5
        Me.LabelControl180.Text = ":"
        '
        'LabelControl181
        '
        Me.LabelControl181.ControlGroupController = Nothing
        Me.LabelControl181.DefaultValue = "Kenteken"
        Me.LabelControl181.Location = New System.Drawing.Point(3, 1)
        Me.LabelControl181.Name = "LabelControl181"
        Me.LabelControl181.Size = New System.Drawing.Size(52, 22)
        Me.LabelControl181.StyleController = Me.ScStandaardTekst
        Me.LabelControl181.TabIndex = 2
        Me.LabelControl181.Text = "Kenteken"
        '
        'ORxVrrdBewijs_Verwerk
        '
        Me.ORxVrrdBewijs_Verwerk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ORxVrrdBewijs_Verwerk.ControlGroupController = Nothing
        Me.ORxVrrdBewijs_Verwerk.Location = New System.Drawing.Point(752, 1)
        Me.ORxVrrdBewijs_Verwerk.Name = "ORxVrrdBewijs_Verwerk"
        Me.ORxVrrdBewijs_Verwerk.Size = New System.Drawing.Size(73, 22)
        Me.ORxVrrdBewijs_Verwerk.TabIndex = 2
        Me.ORxVrrdBewijs_Verwerk.Text = "Opvragen"
        Me.ORxVrrdBewijs_Verwerk.Visible = False
        '
        'tpORxVrijBewijs
        '
        Me.tpORxVrijBewijs.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
    End Sub
End Class

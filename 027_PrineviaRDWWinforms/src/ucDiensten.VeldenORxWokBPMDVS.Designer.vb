Partial Class ucDiensten
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX


#Region "tbORxVrijwaring"
    Friend WithEvents TableLayoutPanel35 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents ORxVrijwaring_Kenteken As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl142 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl143 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxVrijwaring_Verwerk As EasyCore.WinForms.EasyControls.SimpleButton
#End Region


#Region "tbORxWok"
    Friend WithEvents tpORxWok As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel43 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl43 As EasyCore.WinForms.EasyControls.GroupControl
    Public WithEvents gcORxWok As EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents GridView37 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView38 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl44 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel44 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents ORxWok_Kenteken As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl182 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl183 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxWok_Verwerk As EasyCore.WinForms.EasyControls.SimpleButton
#End Region

#Region "tbBPM"
    Friend WithEvents tpBPM As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel3 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl4 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel2 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents BPM_Meldcode As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl3 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl4 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl5 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl6 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl7 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl8 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents BPM_Kenteken As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents BPM_Inruildatum As EasyCore.WinForms.EasyControls.DateEdit
    Friend WithEvents btnBPMVerwerken As EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents GroupControl3 As EasyCore.WinForms.EasyControls.GroupControl
    Public WithEvents gcBPMResultaat As EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents GvZoekresultaten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
#End Region

#Region "tbDVS"
    Friend WithEvents tpDVS As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel4 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl2 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel5 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LabelControl2 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl9 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl11 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl12 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents DVS_Rijbewijsnr As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents DVS_Geboortedatum As EasyCore.WinForms.EasyControls.DateEdit
    Friend WithEvents btnDVSVerwerk As EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents GroupControl5 As EasyCore.WinForms.EasyControls.GroupControl
    Public WithEvents gcDVSResultaat As EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
#End Region

#Region "tbAPKMelden"
    Friend WithEvents tpAPK_Melden As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel6 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents APKMelding_gcResultaat As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents APKMelding_gcMeldpunten As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents GroupControl6 As EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel7 As EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LabelControl31 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl28 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl10 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl14 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents APKMelden_Pasnummer As EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl16 As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents APKMelden_SteekProefAdres As EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl13 As EasyCore.WinForms.EasyControls.LabelControl
#End Region

End Class

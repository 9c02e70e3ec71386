Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    Friend WithEvents tlpSideBar As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel

    Friend WithEvents pcDiensten As Prinevia.EasyCore.WinForms.EasyControls.PageControl
    Friend WithEvents tpStart As DevExpress.XtraTab.XtraTabPage

    Friend WithEvents tpORxDemontage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel29 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl29 As Prinevia.EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel30 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents LabelControl110 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl111 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxDemontage_Kenteken As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl112 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl113 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxDemontage_Meldcode As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxDemontage_Tellerstand_lbl As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl115 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl116 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl117 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxDemontage_Tellerstand As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxDemontage_TellerSoort As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit
    Friend WithEvents LabelControl122 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxDemontage_Duplicaatcode As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl127 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl

    Friend WithEvents GroupControl30 As Prinevia.EasyCore.WinForms.EasyControls.GroupControl

    Public WithEvents gcORxDemontage As Prinevia.EasyCore.WinForms.EasyControls.GridControl

    Protected WithEvents GridView25 As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents GridView26 As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents tpORxEKenteken As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel31 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents GroupControl33 As Prinevia.EasyCore.WinForms.EasyControls.GroupControl
    Friend WithEvents TableLayoutPanel33 As Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel
    Friend WithEvents ORxExportKnt_LegitimatieDatum As Prinevia.EasyCore.WinForms.EasyControls.DateEdit
    Friend WithEvents ORxExportKnt_Legitimatienr As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxExportKnt_VoornaamExporteur As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl132 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl135 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl136 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl137 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxExportKnt_Huisnummer As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxExportKnt_HuisnummerToevoeging As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxExportKnt_Verwerk As Prinevia.EasyCore.WinForms.EasyControls.SimpleButton
    Friend WithEvents ORxExportKnt_Straat As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxExportKnt_Postcode As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxExportKnt_Plaats As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl130 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl131 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl133 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl134 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxExportKnt_Legitimatiesoort As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit
    Friend WithEvents ORxExportKnt_Landcode As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit
    Friend WithEvents LabelControl190 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl191 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxExportKnt_TussenvoegselsExporteur As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents ORxExportKnt_AchternaamExporteur As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl192 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl193 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxExportKnt_LegitimatieLand As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit
    Friend WithEvents ORxExportKnt_LegitimatiePlaats As Prinevia.EasyCore.WinForms.EasyControls.TextEdit
    Friend WithEvents LabelControl195 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents LabelControl194 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl
    Friend WithEvents ORxExportKnt_GeboorteDatum As Prinevia.EasyCore.WinForms.EasyControls.DateEdit

    Friend WithEvents LabelControl196 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl

    Friend WithEvents LabelControl197 As Prinevia.EasyCore.WinForms.EasyControls.LabelControl

End Class

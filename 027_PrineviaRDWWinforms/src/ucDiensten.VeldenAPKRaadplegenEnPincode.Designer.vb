Imports Prinevia.EasyCore.WinForms.EasyControls
Partial Class ucDiensten

    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    Friend WithEvents APKRaadplegen_Verwerk As SimpleButton
    Friend WithEvents LabelControl184 As LabelControl
    Friend WithEvents LabelControl185 As LabelControl
    Friend WithEvents APKRaadplegen_Chassisnr As TextEdit
    Friend WithEvents LabelControl186 As LabelControl
    Friend WithEvents LabelControl187 As LabelControl
    Friend WithEvents tpAPKVoertuiggegevens As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents GroupControl13 As GroupControl
    Public WithEvents gcAPKVoertuiggeg As GridControl
    Protected WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl14 As GroupControl
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents APKVoertuiggeg_Kenteken As TextEdit
    Friend WithEvents LabelControl54 As LabelControl
    Friend WithEvents LabelControl55 As LabelControl
    Friend WithEvents LabelControl57 As LabelControl
    Friend WithEvents APKVoertuiggeg_Meldcode As TextEdit
    Friend WithEvents LabelControl58 As LabelControl
    Friend WithEvents APKVoertuiggeg_Verwerken As SimpleButton
    Friend WithEvents tpAPKTCP As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents GroupControl15 As GroupControl
    Public WithEvents gcAPKTCP As GridControl
    Protected WithEvents gvAPKTCP As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView11 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tpAPKPincode As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel18 As TableLayoutPanel
    Friend WithEvents GroupControl18 As GroupControl
    Public WithEvents gcAPKPincode As GridControl
    Protected WithEvents GridView10 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView14 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl19 As GroupControl
    Friend WithEvents TableLayoutPanel19 As TableLayoutPanel
    Friend WithEvents LabelControl189 As LabelControl
    Friend WithEvents APKPincode_Oud As TextEdit
    Friend WithEvents LabelControl65 As LabelControl
    Friend WithEvents LabelControl66 As LabelControl
    Friend WithEvents LabelControl67 As LabelControl
    Friend WithEvents APKPincode_Nieuw As TextEdit
    Friend WithEvents LabelControl68 As LabelControl
    Friend WithEvents APKPincode_Verwerk As SimpleButton
    Friend WithEvents APKPincode_Pasnummer As TextEdit
    Friend WithEvents LabelControl188 As LabelControl
    Friend WithEvents tpOpvKeuringsInstantie As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TableLayoutPanel22 As TableLayoutPanel
    Friend WithEvents GroupControl22 As GroupControl
    Public WithEvents gcAPKOpvKeuringsInstantie As GridControl
    Protected WithEvents GridView17 As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents GridView18 As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents tpOpvKeurmeester As DevExpress.XtraTab.XtraTabPage


    Friend WithEvents TableLayoutPanel20 As TableLayoutPanel








    Friend WithEvents GroupControl20 As GroupControl
    Public WithEvents gcAPKOpvKeurmeester As GridControl
    Protected WithEvents GridView15 As DevExpress.XtraGrid.Views.Grid.GridView


    Friend WithEvents GridView16 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl21 As GroupControl
    Friend WithEvents TableLayoutPanel21 As TableLayoutPanel
    Friend WithEvents LabelControl71 As LabelControl
    Friend WithEvents LabelControl73 As LabelControl
End Class

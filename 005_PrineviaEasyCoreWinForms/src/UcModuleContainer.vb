Imports Prinevia.EasyCore.WinForms.EasyControls
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Controls
''' <summary>
''' The menu panel docks only to the left within cc, beside the tabs.
''' </summary>
Public Class UcModuleContainer

    Public Sub New()
        ' Deze aanroep is vereist door de Windows Form-ontwerpfunctie.
        InitializeComponent()

        ' Voeg initialisaties toe na de InitializeComponent()-aanroep.

    End Sub

End Class

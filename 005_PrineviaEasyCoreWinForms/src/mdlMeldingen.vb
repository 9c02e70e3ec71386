' Shows EcMelding messages in a grid, with each message's kind drawn as an icon. Assigning
' Meldingen rebinds the grid to the new list, and the only function key offered is F4, which
' closes the form.
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen

Public Class mdlMeldingen

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ImageCollectionSoort.AddImage(Global.Prinevia.EasyCore.WinForms.My.Resources.Icons.information2_16x16)
        ImageCollectionSoort.AddImage(Global.Prinevia.EasyCore.WinForms.My.Resources.Icons.sign_warning_16x16)
        ImageCollectionSoort.AddImage(Global.Prinevia.EasyCore.WinForms.My.Resources.Icons.logo_16x16)

        ' Image indexes 0 to 2 follow the AddImage order above: Info gets the information icon,
        ' Waarschuwing the warning sign and Reclame the logo. The empty caption leaves just the
        ' icon.
        ricbSoort.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", EcMelding.MeldingSoort.Info, 0))
        ricbSoort.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", EcMelding.MeldingSoort.Waarschuwing, 1))
        ricbSoort.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", EcMelding.MeldingSoort.Reclame, 2))


    End Sub

    Private _Meldingen As New List(Of EcMelding)
    Public Property Meldingen As List(Of EcMelding)
        Get
            Return _Meldingen
        End Get
        Set(value As List(Of EcMelding))
            _Meldingen = value
            ' A replaced list must be rebound to appear. A plain List sends the grid no change
            ' notices, so later edits to it do not show automatically.
            gcMeldingen.DataSource = _Meldingen

        End Set
    End Property

    Private Sub mdlMeldingen__SetFunctietoetsenVoorControl(control As Control) Handles Me._SetFunctietoetsenVoorControl

        _SetFunctietoetsV2(FunctionButton.FunctionKeys.F4_Terug, "", True, True, control)

    End Sub

    Private Sub mdlMeldingen__FunctietoetsIngedrukt(functietoets As FunctionButton.FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt

        Select Case functietoets
            Case FunctionButton.FunctionKeys.F4_Terug
                Me.Close(False)
        End Select

    End Sub

End Class

' Tests of part 005 PrineviaEasyCoreWinForms, jobs J005-2 and J005-5: the function keys after a failing key handler, a search of only asterisks.
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton
Imports Xunit

Public Class P005b_EasyCoreWinForms

    <Fact>
    Public Sub J005_2_KeysStillWorkAfterAKeyHandlerFailed()
        Dim bar As New UcFunctieToetsen, pressed As Integer
        bar.FunctietoetsIngedrukt = Sub(k, c)
                                        pressed += 1
                                        If pressed = 1 Then Throw New InvalidOperationException("opslaan mislukt")
                                    End Sub
        bar.SetFunctietoets(FunctionKeys.F9, "Bewaar")
        Assert.Throws(Of InvalidOperationException)(Sub() bar.Parent_KeyDown(bar, New KeyEventArgs(Keys.F9)))
        bar.Parent_KeyDown(bar, New KeyEventArgs(Keys.F9))
        Assert.Equal(2, pressed)
    End Sub

    <Fact>
    Public Sub J005_5_ASearchOfOnlyAsterisksHasNoWhere()
        Assert.Equal("", FrmZoekScherm.CreateWhereString("naam LIKE @z", "@z", "*".Split("*"c)))
    End Sub

End Class

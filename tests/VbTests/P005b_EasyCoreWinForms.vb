' Tests of part 005 PrineviaEasyCoreWinForms, jobs J005-2, J005-5 and J005-14: the function keys after a failing key handler, a search of only asterisks, an editor given its group twice, a summary group with an empty mandatory field.
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton
Imports Xunit

Public Class P005b_EasyCoreWinForms

    <Fact>
    Public Sub J005_2_KeysStillWorkAfterAKeyHandlerFailed()
        ' The handler counts every call in pressed and throws only on the first one. That models a
        ' failed save, so a second press can show whether the bar still dispatches keys after a
        ' handler has failed.
        Dim bar As New UcFunctieToetsen, pressed As Integer
        bar.FunctietoetsIngedrukt = Sub(k, c)
                                        pressed += 1
                                        If pressed = 1 Then Throw New InvalidOperationException("opslaan mislukt")
                                    End Sub
        bar.SetFunctietoets(FunctionKeys.F9, "Bewaar")
        ' The first F9 press must pass the handler's exception on to the caller rather than
        ' swallow it.
        Assert.Throws(Of InvalidOperationException)(Sub() bar.Parent_KeyDown(bar, New KeyEventArgs(Keys.F9)))
        bar.Parent_KeyDown(bar, New KeyEventArgs(Keys.F9))
        ' A count of two means both presses reached the handler, so the exception did not leave
        ' the bar blocked.
        Assert.Equal(2, pressed)
    End Sub

    <Fact>
    Public Sub J005_5_ASearchOfOnlyAsterisksHasNoWhere()
        ' Splitting "*" on '*' yields two empty terms. A search made only of wildcards is
        ' therefore expected to give no WHERE text at all.
        Assert.Equal("", FrmZoekScherm.CreateWhereString("naam LIKE @z", "@z", "*".Split("*"c)))
    End Sub

    <Fact>
    Public Sub J005_14_AnEditorGivenItsGroupTwiceLeavesItAtOnce()
        Dim groep As New ucControlGroupController, kenteken As New EasyControls.TextEdit
        kenteken.ControlGroupController = groep
        ' Assigning the same group a second time must not link the editor twice. If it did,
        ' clearing it once would leave one link, and disabling the group would then reach the
        ' editor.
        kenteken.ControlGroupController = groep
        kenteken.ControlGroupController = Nothing
        groep.Enabled = False
        Assert.True(kenteken.Enabled)
    End Sub

    <Fact>
    Public Sub J005_14_ASummaryGroupStaysOpenOnItsHeaderWhileAMandatoryFieldIsEmpty()
        Using frm As New Form
            Dim groep As New ucCollapsibleSummaryGroup With {.Dock = DockStyle.Fill}, km As New EasyControls.TextEdit With {.Name = "txtKm", .MandatoryField = True, .Dock = DockStyle.Top}
            Dim gewisseld As New List(Of Boolean)
            AddHandler groep._ExpandedChanged, Sub(open) gewisseld.Add(open)
            groep.BottomPanel.Controls.Add(km)
            frm.Controls.Add(groep)
            frm.Show()
            ' OnClick is protected on Control, so it is found and invoked by reflection to
            ' simulate a click on the header without mouse input.
            Dim kop = groep.Controls.Find("gcHeader", True)(0), klik = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            klik.Invoke(kop, {EventArgs.Empty})
            ' km is mandatory and still empty, so the header click is expected to leave the group
            ' expanded with its bottom panel shown.
            Assert.True(groep.ShowExpanded)
            Assert.True(groep.BottomPanel.Visible)
            km.Text = "123456"
            klik.Invoke(kop, {EventArgs.Empty})
            Assert.False(groep.BottomPanel.Visible)
            ' Only the collapse that happens after km is filled raises _ExpandedChanged, so the
            ' list holds a single False.
            Assert.Equal({False}, gewisseld)
        End Using
    End Sub

End Class

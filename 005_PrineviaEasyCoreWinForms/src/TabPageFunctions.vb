' Helpers for DevExpress tab controls whose pages keep a TabPageTag in Tag, linking each child
' page to its parent. SelectTabPage uses FindChildTabPage to move from a page to its enabled
' child. Other helpers read a page's tag or hosted module, or find the page containing a control.
Imports DevExpress.XtraTab
Imports System.Linq
Public Class TabPageFunctions

    Public Shared Function FindChildTabPage(ByVal tc As XtraTabControl, ByVal tabPage As XtraTabPage) As XtraTabPage
        ' SingleOrDefault gives Nothing when no page names this parent and throws when more than
        ' one does, so each parent should have at most one child page.
        Return (From tp As XtraTabPage In tc.TabPages
    Where tp.Tag IsNot Nothing _
  AndAlso (CType(tp.Tag, TabPageTag)).ParentTabPage Is tabPage).SingleOrDefault()
    End Function

    Public Shared Function GetTabPageModule(ByVal tagPage As XtraTabPage) As UcBaseFunctionkeysDevX
        If tagPage Is Nothing Then
            Return Nothing
        End If
        ' The module is expected as the first child of the page's first child control; any other
        ' layout yields Nothing.
        If tagPage.HasChildren AndAlso tagPage.Controls(0).HasChildren AndAlso TypeOf tagPage.Controls(0).Controls(0) Is UcBaseFunctionkeysDevX Then
            Return CType(tagPage.Controls(0).Controls(0), UcBaseFunctionkeysDevX)
        End If
        Return Nothing
    End Function

    Public Shared Function GetTabPageTag(ByVal tabPage As XtraTabPage) As TabPageTag
        If tabPage IsNot Nothing AndAlso tabPage.Tag IsNot Nothing Then
            Return CType(tabPage.Tag, TabPageTag)
        End If
        Return Nothing
    End Function

    Public Shared Sub SelectTabPage(ByVal tc As XtraTabControl, ByVal tabPage As XtraTabPage)
        Dim selectedTabPage As DevExpress.XtraTab.XtraTabPage = FindChildTabPage(tc, tabPage)
        Dim loopCounter As Integer = 0
        ' Follows the chain of disabled child pages for at most five steps. A page with no child
        ' selects itself, while an enabled child is selected directly.
        While selectedTabPage IsNot Nothing AndAlso selectedTabPage.PageEnabled = False AndAlso loopCounter < 5
            selectedTabPage = FindChildTabPage(tc, selectedTabPage)
            loopCounter += 1
        End While
        If Not selectedTabPage Is Nothing Then
            tc.SelectedTabPage = selectedTabPage
        Else
            tc.SelectedTabPage = tabPage
        End If
    End Sub

    Public Shared Function GetTabPageFromControl(ByVal tabControl As XtraTabControl, ByVal ctrl As System.Windows.Forms.Control) As XtraTabPage
        If ctrl Is Nothing Then
            Return Nothing
        End If
        Dim foundTabPage As XtraTabPage = Nothing
        ' Climbs the parent chain from the control's parent upward and stops at the first page
        ' belonging to this tab control. Pages of nested tab controls are skipped.
        While ctrl.Parent IsNot Nothing AndAlso foundTabPage Is Nothing
            ctrl = ctrl.Parent
            If TypeOf ctrl Is XtraTabPage AndAlso CType(ctrl, XtraTabPage).TabControl Is tabControl Then
                foundTabPage = CType(ctrl, XtraTabPage)
            End If
        End While
        Return foundTabPage
    End Function

End Class

' Relays navigation bar link clicks to whatever code hosts this sidebar.
Imports DevExpress.XtraNavBar
Public Class UcSidebar

    Public Event _ItemClicked(sender As Object, e As NavBarLinkEventArgs)

    Private Sub NavBarControl_LinkClicked(sender As Object, e As NavBarLinkEventArgs) Handles NavBarControl.LinkClicked
        ' The original sender and link arguments pass through unchanged.
        RaiseEvent _ItemClicked(sender, e)
    End Sub
End Class

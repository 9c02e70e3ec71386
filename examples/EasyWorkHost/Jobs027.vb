' Jobs of part 027 PrineviaRDWWinforms: the RDW services screen as the .NET program hosts it (VB6Modus off) and as 016 hosts it for VB6 (on).
Imports Prinevia.RDW
Imports Prinevia.RDW.Winforms

Partial Public Class HostJobs

    Public Shared Sub J027_0(args As String())
        Dim f As New Form With {.Size = New Size(1200, 800)}
        Dim uc As New ucDiensten With {.Dock = DockStyle.Fill}
        f.Controls.Add(uc)
        f.Show()
        Application.DoEvents()
        Snap015(f, "/tmp/j27/probe.png")
    End Sub

End Class

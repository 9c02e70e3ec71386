' Paints the custom editor by rendering a real WinForms control offscreen. The base painter draws
' first. Then the repository item's DrawControl receives the cell's edit value and bounds, is
' drawn into a bitmap of the same size, and that bitmap is copied onto the cell's graphics at the
' bounds location.
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Drawing

Namespace CustomRepositoryItem
Friend Class CustomControlPainter
    Inherits BaseEditPainter

    Public Sub New()
    End Sub

    Public Overrides Sub Draw(ByVal info As ControlGraphicsInfoArgs)
        MyBase.Draw(info)

        If info.ViewInfo Is Nothing Then
            Return
        End If

        Dim vi As CustomControlViewInfo = TryCast(info.ViewInfo, CustomControlViewInfo)
        If vi.Item Is Nothing Then
            Return
        End If

        Dim item As CustomRepositoryItem = TryCast(vi.Item, CustomRepositoryItem)
        If item.ControlType Is Nothing Then
            Return
        End If

        ' The value is pushed before rendering so the bitmap shows this cell's value and not the
        ' one left from the previous draw.
        TryCast(item.DrawControl, IEditValue).EditValue = vi.EditValue
        item.DrawControl.Bounds = info.Bounds

        Using controlBitmap As New Bitmap(info.Bounds.Width, info.Bounds.Height)
            item.DrawControl.DrawToBitmap(controlBitmap, New Rectangle(0, 0, controlBitmap.Width, controlBitmap.Height))
            info.Graphics.DrawImage(controlBitmap, info.Bounds.Location)
        End Using
    End Sub
End Class
End Namespace

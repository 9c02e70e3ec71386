' Builds a DevExpress tile item with a diagonal gradient from the given color, a scaled background
' image and a TileItemTag. It adds the tile to a group when one is given.
Imports DevExpress.XtraEditors
Public Class TileMenuFunctions

    Public Shared Function AddTile(ByVal group As TileGroup, ByVal title As String, ByVal color As Color, ByVal size As TileItemSize, ByVal image As Image, ByVal checked As Boolean, ByVal tag As TileItemTag) As TileItem
        Dim t As New TileItem
        ' Both gradient ends stay close to the base color, shifted only 5% lighter and darker.
        Dim colorLight As Color = ControlPaint.Light(color, 0.05F)
        Dim colorDark As Color = ControlPaint.Dark(color, 0.05F)

        t.BackgroundImage = image
        If t.BackgroundImage IsNot Nothing Then
            ' Images under 104 pixels in either dimension sit at the bottom right, while larger
            ' ones are centred on the right edge.
            If t.BackgroundImage.Width < 104 OrElse t.BackgroundImage.Height < 104 Then
                t.BackgroundImageAlignment = TileItemContentAlignment.BottomRight
            Else
                t.BackgroundImageAlignment = TileItemContentAlignment.MiddleRight
            End If
        End If
        t.BackgroundImageScaleMode = TileItemImageScaleMode.Squeeze
        t.ItemSize = size
        ' The tag must not be Nothing; a module name such as "Klant" gives the name "tpKlant".
        t.Name = "tp" & tag.ModuleName
        ' Underscores become line breaks, so "Klant_Overzicht" shows on two lines.
        t.Text = title.Replace("_", vbCrLf)
        t.AppearanceItem.Normal.BackColor = colorDark
        t.AppearanceItem.Normal.BackColor2 = colorLight
        t.AppearanceItem.Normal.GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
        t.AppearanceItem.Normal.Options.UseBackColor = True
        t.Tag = tag

        ' With no group, the tile is still returned unattached.
        If Not group Is Nothing Then group.Items.Add(t)
        Return t
    End Function

End Class

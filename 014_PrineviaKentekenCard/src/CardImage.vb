' Renders the two sides of a card as bitmaps by drawing the text values of a CardInfo onto bitmaps
' made from two embedded background images. GetCardFront and GetCardBack follow the same steps.
' Each loads its background, creates fonts and opens a Graphics on the bitmap with high-quality
' text settings. It then draws each value at a fixed x and at a y from lineY, releases the
' Graphics and returns the bitmap. lineY turns a row index and a row spacing into a pixel offset,
' so each side places its values on an evenly spaced grid below a fixed top margin.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class CardImage
    ''' <summary>
    ''' Draws the front values in one column at x = 197 (102 + 95) on rows 0 to 9, plus one value in
    ''' a separate column on row 12. The returned bitmap belongs to the caller.
    ''' </summary>
    Public Shared Function GetCardFront(ByVal cardInfo As CardInfo) As Bitmap
        'front = 102 + lineY
        Dim bmp = New Bitmap(My.Resources.kentekenbewijs_vk_new)

        ' The fonts are sized in points, so their pixel size follows the resolution of the
        ' background bitmap. The large bold font is used for row 0 and both name rows.
        Dim regularFont = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Dim boldFont = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Dim largeBoldFont = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Dim col As Color = Drawing.Color.Black

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.InterpolationMode = InterpolationMode.High
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.CompositingQuality = CompositingQuality.HighQuality
        ' ClearType grid fitting with TextContrast at 12, the top of the 0 to 12 range GDI+
        ' accepts, gives the strongest contrast. The back uses 8.
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.TextContrast = 12

        ' Row 0 sits at y = 102 + CInt(0 * 19.66) = 102. Each later row adds about 19.66 pixels,
        ' rounded per row, so row 3 lands at 102 + CInt(58.98) = 161.
        g.DrawString(cardInfo.Kenteken_A, largeBoldFont, New SolidBrush(col), 102 + 95, 102 + lineY(0, 19.66))
        g.DrawString(cardInfo.Meldcode, boldFont, New SolidBrush(col), 102 + 95, 102 + lineY(1, 19.66))
        ' The three date values go through Helper.EEYYMMDDToNLDate before drawing, and whatever
        ' string it returns is drawn as is.
        g.DrawString(Helper.EEYYMMDDToNLDate(cardInfo.EersteToelating_B1), regularFont, New SolidBrush(col), 102 + 95, 102 + lineY(2, 19.66))
        g.DrawString(Helper.EEYYMMDDToNLDate(cardInfo.EersteToelatingNL_B2), regularFont, New SolidBrush(col), 102 + 95, 102 + lineY(3, 19.66))
        g.DrawString(Helper.EEYYMMDDToNLDate(cardInfo.Tenaamstelling_I), regularFont, New SolidBrush(col), 102 + 95, 102 + lineY(4, 19.66))
        ' The name is split by Helper.StringSplitWrap with 35 as the limit, and only the first two
        ' pieces are drawn, on rows 5 and 6. A third piece does not appear, and a missing piece is
        ' drawn as an empty string, so its row stays blank.
        Dim naamBewaarder As List(Of String) = Helper.StringSplitWrap(cardInfo.NaamHouder_C11, 35)
        g.DrawString(If(naamBewaarder.Count > 0, naamBewaarder(0), String.Empty), largeBoldFont, New SolidBrush(col), 102 + 95, 102 + lineY(5, 19.66))
        g.DrawString(If(naamBewaarder.Count > 1, naamBewaarder(1), String.Empty), largeBoldFont, New SolidBrush(col), 102 + 95, 102 + lineY(6, 19.66))
        g.DrawString(cardInfo.Voorletters_C12, regularFont, New SolidBrush(col), 102 + 95, 102 + lineY(7, 19.66))
        ' The address is handled the same way through Helper.ToAdres with 30 as the limit, filling
        ' rows 8 and 9.
        Dim adres As List(Of String) = Helper.ToAdres(cardInfo.AdresHouder_C13, 30)
        g.DrawString(If(adres.Count > 0, adres(0), String.Empty), regularFont, New SolidBrush(col), 102 + 95, 102 + lineY(8, 19.66))
        g.DrawString(If(adres.Count > 1, adres(1), String.Empty), regularFont, New SolidBrush(col), 102 + 95, 102 + lineY(9, 19.66))

        ' Rows 10 and 11 stay empty. This value is drawn in its own column at x = 446 on row 12,
        ' at y = 102 + CInt(235.92) = 338.
        g.DrawString(cardInfo.Documentnummer, regularFont, New SolidBrush(col), 34 + 412, 102 + lineY(12, 19.66))

        ' Only the Graphics is released here. The bitmap stays open because it is the return
        ' value.
        g.Dispose()

        Return bmp
    End Function

    ''' <summary>
    ''' Draws the back values in a left column at x = 232 (105 + 127) on rows 0 to 19, spaced 16.3
    ''' pixels apart below y = 29. Four more values go in a right column at x = 475 that reuses rows
    ''' 11 to 14.
    ''' </summary>
    Public Shared Function GetCardBack(ByVal cardInfo As CardInfo) As Bitmap
        Dim bmp = New Bitmap(My.Resources.kentekenbewijs_ak_new)
        Dim regularFont = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Dim boldFont = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Dim col As Color = Drawing.Color.Black

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.InterpolationMode = InterpolationMode.High
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.CompositingQuality = CompositingQuality.HighQuality
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.TextContrast = 8

        g.DrawString(cardInfo.Voertuigidentificatienr_E, boldFont, New SolidBrush(col), 105 + 127, 29 + lineY(0, 16.3))
        g.DrawString(cardInfo.Merk_D1, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(1, 16.3))
        g.DrawString(cardInfo.VoertuigCategorie_J, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(2, 16.3))
        ' Type_D2 is split by Helper.StringSplitSpace, and up to three pieces fill rows 3 to 5.
        ' Unlike the front, a missing piece is drawn as a dash instead of being left blank.
        Dim types As List(Of String) = Helper.StringSplitSpace(cardInfo.Type_D2)
        g.DrawString(If(types.Count > 0, types(0), "-"), regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(3, 16.3))
        g.DrawString(If(types.Count > 1, types(1), "-"), regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(4, 16.3))
        g.DrawString(If(types.Count > 2, types(2), "-"), regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(5, 16.3))
        ' Handelsbenaming_D3 wraps at 40 through StringSplitWrap into rows 6 and 7, with a dash
        ' for any missing piece.
        Dim splitHandelsbenaming As List(Of String) = Helper.StringSplitWrap(cardInfo.Handelsbenaming_D3, 40)
        g.DrawString(If(splitHandelsbenaming.Count > 0, splitHandelsbenaming(0), "-"), regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(6, 16.3))
        g.DrawString(If(splitHandelsbenaming.Count > 1, splitHandelsbenaming(1), "-"), regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(7, 16.3))

        g.DrawString(cardInfo.Kleur_R, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(8, 16.3))
        g.DrawString(cardInfo.Typegoedkeuringsnr_K, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(9, 16.3))
        g.DrawString(cardInfo.MilKlasse_V9, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(10, 16.3))

        g.DrawString(cardInfo.TechMaxMassa_F1, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(11, 16.3))
        g.DrawString(cardInfo.ToegMaxMassa_F2, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(12, 16.3))
        g.DrawString(cardInfo.ToegMaxMassaComb_F3, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(13, 16.3))

        g.DrawString(cardInfo.Cilinderinhoud_P1, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(14, 16.3))
        g.DrawString(cardInfo.Vermogen_p2, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(15, 16.3))
        g.DrawString(cardInfo.BrandstofEU_P3, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(16, 16.3))
        g.DrawString(cardInfo.VermogenGedeeldRijklaar_Q, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(17, 16.3))

        g.DrawString(cardInfo.AanhangwagenGeremd_O1, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(18, 16.3))
        ' This is the last left row: y = 29 + CInt(19 * 16.3) = 29 + CInt(309.7) = 339.
        g.DrawString(cardInfo.AanhangwagenOngeremd_O2, regularFont, New SolidBrush(col), 105 + 127, 29 + lineY(19, 16.3))

        ' The right column uses the same rows as the left column's rows 11 to 14, so these four
        ' values sit beside TechMaxMassa_F1 through Cilinderinhoud_P1.
        g.DrawString(cardInfo.MassaRijklaar_G, regularFont, New SolidBrush(col), 56 + 419, 29 + lineY(11, 16.3))
        g.DrawString(cardInfo.MaxSnelheid_T, regularFont, New SolidBrush(col), 56 + 419, 29 + lineY(12, 16.3))

        g.DrawString(cardInfo.Zitplaatsen_S1, regularFont, New SolidBrush(col), 56 + 419, 29 + lineY(13, 16.3))
        g.DrawString(cardInfo.Staanplaatsen_S2, regularFont, New SolidBrush(col), 56 + 419, 29 + lineY(14, 16.3))


        g.Dispose()

        Return bmp
    End Function

    ''' <summary>
    ''' Multiplies the row index by the spacing and rounds with CInt, which goes to the nearest
    ''' integer with ties to even. So lineY(1, 16.3) = 16 and lineY(5, 19.66) = CInt(98.3) = 98, and
    ''' row gaps vary by a pixel.
    ''' </summary>
    Private Shared Function lineY(ByVal line As Integer, ByVal spacing As Double) As Integer
        Return CInt(line * spacing)
    End Function
End Class

' Static GDI+ helpers that derive bitmaps from existing ones: scaling or centre-cropping to a
' target size, cutting out a rectangle, centring a stamp over an image, fading alpha and encoding
' to PNG bytes. VervangAlpha and CreateMaskedColor instead edit pixels in place: they lock the
' bitmap, copy its buffer to a managed array, rewrite it in 4-byte steps and copy it back before
' unlocking. StampImage relies on ResizeImage to fit the stamp. ColorFromAhsb stands apart and
' turns hue, saturation and brightness into a Color.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.IO
Public Class ImageLib
    ''' <summary>
    ''' A width or height of zero leaves that side free, and only the other side scales the image.
    ''' For example, 400x200 with breedte 100 and hoogte 0 becomes 100x50. The result is always a
    ''' new bitmap that the caller must dispose, including the clone returned when nothing needs to
    ''' change.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal bm As System.Drawing.Bitmap, ByVal breedte As Integer, ByVal hoogte As Integer, Optional ByVal bKeepAspect As Boolean = True, Optional ByVal bgColor As String = "", Optional ByVal cropImage As Boolean = False) As Bitmap
        Dim g As System.Drawing.Graphics
        Dim rect As Rectangle = New Rectangle(0, 0, bm.Width, bm.Height)
        Dim rectDest As Rectangle
        ' These are Double divisions, so a zero target size gives Infinity instead of throwing. An
        ' infinite factor never wins the comparisons below.
        Dim factX As Double = bm.Width / breedte
        Dim factY As Double = bm.Height / hoogte
        Dim k As Integer
        If bm.Width = breedte And bm.Height = hoogte Then
            Return bm.Clone
        End If
        ' Crop mode fills the whole target and trims the source symmetrically. For 400x200 into
        ' 100x100: factX 4 > factY 2, so k = 400 - 200 = 200 and the source rectangle is (100, 0,
        ' 200, 200).
        If cropImage AndAlso breedte > 0 And hoogte > 0 Then
            rectDest = New Rectangle(0, 0, breedte, hoogte)
            If factX > factY Then
                k = bm.Width - ((bm.Height * breedte) / hoogte)
                rect = New Rectangle(k \ 2, 0, bm.Width - k, bm.Height)
            Else
                k = bm.Height - ((bm.Width * hoogte) / breedte)
                rect = New Rectangle(0, k \ 2, bm.Width, bm.Height - k)
            End If
        ElseIf breedte > 0 And hoogte > 0 Then
            If bKeepAspect Then
                ' Dividing by the larger factor fits the whole image inside the box. For 400x200
                ' into 100x100, factX 4 gives 100x50, which is smaller than the requested box.
                If factX > factY Then
                    rectDest = New Rectangle(0, 0, bm.Width / factX, bm.Height / factX)
                Else
                    rectDest = New Rectangle(0, 0, bm.Width / factY, bm.Height / factY)
                End If
            Else
                rectDest = New Rectangle(0, 0, breedte, hoogte)
            End If
        ElseIf breedte > 0 Then
            rectDest = New Rectangle(0, 0, bm.Width / factX, bm.Height / factX)
        ElseIf hoogte > 0 Then
            rectDest = New Rectangle(0, 0, bm.Width / factY, bm.Height / factY)
        End If
        ' Width stays 0 when neither size is positive, or when rounding shrinks it to nothing. In
        ' that case the original is cloned unchanged.
        If rectDest.Width > 0 Then
            Dim bmDestImage As New System.Drawing.Bitmap(rectDest.Width, rectDest.Height)
            g = System.Drawing.Graphics.FromImage(bmDestImage)
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            ' bgColor accepts HTML notation or a colour name. It is painted first so that
            ' transparent source pixels show it.
            If Not String.IsNullOrEmpty(bgColor) Then
                Using br As New SolidBrush(ColorTranslator.FromHtml(bgColor))
                    g.FillRectangle(br, rectDest)
                End Using
            End If
            g.DrawImage(bm, rectDest, rect, GraphicsUnit.Pixel)
            g.Dispose()
            Return bmDestImage
        End If
        Return bm.Clone
    End Function
    ''' <summary>
    ''' The size of r sets the size of the output, and the pixels under r are copied 1:1 to its
    ''' top-left corner.
    ''' </summary>
    Public Shared Function CropImage(ByVal bm As Bitmap, ByVal r As Rectangle) As Bitmap
        Dim res As New Bitmap(r.Width, r.Height)
        Dim g As Graphics = Graphics.FromImage(res)
        g.DrawImage(bm, New Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel)
        g.Dispose()
        Return res
    End Function
    ''' <summary>
    ''' The stamp is scaled to fit inside bm with its aspect kept, so it can be enlarged. It is
    ''' centred and drawn directly onto bm, and that same instance is returned. For example, a
    ''' 200x200 stamp on 400x300 becomes 300x300 at (50, 0).
    ''' </summary>
    Public Shared Function StampImage(ByVal bm As Bitmap, ByVal bmStamp As Bitmap) As Bitmap
        Dim bmResize As Bitmap = ResizeImage(bmStamp, bm.Width, bm.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        g.DrawImage(bmResize, New Rectangle((bm.Width - bmResize.Width) / 2, (bm.Height - bmResize.Height) / 2, bmResize.Width, bmResize.Height))
        g.Dispose()
        bmResize.Dispose()
        Return bm
    End Function
    Public Shared Function OpaqueImage(ByVal bm As Bitmap, ByVal percentage As Double) As Bitmap
        If bm Is Nothing Then
            Return Nothing
        End If
        ' percentage multiplies the alpha channel, so 1 keeps the opacity and 0.5 halves it. The
        ' other matrix rows leave RGB unchanged.
        Dim sng As Single = percentage
        Dim bmArray As Single()() = New Single()() {New Single() {1F, 0, 0, 0, 0}, _
                                                     New Single() {0, 1, 0, 0, 0}, _
                                                     New Single() {0, 0, 1, 0, 0}, _
                                                     New Single() {0, 0, 0, sng, 0}, _
                                                     New Single() {0, 0, 0, 0, 1}}
        Dim bmMatrix As ColorMatrix = New ColorMatrix(bmArray)
        Dim bmAttributes As ImageAttributes = New ImageAttributes
        bmAttributes.SetColorMatrix(bmMatrix, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        Dim bitmap2 As Bitmap = New Bitmap(bm.Width, bm.Height)
        Dim g As Graphics = Graphics.FromImage(bitmap2)
        g.DrawImage(bm, New Rectangle(0, 0, bm.Width, bm.Height), 0, 0, bm.Width, bm.Height, GraphicsUnit.Pixel, bmAttributes)
        g.Dispose()
        bmAttributes.Dispose()
        Return bitmap2
    End Function
    Public Shared Function Bitmap2ByteArray(ByVal bm As Bitmap) As Byte()
        Using ms As New MemoryStream
            bm.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray
        End Using
    End Function
    ''' <summary>
    ''' Vervangt het alpha van bmTarget mbv bmSource.
    ''' </summary>
    ''' <param name="bmTarget">Image waarvan alpha vervangen wordt</param>
    ''' <param name="bmSource">Image waar alpha gelezen wordt</param>
    ''' <param name="mixRedChannel">Als de alpha vermenigvuldigd wordt met het red kanaal van bmSource</param>
    Public Shared Sub VervangAlpha(ByRef bmTarget As Bitmap, ByRef bmSource As Bitmap, Optional ByVal mixRedChannel As Boolean = False)

        Dim rectOrg As New Rectangle(0, 0, bmTarget.Width, bmTarget.Height)
        Dim original As BitmapData = bmTarget.LockBits(rectOrg, ImageLockMode.ReadWrite, bmTarget.PixelFormat)

        Dim rectSource As New Rectangle(0, 0, bmSource.Width, bmSource.Height)
        Dim source As BitmapData = bmSource.LockBits(rectSource, ImageLockMode.ReadWrite, bmSource.PixelFormat)

        Dim pOrgPtr As IntPtr = original.Scan0
        Dim pSrcPtr As IntPtr = source.Scan0

        Dim numBytesOrg As Integer = Math.Abs(original.Stride) * bmTarget.Height
        Dim rgbOrgValues As Byte() = New Byte(numBytesOrg - 1) {}

        Dim numBytesSrc As Integer = Math.Abs(source.Stride) * bmSource.Height
        Dim rgbSrcValues As Byte() = New Byte((numBytesSrc) - 1) {}


        Marshal.Copy(pOrgPtr, rgbOrgValues, 0, numBytesOrg)
        Marshal.Copy(pSrcPtr, rgbSrcValues, 0, numBytesSrc)

        If mixRedChannel Then
            ' Pixels are read as 4 bytes with alpha at offset 3 and red at offset 2. The loop is
            ' bounded by the target buffer, so the source must have at least as many bytes. With
            ' mixing, alpha = srcAlpha * srcRed / 255, so 200 and 128 give about 100.4, stored as
            ' 100. CInt widens the product before multiplying, because Byte * Byte would overflow.
            For I As Integer = 3 To rgbOrgValues.Length - 1 Step 4
                rgbOrgValues(I) = CInt(rgbSrcValues(I)) * rgbSrcValues(I - 1) / 255
            Next
        Else
            For I As Integer = 3 To rgbOrgValues.Length - 1 Step 4
                rgbOrgValues(I) = rgbSrcValues(I)
            Next
        End If
        ' Only the target buffer is written back. The source was just read and is unlocked
        ' unchanged.
        Marshal.Copy(rgbOrgValues, 0, pOrgPtr, numBytesOrg)
        bmTarget.UnlockBits(original)
        bmSource.UnlockBits(source)
    End Sub

    Public Shared Sub CreateMaskedColor(ByRef bmSource As Bitmap, ByVal colorDark As Color, ByVal colorLight As Color)
        Dim rect As New Rectangle(0, 0, bmSource.Width, bmSource.Height)
        Dim bmB As BitmapData = bmSource.LockBits(rect, ImageLockMode.ReadWrite, bmSource.PixelFormat)
        Dim ptr As IntPtr = bmB.Scan0
        Dim bytes As Integer = Math.Abs(bmB.Stride) * bmSource.Height
        Dim rgbValues(bytes - 1) As Byte
        Marshal.Copy(ptr, rgbValues, 0, bytes)

        ' The red byte (offset 2) is the blend weight: 0 gives colorDark, 255 gives colorLight,
        ' and values in between mix linearly. For example, B from 0 to 255 at weight 128 gives
        ' 128. The alpha byte at offset 3 is never touched.
        For counter As Integer = 0 To rgbValues.Length - 1 Step 4
            Dim colorCode As Integer = rgbValues(counter + 2)
            rgbValues(counter) = ((255 - colorCode) * colorDark.B + colorCode * colorLight.B) / 255
            rgbValues(counter + 1) = ((255 - colorCode) * colorDark.G + colorCode * colorLight.G) / 255
            rgbValues(counter + 2) = ((255 - colorCode) * colorDark.R + colorCode * colorLight.R) / 255
        Next
        Marshal.Copy(rgbValues, 0, ptr, bytes)
        bmSource.UnlockBits(bmB)
    End Sub
    Public Shared Function ColorFromAhsb(ByVal a As Integer, ByVal h As Single, ByVal s As Single, ByVal b As Single) As Color
        If 0 > a OrElse 255 < a Then
            Throw New ArgumentOutOfRangeException("a", a, "Invalid Alpha")
        End If

        If 0.0 > h OrElse 360.0 < h Then
            Throw New ArgumentOutOfRangeException("h", h, "Invalid Hue")
        End If

        If 0.0 > s OrElse 1.0 < s Then
            Throw New ArgumentOutOfRangeException("s", s, "Invalid Saturation")
        End If

        If 0.0 > b OrElse 1.0 < b Then
            Throw New ArgumentOutOfRangeException("b", b, "Invalid Brightness")
        End If

        ' Zero saturation is a grey whose level is the brightness.
        If 0.0 = s Then
            Return Color.FromArgb(a, Convert.ToInt32(b * 255), Convert.ToInt32(b * 255), Convert.ToInt32(b * 255))
        End If

        Dim fMax As Single, fMin As Single
        ' fMax and fMin are the largest and smallest channel values for this brightness and
        ' saturation. For b 0.5 and s 1 they are 1 and 0.
        If 0.5 < b Then
            fMax = b - (b * s) + s
            fMin = b + (b * s) - s
        Else
            fMax = b + (b * s)
            fMin = b - (b * s)
        End If

        ' Each 60-degree sextant fixes which channel is max, mid or min. A hue of exactly 360
        ' yields sextant 6 and falls to Case Else as red.
        Dim iSextant As Integer = CInt(Math.Floor(h / 60.0F))
        ' Hues from 300 to 360 move to -60..0, so the offset within sextant 5 (and 0 for h = 360)
        ' stays near zero. For example, 330 becomes -0.5 after the division below.
        If 300.0 <= h Then
            h -= 360.0
        End If
        h /= 60.0
        ' This subtracts the even sextant's base so that h becomes the position relative to that
        ' sextant's pure colour. For 120 the result is 2 - 2 = 0.
        h -= 2.0 * CSng(Math.Floor(((iSextant + 1.0) Mod 6.0) / 2.0))

        Dim fMed As Single
        ' In even sextants the middle channel rises with h. In odd sextants h is negative, so fMin
        ' - h * range also rises. For 330, mid = fMin + 0.5 * range.
        If 0 = iSextant Mod 2 Then
            fMed = (h * (fMax - fMin)) + fMin
        Else
            fMed = fMin - (h * (fMax - fMin))
        End If


        Dim iMax As Integer = Convert.ToInt32(fMax * 255)
        Dim iMid As Integer = Convert.ToInt32(fMed * 255)
        Dim iMin As Integer = Convert.ToInt32(fMin * 255)

        ' Tracing 120 degrees at full saturation and brightness 0.5 gives sextant 2 with (min,
        ' max, mid) = (0, 255, 0), which is pure green.
        Select Case iSextant
            Case 1
                Return Color.FromArgb(a, iMid, iMax, iMin)
            Case 2
                Return Color.FromArgb(a, iMin, iMax, iMid)
            Case 3
                Return Color.FromArgb(a, iMin, iMid, iMax)
            Case 4
                Return Color.FromArgb(a, iMid, iMin, iMax)
            Case 5
                Return Color.FromArgb(a, iMax, iMin, iMid)
            Case Else
                Return Color.FromArgb(a, iMax, iMid, iMin)
        End Select
    End Function
End Class

''' <summary>
''' Pixel-level bitmap helpers whose loops call GetPixel and SetPixel once per pixel; every method
''' returns a new bitmap except ReplaceAlphaMask, which rewrites its target in place.
''' </summary>
Public Class GlobalFunctions

    Public Function FixBitmapResolution(ByVal source As Bitmap) As Bitmap

        Return New Bitmap(source)

    End Function
    Public Function FixBitmapResolution(ByVal source As Image) As Bitmap
        Return New Bitmap(source)
    End Function

    ''' <summary>
    ''' Copies the X, Y, Width, Height region to the origin of a new bitmap; for example X=10, Y=5
    ''' with size 20x8 yields a 20x8 bitmap of source pixels 10-29 by 5-12.
    ''' </summary>
    Public Function ClipBitmap(ByRef Bitmap As Bitmap, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer) As Bitmap
        Dim b As New Bitmap(Width, Height)
        Dim r As New Rectangle(X, Y, Width, Height)
        Dim g As Graphics = Graphics.FromImage(b)
        g.PageUnit = GraphicsUnit.Pixel
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        g.DrawImage(Bitmap, 0, 0, r, GraphicsUnit.Pixel)
        g.Dispose()
        Return b
    End Function

    ''' <summary>
    ''' Keeps each target pixel's RGB and takes its alpha from the source, so the source must be at
    ''' least as large as the target.
    ''' </summary>
    Public Sub ReplaceAlphaMask(ByRef bmTarget As Bitmap, ByRef bmSource As Bitmap)
        For y As Integer = 0 To bmTarget.Height - 1
            For x As Integer = 0 To bmTarget.Width - 1
                bmTarget.SetPixel(x, y, Color.FromArgb(bmSource.GetPixel(x, y).A, bmTarget.GetPixel(x, y)))
            Next
        Next
    End Sub

    Public Function CreateMaskedColorBitmap(ByRef Alpha As Bitmap, ByVal Color As Color) As Bitmap
        Dim b As New Bitmap(Alpha.Width, Alpha.Height)
        For y As Integer = 0 To Alpha.Height - 1
            For x As Integer = 0 To Alpha.Width - 1
                b.SetPixel(x, y, System.Drawing.Color.FromArgb(Alpha.GetPixel(x, y).A, Color))
            Next
        Next
        Return b
    End Function

    ''' <summary>
    ''' Scales alpha by (255 - Alpha) / 255. For example, Alpha 64 on a pixel with A=200 gives
    ''' 200*191/255 = 149.8, rounded to 150; Alpha 255 makes every pixel fully transparent.
    ''' </summary>
    Public Function MakeTransparent(ByRef Source As Bitmap, ByVal Alpha As Byte) As Bitmap
        Dim bm As New Bitmap(Source), i As Integer = 255 - Alpha
        For y As Integer = 0 To Source.Height - 1
            For x As Integer = 0 To Source.Width - 1
                With Source.GetPixel(x, y)
                    bm.SetPixel(x, y, System.Drawing.Color.FromArgb(CInt(.A * i / 255), .R, .G, .B))
                End With
            Next
        Next
        Return bm
    End Function
End Class

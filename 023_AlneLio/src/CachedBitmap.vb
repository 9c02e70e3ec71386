''' <summary>
''' Builds appointment background bitmaps by tinting resource images and caches them in a list
''' shared by every instance. getImage asks findImage for a match at the requested size, then at any
''' size, and only when both miss builds one via createAppointmentBackground and appends it through
''' storeImage. Every caller asking for the same type and colour gets the same Bitmap object.
''' </summary>
Public Class CachedBitmap

    Private Structure imgItem
        Public imageType As ImageType
        Public imageColor As System.Drawing.Color
        Public bmp As Bitmap
    End Structure


    ''' <summary>
    ''' Shared by all instances; nothing here removes entries, so each distinct colour adds one
    ''' bitmap per image type.
    ''' </summary>
    Private Shared imgArray As New ArrayList()


    Enum ImageType
        AppointmentBackgroundNormal
        AppointmentBackgroundHover
    End Enum


    Private m_GF As GlobalFunctions

    Public Sub New()
        m_GF = New GlobalFunctions()

    End Sub

    ''' <summary>
    ''' A Width or Height of 0 matches any size. Example: asking for 100x30 red when only a 120x30
    ''' red bitmap is stored misses at first, then the any-size lookup returns the 120x30 bitmap.
    ''' </summary>
    Public Function getImage(ByVal imageType As ImageType, ByRef imageColor As Color, Optional ByVal Width As Integer = 0, Optional ByVal Height As Integer = 0) As Bitmap

        Dim cached As Bitmap = findImage(imageType, imageColor, Width, Height)
        ' Stored bitmaps always take the resource size, so fall back to any size before building.
        If cached Is Nothing Then cached = findImage(imageType, imageColor, 0, 0)

        If cached IsNot Nothing Then Return cached

        Dim bmp As Bitmap = Nothing

        ' Unhandled enum values return Nothing without caching anything.
        Select Case imageType
            Case ImageType.AppointmentBackgroundNormal
                bmp = storeImage(imageType, imageColor, createAppointmentBackground(imageColor, My.Resources.Afspraak_Button_Alpha, My.Resources.Afspraak_Button_Hilite))
            Case ImageType.AppointmentBackgroundHover
                bmp = storeImage(imageType, imageColor, createAppointmentBackground(imageColor, My.Resources.Afspraak_Button_Alpha, My.Resources.Afspraak_Button_Hilite, My.Resources.Afspraak_Button_Shadow))
        End Select


        Return bmp

    End Function

    Private Function findImage(ByVal imageType As ImageType, ByVal imageColor As Color, ByVal Width As Integer, ByVal Height As Integer) As Bitmap
        Dim res As Bitmap = Nothing
        Dim item As imgItem

        For Each o As Object In imgArray
            item = CType(o, imgItem)

            ' Colour equality also compares the known-colour name, so Color.Red and
            ' Color.FromArgb(255, 0, 0) are cached as separate entries.
            If item.imageType = imageType AndAlso item.imageColor = imageColor Then

                If Width <> 0 AndAlso item.bmp.Width <> Width Then Continue For
                If Height <> 0 AndAlso item.bmp.Height <> Height Then Continue For

                res = item.bmp
                Exit For
            End If
        Next

        Return res

    End Function

    Private Function storeImage(ByVal imageType As ImageType, ByVal imageColor As Color, ByRef imageBMP As Bitmap) As Bitmap
        Dim item As imgItem

        item.imageType = imageType
        item.imageColor = imageColor
        item.bmp = imageBMP

        imgArray.Add(item)
        Return imageBMP

    End Function


    ''' <summary>
    ''' Fills the alpha resource's shape with FillColor, then draws the highlight over it and, for
    ''' the hover variant, the shadow on top of that.
    ''' </summary>
    Private Function createAppointmentBackground(ByVal FillColor As Color, ByRef Alpha As Bitmap, ByRef Hilite As Bitmap, Optional ByRef Shadow As Bitmap = Nothing) As Bitmap

        Dim alphaFixed As Bitmap = m_GF.FixBitmapResolution(Alpha)
        Dim hiliteFixed As Bitmap = m_GF.FixBitmapResolution(Hilite)


        Dim result As Bitmap = m_GF.CreateMaskedColorBitmap(alphaFixed, FillColor)

        Dim g As Graphics = Graphics.FromImage(result)
        g.InterpolationMode = Drawing2D.InterpolationMode.Low
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.CompositingQuality = Drawing2D.CompositingQuality.HighSpeed

        g.DrawImageUnscaled(hiliteFixed, 0, 0)
        hiliteFixed.Dispose()
        ' The working copies can be disposed here, but the bitmap being returned must survive.
        If alphaFixed IsNot result Then alphaFixed.Dispose()


        If Shadow IsNot Nothing Then
            Dim shadowFixed As Bitmap = m_GF.FixBitmapResolution(Shadow)
            g.DrawImageUnscaled(shadowFixed, 0, 0)
            shadowFixed.Dispose()
        End If
        g.Dispose()

        Return result

    End Function

End Class

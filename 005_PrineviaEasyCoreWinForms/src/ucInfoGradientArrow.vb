''' <summary>
''' Shows a percentage as a colored circular arrow image with the number, a sign and a percent mark
''' drawn on it. Assigning a new Percentage picks a color from the value, builds the image through
''' CreateArrow into the private Arrow field and calls Refresh. The Paint handler then stretches
''' that stored image over the control. UseDirection, ReverseDirection and ReverseColors are read
''' only during that rebuild, so set them before Percentage for them to take effect. Until
''' Percentage first changes, Arrow stays Nothing and nothing is drawn.
''' </summary>
Public Class ucInfoGradientArrow
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private _Arrow As Image = Nothing
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Property Arrow() As Image
        Get
            Return _Arrow
        End Get
        Set(value As Image)
            _Arrow = value
        End Set
    End Property

    Private Sub ucInfoGradientArrow_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If Arrow IsNot Nothing Then
            ' The image is stretched to the control's current size, so its aspect ratio follows
            ' the control and not the resource.
            e.Graphics.DrawImage(Arrow, 0, 0, Width, Height)
        End If

    End Sub

    Private _UseDirection As Boolean = True
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property UseDirection() As Boolean
        Get
            Return _UseDirection
        End Get
        Set(value As Boolean)
            _UseDirection = value
        End Set
    End Property

    Private _ReverseDirection As Boolean = False
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ReverseDirection() As Boolean
        Get
            Return _ReverseDirection
        End Get
        Set(value As Boolean)
            _ReverseDirection = value
        End Set
    End Property


    Private _ReverseColors As Boolean = False
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ReverseColors() As Boolean
        Get
            Return _ReverseColors
        End Get
        Set(value As Boolean)
            _ReverseColors = value
        End Set
    End Property


    ''' <summary>
    ''' The 9999 start value means the first assignment of any other value triggers a build, while
    ''' assigning 9999 first leaves Arrow empty.
    ''' </summary>
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Private m_percentage As Decimal = 9999

    Public Property Percentage() As Decimal
        Get
            Return m_percentage
        End Get
        Set(value As Decimal)
            ' Assigning the current value skips the rebuild and repaint entirely.
            If Not value = m_percentage Then
                m_percentage = value

                Dim cnt As Decimal = m_percentage
                Dim angle As Single
                ' The value is capped at 100 either way, so with ReverseColors off, 20 gives 75 +
                ' 9 = 84, -20 gives 45 - 9 = 36, 0 gives 60, and the full range runs from 0 at
                ' -100 to 120 at +100; ReverseColors swaps the two formulas.
                If cnt > 0 Then
                    If cnt > 100 Then
                        cnt = 100
                    End If
                    If ReverseColors Then
                        angle = 45 - (cnt * 0.45)
                    Else
                        angle = 75 + (cnt * 0.45)
                    End If
                ElseIf cnt < 0 Then
                    cnt = Math.Abs(cnt)
                    If cnt > 100 Then
                        cnt = 100
                    End If
                    If ReverseColors Then
                        angle = 75 + (cnt * 0.45)
                    Else
                        angle = 45 - (cnt * 0.45)

                    End If

                Else
                    angle = 60
                End If
                If angle < 0 Then angle = 0
                If angle > 360 Then angle = 360
                ' The computed angle is passed as the second argument, with alpha 255 and fixed
                ' 1.0 and 0.25 for the rest.
                Dim clr As Color = Common.ImageFunctions.ColorFromAhsb(255, angle, 1.0F, 0.25F)

                Common.StringFunctions.DebugStr(Name & " - Start Create Arrow")
                ' The bitmap is built at the resource's own size and only scaled to the control in
                ' Paint; darker and lighter shades of the color go to the mask and the plain color
                ' to the text.
                CreateArrow(My.Resources.IP_CircularArrow.Width, My.Resources.IP_CircularArrow.Height, ControlPaint.Dark(clr, 0.5), ControlPaint.Light(clr, 0.5), clr, m_percentage, UseDirection)
                Common.StringFunctions.DebugStr(Name & " - End Create Arrow")
                Refresh()
            End If


        End Set
    End Property


    Private Sub CreateArrow(width As Integer, height As Integer, color1 As Color, color2 As Color, colorText As Color, percentage As Decimal, useDirection As Boolean)
        Dim bitmap1 As Bitmap = Nothing
        ' A zero value, or UseDirection off, uses the plain circle; a positive value flips the
        ' arrow unless ReverseDirection is set, and a negative value flips it only when it is set.
        If useDirection Then
            If percentage > 0 Then
                bitmap1 = CType(My.Resources.IP_CircularArrow.Clone, Bitmap)
                If Not ReverseDirection Then bitmap1.RotateFlip(RotateFlipType.Rotate180FlipX)
            ElseIf percentage < 0 Then
                bitmap1 = CType(My.Resources.IP_CircularArrow.Clone, Bitmap)
                If ReverseDirection Then bitmap1.RotateFlip(RotateFlipType.Rotate180FlipX)

            Else
                bitmap1 = CType(My.Resources.IP_Circular.Clone, Bitmap)
            End If
        Else
            bitmap1 = CType(My.Resources.IP_Circular.Clone, Bitmap)
        End If

        bitmap1 = Common.ImageFunctions.ResizeImage(bitmap1, width, height, False, "", False)

        'Transparant as black
#Disable Warning BC40000 ' Type or member is obsolete
        Common.ImageFunctions.CreateMaskedColor(bitmap1, color1, color2)
#Enable Warning BC40000 ' Type or member is obsolete

        ' 28 pixels are cut from the top and from the bottom, so a height of 200 gives h = 144.
        Dim h As Integer = height - (7 + 21) * 2

        Arrow = New Bitmap(width, h)
        Dim g As Graphics = Graphics.FromImage(Arrow)
        g.FillRectangle(New SolidBrush(BackColor), 0, 0, width, h)
        ' The source rectangle starts at (height - h) / 2, which is 28, taking the vertical middle
        ' band of the masked bitmap.
        g.DrawImage(bitmap1, New RectangleF(CType(New Point(0, 0), PointF), New SizeF(width, h)), New RectangleF(CType(New Point(0, (height - h) / 2.0), PointF), New SizeF(width, h)), GraphicsUnit.Pixel)
        g.InterpolationMode = Drawing2D.InterpolationMode.High
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.TextContrast = 12
        Dim text As String = "∞"
        ' Values up to 999 in magnitude show rounded with no sign, so -12.6 shows "13"; larger
        ' ones show the infinity sign.
        If Math.Abs(percentage) <= 999 Then
            text = Math.Abs(percentage).ToString("0")
        End If

        ' The font scales with the width, so a 110 pixel width gives a size of 10.
        Dim font As New Font("Verdana", width / 11.0F, FontStyle.Bold)
        Dim size As SizeF = g.MeasureString(text, font, width)
        Dim x As Long = CType(width - size.Width, Long) \ 2
        Dim y As Long = CType(h - size.Height, Long) \ 2
        g.DrawString(text, font, New SolidBrush(colorText), CType(x, Single), CType(y, Single))

        If useDirection Then
            Dim txt As String = ""
            If percentage > 0 Then
                txt = "+"
            ElseIf percentage < 0 Then
                txt = "-"
            Else
                txt = "="
            End If
            size = g.MeasureString(txt, font, width)
            ' The sign is centered horizontally one text height above the number, nudged down by h
            ' / 40.
            g.DrawString(txt, font, New SolidBrush(colorText), CType(CType(width - size.Width, Long) \ 2, Single), CType(y - size.Height + h / 40, Single))
        End If

        size = g.MeasureString("%", font, width)
        ' The percent mark mirrors the sign, one text height below the number and nudged up by h /
        ' 40.
        g.DrawString("%", font, New SolidBrush(colorText), CType(CType(width - size.Width, Long) \ 2, Single), CType(y + size.Height - h / 40, Single))


    End Sub

End Class

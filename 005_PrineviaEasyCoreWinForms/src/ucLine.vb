' Draws a one-pixel line, horizontal or vertical, into PictureBox1's image, with optional alpha
' fades at both ends. The bitmap is rebuilt only when PictureBox1 changes size. Changing
' LineColor, Horizontal or FadedTips therefore shows only after the next resize. The picture box
' takes on the parent's background colour, so the transparent parts of the line blend in.
Imports System.ComponentModel

Public Class UcLine
    ''' <summary>
    ''' One string feeds both the designer DefaultValue attribute and, converted to Boolean False,
    ''' the TabStop assignment in the constructor.
    ''' </summary>
    Private Const C_TabStop = "False"

    ''' <summary>
    ''' Shadowing TabStop lets the control attach a DefaultValue of False, so the designer does not
    ''' write out the default.
    ''' </summary>
    <[DefaultValue](GetType(Boolean), C_TabStop)>
    Public Shadows Property TabStop As Boolean
        Get
            Return MyBase.TabStop
        End Get
        Set(value As Boolean)
            MyBase.TabStop = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Turning off Selectable and TabStop keeps focus and Tab navigation from stopping on the
        ' line.
        SetStyle(ControlStyles.Selectable, False)
        TabStop = C_TabStop
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Pixel count along the line's axis: the picture box width when horizontal, its height when
    ''' vertical.
    ''' </summary>
    Private m_Length As Integer = 0
    Private m_lineColor As Color = Color.LightGray
    Private m_horizontal As Boolean = True
    Private m_fadedTips As Boolean = True

    Public Property LineColor As Color
        Get
            Return m_lineColor
        End Get
        Set(value As Color)
            m_lineColor = value
        End Set
    End Property

    <[DefaultValue](GetType(Boolean), "True")>
    Public Property Horizontal As Boolean
        Get
            Return m_horizontal
        End Get
        Set(value As Boolean)
            m_horizontal = value
        End Set
    End Property

    <[DefaultValue](GetType(Boolean), "True")>
    Public Property FadedTips As Boolean
        Get
            Return m_fadedTips
        End Get
        Set(value As Boolean)
            m_fadedTips = value
        End Set
    End Property
#End Region

#Region "Draw Line"

    Private Sub PictureBox1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.SizeChanged
        If m_horizontal Then
            m_Length = PictureBox1.Width
        Else
            m_Length = PictureBox1.Height
        End If
        ' The old bitmap is disposed only after the new one is assigned, so the picture box never
        ' holds a disposed image.
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = DrawLine(m_lineColor, m_Length, m_horizontal, m_fadedTips)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Function DrawLine(ByVal color As Color, ByVal length As Integer, ByVal horizontal As Boolean, ByVal fadedTips As Boolean) As Image
        Dim bm As Bitmap = Nothing
        ' A length of 2 or less, or an empty colour, returns Nothing, and the picture box is left
        ' without an image.
        If length > 2 Then
            If Not color = Nothing Then
                If horizontal Then
                    bm = New Bitmap(length, 1, Imaging.PixelFormat.Format32bppArgb)
                    Dim g As Graphics = Graphics.FromImage(bm)
                    Dim pen As New Pen(color, 1)
                    g.DrawLine(pen, 0, 0, length, 0)
                    pen.Dispose()
                    g.Dispose()

                    If fadedTips Then
                        ' The fade length is length/6 rounded and clamped to 1..255. For length
                        ' 120 it is 20, and alpha is x*12.75: 0 at the tip, about 128 at x=10 and
                        ' 255 at x=20. Length 3 gives 0.5, which rounds to 0 and is clamped to 1.
                        Dim fadeLength As Integer = Math.Round(length / 6)
                        If fadeLength > 255 Then fadeLength = 255
                        If fadeLength < 1 Then fadeLength = 1
                        For x As Integer = 0 To fadeLength
                            Dim c As Color = bm.GetPixel(x, 0)
                            bm.SetPixel(x, 0, Color.FromArgb(x * (255 / fadeLength), c.R, c.G, c.B))
                        Next
                        ' The same ramp is mirrored from the last pixel inward, so both ends fade.
                        For x As Integer = 0 To fadeLength
                            Dim c As Color = bm.GetPixel(length - 1 - x, 0)
                            bm.SetPixel(length - 1 - x, 0, Color.FromArgb(x * (255 / fadeLength), c.R, c.G, c.B))
                        Next
                    End If
                Else
                    bm = New Bitmap(1, length, Imaging.PixelFormat.Format32bppArgb)
                    Dim g As Graphics = Graphics.FromImage(bm)
                    Dim pen As New Pen(color, 1)
                    g.DrawLine(pen, 0, 0, 0, length)
                    pen.Dispose()
                    g.Dispose()

                    If fadedTips Then
                        ' The vertical branch repeats the fade along y.
                        Dim fadeLength As Integer = Math.Round(length / 6)
                        If fadeLength > 255 Then fadeLength = 255
                        If fadeLength < 1 Then fadeLength = 1
                        For y As Integer = 0 To fadeLength
                            Dim c As Color = bm.GetPixel(0, y)
                            bm.SetPixel(0, y, Color.FromArgb(y * (255 / fadeLength), c.R, c.G, c.B))
                        Next
                        For y As Integer = 0 To fadeLength
                            Dim c As Color = bm.GetPixel(0, length - 1 - y)
                            bm.SetPixel(0, length - 1 - y, Color.FromArgb(y * (255 / fadeLength), c.R, c.G, c.B))
                        Next
                    End If
                End If
            End If
        End If
        Return (bm)
    End Function

#End Region

#Region "ucLine BackColor Same as Parent"
    Private Sub ucLine_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
        ' This runs only when the parent changes, so later changes to the parent's BackColor are
        ' not followed.
        If Not Me.Parent Is Nothing Then
            PictureBox1.BackColor = Me.Parent.BackColor
        End If
    End Sub

#End Region
End Class

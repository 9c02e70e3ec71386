' Wraps a C1PdfDocument in a cursor-based drawing layer. Text is placed at CurrentX/CurrentY with
' the current font and brush, while lines and rectangles use the current width, dash style and
' brush color. NewLine adds one text-line height to CurrentY and CarriageReturn resets CurrentX to
' the left margin, so DrawStringLF, DrawStringCRLF and DrawStringWrapped write successive lines
' down the page. Margins are kept locally and combined with the underlying page size to give the
' printable area and its borders. Unit converters work at a fixed 72 dots per inch, and the
' finished PDF can be saved to a file, a byte array or a mail attachment.
Imports C1.C1Pdf
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Public Class EasyPdfDocument

    '
    ' To build an easy drawing layer above c1pdfdocument
    '

    Private m_pdfDoc As New C1PdfDocument

    ''' <summary>
    ''' Held only for callers; this class stores and returns it but never reads it itself.
    ''' </summary>
    Private m_buffer As String

    ''' <summary>
    ''' DrawLine and DrawRect cast this to SolidBrush, so it must be a SolidBrush whenever lines or
    ''' rectangles are drawn.
    ''' </summary>
    Private m_currentBrush As Brush = Brushes.Black

    Private m_currentFont As Font = New Font("Arial", 10, FontStyle.Regular)

    ''' <summary>
    ''' Text cursor. DrawString draws at (m_currentX, m_currentY) without moving it; NewLine and
    ''' CarriageReturn are what move it.
    ''' </summary>
    Private m_currentX As Single

    Private m_currentY As Single

    ''' <summary>
    ''' Private and never reassigned, so every unit conversion assumes 72 dots per inch.
    ''' </summary>
    Private m_dpi As Integer = 72

    Private m_drawStyle As DashStyle = DashStyle.Solid

    Private m_drawWidth As Single = 1

    ''' <summary>
    ''' HoldX/HoldY are only stored and returned here; no drawing method reads them.
    ''' </summary>
    Private m_holdX As Single

    Private m_holdY As Single

    ''' <summary>
    ''' The margins are local values that the wrapped document never receives. They feed only
    ''' MarginWidth, MarginHeight, the Border properties and CarriageReturn.
    ''' </summary>
    Private m_marginBottom As Single

    Private m_marginLeft As Single

    Private m_marginRight As Single

    Private m_marginTop As Single

    ''' <summary>
    ''' One plus the number of NewPage calls made through this class.
    ''' </summary>
    Private m_page As Integer = 1

    ''' <summary>
    ''' Lets NewPage(True) skip exactly one call: the first one made with ignoreFirstCall set.
    ''' NewPage(False) calls leave the flag untouched.
    ''' </summary>
    Private m_firstNewPageCall As Boolean = True

    ''' <summary>
    ''' Y of the bottom margin line, equal to PageHeight - MarginBottom. Example: height 842 with
    ''' top and bottom margins of 36 gives 36 + 770 = 806.
    ''' </summary>
    Public ReadOnly Property BorderBottom As Single
        Get
            Return MarginTop + MarginHeight
        End Get
    End Property

    Public ReadOnly Property BorderLeft As Single
        Get
            Return MarginLeft
        End Get
    End Property

    ''' <summary>
    ''' X of the right margin line, equal to PageWidth - MarginRight.
    ''' </summary>
    Public ReadOnly Property BorderRight As Single
        Get
            Return MarginLeft + MarginWidth
        End Get
    End Property

    Public ReadOnly Property BorderTop As Single
        Get
            Return MarginTop
        End Get
    End Property

    Public Property Buffer As String
        Get
            Return m_buffer
        End Get
        Set(value As String)
            m_buffer = value
        End Set
    End Property

    Public Property CurrentBrush As Brush
        Get
            Return m_currentBrush
        End Get
        Set(value As Brush)
            m_currentBrush = value
        End Set
    End Property

    Public Property CurrentFont As Font
        Get
            Return m_currentFont
        End Get
        Set(value As Font)
            m_currentFont = value
        End Set
    End Property

    Public Property CurrentX As Single
        Get
            Return m_currentX
        End Get
        Set(value As Single)
            m_currentX = value
        End Set
    End Property

    Public Property CurrentY As Single
        Get
            Return m_currentY
        End Get
        Set(value As Single)
            m_currentY = value
        End Set
    End Property

    Public ReadOnly Property DPI As Integer
        Get
            Return m_dpi
        End Get
    End Property

    Public Property DrawStyle As DashStyle
        Get
            Return m_drawStyle
        End Get
        Set(value As DashStyle)
            m_drawStyle = value
        End Set
    End Property

    Public Property DrawWidth As Single
        Get
            Return m_drawWidth
        End Get
        Set(value As Single)
            m_drawWidth = value
        End Set
    End Property

    Public Property HoldX As Single
        Get
            Return m_holdX
        End Get
        Set(value As Single)
            m_holdX = value
        End Set
    End Property

    Public Property HoldY As Single
        Get
            Return m_holdY
        End Get
        Set(value As Single)
            m_holdY = value
        End Set
    End Property

    Public Property ImageQuality As ImageQualityEnum
        Get
            Return m_pdfDoc.ImageQuality
        End Get
        Set(value As ImageQualityEnum)
            m_pdfDoc.ImageQuality = value
        End Set
    End Property

    ''' <summary>
    ''' Drawing on this object directly neither reads nor moves CurrentX/CurrentY.
    ''' </summary>
    Public ReadOnly Property InternalPdfDocument As C1PdfDocument
        Get
            Return m_pdfDoc
        End Get
    End Property

    ''' <summary>
    ''' The margin and border properties read PageSize on every access, so they follow any later
    ''' change of Landscape or PaperKind that alters the page size.
    ''' </summary>
    Public Property Landscape As Boolean
        Get
            Return m_pdfDoc.Landscape
        End Get
        Set(value As Boolean)
            m_pdfDoc.Landscape = value
        End Set
    End Property

    Public Property MarginBottom As Single
        Get
            Return m_marginBottom
        End Get
        Set(value As Single)
            m_marginBottom = value
        End Set
    End Property

    ''' <summary>
    ''' Printable height; it turns negative if the top and bottom margins together exceed the page
    ''' height.
    ''' </summary>
    Public ReadOnly Property MarginHeight As Single
        Get
            Return m_pdfDoc.PageSize.Height - MarginTop - MarginBottom
        End Get
    End Property

    Public Property MarginLeft As Single
        Get
            Return m_marginLeft
        End Get
        Set(value As Single)
            m_marginLeft = value
        End Set
    End Property

    Public Property MarginRight As Single
        Get
            Return m_marginRight
        End Get
        Set(value As Single)
            m_marginRight = value
        End Set
    End Property

    Public Property MarginTop As Single
        Get
            Return m_marginTop
        End Get
        Set(value As Single)
            m_marginTop = value
        End Set
    End Property

    Public ReadOnly Property MarginWidth As Single
        Get
            Return m_pdfDoc.PageSize.Width - MarginLeft - MarginRight
        End Get
    End Property

    Public ReadOnly Property Page As Integer
        Get
            Return m_page
        End Get
    End Property

    Public ReadOnly Property PageHeight As Single
        Get
            Return m_pdfDoc.PageSize.Height
        End Get
    End Property

    Public ReadOnly Property Pages As PdfPageCollection
        Get
            Return m_pdfDoc.Pages
        End Get
    End Property

    Public ReadOnly Property PageWidth As Single
        Get
            Return m_pdfDoc.PageSize.Width
        End Get
    End Property

    Public Property PaperKind As PaperKind
        Get
            Return m_pdfDoc.PaperKind
        End Get
        Set(value As PaperKind)
            m_pdfDoc.PaperKind = value
        End Set
    End Property

    ' Functions

    Public Function TextHeight(ByVal text As String) As Single
        ' Measured with CurrentFont through the PDF document, so the result is in the same units
        ' as the drawing coordinates.
        Return m_pdfDoc.MeasureString(text, m_currentFont).Height
    End Function

    Public Function TextWidth(ByVal text As String) As Single
        Return m_pdfDoc.MeasureString(text, m_currentFont).Width
    End Function

    ' Methods

    Public Sub AddBookmark(ByVal text As String, ByVal level As Integer, ByVal y As Single)
        m_pdfDoc.AddBookmark(text, level, y)
    End Sub

    Public Sub CarriageReturn()
        ' CurrentY is left unchanged; pair this with NewLine to start a new line.
        CurrentX = m_marginLeft
    End Sub

    Public Sub DrawImage(ByVal img As Image, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
        ' Images neither use nor move the text cursor.
        m_pdfDoc.DrawImage(img, New RectangleF(x, y, width, height))
    End Sub

    Public Sub DrawLine(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        ' The cast throws InvalidCastException unless CurrentBrush is a SolidBrush. The pen takes
        ' its color from the brush, its width from DrawWidth and its pattern from DrawStyle.
        Dim brush As SolidBrush = CType(m_currentBrush, SolidBrush)
        Dim pen As New Pen(brush, m_drawWidth)
        pen.DashStyle = m_drawStyle
        m_pdfDoc.DrawLine(pen, x1, y1, x2, y2)
    End Sub

    ''' <summary>
    ''' The four-argument form always fills with CurrentBrush. The overload with fill set to False
    ''' draws an outline using DrawWidth and DrawStyle instead.
    ''' </summary>
    Public Sub DrawRect(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
        Dim brush As SolidBrush = CType(m_currentBrush, SolidBrush)
        m_pdfDoc.FillRectangle(m_currentBrush, x, y, width, height)
    End Sub

    Public Sub DrawRect(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single, ByVal fill As Boolean)
        Dim brush As SolidBrush = CType(m_currentBrush, SolidBrush)
        If fill Then
            m_pdfDoc.FillRectangle(m_currentBrush, x, y, width, height)
        Else
            ' The outline uses the same pen setup as DrawLine, so rectangle borders match lines in
            ' width and dash pattern.
            Dim pen As New Pen(brush, m_drawWidth)
            pen.DashStyle = m_drawStyle
            m_pdfDoc.DrawRectangle(pen, x, y, width, height)
        End If
    End Sub

    Public Sub DrawString(ByVal text As String)
        ' Null or empty text draws nothing, and the cursor is never moved by this method.
        If String.IsNullOrEmpty(text) = False Then

            m_pdfDoc.DrawString(text, m_currentFont, m_currentBrush, New PointF(m_currentX, m_currentY))

        End If
    End Sub

    Public Sub DrawString(ByVal text As String, ByVal maximumWidth As Single)
        If String.IsNullOrEmpty(text) Then
            Return
        Else
            ' Drops one trailing character per measurement until the text fits. Example: if
            ' "Invoice" measures 40 and maximumWidth is 30, it tries "Invoic", "Invoi", and so on.
            ' If no prefix fits, an empty string is drawn; nothing marks the cut.
            While (text.Length > 0 And TextWidth(text) > maximumWidth)
                text = text.Substring(0, (text.Length - 1))
            End While
        End If
        m_pdfDoc.DrawString(text, m_currentFont, m_currentBrush, New PointF(m_currentX, m_currentY))
    End Sub

    Public Sub DrawStringCRLF(ByVal text As String)
        ' Writes at the cursor, then moves down one line and back to the left margin.
        DrawString(text)
        NewLine()
        CarriageReturn()
    End Sub

    Public Sub DrawStringRtfRECT(ByVal text As String, ByVal rect As RectangleF)
        ' Lays the RTF out inside rect; the cursor is neither used nor moved.
        m_pdfDoc.DrawStringRtf(text, m_currentFont, m_currentBrush, rect)
    End Sub

    ''' <summary>
    ''' Breaks text into lines whose right end, measured from CurrentX, stays below CurrentX +
    ''' maxWidth, and writes each line through DrawStringLF or, with includeCR, DrawStringCRLF. The
    ''' edge is fixed from the starting CurrentX, but newX uses CurrentX at each pass, so once
    ''' DrawStringCRLF moves CurrentX to the left margin the following lines may run up to that same
    ''' edge.
    ''' </summary>
    Public Sub DrawStringWrapped(ByVal text As String, ByVal maxWidth As Integer, ByVal includeCR As Boolean)

        ' Empty text still advances one line, then falls through. Splitting it yields a single
        ' empty word, which is skipped, so nothing more is drawn.
        If text.Length = 0 Then
            If includeCR Then DrawStringCRLF(text) Else DrawStringLF(text)
        End If

        ' We will create a list when ready that will contain every word from the text
        Dim arr() As String = Regex.Replace(
            text.Replace(vbCrLf, " [RETURN] ") _
            .Replace("<br>", " [RETURN] ") _
            .Replace("</br>", "") _
            .Replace("<br />", " [RETURN] "),
            "<.*?>",
            String.Empty).Split(CChar(" "))
        ' arr is built by turning CRLF, <br> and <br /> into a standalone [RETURN] word, dropping
        ' </br>, stripping every other tag with the lazy <.*?> match, and splitting on single
        ' spaces. Example: "A<br>B" becomes A, [RETURN], B. Double spaces give empty words, which
        ' the loop skips.
        Dim list As New List(Of String)
        For Each s As String In arr
            If s.Length > 0 Then
                ' A word wider than maxWidth is cut once in the middle. If its first half still
                ' does not fit, the word is replaced by its first three characters plus "...".
                If TextWidth(s) <= maxWidth Then
                    list.Add(s)
                Else
                    ' CInt rounds halves to even, so a 7-character word splits 4 + 3 while a
                    ' 5-character word splits 2 + 3.
                    Dim pos As Integer = CInt(s.Length / 2)
                    If TextWidth(s.Substring(0, pos)) < maxWidth Then
                        list.Add(s.Substring(0, pos))
                        list.Add(s.Substring(pos))
                    Else
                        list.Add(s.Substring(0, 3) & "...")
                    End If
                End If
            End If
        Next

        ' posList is the count of words already consumed. newPos records where the current pass
        ' stopped.
        Dim posList As Integer = 0
        Dim result As String = ""
        Dim newResult As String = ""
        Dim newPos As Integer = 0
        ' Caps the loop at 50 passes, with at most one line per pass. When the cap is reached, the
        ' #LOOP-OVERFLOW# marker is written instead of the rest, even if the text needed exactly
        ' 50 lines.
        Dim passCount As Integer = 0
        ' This is the right edge in whole points. A further word is added to a line only while
        ' CurrentX plus the line's width stays strictly below this edge.
        Dim x As Integer = CInt(Me.CurrentX + maxWidth)
        Dim newX As Integer = 0
        ' -1 means no width has been accepted yet on the current line.
        Dim lastNewX As Integer = -1

        While posList < list.Count And passCount < 50
            result = ""
            newResult = ""
            ' p is 1-based, so list(p - 1) is the word. Each pass rebuilds its line starting from
            ' posList.
            For p = posList + 1 To list.Count
                If list(p - 1) = "[RETURN]" Then
                    ' A [RETURN] ends the line at once, and newPos = p consumes the marker. If the
                    ' marker comes first on a line, a single space is written so that an empty
                    ' line still advances the cursor.
                    If String.IsNullOrEmpty(result) Then newResult = " "
                    newPos = p
                    Exit For
                End If
                If (result.Length > 0) Then result &= " "
                result &= list(p - 1)
                ' Example: CurrentX 50 and maxWidth 200 give x = 250. If "alpha" measures 30 and
                ' "alpha beta" 62, newX is 80 and then 112; both are below 250, so both words stay
                ' on the line.
                newX = CInt(Me.CurrentX + TextWidth(result))
                ' A width equal to the last accepted one also ends the line. The first word of a
                ' line is always taken, even when it reaches the edge, so every pass moves on.
                If newResult.Length = 0 OrElse (newX < x And newX <> lastNewX) Then
                    newResult = result
                    newPos = p
                    lastNewX = newX
                Else
                    ' The word that did not fit stays unconsumed because newPos still points
                    ' before it, so the next pass starts with it.
                    Exit For
                End If
            Next
            If newResult.Length > 0 Then
                ' Clearing lastNewX lets the next line compare widths afresh.
                lastNewX = -1
                If includeCR Then DrawStringCRLF(newResult) Else DrawStringLF(newResult)
            End If

            ' Moves past every word written in this pass.
            posList = newPos
            passCount += 1
        End While

        If passCount >= 50 Then
            If includeCR Then DrawStringCRLF("#LOOP-OVERFLOW#") Else DrawStringLF("#LOOP-OVERFLOW#")
        End If

    End Sub

    Public Sub DrawStringLF(ByVal text As String)
        DrawString(text)
        NewLine()
    End Sub

    Public Function GetAsMailAttachment(ByVal fileName As String) As Attachment
        ' Saves the whole document into a new MemoryStream and rewinds it so the attachment reads
        ' from the start. The stream is not disposed here, so it lives with the Attachment that
        ' holds it.
        Dim stream As New MemoryStream()
        m_pdfDoc.Save(stream)
        stream.Position = 0
        Return New Attachment(stream, fileName)
    End Function

    Public Function GetBytes() As Byte()
        Dim stream As New MemoryStream()
        m_pdfDoc.Save(stream)
        stream.Position = 0
        ' ToArray copies the full contents regardless of Position. Each call saves the document
        ' again.
        Return stream.ToArray
    End Function

    Public Function GetCmFromDots(ByVal dots As Single) As Single
        ' At 72 dpi, 72 dots make 1 inch, or 2.54 cm; for example, 144 dots give 5.08 cm.
        Return (dots / m_dpi) * 2.54
    End Function

    Public Function GetDotsFromCm(ByVal centimeters As Single) As Single
        Return (centimeters / 2.54) * m_dpi
    End Function

    Public Function GetDotsFromInch(ByVal inch As Single) As Single
        Return inch * m_dpi
    End Function

    Public Function GetDotsFromMm(ByVal millimeters As Single) As Single
        ' Dividing by 10 turns the centimeter result into millimeters. For example, 25.4 mm gives
        ' (25.4 / 2.54) * 72 / 10 = 72 dots.
        Return (millimeters / 2.54) * m_dpi / 10
    End Function

    Public Function GetDotsFromTwip(ByVal twip As Single) As Single
        ' A twip is 1/1440 inch, which is 1/20 of a dot only at 72 dpi. This method uses the fixed
        ' 20 and does not read m_dpi, so 1440 twips give 72 dots.
        Return twip / 20
    End Function

    Public Function GetInchFromDots(ByVal dots As Single) As Single
        Return dots / m_dpi
    End Function

    Public Function GetMmFromDots(ByVal dots As Single) As Single
        ' For example, 72 dots give 25.4 mm.
        Return (dots / m_dpi) * 2.54 * 10
    End Function

    Public Function GetTwipFromDots(ByVal dots As Single) As Single
        Return dots * 20
    End Function

    Public Sub NewLine()
        ' Line height comes from measuring a fixed sample string in CurrentFont. It therefore
        ' follows the font but not the text drawn, so set the font before moving down.
        CurrentY = CurrentY + TextHeight("HALLO")
    End Sub

    Public Sub NewPage()
        ' CurrentX and CurrentY keep their values, so callers must reset the cursor for the new
        ' page.
        m_pdfDoc.NewPage()
        m_page += 1
    End Sub

    Public Sub NewPage(ignoreFirstCall As Boolean)
        ' Example: three calls of NewPage(True) add two pages, because only the first is skipped.
        If m_firstNewPageCall And ignoreFirstCall Then
            m_firstNewPageCall = False
        Else
            NewPage()
        End If

    End Sub

    Public Sub Save(ByVal fileName As String)
        ' Nothing compares equal to "" in Visual Basic, so a null name also returns without
        ' saving.
        If fileName = "" Then Return
        m_pdfDoc.Save(fileName)
    End Sub

    Public Sub SetHighImageQuality()
        m_pdfDoc.ImageQuality = ImageQualityEnum.High
    End Sub

End Class

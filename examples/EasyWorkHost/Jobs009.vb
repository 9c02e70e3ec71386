' Jobs of part 009 PrineviaEasyPDF (a library: called as 004's EasyVb6PdfPrinter does, through EasyPdfDocument).
Imports System.Drawing.Drawing2D
Imports System.IO
Imports Prinevia.EasyPDF

Partial Public Class HostJobs

    ''' <summary>J009-1 [file]: text, lines, boxes and an image over two pages, saved as a PDF file.</summary>
    Public Shared Sub J009_1(args As String())
        Dim file = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J009-1.pdf"))
        Dim doc As New EasyPdfDocument
        ' All four margins are 2 cm, converted to the document's dots by GetDotsFromCm.
        doc.MarginLeft = doc.GetDotsFromCm(2) : doc.MarginRight = doc.GetDotsFromCm(2)
        doc.MarginTop = doc.GetDotsFromCm(2) : doc.MarginBottom = doc.GetDotsFromCm(2)
        ' The cursor starts at the top-left border, after the margins are set.
        doc.CurrentX = doc.BorderLeft : doc.CurrentY = doc.BorderTop
        doc.CurrentFont = New Font("Arial", 18, FontStyle.Bold)
        ' The bookmark is placed on page 0 at the current Y, before the title moves the cursor
        ' down.
        doc.AddBookmark("Pagina 1", 0, doc.CurrentY)
        doc.DrawStringCRLF("Werkorder 2024-0815")
        doc.CurrentFont = New Font("Arial", 10)
        ' The text wraps at the margin width, which CInt converts to a whole number of dots.
        doc.DrawStringWrapped("Klant: J. de Vries, Dorpsstraat 1, Utrecht. Kenteken 12-ABC-3. Uitgevoerde werkzaamheden: grote beurt, remblokken voor vervangen, APK-keuring.", CInt(doc.MarginWidth), True)
        doc.NewLine()
        doc.DrawWidth = 2
        ' A horizontal rule at the current Y, after which the cursor moves 20 dots down to leave a
        ' gap.
        doc.DrawLine(doc.BorderLeft, doc.CurrentY, doc.BorderRight, doc.CurrentY)
        doc.CurrentY += 20
        doc.CurrentBrush = New SolidBrush(Color.LightSteelBlue)
        doc.DrawRect(doc.BorderLeft, doc.CurrentY, 200, 80, True)
        doc.CurrentBrush = Brushes.DarkRed
        doc.DrawStyle = DashStyle.Dash
        doc.DrawRect(doc.BorderLeft + 220, doc.CurrentY, 200, 80, False)
        ' The image starts 100 dots below the boxes' top edge, that is 20 below the 80-dot-high
        ' boxes. Its 160 x 120 size matches the bitmap.
        doc.DrawImage(Picture(), doc.BorderLeft, doc.CurrentY + 100, 160, 120)
        doc.NewPage()
        doc.CurrentX = doc.BorderLeft : doc.CurrentY = doc.BorderTop
        ' Brush, dash style and pen width are reset explicitly, because the changes made on page 1
        ' would otherwise carry over.
        doc.CurrentBrush = Brushes.Black : doc.DrawStyle = DashStyle.Solid : doc.DrawWidth = 1
        doc.CurrentFont = New Font("Arial Narrow", 14, FontStyle.Bold)
        doc.AddBookmark("Pagina 2", 0, doc.CurrentY)
        doc.DrawStringCRLF("Pagina 2: onderdelen")
        doc.CurrentFont = New Font("Arial", 10)
        For i = 1 To 5
            ' Each row's box is the text height plus 4. The 2 dots added before and after the text
            ' below place the line inside that box.
            doc.DrawRect(doc.BorderLeft, doc.CurrentY, doc.MarginWidth, doc.TextHeight("X") + 4, False)
            doc.CurrentX += 4 : doc.CurrentY += 2
            doc.DrawStringLF($"Onderdeel {i}: artikel ART-{i:0000}, {i} stuks")
            doc.CurrentX = doc.BorderLeft : doc.CurrentY += 2
        Next
        ' The RTF block goes in a rectangle 20 dots below the last row, the full margin width wide
        ' and 60 dots high.
        doc.DrawStringRtfRECT("{\rtf1\ansi {\b Opmerking:}\par Onderdelen besteld bij de leverancier.}", New RectangleF(doc.BorderLeft, doc.CurrentY + 20, doc.MarginWidth, 60))
        doc.Save(file)
        ' The page count and byte size are printed after saving, along with the name of the mail
        ' attachment.
        Console.WriteLine("{0}: {1} pages, {2} bytes; as mail attachment: {3}", file, doc.Pages.Count, doc.GetBytes().Length, doc.GetAsMailAttachment("werkorder.pdf").Name)
    End Sub

    ''' <summary>A small drawn picture (a sign with a circle) for J009-1.</summary>
    Private Shared Function Picture() As Bitmap
        Dim bmp As New Bitmap(160, 120)
        Using g = Graphics.FromImage(bmp)
            g.Clear(Color.LightYellow)
            g.FillEllipse(Brushes.SeaGreen, 40, 20, 80, 80)
            ' With DrawRectangle, a width of w covers w+1 pixels, so 159 x 119 keeps the border
            ' inside the 160 x 120 bitmap.
            g.DrawRectangle(Pens.Black, 0, 0, 159, 119)
        End Using
        Return bmp
    End Function

    ''' <summary>J009-2 [rows] [file]: a landscape A4 stock report from a DataTable (50 rows by default), over several pages.</summary>
    Public Shared Sub J009_2(args As String())
        ' The file name is the second argument and the row count the first.
        Dim file = Arg(args, 1, Path.Combine(Path.GetTempPath(), "J009-2.pdf"))
        Dim report As New VoorraadReport With {.Rows = CInt(Arg(args, 0, "50")), .ReportTitle = "Voorraadlijst", .FiliaalNaam = "Filiaal Utrecht", .PdfDoc = New EasyPdfDocument}
        report.PdfDoc.MarginLeft = 28 : report.PdfDoc.MarginRight = 28 : report.PdfDoc.MarginTop = 28 : report.PdfDoc.MarginBottom = 28
        report.AddGridReportToDocument()
        report.PdfDoc.Save(file)
        Console.WriteLine("{0}: {1} rows on {2} pages ({3} x {4} pt)", file, report.GridData.Rows.Count, report.PdfDoc.Pages.Count, report.PdfDoc.PageWidth, report.PdfDoc.PageHeight)
    End Sub

    ''' <summary>A stock list: article, description with the supplier under it, stock and price.</summary>
    Public Class VoorraadReport
        Inherits EasyReport

        Public Property Rows As Integer

        Protected Overrides Sub InitColumns()
            Columns.Add(EasyReportColumn.Create("Artikel", "Artikelnummer", PdfDoc.GetDotsFromCm(4)))
            Columns.Add(EasyReportColumn.Create("Omschrijving", "Omschrijving", PdfDoc.GetDotsFromCm(12)))
            Columns.Add(EasyReportColumn.Create("Leverancier", "Leverancier", PdfDoc.GetDotsFromCm(12), Nothing, True))
            ' Stock is formatted as a whole number and price with 2 decimals, both right-aligned.
            Columns.Add(EasyReportColumn.Create("Voorraad", "Voorraad", PdfDoc.GetDotsFromCm(3), "{0:N0}", False, HorizontalAlignment.Right))
            Columns.Add(EasyReportColumn.Create("Prijs", "Prijs", PdfDoc.GetDotsFromCm(3), "{0:N2}", False, HorizontalAlignment.Right))
        End Sub

        Protected Overrides Sub GetData()
            Dim t As New DataTable
            t.Columns.Add("Artikelnummer") : t.Columns.Add("Omschrijving") : t.Columns.Add("Leverancier")
            t.Columns.Add("Voorraad", GetType(Integer)) : t.Columns.Add("Prijs", GetType(Decimal))
            Dim names = {"Remblokset voor", "Oliefilter", "Luchtfilter", "Bougie", "Ruitenwisser 55 cm", "Accu 60 Ah"}
            For i = 1 To Rows
                ' The description cycles by i Mod 6, so i=1 gives "Oliefilter" and i=6 gives
                ' "Remblokset voor". The supplier alternates by parity. Stock is (i*7) Mod 40, so
                ' i=6 gives 2. Price is 4.95 + 1.5i, so i=1 gives 6.45.
                t.Rows.Add($"ART-{i:0000}", names(i Mod names.Length), If(i Mod 2 = 0, "Onderdelen BV", "Autoparts NL"), (i * 7) Mod 40, 4.95D + i * 1.5D)
            Next
            GridData = t
            RegelsPerPage = 18
            ' 18 rows per page. PageCount is the ceiling of Rows/18, with a minimum of 1: 50 rows
            ' give 3 pages, and 0 rows give 1.
            PageCount = Math.Max(1, CInt(Math.Ceiling(Rows / RegelsPerPage)))
        End Sub
    End Class

End Class

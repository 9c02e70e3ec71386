' Tests of part 009 PrineviaEasyPDF: the PDFs are read back with pdftotext (poppler-utils).
Imports Prinevia.EasyPDF
Imports Xunit

''' <summary>
''' Each test draws with EasyPdfDocument or with an EasyReport subclass and checks the saved bytes
''' through the extracted text. Page counts come from the form feeds that pdftotext writes between
''' pages.
''' </summary>
Public Class P009_EasyPDF

    ''' <summary>The text of each page of a PDF.</summary>
    Private Shared Function PageTexts(pdf As Byte()) As String()
        ' pdftotext reads from a file, and the "-" argument sends its text to standard output.
        Dim file = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(file, pdf)
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{file}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        ' The output is read fully before WaitForExit, so a full pipe cannot block the child
        ' process.
        p.WaitForExit()
        IO.File.Delete(file)
        ' pdftotext ends every page with a form feed, char 12. Trimming the last one makes two
        ' pages "a\fb\f" split into {"a", "b"}.
        Return text.TrimEnd(ChrW(12)).Split(ChrW(12))
    End Function

    Private Shared Function NewDoc() As EasyPdfDocument
        ' The margins are 36 points, half an inch in PDF units, and drawing starts at the top-left
        ' border.
        Dim doc As New EasyPdfDocument With {.MarginLeft = 36, .MarginRight = 36, .MarginTop = 36, .MarginBottom = 36}
        doc.CurrentX = doc.BorderLeft : doc.CurrentY = doc.BorderTop
        Return doc
    End Function

    <Fact>
    Public Sub J009_1_DrawingOverTwoPagesIsSaved()
        Dim doc = NewDoc()
        doc.DrawStringCRLF("Werkorder 815")
        doc.DrawLine(doc.BorderLeft, doc.CurrentY, doc.BorderRight, doc.CurrentY)
        doc.DrawRect(doc.BorderLeft, doc.CurrentY + 10, 100, 50, False)
        doc.DrawImage(New Bitmap(40, 30), doc.BorderLeft, doc.CurrentY + 70, 40, 30)
        doc.NewPage()
        ' CurrentY is set back to the top for the second page.
        doc.CurrentY = doc.BorderTop
        doc.DrawString("Onderdelen")
        Dim file = IO.Path.GetTempFileName()
        doc.Save(file)
        Dim pages = PageTexts(IO.File.ReadAllBytes(file))
        Assert.Equal(2, pages.Length)
        Assert.Contains("Werkorder 815", pages(0))
        Assert.Contains("Onderdelen", pages(1))
        ' GetBytes gives the same two pages without a file.
        Assert.Equal(2, PageTexts(doc.GetBytes()).Length)
        Assert.Equal("wo.pdf", doc.GetAsMailAttachment("wo.pdf").Name)
        Assert.Equal(2, doc.Page)
    End Sub

    ''' <summary>Rows Artikel 1..n on RegelsPerPage rows a page.</summary>
    Private Class TestReport
        Inherits EasyReport
        Public Rows As Integer
        Protected Overrides Sub InitColumns()
            Columns.Add(EasyReportColumn.Create("Artikel", "Artikel", 200))
            Columns.Add(EasyReportColumn.Create("Prijs", "Prijs", 100, "{0:0.00}", False, HorizontalAlignment.Right))
        End Sub
        Protected Overrides Sub GetData()
            GridData = New DataTable
            GridData.Columns.Add("Artikel") : GridData.Columns.Add("Prijs", GetType(Decimal))
            For i = 1 To Rows
                GridData.Rows.Add("Artikel " & i, i * 1.25D)
            Next
            ' J009_2 finds rows 1 to 10 on the first page, so 25 rows give Ceiling(2.5) = 3 pages.
            ' Max keeps one page for 0 rows, which EmptyReportShowsEmptyTextOnOnePage needs.
            PageCount = Math.Max(1, CInt(Math.Ceiling(Rows / RegelsPerPage)))
        End Sub
    End Class

    <Fact>
    Public Sub J009_2_GridReportFillsLandscapeA4Pages()
        Dim report As New TestReport With {.Rows = 25, .ReportTitle = "Voorraad", .PdfDoc = NewDoc()}
        report.AddGridReportToDocument()
        Dim pages = PageTexts(report.PdfDoc.GetBytes())
        Assert.Equal(3, pages.Length)
        ' 842 by 595 points is A4 in landscape.
        Assert.Equal(842, report.PdfDoc.PageWidth, 0)
        Assert.Equal(595, report.PdfDoc.PageHeight, 0)
        ' The trailing space ends the name, so "Artikel 10" cannot match a longer number.
        Assert.Contains("Artikel 10 ", pages(0))
        Assert.DoesNotContain("Artikel 11 ", pages(0))
        Assert.Contains("Pagina 3 / 3", pages(2))
        ' The last row is 25 × 1.25 = 31.25. Commas are replaced so that the check holds whatever
        ' decimal separator is used.
        Assert.Contains("31.25", pages(2).Replace(",", "."))
    End Sub

    <Fact>
    Public Sub EmptyReportShowsEmptyTextOnOnePage()
        Dim report As New TestReport With {.Rows = 0, .ReportTitle = "Leeg", .PdfDoc = NewDoc()}
        report.AddGridReportToDocument()
        Dim pages = PageTexts(report.PdfDoc.GetBytes())
        Assert.Single(pages)
        Assert.Contains("Niets gevonden.", pages(0))
    End Sub

    <Fact>
    Public Sub NewPageTrueSkipsOnlyTheFirstCall()
        Dim doc = NewDoc()
        ' On a new document the first NewPage(True) adds no page, and the second one does.
        doc.NewPage(True)
        Assert.Equal(1, doc.Pages.Count)
        doc.NewPage(True)
        Assert.Equal(2, doc.Pages.Count)
    End Sub

    <Fact>
    Public Sub TextIsCutOrWrappedToTheWidth()
        Dim doc = NewDoc()
        ' The text is limited to the width of "Abcdef", so the check below expects the "g" to be
        ' cut off.
        doc.DrawString("Abcdefghijklmnopqrstuvwxyz", doc.TextWidth("Abcdef"))
        doc.CurrentY += 40
        Dim startY = doc.CurrentY
        ' The width fits two words, so the six words take three lines and CurrentY moves down
        ' three line heights.
        doc.DrawStringWrapped("woord woord woord woord woord woord", CInt(doc.TextWidth("woord woord") + 2), True)
        Dim text = PageTexts(doc.GetBytes())(0)
        Assert.Contains("Abcdef", text)
        Assert.DoesNotContain("Abcdefg", text)
        Assert.Equal(startY + 3 * doc.TextHeight("HALLO"), doc.CurrentY, 2)
        Assert.Equal(3, text.Split(ChrW(10)).Count(Function(l) l.Trim() = "woord woord"))
    End Sub

    <Fact>
    Public Sub WrappedLineMayStartWithAWordThatFillsTheWidth()
        Dim doc = NewDoc()
        ' The middle word is wider than the line, and each piece must still appear exactly once.
        doc.DrawStringWrapped("ab iiiiiiWWWWWW cd", CInt(doc.TextWidth("WWW")), True)
        Dim lines = PageTexts(doc.GetBytes())(0).Split(ChrW(10)).Select(Function(l) l.Trim()).ToArray()
        Assert.DoesNotContain("#LOOP-OVERFLOW#", lines)
        Assert.Equal(1, lines.Count(Function(l) l.StartsWith("ab")))
        Assert.Equal(1, lines.Count(Function(l) l.Contains("WWWWWW")))
        Assert.Contains("cd", lines)
    End Sub

End Class

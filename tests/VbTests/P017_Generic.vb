' Tests of part 017 PrineviaGeneric.
Imports System.IO
Imports System.Web
Imports Prinevia.Generic
Imports Xunit

Public Class P017_Generic

    <Fact>
    Public Sub J017_1_FormatAndDrawPlate()
        ' Format upper-cases the run and splits it into dash-separated groups: here two digits,
        ' three letters and one digit.
        Assert.Equal("12-ABC-3", Kenteken.Format("12abc3"))
        ' BareFormat works the other way, dropping dashes and spaces and upper-casing, so its
        ' output is what Format takes in.
        Assert.Equal("12ABC3", Kenteken.BareFormat("12-a b-c3"))
        ' The second argument sets the image width in pixels; the bitmap is disposable, hence the
        ' Using.
        Using img = Kenteken.KentekenImage("12ABC3", 400)
            Assert.Equal(400, img.Width)
        End Using
        ' An empty plate on the two-line kinds has no dash to split on.
        For Each soort In {Kenteken.Soort.Euro_Motor, Kenteken.Soort.Euro_Rechthoekig}
            ' Only a positive width is checked, so an empty text on these kinds still has to
            ' produce an image.
            Using img = Kenteken.KentekenImageEx(soort, "", 0, 1)
                Assert.True(img.Width > 0)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Format_RegroupsSixCharacterRuns()
        ' The dashes fall where the character runs change: AB1234 gives the letters, then two
        ' digit pairs, and an all-digit run splits into three pairs.
        Assert.Equal("AB-12-34", Kenteken.Format("AB1234"))
        Assert.Equal("12-34-56", Kenteken.Format("123456"))
        Assert.Equal("1-ABC-23", Kenteken.Format("1ABC23"))
        ' Only dashes leaves nothing to group, so the result is empty rather than a string of
        ' dashes.
        Assert.Equal("", Kenteken.Format("--"))
    End Sub

    <Fact>
    Public Sub J017_2_ConvertSerialiseEncryptCompress()
        ' The FixDBNull helpers return the given default for DBNull and, as the decimal case
        ' shows, for a value that does not convert.
        Assert.Equal(7, MainLib.FixDBNullInt(DBNull.Value, 7))
        Assert.Equal(1.5D, MainLib.FixDBNullDecimal("x", 1.5D))
        Dim list As New List(Of PropertyList) From {New PropertyList("Kenteken", "12-ABC-3"), New PropertyList("Merk", "VW")}
        ' Each PropertyList becomes an element with Name and Value children, so an XPath on the
        ' name finds the value.
        Assert.Equal("12-ABC-3", MainLib.SerializeXMLtoDocument(list).SelectSingleNode("//PropertyList[Name='Kenteken']/Value").InnerText)
        ' Index 1 is the second item, so the JSON round trip keeps list order.
        Assert.Equal("VW", MainLib.DeserializeJSON(Of List(Of PropertyList))(MainLib.SerializeJSON(list))(1).Value)
        Dim table = PropertyList.PropertyListToDataTable(list)
        ' Each PropertyList becomes one row holding its name, then its value.
        Assert.Equal({"Merk", "VW"}, table.Rows(1).ItemArray)
        Dim enc = MainLib.UrlEncrypt("klant=42;order=1001 é")
        ' The encrypted text must not show the plain text, yet decrypting restores it exactly,
        ' including the accented character.
        Assert.DoesNotContain("klant", enc)
        Assert.Equal("klant=42;order=1001 é", MainLib.UrlDecrypt(enc))
        ' A thousand repeats of one letter gives highly compressible input for the string round
        ' trip.
        Dim text = New String("A"c, 1000)
        Assert.Equal(text, ZipLib.DecompressString(ZipLib.CompressString(text)))
        Dim ds As New DataSet("Banden")
        ds.Tables.Add("Merk").Columns.Add("Naam")
        ds.Tables(0).Rows.Add("Citroën Ë-Jumpy")
        ' The data set round trip keeps the non-ASCII characters of a column value.
        Assert.Equal("Citroën Ë-Jumpy", ZipLib.DecompressDataset(ZipLib.CompressDataset(ds)).Tables(0).Rows(0)("Naam"))
        ' Compressing the same data set twice yields equal bytes, so the output is deterministic.
        Assert.Equal(ZipLib.CompressDataset(ds), ZipLib.CompressDataset(ds))
        ' An XmlDocument member cannot be serialised: no bytes rather than a broken part.
        Assert.Null(MainLib.SerializeByteArray(New List(Of Object) From {"12-ABC-3", New Xml.XmlDocument()}))
        ' The array form behaves as the list form.
        Assert.Null(MainLib.SerializeByteArray(New Object() {"12-ABC-3", New Xml.XmlDocument()}))
        Dim cv = MainLib.GetCommandAndParamFromString("open:Order 12")
        ' The part before the colon is upper-cased into Command, and the rest, space included,
        ' becomes Parameter.
        Assert.Equal({"OPEN", "Order 12"}, {cv.Command, cv.Parameter})
    End Sub

    <Fact>
    Public Sub J017_3_ApiAnswerAsJson()
        Dim output As New StringWriter
        ' The context is built by hand around a StringWriter, so the response body can be read
        ' back without a web server.
        Dim context As New HttpContext(New HttpRequest("api.ashx", "http://127.0.0.1/api.ashx", ""), New HttpResponse(output))
        Dim api As New WebApi.ApiContext(context)
        api.NotFound("Onbekend")
        Assert.Equal(404, context.Response.StatusCode)
        ' The JSON body carries the status in Result, the text in Message and a null Tag.
        Assert.Equal("{""Result"":404,""Message"":""Onbekend"",""Tag"":null}", output.ToString())
    End Sub

End Class

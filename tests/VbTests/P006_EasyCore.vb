' Tests of part 006 PrineviaEasyCore.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.EasyInterface
Imports Prinevia.EasyCore.EasyLib
Imports Xunit

Public Class P006_EasyCore_Webshop
    Implements IClassFixture(Of ServicesFixture)

    Private ReadOnly m_url As String

    Public Sub New(services As ServicesFixture)
        ' Every test in this class calls the web-shop service at the URL provided by the shared
        ' fixture.
        m_url = services.Url & "/WebShopInterface.asmx"
    End Sub

    Private Function Info(artikelnr As String, Optional groep As Integer = 0) As EcArtikelInfo
        ' Each call passes the same context, credentials and counts; only the article number and
        ' the group vary between tests.
        Return EiEasyTradeArtikelInfo.GetInfoExt(New EcContext, m_url, 1, "s", "u", "p", artikelnr, groep, 1, 1, "")
    End Function

    <Fact>
    Public Sub J006_1_ArticleInfoWithPricesStockAndAlternatives()
        Dim ai = Info("OF-1234")
        Assert.Equal("OF-1234", ai.Artikelnummer)
        Assert.Equal("Schroeffilter M20x1.5", ai.AanvullendeOmschrijving)
        ' The third argument compares the price to two decimal places, so rounding in the service
        ' does not fail the test.
        Assert.Equal(9.3, ai.NettoPrijs, 2)
        Assert.Equal(6.5D, ai.VoorraadTotaal)
        Assert.Equal(2.5, ai.VoorraadPerFiliaal(2))
        ' The alternatives are expected as exactly these two numbers, in this order.
        Assert.Equal({"OF-1235", "OF-9000"}, ai.AlternatieveArtikelen.Select(Function(a) a.Artikelnummer))
    End Sub

    <Fact>
    Public Sub UnknownArticleGivesEmptyInfoAndShortNumberOrGroupSelect()
        Dim unknown = Info("ZZ-999")
        ' An unknown number still returns an info object. Its number is null and its alternatives
        ' list is empty rather than null.
        Assert.Null(unknown.Artikelnummer)
        Assert.Empty(unknown.AlternatieveArtikelen)
        ' The number without its dash is expected to resolve to the dashed article "RS-400".
        Assert.Equal("RS-400", Info("RS400").Artikelnummer)
        ' The same existing article is not found when group 12 is given, so a non-zero group
        ' narrows the lookup.
        Assert.Null(Info("RS-400", 12).Artikelnummer)
    End Sub

    <Fact>
    Public Sub ZipRoundTripKeepsTextAndBadDataGivesNothing()
        Dim ds As New DataSet
        ds.Tables.Add("T").Columns.Add("Naam")
        ds.Tables(0).Rows.Add("Café")
        ' The table goes through compression and back again; the accented text checks that
        ' non-ASCII characters survive the round trip.
        Dim back = elZip.DecompressDataset(elZip.CompressDataset(ds))
        Assert.Equal("Café", back.Tables("T").Rows(0)(0))
        ' Bytes that are not compressed data are expected to give Nothing rather than an
        ' exception.
        Assert.Null(elZip.DecompressDataset(New Byte() {1, 2, 3}))
    End Sub

    <Fact>
    Public Sub DocumentTypeFromExtension()
        ' The extension is matched regardless of case and with or without its leading dot; an
        ' unknown extension maps to Geen.
        Assert.Equal(EcDocumentTypes.DocumentTypes.Acrobat, EcDocumentTypes.fileExtentionToDocType(".PDF"))
        Assert.Equal(EcDocumentTypes.DocumentTypes.docx, EcDocumentTypes.fileExtentionToDocType("docx"))
        Assert.Equal(EcDocumentTypes.DocumentTypes.Geen, EcDocumentTypes.fileExtentionToDocType(".xyz"))
        ' A csv document gets the workbook editor, while Geen has no editor and maps to Unknwon.
        Assert.Equal(EcDocumentTypes.EditorTypes.Workbook, EcDocumentTypes.getEditorType(EcDocumentTypes.DocumentTypes.csv))
        Assert.Equal(EcDocumentTypes.EditorTypes.Unknwon, EcDocumentTypes.getEditorType(EcDocumentTypes.DocumentTypes.Geen))
    End Sub

End Class

Public Class P006_EasyCore_Sql
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly m_cs As String

    Public Sub New(sql As SqlServerFixture)
        m_cs = sql.ConnectionString
    End Sub

    Private Function Run(sql As String, ParamArray values As Object()) As Object
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(sql, False, m_cs)
        For i = 0 To values.Length - 1
            cmd.Parameters.Add(New SqlClient.SqlParameter("@p" & i, values(i)))
        Next
        Dim dt = cmd.GetDataTable
        Return If(dt.Rows.Count > 0, dt.Rows(0)(0), Nothing)
    End Function

    ''' <summary>A customer with a car, and an SMS template over them with the given placeholders ("[X] column format").</summary>
    Private Function AddTemplate(naam As Object, kenteken As String, text As String, ParamArray fields As String()) As (id As Integer, klantnr As Integer)
        Dim klantnr = CInt(Run("INSERT INTO Relaties (rel_Naam) VALUES (@p0); SELECT CAST(SCOPE_IDENTITY() AS int)", naam))
        Run("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_Eigenaar) VALUES (@p0, @p1, @p2)", Guid.NewGuid, kenteken, klantnr)
        ' The data query uses @klantnr and @kenteken, which are filled from the two arguments
        ' later passed to RenderTemplate.
        Dim data = CInt(Run("INSERT INTO BerichtenTemplatesData (btd_SQL) VALUES (@p0); SELECT CAST(SCOPE_IDENTITY() AS int)",
            "SELECT rel_Naam, ken_Kenteken FROM Relaties INNER JOIN Kenteken ON ken_Eigenaar = rel_InternRelatienr WHERE rel_InternRelatienr = @klantnr AND ken_Kenteken = @kenteken"))
        ' Each field spec is split on spaces into placeholder, data column and display format. For
        ' example, "[K] ken_Kenteken 1" gives "[K]", "ken_Kenteken" and 1, so a placeholder must
        ' not contain a space.
        For Each f In fields.Select(Function(x) x.Split(" "c))
            Run("INSERT INTO BerichtenTemplatesDataFields (btf_TemplateData, btf_TemplateField, btf_DataField, btf_Omschrijving, btf_VerkorteNaam, btf_SpecialDisplayFormat) VALUES (@p0, @p1, @p2, '', '', @p3)", data, f(0), f(1), CInt(f(2)))
        Next
        ' bt_Soort is stored as 1, which the tests expect to read back as the Email kind.
        Return (CInt(Run("INSERT INTO BerichtenTemplates (bt_Soort, bt_Naam, bt_Omschrijving, bt_Template, bt_TemplateData) VALUES (1, 'T', '', @p0, @p1); SELECT CAST(SCOPE_IDENTITY() AS int)", text, data)), klantnr)
    End Function

    <Fact>
    Public Sub J006_4_RendersTemplateForCustomerAndPlate()
        Dim t = AddTemplate("Jansen", "12ABC3", "[N]: [K] klaar", "[N] rel_Naam 0", "[K] ken_Kenteken 1")
        Dim template As New EcBerichtenTemplate(m_cs, t.id)
        Assert.Equal(EcBerichtenTemplate.BerichtenTemplateSoort.Email, template.Soort)
        ' Display format 1 is expected to turn the stored plate 12ABC3 into 12-ABC-3.
        Assert.Equal("Jansen: 12-ABC-3 klaar", template.RenderTemplate(t.klantnr, "12ABC3"))
        ' A plate the customer does not own matches no data row. Both placeholders then become
        ' empty, leaving only the literal ": " and " klaar".
        Assert.Equal(":  klaar", template.RenderTemplate(t.klantnr, "99XX99"))
    End Sub

    <Fact>
    Public Sub TemplateNullFieldBarePlateAndUnknownId()
        Dim t = AddTemplate(DBNull.Value, "34-XY-56", "[N][K][K]", "[N] rel_Naam 0", "[K] ken_Kenteken 2")
        ' The null name renders as nothing, and format 2 renders the dashed plate without dashes.
        ' The repeated [K] is replaced at both places, giving 34XY56 twice.
        Assert.Equal("34XY5634XY56", New EcBerichtenTemplate(m_cs, t.id).RenderTemplate(t.klantnr, "34-XY-56"))
        Dim unknown As New EcBerichtenTemplate(m_cs, -5)
        ' An id that does not exist leaves ID at 0 and TemplateDataFields at Nothing.
        Assert.Equal(0, unknown.ID)
        Assert.Null(unknown.TemplateDataFields)
        ' Both list entries have ID 0, yet looking up 0 gives Nothing, so 0 is not matched as an
        ' id even with duplicates present.
        Assert.Null(EcBerichtenTemplateManager.GetByID(New List(Of EcBerichtenTemplate) From {unknown, unknown}, 0))
    End Sub

    <Fact>
    Public Sub J006_5_ConstantsWithAliasAndProcessCache()
        ' @p4 is written to both cs_ConstanteType and cs_DataType, so one TypeCode value fills
        ' both columns.
        Dim add = Sub(tabel As String, veld As String, als As String, oms As String, type As TypeCode, len As Integer, fmt As String, align As Integer) Run(
            "INSERT INTO CConstanten (cs_TabelNaam, cs_VeldNaam, cs_AlsVeldNaam, cs_Omschrijving, cs_ConstanteType, cs_DataType, cs_MaxLength, cs_FormatString, cs_Alignment) VALUES (@p0, @p1, @p2, @p3, @p4, @p4, @p5, @p6, @p7)",
            tabel, veld, als, oms, CInt(type), len, fmt, CShort(align))
        add("T006Bedrag", "Bedrag", "", "Bedrag", TypeCode.Decimal, 11, "N2", 2)
        add("T006Art", "Nr", "", "Artikel", TypeCode.String, 20, "", 0)
        ' Prijs aliases T006Bedrag.Bedrag. Its row is expected to take Decimal, length 11 and
        ' format N2 from that alias, while keeping its own description and its own alignment 0
        ' (Left).
        add("T006Art", "Prijs", "T006Bedrag,Bedrag", "Prijs", TypeCode.String, 0, "", 0)
        ' This alias names a field that does not exist, so Oud keeps its own Int32 type and
        ' alignment 1 (Right).
        add("T006Art", "Oud", "T006Bedrag,Bestaatniet", "Oud", TypeCode.Int32, 5, "", 1)
        add("T006Kop", "Nr", "", "Kopnummer", TypeCode.Int32, 6, "", 0)
        ' Eigen aliases a field of its own table. Voet and Kop alias each other's tables, and each
        ' is expected to resolve to the target's description and type.
        add("T006Kop", "Eigen", "T006Kop,Nr", "", TypeCode.String, 0, "", 0)
        add("T006Kop", "Voet", "T006Voet,Nr", "", TypeCode.String, 0, "", 0)
        add("T006Voet", "Nr", "", "Voetnummer", TypeCode.Int64, 8, "", 0)
        add("T006Voet", "Kop", "T006Kop,Nr", "", TypeCode.String, 0, "", 0)
        ' The table name is given in lower case and still matches T006Art. The rows come back
        ' ordered by field name: Nr, Oud, Prijs.
        Dim reader As New Constanten.AtlConstantenReader(New Prinevia.QuickORM.ExtDbContext(m_cs), "t006art")
        Assert.Equal({"Nr", "Oud", "Prijs"}, reader.Rows.Select(Function(r) r.Veldnaam))
        Dim prijs = reader.GetRow("PRIJS")
        Assert.Equal({"Prijs", "Decimal", "11", "N2", "Left"}, {prijs.Omschrijving, prijs.DataType.ToString, prijs.MaxLength.ToString, prijs.FormatString, prijs.Alignment.ToString})
        Assert.Equal(TypeCode.Int32, reader.GetDataType("Oud"))
        Assert.Equal(HorizontalAlignment.Right, reader.GetRow("oud").Alignment)
        ' A field with no constant row gives TypeCode.Empty instead of throwing an error.
        Assert.Equal(TypeCode.Empty, reader.GetDataType("Geen"))
        Dim kop As New Constanten.AtlConstantenReader(New Prinevia.QuickORM.ExtDbContext(m_cs), "T006Kop")
        Assert.Equal({"Kopnummer Int32", "Voetnummer Int64"}, {"Eigen", "Voet"}.Select(Function(v) $"{kop.GetRow(v).Omschrijving} {kop.GetRow(v).DataType}"))
        Dim voet As New Constanten.AtlConstantenReader(New Prinevia.QuickORM.ExtDbContext(m_cs), "T006Voet")
        Assert.Equal("Kopnummer Int32", $"{voet.GetRow("Kop").Omschrijving} {voet.GetRow("Kop").DataType}")
        ' A table inserted after readers have already loaded is not seen by a new reader. The
        ' constants are therefore read once and cached for the process.
        add("T006Later", "X", "", "X", TypeCode.String, 1, "", 0)
        Assert.Empty(New Constanten.AtlConstantenReader(New Prinevia.QuickORM.ExtDbContext(m_cs), "T006Later").Rows)
    End Sub

    <Fact>
    Public Sub J006_6_LegacyConnectionWritesInTransactionAndReads()
        Dim conn As New Database.ALDETOR_DBConnection
        Assert.True(conn.OpenConnection(m_cs))
        ' The one-argument BuildDataTable calls below rely on this shared connection.
        Database.gConnection = conn
        ' The first pass rolls back and the second commits, so only "Kept" is expected to remain
        ' in A_DD.
        For Each commit In {False, True}
            conn.BeginTransaction()
            Dim ds As New Database.ALDETOR_DataSet(conn)
            ds.OpenTable("SELECT DatabaseName, TableName, FieldName FROM A_DD")
            ' A_DD is expected to start empty, so the new row is the only one written.
            Assert.True(ds.EOF)
            Dim row = ds.NewRow
            row.ItemArray = {"EasyWork", "T006", If(commit, "Kept", "Dropped")}
            ds.Tables(0).Rows.Add(row)
            ds.Update()
            If commit Then conn.Commit() Else conn.RollBack()
            ' Transaction is cleared by hand after each commit or rollback, before the next pass
            ' begins a new one.
            conn.Transaction = Nothing
        Next
        Dim dt = Database.BuildDataTable("SELECT FieldName FROM A_DD")
        Assert.Equal({"Kept"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        ' With no rows, the shared-connection form returns Nothing. Passing the connection with
        ' True returns an empty table instead.
        Assert.Null(Database.BuildDataTable("SELECT FieldName FROM A_DD WHERE FieldName = 'Geen'"))
        Assert.Empty(Database.BuildDataTable("SELECT FieldName FROM A_DD WHERE FieldName = 'Geen'", conn, True).Rows)
        conn.CloseConnection()
    End Sub

    <Fact>
    Public Sub LegacyConnectionDisposeClosesAndDropsTheOpenTransaction()
        Dim conn As New Database.ALDETOR_DBConnection
        Using conn
            Assert.True(conn.OpenConnection(m_cs))
            conn.BeginTransaction()
            conn.Execute("INSERT INTO EcFieldType (Naam) VALUES ('T006Weg')")
        End Using
        ' Disposing the connection closes it and discards the uncommitted insert, so the row is
        ' absent when read over a separate connection.
        Assert.Equal(ConnectionState.Closed, conn.SqlConnection.State)
        Assert.Null(Run("SELECT Naam FROM EcFieldType WHERE Naam = 'T006Weg'"))
    End Sub

    <Fact>
    Public Sub LegacyDataSetWalksFromTheFirstRowAfterOpenCloseTableOrReader()
        For Each veld In {"Eerste", "Tweede", "Derde"}
            Run("INSERT INTO EcFieldType (Naam, Omschrijving) VALUES (@p0, 'T006Ds')", veld)
        Next
        Dim sql = "SELECT Naam FROM EcFieldType WHERE Omschrijving = 'T006Ds' ORDER BY Naam"
        Dim conn As New Database.ALDETOR_DBConnection
        Assert.True(conn.OpenConnection(m_cs))
        Dim ds As New Database.ALDETOR_DataSet(conn)
        ' walk reads from the current position until EOF and never rewinds. Each call therefore
        ' checks that the data set was left on its first row.
        Dim walk = Function()
                       Dim velden As New List(Of String)
                       Do Until ds.EOF()
                           velden.Add(CStr(ds.Row()(0))) : ds.MoveNext()
                       Loop
                       Return velden
                   End Function
        ds.OpenTable(sql)
        ' ORDER BY Naam sorts the values alphabetically: Derde, Eerste, Tweede.
        Assert.Equal({"Derde", "Eerste", "Tweede"}, walk())
        ' Opening and then closing a second table "B" must leave the main table positioned on its
        ' first row.
        ds.OpenTable(sql, "B")
        ds.CloseTable("B")
        Assert.Equal({"Derde", "Eerste", "Tweede"}, walk())
        Using reader = New SqlClient.SqlCommand(sql, conn.SqlConnection).ExecuteReader()
            Dim fresh As New Database.ALDETOR_DataSet(conn)
            ' The reader's rows are copied into the data set. The walk still works after the
            ' reader is closed, and it also starts at the first row.
            fresh.AddDataSqlDataReader(reader, "R")
            ds = fresh
        End Using
        Assert.Equal({"Derde", "Eerste", "Tweede"}, walk())
        conn.CloseConnection()
    End Sub

End Class

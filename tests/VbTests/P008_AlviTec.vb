' Tests of part 008 PrineviaAlviTec: BaseClass against the SQL Server and AlviTec cloud stand-ins; each test keeps to its own order number.
Imports Prinevia.AlviTec
Imports Prinevia.AlviTec.wrAlviTec
Imports Prinevia.QuickORM
Imports Xunit

''' <summary>
''' Each test writes work orders into the SQL Server database and pushes them through a fresh
''' BaseClass to the cloud service at m_url. It then reads both sides back: the cloud through
''' m_cloud, and the database through DetailRows. The order numbers 8101 to 8110 keep the tests
''' apart, because the constructor clears only the article tables.
''' </summary>
Public Class P008_AlviTec
    Implements IClassFixture(Of SqlServerFixture), IClassFixture(Of ServicesFixture)

    Private ReadOnly m_cs, m_url As String
    Private ReadOnly m_cloud As Cloud
    ''' <summary>
    ''' This user is sent with every direct call that the tests make on m_cloud.
    ''' </summary>
    Private ReadOnly m_mechanic As New User With {.userName = "monteur"}

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these two article rows are restored before
    ''' every test. Insert's first line refers to article 1001, and UpdateCloud_TheDatabaseDecides
    ''' adds a line for article 1002.
    ''' </summary>
    Public Sub New(sql As SqlServerFixture, services As ServicesFixture)
        m_cs = sql.ConnectionString
        m_url = services.Url & "/v1/cloud.asmx"
        m_cloud = New Cloud With {.Url = m_url}
        Exec("DELETE FROM artike; DELETE FROM artgroep")
        Exec("INSERT INTO artgroep (artg_Artikelgroep, artg_Merk) VALUES (12, 'Bosch'); INSERT INTO artike (art_InternArtikelnr, art_artikelnr, art_artikelgroep) VALUES (1001, 'OF-1234', 12), (1002, 'WB-600', 12)")
    End Sub

    Private Sub Exec(sql As String, ParamArray args As Object())
        Call New ExtDbContext(m_cs).ExecuteNonQuery(sql, args)
    End Sub

    ''' <summary>
    ''' Intern article number 9999 matches the second line of Insert, which J008_2 finds in the
    ''' cloud as a labour with time units rather than as a part. Each call builds a new object, so
    ''' no open order carries over from one step to the next.
    ''' </summary>
    Private Function Base() As BaseClass
        Return New BaseClass With {.ConnectionString = m_cs, .Username = "werkplaats", .Password = "geheim", .URL = m_url, .InternArtikelnummerArbeid = 9999}
    End Function

    ''' <summary>An order with an article line, a labour line and a text line.</summary>
    Private Sub Insert(ordernr As Integer, Optional kenteken As String = "12-ABC-3")
        ' The licence plate goes into woh_Kenteken. UpdateCloud_WithoutLicencePlateSendsNothing
        ' passes "" here.
        Exec("INSERT INTO WerkOrderHeader (woh_Filiaalnr, woh_Ordernr, woh_Kenteken, woh_KMStand, woh_Verrichting1) VALUES (1, @p0, @p1, 1000, 'Beurt')", ordernr, kenteken)
        ' The tuple fields are line number, line kind, intern article number, article number,
        ' description, quantity and price.
        For Each r In {(1, "A", 1001, "OF-1234", "Oliefilter", 1D, 14.95D), (2, "A", 9999, "", "ARBEID beurt", 1.5D, 50D), (3, "T", 0, "", "Klant wacht", 0D, 0D)}
            AddRow(ordernr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item6, r.Item7, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' wod_BedragTotaal is computed here, for example 1 × 14.95 = 14.95. A missing ref is stored as
    ''' "", which UpdateCloud_WithoutLicencePlateSendsNothing expects on every row.
    ''' </summary>
    Private Sub AddRow(ordernr As Integer, regel As Integer, soort As String, intern As Integer, artikelnr As String, oms As String, aantal As Decimal, prijs As Decimal, ref As String)
        Exec("INSERT INTO WerkOrderDetail (wod_Filiaalnr, wod_Ordernr, wod_Regelnr, wod_Regelsoort, wod_InternArtikelnr, wod_Artikelnr, wod_Omschrijving, wod_Aantal, wod_PrijsExclBtw, wod_BedragTotaal, wod_AlvitecReferentie) VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
             ordernr, regel, soort, intern, artikelnr, oms, aantal, prijs, aantal * prijs, If(ref, ""))
    End Sub

    ''' <summary>Sends a new order and keeps its cloud id in woh_AlvitecID, as the VB6 program does.</summary>
    Private Function Send(ordernr As Integer) As Integer
        Dim bc = Base()
        bc.OpenWorkorder(ordernr, 1)
        bc.UpdateCloud()
        Dim id = bc.CloseWorkorder()
        ' J008_1 reads this id back through GetAlvitecWorkorderID.
        Exec("UPDATE WerkOrderHeader SET woh_AlvitecID = @p0 WHERE woh_Filiaalnr = 1 AND woh_Ordernr = @p1", id, ordernr)
        Return id
    End Function

    ''' <summary>
    ''' Rows are sorted by wod_Regelnr so that the assertions can compare them in line order.
    ''' </summary>
    Private Function DetailRows(ordernr As Integer) As DataRow()
        Return New ExtDbContext(m_cs).GetDataTable("SELECT * FROM WerkOrderDetail WHERE wod_Filiaalnr = 1 AND wod_Ordernr = @p0 ORDER BY wod_Regelnr", ordernr).Rows.Cast(Of DataRow).ToArray()
    End Function

    ''' <summary>
    ''' References have the form id;suffix, which GetNewLines_HandsOutACloudPartOnce checks. Only
    ''' the text before the first ';' is compared, and a reference without ';' is compared whole.
    ''' </summary>
    Private Shared Function RegelId(ref As Object) As String
        Return ref.ToString().Split(";"c)(0)
    End Function

    <Fact>
    Public Sub J008_1_CloudLinesAreTakenOverAndCloudChangesReachTheDatabase()
        Insert(8101)
        Dim id = Send(8101)
        ' As J008_2 shows, ListParts(0) is Oliefilter and ListParts(1) is the text line "Klant
        ' wacht".
        Dim wo = m_cloud.GetWorkOrder(id, m_mechanic)
        m_cloud.CreateWorkOrderLabour(id, New WorkOrderLabour With {.description = "Arbeid ruitenwissers", .timeUnits = 30, .price = 25, .internalReference = ""}, m_mechanic)
        wo.ListParts(0).Amount = 2
        m_cloud.UpdateWorkOrderPart(wo.ListParts(0), id, wo.ListParts(0).UID, m_mechanic)
        m_cloud.DeleteWorkOrderPart(wo.ListParts(1).UID, id, m_mechanic)
        Dim bc = Base()
        Assert.Equal(id, bc.GetAlvitecWorkorderID(8101, 1))
        Assert.True(bc.vb6_OpenWorkorder(8101, 1))
        ' Only the labour added in the cloud is returned. The part whose amount changed and the
        ' part that was deleted are not new lines.
        Dim item = Assert.Single(bc.vb6_GetNewLines())
        Assert.True(item.IsArbeid)
        ' 30 time units come back as quantity 0.5, and price 25 comes back as 25 / 0.5 = 50.
        Assert.Equal({0.5, 50.0}, {item.Aantal, item.Prijs})
        AddRow(8101, 4, "A", 9999, "", item.Omschrijving, CDec(item.Aantal), CDec(item.Prijs), item.Referentie)
        Assert.True(bc.vb6_UpdateWorkorder())
        Dim rows = DetailRows(8101)
        Assert.Equal({"Oliefilter", "ARBEID beurt", "Arbeid ruitenwissers"}, rows.Select(Function(r) r("wod_Omschrijving").ToString()))
        Assert.Equal({1, 2, 3}, rows.Select(Function(r) CInt(r("wod_Regelnr"))))
        ' The cloud amount of 2 is applied: 2 × 14.95 = 29.9.
        Assert.Equal(29.9D, CDec(rows(0)("wod_BedragTotaal")))
    End Sub

    <Fact>
    Public Sub J008_2_SendingCreatesTheCloudOrderAndWritesTheReferences()
        Insert(8102)
        Dim bc = Base()
        ' This test uses the vb6_ methods, whereas Send uses the plain ones.
        Assert.True(bc.vb6_OpenWorkorder(8102, 1))
        Assert.True(bc.vb6_UpdateCloud())
        Dim id = bc.vb6_CloseWorkorder()
        Assert.True(id > 0)
        Dim wo = m_cloud.GetWorkOrder(id, m_mechanic)
        Assert.Equal("12-ABC-3", wo.licencePlate)
        ' The text line is sent as a part, while the labour line goes to ListLabours instead.
        Assert.Equal({"Oliefilter", "Klant wacht"}, wo.ListParts.Select(Function(p) p.Description))
        ' The labour line's quantity of 1.5 arrives as 90 time units.
        Assert.Equal(90, Assert.Single(wo.ListLabours).timeUnits)
        Dim rows = DetailRows(8102)
        ' Each database line gets the reference of its cloud counterpart, in line order: part 0,
        ' labour 0, part 1.
        Assert.Equal({wo.ListParts(0).internalReference, wo.ListLabours(0).internalReference, wo.ListParts(1).internalReference}.Select(AddressOf RegelId), rows.Select(Function(r) RegelId(r("wod_AlvitecReferentie"))))
        ' An article line whose article is not in artike is sent as well.
        Insert(8110)
        ' Article 4711 has no row in artike.
        AddRow(8110, 4, "A", 4711, "VRIJ-1", "Ruitenvloeistof", 1D, 5D, Nothing)
        bc = Base()
        Assert.True(bc.vb6_OpenWorkorder(8110, 1))
        Assert.True(bc.vb6_UpdateCloud())
        Assert.Contains("Ruitenvloeistof", m_cloud.GetWorkOrder(bc.vb6_CloseWorkorder(), m_mechanic).ListParts.Select(Function(p) p.Description))
    End Sub

    <Fact>
    Public Sub J008_3_ReadOnlyWhileOpenThenEditableArchivedAndDeleted()
        Insert(8103)
        Dim id = Send(8103)
        Dim bc = Base()
        bc.vb6_OpenWorkorder(8103, 1)
        ' Opening the order gives status 1 in the cloud, SetEditable gives 0, and SetArchived
        ' gives 2.
        Assert.Equal(1, m_cloud.GetWorkOrder(id, m_mechanic).statusCodeID)
        Assert.True(bc.vb6_SetEditable())
        Assert.Equal(0, m_cloud.GetWorkOrder(id, m_mechanic).statusCodeID)
        Assert.True(bc.SetArchived(id))
        Assert.Equal(2, m_cloud.GetWorkOrder(id, m_mechanic).statusCodeID)
        Assert.True(bc.vb6_DeleteWorkorder())
        ' The delete clears WorkorderID. Deleting the same id again then answers False.
        Assert.Equal(0, bc.WorkorderID)
        Assert.False(bc.DeleteWorkorder(id))
    End Sub

    <Fact>
    Public Sub GetNewLines_HandsOutACloudPartOnceWithANewReference()
        Insert(8104)
        Dim id = Send(8104)
        ' The amount is 2.349, and the description is not present in the database.
        m_cloud.CreateWorkOrderPart(id, New WorkOrderPart With {.ArticleNumber = "WB-600", .Brand = "Bosch", .Description = "Ruitenwisserblad", .Amount = 2.349D, .Price = 12.5D, .internalReference = ""}, m_mechanic)
        Dim bc = Base()
        bc.OpenWorkorder(8104, 1)
        Dim item = Assert.Single(bc.GetNewLines())
        Assert.Equal({"WB-600", "Bosch", "False"}, {item.Artikelnummer, item.Merk, item.IsArbeid.ToString()})
        ' 2.349 comes back as 2.34, cut off rather than rounded to 2.35.
        Assert.Equal({2.34, 12.5}, {item.Aantal, item.Prijs})
        Assert.Matches("^[0-9a-f]{32};[0-9A-F]+$", item.Referentie)
        ' A second call returns nothing, so each cloud part is handed out only once.
        Assert.Empty(bc.GetNewLines())
    End Sub

    <Fact>
    Public Sub UpdateCloud_TheDatabaseDecidesWhichLinesTheCloudKeeps()
        Insert(8105)
        Dim id = Send(8105)
        Exec("UPDATE WerkOrderDetail SET wod_Aantal = 3 WHERE wod_Ordernr = 8105 AND wod_Regelnr = 1; DELETE FROM WerkOrderDetail WHERE wod_Ordernr = 8105 AND wod_Regelnr = 3")
        AddRow(8105, 4, "A", 1002, "WB-600", "Ruitenwisserblad", 2, 12.5D, Nothing)
        Dim bc = Base()
        bc.OpenWorkorder(8105, 1)
        Assert.True(bc.UpdateCloud())
        ' The existing cloud order is updated, and no new order is created.
        Assert.Equal(id, bc.CloseWorkorder())
        Dim wo = m_cloud.GetWorkOrder(id, m_mechanic)
        ' The cloud follows the database: Klant wacht is dropped and the new line is added.
        Assert.Equal({"Oliefilter 3", "Ruitenwisserblad 2"}, wo.ListParts.Select(Function(p) $"{p.Description} {p.Amount:0}"))
        Dim rows = DetailRows(8105)
        Assert.Equal({1, 2, 3}, rows.Select(Function(r) CInt(r("wod_Regelnr"))))
        Assert.Equal(RegelId(wo.ListParts(1).internalReference), RegelId(rows(2)("wod_AlvitecReferentie")))
    End Sub

    <Fact>
    Public Sub Close_ReopensAnOrderLoadedReadOnlyButKeepsAnArchivedOne()
        Insert(8106)
        Dim id = Send(8106)
        Dim bc = Base()
        Assert.True(bc.SetReadOnly(id))
        bc.OpenWorkorder(8106, 1)
        bc.CloseWorkorder()
        ' Closing sets an order that was loaded read-only back to status 0.
        Assert.Equal(0, m_cloud.GetWorkOrder(id, m_mechanic).statusCodeID)
        bc.OpenWorkorder(8106, 1)
        bc.vb6_SetArchived()
        bc.CloseWorkorder()
        ' An archived order keeps status 2 after it is closed.
        Assert.Equal(2, m_cloud.GetWorkOrder(id, m_mechanic).statusCodeID)
    End Sub

    <Fact>
    Public Sub Open_AnOrderGoneFromTheCloudOpensAsANewOne()
        Insert(8107)
        Dim id = Send(8107)
        Dim bc = Base()
        Assert.True(bc.DeleteWorkorder(id))
        ' Opening still succeeds, but with WorkorderID 0, so the order is treated as new.
        Assert.True(bc.OpenWorkorder(8107, 1))
        Assert.Equal(0, bc.WorkorderID)
        ' Order 8999 has no header row: the id is -1 and opening fails.
        Assert.Equal(-1, bc.GetAlvitecWorkorderID(8999, 1))
        Assert.False(bc.OpenWorkorder(8999, 1))
    End Sub

    <Fact>
    Public Sub UpdateCloud_WithoutLicencePlateSendsNothing()
        Insert(8108, "")
        Dim bc = Base()
        bc.OpenWorkorder(8108, 1)
        Assert.False(bc.UpdateCloud())
        ' Nothing was sent, so every reference stays empty.
        Assert.All(DetailRows(8108), Sub(r) Assert.Equal("", r("wod_AlvitecReferentie")))
    End Sub

    <Fact>
    Public Sub NewLayout_LinesComeFromOrderDetailWithArtSoort7AsLabour()
        Dim kenteken = Guid.NewGuid(), filterLine = Guid.NewGuid(), labourLine = Guid.NewGuid()
        ' Group 812 is removed first so that it is not inserted twice when the tests run again.
        Exec("DELETE FROM ArtikelgroepStam WHERE artg_Artikelgroep = 812; INSERT INTO ArtikelgroepStam (artg_Artikelgroep, artg_Merk) VALUES (812, 'Mann')")
        ' SCOPE_IDENTITY returns the identity value of the new ArtikelStam row, and the test uses
        ' it as od_InternArtikelnr.
        Dim filter = CInt(New ExtDbContext(m_cs).GetFirstDataRow("INSERT INTO ArtikelStam (art_GUID, art_Artikelnr, art_Artikelgroep) VALUES (@p0, 'W712', 812); SELECT CAST(SCOPE_IDENTITY() AS int)", Guid.NewGuid())(0))
        Dim uur = CInt(New ExtDbContext(m_cs).GetFirstDataRow("INSERT INTO ArtikelStam (art_GUID, art_Artikelnr, art_Artikelgroep, art_Soort) VALUES (@p0, 'UUR', 812, 7); SELECT CAST(SCOPE_IDENTITY() AS int)", Guid.NewGuid())(0))
        Exec("INSERT INTO Kenteken (ken_GUID, ken_Kenteken) VALUES (@p0, '34-XYZ-5')", kenteken)
        Exec("INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_KentekenGuid, oh_Naam, oh_Kilometerstand) VALUES (1, 8109, @p0, 'P. Jansen', 0)", kenteken)
        Exec("INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternRegelnr, od_InternArtikelnr, od_UniqueID, od_Regelsoort, od_Omschrijving, od_Aantal, od_Brutoprijs, od_RegelTotaal) VALUES (1, 8109, 1, 1, @p0, @p1, 'A', 'Oliefilter', 1, 9.95, 9.95), (1, 8109, 2, 2, @p2, @p3, 'A', 'Werkplaats', 0.5, 60, 30)", filter, filterLine, uur, labourLine)
        Dim bc = Base()
        ' With VB6_Mode off, lines are read from OrderHeader, OrderDetail and ArtikelStam instead
        ' of WerkOrderHeader and WerkOrderDetail.
        bc.VB6_Mode = False
        bc.OpenWorkorder(8109, 1)
        Assert.True(bc.UpdateCloud())
        Dim wo = m_cloud.GetWorkOrder(bc.CloseWorkorder(), m_mechanic)
        Assert.Equal("34-XYZ-5", wo.licencePlate)
        Dim part = Assert.Single(wo.ListParts)
        ' The brand comes from artg_Merk of group 812. The reference id is od_UniqueID written as
        ' 32 hex digits without dashes.
        Assert.Equal({"W712", "Mann", filterLine.ToString("N")}, {part.ArticleNumber, part.Brand, RegelId(part.internalReference)})
        Dim labour = Assert.Single(wo.ListLabours)
        ' The art_Soort 7 line, with quantity 0.5 and price 60, arrives as 30 time units at a
        ' price of 30.00, which is its line total.
        Assert.Equal({"30", "30.00", labourLine.ToString("N")}, {labour.timeUnits.ToString(), labour.price.Value.ToString("0.00", Globalization.CultureInfo.InvariantCulture), RegelId(labour.internalReference)})
        ' Read back: the line removed in the cloud goes from OrderDetail, and the rest is renumbered.
        m_cloud.DeleteWorkOrderPart(part.UID, wo.UID, m_mechanic)
        ' The test stores the cloud id itself, as Send does for the other layout.
        Exec("UPDATE OrderHeader SET oh_AlvitecID = @p0 WHERE oh_Filiaalnr = 1 AND oh_Ordernr = 8109", wo.UID)
        bc.OpenWorkorder(8109, 1)
        Assert.True(bc.UpdateWorkorder())
        Assert.Equal({"1 Werkplaats"}, New ExtDbContext(m_cs).GetDataTable("SELECT od_Regelnr, od_Omschrijving FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = 8109").Rows.Cast(Of DataRow).Select(Function(r) $"{r(0)} {r(1)}"))
    End Sub

End Class

' Jobs of part 008 PrineviaAlviTec: BaseClass is made with CreateObject and called late-bound, as the VB6 program does (VB6_Mode, tables of database/008_AlviTec.sql).
' A mechanic's changes in the cloud go through the same cloud service (CreateWorkOrderPart/Labour, UpdateWorkOrderPart, DeleteWorkOrderPart).
Imports Prinevia.AlviTec.wrAlviTec
Imports Prinevia.QuickORM

Partial Public Class HostJobs

    ''' <summary>
    ''' This article number marks labour lines. InsertWerkorder uses it for the labour line,
    ''' TakeOverLines uses it for IsArbeid lines, and AlviTecBase passes it as
    ''' InternArtikelnummerArbeid, so all three stay consistent.
    ''' </summary>
    Private Const LabourArticle As Integer = 9999

    ''' <summary>BaseClass as the VB6 program sets it up.</summary>
    Public Shared Function AlviTecBase(cs As String, cloudUrl As String) As Object
        ' The object is created from its ProgID through COM, and every member call on it is bound
        ' at run time. The ProgID must be registered, and late binding requires Option Strict Off.
        Dim bc = CreateObject("Prinevia.AlviTec.BaseClass")
        bc.ConnectionString = cs
        bc.Username = "werkplaats"
        bc.Password = "geheim"
        bc.URL = cloudUrl
        bc.VB6_Mode = True
        bc.InternArtikelnummerArbeid = LabourArticle
        Return bc
    End Function

    ''' <summary>The cloud as a mechanic's app reaches it.</summary>
    Public Shared Function AlviTecCloud(cloudUrl As String) As Cloud
        Return New Cloud With {.Url = cloudUrl}
    End Function

    ''' <summary>
    ''' These mechanic credentials go with every direct call to the cloud service in this file.
    ''' </summary>
    Public Shared ReadOnly Mechanic As New User With {.userName = "monteur", .passWord = "geheim"}

    ''' <summary>A workshop order (filiaal 1) with an article line, a labour line and a text line.</summary>
    Public Shared Sub InsertWerkorder(cs As String, ordernr As Integer)
        Using db As New ExtDbContext(cs)
            ' Detail rows are deleted before their header, and the articles and group are
            ' recreated, so every job can be rerun with the same order number.
            db.ExecuteNonQuery("DELETE FROM WerkOrderDetail WHERE wod_Filiaalnr = 1 AND wod_Ordernr = @p0", ordernr)
            db.ExecuteNonQuery("DELETE FROM WerkOrderHeader WHERE woh_Filiaalnr = 1 AND woh_Ordernr = @p0", ordernr)
            db.ExecuteNonQuery("DELETE FROM artike WHERE art_InternArtikelnr IN (1001, 1002); DELETE FROM artgroep WHERE artg_Artikelgroep = 12")
            db.ExecuteNonQuery("INSERT INTO artgroep (artg_Artikelgroep, artg_Merk) VALUES (12, 'Bosch')")
            ' Article 1002 with number WB-600 is what TakeOverLines finds for the wiper line added
            ' in the cloud, and what J008_2 inserts by hand.
            db.ExecuteNonQuery("INSERT INTO artike (art_InternArtikelnr, art_artikelnr, art_artikelgroep) VALUES (1001, 'OF-1234', 12), (1002, 'WB-600', 12)")
            db.ExecuteNonQuery("INSERT INTO WerkOrderHeader (woh_Filiaalnr, woh_Ordernr, woh_Kenteken, woh_Automerk, woh_Autotype, woh_KMStand, woh_Chassisnummer, woh_Klantnaam, woh_Straat, woh_PC_Woonpl, woh_Telnr, woh_ReferentieKlant, woh_Verrichting1, woh_Verrichting2) " &
                               "VALUES (1, @p0, '12-ABC-3', 'Volkswagen', 'Golf', 120000, 'WVWZZZ1JZXW000001', 'J. de Vries', 'Dorpsstraat 1', '1234 AB Ergens', '0612345678', 'PO-77', 'Grote beurt', 'Remmen controleren')", ordernr)
            ' Each tuple is (line, kind, internal article, article number, description, quantity,
            ' price), and the total is quantity times price. For the labour line, 1.5 x 50 = 75.
            ' The "T" text line has zeros.
            For Each r In {(1, "A", 1001, "OF-1234", "Oliefilter", 1D, 14.95D), (2, "A", LabourArticle, "", "ARBEID grote beurt", 1.5D, 50D), (3, "T", 0, "", "Klant wacht", 0D, 0D)}
                db.ExecuteNonQuery("INSERT INTO WerkOrderDetail (wod_Filiaalnr, wod_Ordernr, wod_Regelnr, wod_Regelsoort, wod_InternArtikelnr, wod_Artikelnr, wod_Omschrijving, wod_Aantal, wod_PrijsExclBtw, wod_BedragTotaal) VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                                   ordernr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item6, r.Item7, r.Item6 * r.Item7)
            Next
        End Using
    End Sub

    ''' <summary>Sends an order the cloud doesn't know yet, and keeps the cloud id the close hands back in woh_AlvitecID.</summary>
    Public Shared Function SendWerkorder(bc As Object, cs As String, ordernr As Integer) As Integer
        ' Open, update the cloud, then close: the close hands back the cloud id, and 0 means the
        ' order was not sent.
        bc.vb6_OpenWorkorder(ordernr, 1)
        Dim sent As Boolean = bc.vb6_UpdateCloud()
        Dim id As Integer = bc.vb6_CloseWorkorder()
        ' In a single-line If, statements joined by colons all belong to Then, so the message and
        ' Return 0 happen only when id is 0.
        If id = 0 Then Console.WriteLine("order {0} not sent: vb6_UpdateCloud {1}, vb6_CloseWorkorder 0", ordernr, sent) : Return 0
        Call New ExtDbContext(cs).ExecuteNonQuery("UPDATE WerkOrderHeader SET woh_AlvitecID = @p0 WHERE woh_Filiaalnr = 1 AND woh_Ordernr = @p1", id, ordernr)
        Return id
    End Function

    ''' <summary>Takes over the lines GetNewLines hands out, as the VB6 program does: a new WerkOrderDetail row each, with the line's reference.</summary>
    Public Shared Sub TakeOverLines(items As Object, cs As String, ordernr As Integer)
        Using db As New ExtDbContext(cs)
            ' items and each item are Objects, so the item properties are resolved at run time.
            For Each it In items
                Dim regel As Integer = db.GetFirstDataRow("SELECT COALESCE(MAX(wod_Regelnr), 0) + 1 FROM WerkOrderDetail WHERE wod_Filiaalnr = 1 AND wod_Ordernr = @p0", ordernr)(0)
                ' Labour lines get LabourArticle. Other lines look up the internal number by
                ' article number, with 0 when nothing matches. For example, WB-600 gives 1002.
                Dim intern = If(it.IsArbeid, LabourArticle, db.GetFirstDataRow("SELECT COALESCE(MAX(art_InternArtikelnr), 0) FROM artike WHERE art_artikelnr = @p0", it.Artikelnummer)(0))
                ' Every taken-over line is stored as kind 'A'. The total is rounded to 2 decimals,
                ' for example 2 x 12.50 = 25.00. The cloud reference goes into
                ' wod_AlvitecReferentie.
                db.ExecuteNonQuery("INSERT INTO WerkOrderDetail (wod_Filiaalnr, wod_Ordernr, wod_Regelnr, wod_Regelsoort, wod_InternArtikelnr, wod_Artikelnr, wod_Omschrijving, wod_Aantal, wod_PrijsExclBtw, wod_BedragTotaal, wod_AlvitecReferentie) VALUES (1, @p0, @p1, 'A', @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                                   ordernr, regel, intern, it.Artikelnummer, it.Omschrijving, it.Aantal, it.Prijs, Math.Round(it.Aantal * it.Prijs, 2), it.Referentie)
            Next
        End Using
    End Sub

    Private Shared Sub PrintWerkorder(title As String, cs As String, ordernr As Integer)
        Using db As New ExtDbContext(cs)
            Console.WriteLine("{0}: WerkOrderHeader {1}, woh_AlvitecID {2}", title, ordernr, db.GetFirstDataRow("SELECT woh_AlvitecID FROM WerkOrderHeader WHERE woh_Filiaalnr = 1 AND woh_Ordernr = @p0", ordernr)(0))
            For Each r As DataRow In db.GetDataTable("SELECT wod_Regelnr, wod_Regelsoort, wod_Omschrijving, wod_Aantal, wod_PrijsExclBtw, wod_BedragTotaal, wod_AlvitecReferentie FROM WerkOrderDetail WHERE wod_Filiaalnr = 1 AND wod_Ordernr = @p0 ORDER BY wod_Regelnr", ordernr).Rows
                ' OrElse keeps the "" comparison from running on a DBNull value. Both NULL and an
                ' empty reference print as "-".
                Console.WriteLine("  {0} {1} {2,-22} {3,5:0.00} x {4,6:0.00} = {5,6:0.00}  ref {6}", r(0), r(1), r(2), r(3), r(4), r(5), If(IsDBNull(r(6)) OrElse r(6) = "", "-", r(6)))
            Next
        End Using
    End Sub

    Private Shared Sub PrintCloud(title As String, cloud As Cloud, id As Integer)
        Dim wo = cloud.GetWorkOrder(id, Mechanic)
        ' The status name is found by matching the order's statusCodeID against the status list.
        ' First throws when no code matches.
        Dim status = cloud.GetStatusCodes(Mechanic).First(Function(s) s.UID = wo.statusCodeID).name
        ' Carriage returns are dropped and line feeds become " / ", so a multi-line description
        ' prints on one line.
        Console.WriteLine("{0}: cloud order {1} ({2}, {3}), status {4}", title, wo.UID, wo.licencePlate, wo.description.Replace(vbCr, "").Replace(vbLf, " / "), status)
        ' If(..., {}) treats a missing list as empty, so an order without parts or labour still
        ' prints.
        For Each p In If(wo.ListParts, {})
            Console.WriteLine("  part {0} {1,-22} {2,5:0.00} x {3,6:0.00}  ref {4}", p.UID, p.Description, p.Amount, p.Price, If(p.internalReference = "", "-", p.internalReference))
        Next
        For Each l In If(wo.ListLabours, {})
            Console.WriteLine("  labour {0} {1,-20} {2} min {3,6:0.00}  ref {4}", l.UID, l.description, l.timeUnits, l.price, If(l.internalReference = "", "-", l.internalReference))
        Next
    End Sub

    ''' <summary>J008-1 [ordernr]: an order sent earlier gets lines added, changed and removed by a mechanic in the cloud; the workshop finds its
    ''' cloud id, opens it, takes over the new lines, updates the database from the cloud and closes it.</summary>
    Public Shared Sub J008_1(args As String())
        Dim cs = Setting("EasyWork"), url = Setting("ServicesUrl") & "/v1/cloud.asmx", ordernr = CInt(Arg(args, 0, "8001"))
        Dim bc = AlviTecBase(cs, url), cloud = AlviTecCloud(url)
        InsertWerkorder(cs, ordernr)
        ' The order must be in the cloud before the mechanic can change it. An id of 0 ends the
        ' job.
        Dim id = SendWerkorder(bc, cs, ordernr)
        If id = 0 Then Return
        ' The order is fetched once before the changes. Its ListParts supplies the UIDs of the
        ' originally sent lines, which the creates below do not alter.
        Dim wo = cloud.GetWorkOrder(id, Mechanic)
        cloud.CreateWorkOrderPart(id, New WorkOrderPart With {.ArticleNumber = "WB-600", .ArticleGroup = "12", .Brand = "Bosch", .Description = "Ruitenwisserblad", .Amount = 2, .Price = 12.5D, .internalReference = ""}, Mechanic)
        cloud.CreateWorkOrderLabour(id, New WorkOrderLabour With {.description = "Arbeid ruitenwissers", .timeUnits = 30, .price = 25, .internalReference = ""}, Mechanic)
        ' The oil filter line from that first fetch is changed from 1 to 2 and sent back under its
        ' own UID.
        Dim filter = wo.ListParts.First(Function(p) p.Description = "Oliefilter")
        filter.Amount = 2
        cloud.UpdateWorkOrderPart(filter, id, filter.UID, Mechanic)
        ' The sent "Klant wacht" text line is looked up among the parts and deleted by UID. First
        ' throws if it is not there.
        cloud.DeleteWorkOrderPart(wo.ListParts.First(Function(p) p.Description = "Klant wacht").UID, id, Mechanic)
        PrintCloud("after the mechanic", cloud, id)
        PrintWerkorder("database before", cs, ordernr)
        Console.WriteLine("GetAlvitecWorkorderID: {0}", bc.GetAlvitecWorkorderID(ordernr, 1))
        ' The order must be open before the new lines are asked for, the database is updated and
        ' the order is closed.
        Console.WriteLine("vb6_OpenWorkorder: {0}, WorkorderID {1}", bc.vb6_OpenWorkorder(ordernr, 1), bc.WorkorderID)
        Dim items = bc.vb6_GetNewLines()
        For Each it In items
            Console.WriteLine("  new line: {0} {1} {2} x {3:0.00} arbeid={4}", it.Artikelnummer, it.Omschrijving, it.Aantal, it.Prijs, it.IsArbeid)
        Next
        ' The lines are taken over before vb6_UpdateWorkorder runs, so the database already holds
        ' them with their references when that call is made.
        TakeOverLines(items, cs, ordernr)
        Console.WriteLine("vb6_UpdateWorkorder: {0}", bc.vb6_UpdateWorkorder())
        Console.WriteLine("vb6_CloseWorkorder: {0}", bc.vb6_CloseWorkorder())
        PrintWerkorder("database after", cs, ordernr)
        PrintCloud("cloud after", cloud, id)
    End Sub

    ''' <summary>J008-2 [ordernr]: sends a new order to the cloud and closes it (the cloud id goes to woh_AlvitecID); then changes, removes and adds
    ''' lines in the database and sends them again.</summary>
    Public Shared Sub J008_2(args As String())
        Dim cs = Setting("EasyWork"), url = Setting("ServicesUrl") & "/v1/cloud.asmx", ordernr = CInt(Arg(args, 0, "8002"))
        Dim bc = AlviTecBase(cs, url), cloud = AlviTecCloud(url)
        InsertWerkorder(cs, ordernr)
        PrintWerkorder("database before", cs, ordernr)
        ' The order has not been sent yet, so no cloud id is stored for it at this point.
        Console.WriteLine("GetAlvitecWorkorderID: {0}", bc.GetAlvitecWorkorderID(ordernr, 1))
        Console.WriteLine("vb6_OpenWorkorder: {0}, WorkorderID {1}", bc.vb6_OpenWorkorder(ordernr, 1), bc.WorkorderID)
        Console.WriteLine("vb6_UpdateCloud: {0}", bc.vb6_UpdateCloud())
        Dim id As Integer = bc.vb6_CloseWorkorder()
        Console.WriteLine("vb6_CloseWorkorder: cloud id {0}", id)
        If id = 0 Then Return
        ' The id from the close is written to the header so the second send below refers to the
        ' same cloud order.
        Call New ExtDbContext(cs).ExecuteNonQuery("UPDATE WerkOrderHeader SET woh_AlvitecID = @p0 WHERE woh_Filiaalnr = 1 AND woh_Ordernr = @p1", id, ordernr)
        PrintWerkorder("database after", cs, ordernr)
        PrintCloud("cloud", cloud, id)
        Using db As New ExtDbContext(cs)
            db.ExecuteNonQuery("UPDATE WerkOrderDetail SET wod_Aantal = 3, wod_BedragTotaal = 44.85 WHERE wod_Filiaalnr = 1 AND wod_Ordernr = @p0 AND wod_Regelnr = 1", ordernr)
            db.ExecuteNonQuery("DELETE FROM WerkOrderDetail WHERE wod_Filiaalnr = 1 AND wod_Ordernr = @p0 AND wod_Regelnr = 3", ordernr)
            db.ExecuteNonQuery("INSERT INTO WerkOrderDetail (wod_Filiaalnr, wod_Ordernr, wod_Regelnr, wod_Regelsoort, wod_InternArtikelnr, wod_Artikelnr, wod_Omschrijving, wod_Aantal, wod_PrijsExclBtw, wod_BedragTotaal) VALUES (1, @p0, 4, 'A', 1002, 'WB-600', 'Ruitenwisserblad', 2, 12.5, 25)", ordernr)
        End Using
        PrintWerkorder("database changed", cs, ordernr)
        ' The same order is reopened by order number, and the second vb6_UpdateCloud carries the
        ' changed, removed and added lines.
        Console.WriteLine("vb6_OpenWorkorder: {0}, WorkorderID {1}", bc.vb6_OpenWorkorder(ordernr, 1), bc.WorkorderID)
        Console.WriteLine("vb6_UpdateCloud: {0}", bc.vb6_UpdateCloud())
        Console.WriteLine("vb6_CloseWorkorder: {0}", bc.vb6_CloseWorkorder())
        PrintWerkorder("database after", cs, ordernr)
        PrintCloud("cloud after", cloud, id)
    End Sub

    ''' <summary>J008-3 [ordernr]: the status of a sent order: read-only while open, editable, archived on close, each by cloud id, then deleted.</summary>
    Public Shared Sub J008_3(args As String())
        Dim cs = Setting("EasyWork"), url = Setting("ServicesUrl") & "/v1/cloud.asmx", ordernr = CInt(Arg(args, 0, "8003"))
        Dim bc = AlviTecBase(cs, url), cloud = AlviTecCloud(url)
        InsertWerkorder(cs, ordernr)
        Dim id = SendWerkorder(bc, cs, ordernr)
        If id = 0 Then Return
        PrintWerkorder("database", cs, ordernr)
        ' The lambda captures cloud and id and turns a refusal (SoapException) into a printed
        ' line. It runs after each status change to show whether the cloud accepts a new line.
        Dim mechanicAdds =
            Sub()
                Try
                    Console.WriteLine("  mechanic adds a line: UID {0}", cloud.CreateWorkOrderPart(id, New WorkOrderPart With {.Description = "Lampje", .Amount = 1, .Price = 2.5D, .internalReference = ""}, Mechanic))
                Catch ex As Web.Services.Protocols.SoapException
                    Console.WriteLine("  mechanic adds a line: refused, {0}", ex.Message)
                End Try
            End Sub
        Console.WriteLine("vb6_OpenWorkorder: {0}, WorkorderID {1}", bc.vb6_OpenWorkorder(ordernr, 1), bc.WorkorderID)
        PrintCloud("opened", cloud, id)
        mechanicAdds()
        Console.WriteLine("vb6_SetEditable: {0}", bc.vb6_SetEditable())
        PrintCloud("editable", cloud, id)
        mechanicAdds()
        Console.WriteLine("vb6_SetReadOnly: {0}", bc.vb6_SetReadOnly())
        ' The return value of vb6_SetArchived is not used. Only the close that follows is printed.
        bc.vb6_SetArchived()
        Console.WriteLine("vb6_SetArchived, vb6_CloseWorkorder: {0}", bc.vb6_CloseWorkorder())
        PrintCloud("closed", cloud, id)
        mechanicAdds()
        ' After the close, the status calls are repeated by cloud id rather than through an open
        ' order.
        Console.WriteLine("SetEditable({0}): {1}", id, bc.SetEditable(id))
        Console.WriteLine("SetReadOnly({0}): {1}", id, bc.SetReadOnly(id))
        Console.WriteLine("SetArchived({0}): {1}", id, bc.SetArchived(id))
        PrintCloud("by id", cloud, id)
        ' Arguments are evaluated left to right, so the order is opened before vb6_DeleteWorkorder
        ' runs.
        Console.WriteLine("vb6_OpenWorkorder: {0}, vb6_DeleteWorkorder: {1}", bc.vb6_OpenWorkorder(ordernr, 1), bc.vb6_DeleteWorkorder())
        ' The same cloud id is deleted a second time, and the result is printed.
        Console.WriteLine("DeleteWorkorder({0}) again: {1}", id, bc.DeleteWorkorder(id))
        Console.WriteLine("vb6_OpenWorkorder after delete: {0}, WorkorderID {1} (a new cloud order on close)", bc.vb6_OpenWorkorder(ordernr, 1), bc.WorkorderID)
    End Sub

End Class

// Stand-in for the AlviTec cloud SOAP service (/v1/cloud.asmx): workshop orders with part and labour lines, kept in memory.
using System.Xml.Linq;

/// <summary>
/// Serves a SOAP endpoint at /v1/cloud.asmx that creates, reads, updates and deletes workshop
/// orders kept in an in-memory dictionary, each with part and labour lists. Every operation passes
/// through Locked, which refuses a request whose user element gives no userName, runs the work
/// under one lock and wraps any non-null result in a Result element inside the operation's Response
/// element. Header rebuilds an order from the sent fields but keeps the stored line lists, while
/// SetLines and Renumber copy lines, number those with UID 0 from a shared counter and stamp the
/// order id on them. Adding, changing or deleting a single line goes through Editable, which
/// refuses orders whose statusCodeID is not 0.
/// </summary>
public class AlviTecCloud : IService
{
    static readonly XNamespace T = "http://www.nohausystems.com/";
    readonly Dictionary<int, XElement> orders = new();
    readonly object sync = new();
    int nextOrder = 1000, nextLine = 5000;

    public void Map(WebApplication app)
    {
        var ops = new Dictionary<string, Func<XElement, object>>
        {
            ["CreateWorkOrder"] = req => Locked(req, () =>
            {
                var id = ++nextOrder;
                orders[id] = Header(new XElement(T + "WorkOrder"), Child(req, "workOrder"), id);
                SetLines(id, "ListParts", "WorkOrderPart", Child(req, "workOrder").Elements().FirstOrDefault(e => e.Name.LocalName == "ListParts"));
                SetLines(id, "ListLabours", "WorkOrderLabour", Child(req, "workOrder").Elements().FirstOrDefault(e => e.Name.LocalName == "ListLabours"));
                return id;
            }),
            ["GetWorkOrder"] = req => Locked(req, () => Order(req).Elements()),
            ["UpdateWorkOrder"] = req => Locked(req, () => { orders[Id(req)] = Header(Order(req), Child(req, "workOrder"), Id(req)); return null; }),
            ["DeleteWorkOrder"] = req => Locked(req, () => orders.Remove(Id(req))),
            ["UpdateWorkOrderPartCollection"] = req => Locked(req, () => { Order(req); SetLines(Id(req), "ListParts", "WorkOrderPart", Child(req, "workorderParts")); return null; }),
            ["UpdateWorkOrderLabourCollection"] = req => Locked(req, () => { Order(req); SetLines(Id(req), "ListLabours", "WorkOrderLabour", Child(req, "workorderLabour")); return null; }),
            ["CreateWorkOrderPart"] = req => Locked(req, () => AddLine(req, "ListParts", "WorkOrderPart", Child(req, "part"))),
            ["CreateWorkOrderLabour"] = req => Locked(req, () => AddLine(req, "ListLabours", "WorkOrderLabour", Child(req, "labour"))),
            ["UpdateWorkOrderPart"] = req => Locked(req, () => { var line = Line(req, "ListParts", "partid"); line.ReplaceNodes(Renumber(Child(req, "part"), (int)line.Element(T + "UID"), Id(req)).Nodes()); return null; }),
            ["DeleteWorkOrderPart"] = req => Locked(req, () => { Line(req, "ListParts", "workorderpartid").Remove(); return null; }),
            ["DeleteWorkOrderLabour"] = req => Locked(req, () => { Line(req, "ListLabours", "workorderlabourid").Remove(); return null; }),
            ["GetStatusCodes"] = req => Locked(req, () => Statuses.Select(s => new XElement(req.Name.Namespace + "StatusCode", new XElement(T + "UID", s.Id), new XElement(T + "statusCodeTypeID", 1), new XElement(T + "name", s.Name)))),
            ["GetStatusCodeTypes"] = req => Locked(req, () => new XElement(req.Name.Namespace + "StatusCodeType", new XElement(T + "UID", 1), new XElement(T + "type", "WorkOrder"))),
        };
        Soap.Map(app, "/v1/cloud.asmx", "", ops);
    }

    static readonly (int Id, string Name)[] Statuses = { (0, "Editable"), (1, "Read-only"), (2, "Archived") };

    /// <summary>Runs an operation under the lock and wraps its answer in the operation's response element, in the request's namespace.</summary>
    XElement Locked(XElement req, Func<object> op)
    {
        if (string.IsNullOrEmpty(Soap.Arg(Child(req, "user"), "userName"))) throw new InvalidOperationException("No user given.");
        object result;
        lock (sync) result = op();
        var ns = req.Name.Namespace;
        var resp = new XElement(ns + (req.Name.LocalName + "Response"));
        if (result != null) resp.Add(new XElement(ns + (req.Name.LocalName + "Result"), result));
        return resp;
    }

    static XElement Child(XElement e, string name) => e.Elements().FirstOrDefault(c => c.Name.LocalName == name) ?? new XElement(name);
    static int Id(XElement req) => int.Parse(Soap.Arg(req, "workorderid"));

    XElement Order(XElement req) =>
        orders.TryGetValue(Id(req), out var o) ? o : throw new KeyNotFoundException($"404 Not Found: work order {Id(req)}");

    /// <summary>The order's header from a sent order; the lines stay as stored.</summary>
    static XElement Header(XElement stored, XElement sent, int id)
    {
        var o = new XElement(T + "WorkOrder", stored.Elements().Where(e => e.Name.LocalName is "ListLabours" or "ListParts"),
            sent.Elements().Where(e => e.Name.LocalName is not ("ListLabours" or "ListParts")).Select(e => new XElement(e)));
        o.Elements().First(e => e.Name.LocalName == "UID").Value = id.ToString();
        return o;
    }

    /// <summary>Replaces an order's part or labour list; new lines (UID 0) get a number.</summary>
    void SetLines(int id, string list, string item, XElement sent)
    {
        var o = orders[id];
        var lines = new XElement(T + list, (sent?.Elements() ?? []).Select(e => Renumber(e, (int?)e.Elements().FirstOrDefault(c => c.Name.LocalName == "UID") ?? 0, id, item)));
        var old = o.Element(T + list);
        if (old != null) old.ReplaceWith(lines);
        else if (list == "ListParts" && o.Element(T + "ListLabours") != null) o.Element(T + "ListLabours").AddAfterSelf(lines);
        else o.AddFirst(lines);
    }

    XElement Renumber(XElement line, int uid, int orderId, string item = "WorkOrderPart")
    {
        var copy = new XElement(T + item, line.Elements().Select(e => new XElement(e)));
        copy.Elements().First(e => e.Name.LocalName == "UID").Value = (uid > 0 ? uid : ++nextLine).ToString();
        var wo = copy.Elements().FirstOrDefault(e => e.Name.LocalName == "WorkOrderID");
        if (wo != null) wo.Value = orderId.ToString(); else copy.Add(new XElement(T + "WorkOrderID", orderId));
        return copy;
    }

    /// <summary>A mechanic's change: refused unless the order is editable (status 0).</summary>
    XElement Editable(XElement req)
    {
        var o = Order(req);
        var status = (int)o.Element(T + "statusCodeID");
        if (status != 0) throw new InvalidOperationException($"Work order {Id(req)} is {Statuses.First(s => s.Id == status).Name.ToLowerInvariant()}.");
        return o;
    }

    int AddLine(XElement req, string list, string item, XElement sent)
    {
        var o = Editable(req);
        if (o.Element(T + list) == null) SetLines(Id(req), list, item, null);
        var line = Renumber(sent, 0, Id(req), item);
        o.Element(T + list).Add(line);
        return (int)line.Element(T + "UID");
    }

    XElement Line(XElement req, string list, string idName)
    {
        var lineId = int.Parse(Soap.Arg(req, idName));
        return Editable(req).Element(T + list)?.Elements().FirstOrDefault(l => (int)l.Element(T + "UID") == lineId)
            ?? throw new KeyNotFoundException($"404 Not Found: line {lineId} of work order {Id(req)}");
    }
}

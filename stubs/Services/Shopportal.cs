// Stand-in for the Shop Portal SOAP services: MainApi (the member wholesalers) and ThirdPartyApi (portal session, cart, order), with the portal page a browser opens.
using System.Collections.Concurrent;
using System.Globalization;
using System.Net;
using System.Text;
using System.Xml.Linq;

public class Shopportal : IService
{
    static readonly XNamespace Portal = "http://portal.example/", Tp = "http://prinevia.com/", Dto = "http://shopportal.example/";
    record Member(int GrossierID, string Naam, string ApiKey, long FirstOrder);
    record Account(string ApiKey, string User, string Pwd, int KlantNr);
    record Art(string ApiKey, int Intern, string Nr, int Groep, string Oms, decimal Bruto, decimal Netto, int GenArt);
    record Item(Art A, decimal Aantal, string Kenteken, string SyncID);
    record Session(Account Acc, string Kenteken, string BestelTekst, string BestelUrl);

    static readonly Member[] Members = { new(7, "Van Dijk Onderdelen", "sp-vandijk-7", 700001), new(12, "Autoparts Noord", "sp-noord-12", 1200001) };
    static readonly Account[] Accounts = { new("sp-vandijk-7", "garage", "portal1", 1001), new("sp-noord-12", "garage", "portal2", 2001) };
    static readonly Art[] Arts =
    {
        new("sp-vandijk-7", 500101, "OC 593/4", 12, "Oliefilter Mahle", 12.95m, 9.07m, 7), new("sp-vandijk-7", 500102, "GDB1550", 31, "Remblokset voor TRW", 45.90m, 32.13m, 402),
        new("sp-vandijk-7", 500103, "0 986 479 098", 30, "Remschijf voor Bosch", 64.00m, 44.80m, 82),
        new("sp-noord-12", 600201, "HU 7020 z", 12, "Oliefilter element Mann", 14.50m, 10.15m, 7), new("sp-noord-12", 600202, "C 27 009", 13, "Luchtfilter Mann", 22.40m, 15.68m, 8),
    };
    static readonly ConcurrentDictionary<Account, List<Item>> Carts = new();
    static readonly ConcurrentDictionary<string, Session> Sessions = new();
    static readonly ConcurrentDictionary<string, long> Orders = new();
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    static string A(XElement e, string n) => e?.Elements().FirstOrDefault(x => x.Name.LocalName == n)?.Value;
    static decimal D(string s) => decimal.TryParse(s, NumberStyles.Any, Inv, out var d) ? d : 0;
    static Account Login(XElement r) =>
        Accounts.FirstOrDefault(a => a.ApiKey == A(r, "apiKey") && a.User.Equals(A(r, "username"), StringComparison.OrdinalIgnoreCase) && a.Pwd == A(r, "password"))
        ?? throw new InvalidOperationException("Ongeldige API-sleutel, gebruikersnaam of wachtwoord");
    static List<Item> Cart(Account a) => Carts.GetOrAdd(a, _ => new());

    static void Add(List<Item> cart, Art a, decimal aantal, string kenteken)
    {
        lock (cart)
        {
            int i = cart.FindIndex(x => x.A.Intern == a.Intern);
            if (i >= 0) cart[i] = cart[i] with { Aantal = cart[i].Aantal + aantal };
            else cart.Add(new Item(a, aantal, kenteken ?? "", Guid.NewGuid().ToString("N")));
        }
    }

    static XElement ItemXml(Item i) => new(Tp + "ShoppingCartItemBase",
        new XElement(Dto + "Artikelnr", i.A.Nr), new XElement(Dto + "Artikelgroep", i.A.Groep), new XElement(Dto + "InternArtikelnr", i.A.Intern), new XElement(Dto + "Omschrijving", i.A.Oms),
        new XElement(Dto + "Nettoprijs", i.A.Netto), new XElement(Dto + "Brutoprijs", i.A.Bruto), new XElement(Dto + "Punten", 0), new XElement(Dto + "VastePrijs", 0),
        new XElement(Dto + "Aantal", i.Aantal), new XElement(Dto + "Kenteken", i.Kenteken), new XElement(Dto + "SyncID", i.SyncID));

    public void Map(WebApplication app)
    {
        Soap.Map(app, "/shopportal/MainApi.asmx", Portal, new()
        {
            ["GetMembers"] = r => string.IsNullOrEmpty(A(r, "apiKey")) ? throw new InvalidOperationException("API-sleutel ontbreekt")
                : Webshops.Set("Members", Members.Select(m => new object[] { m.GrossierID, m.Naam, m.ApiKey }), ("GrossierID", typeof(int)), ("Naam", typeof(string)), ("ApiKey", typeof(string))),
        });
        Soap.Map(app, "/shopportal/ThirdPartyApi.asmx", Tp, new()
        {
            ["GetShopPortalSession"] = r =>
            {
                var acc = Login(r);
                var q = r.Elements().First(e => e.Name.LocalName == "requestData");
                var ticket = Guid.NewGuid().ToString("N");
                Sessions[ticket] = new Session(acc, A(q, "Kenteken"), A(q, "BestelKnopTekst") ?? "Bestellen", A(q, "BestelKnopNavigateUrl"));
                // A maintenance request ("Maintenance_GenArts=82:2,9:1" with a KType) fills the cart with the member's articles of those generic numbers.
                var genArts = q.Descendants().FirstOrDefault(e => e.Value.StartsWith("Maintenance_GenArts="))?.Value["Maintenance_GenArts=".Length..];
                if (D(A(q, "KType")) != 0 && !string.IsNullOrEmpty(genArts))
                    foreach (var g in genArts.Split(',').Select(x => x.Split(':')))
                        foreach (var a in Arts.Where(a => a.ApiKey == acc.ApiKey && a.GenArt.ToString() == g[0]))
                            Add(Cart(acc), a, g.Length > 1 ? D(g[1]) : 1, A(q, "Kenteken"));
                var host = app.Urls.FirstOrDefault(u => u.StartsWith("http://")) ?? "http://127.0.0.1:15080";
                return new XElement(Tp + "GetShopPortalSessionResponse", new XElement(Tp + "GetShopPortalSessionResult",
                    new XElement(Tp + "SessionTicket", ticket), new XElement(Tp + "StartURL", $"{host}/shopportal/portal?ticket={ticket}"), new XElement(Tp + "KlantNr", acc.KlantNr)));
            },
            ["GetShoppingCart"] = r => { var c = Cart(Login(r)); lock (c) return c.Select(ItemXml).ToArray(); },
            ["DeleteShoppingCart"] = r => { var c = Cart(Login(r)); lock (c) c.Clear(); return true; },
            // A line is found by SyncID, else by internal number, else by article number and group; quantity 0 removes it. Answers the number of lines.
            ["UpdateShoppingCartItem"] = r =>
            {
                var acc = Login(r);
                var i = r.Elements().First(e => e.Name.LocalName == "item");
                var cart = Cart(acc);
                lock (cart)
                {
                    int n = cart.FindIndex(x => !string.IsNullOrEmpty(A(i, "SyncID")) ? x.SyncID == A(i, "SyncID")
                        : D(A(i, "InternArtikelnr")) != 0 ? x.A.Intern == D(A(i, "InternArtikelnr")) : x.A.Nr == A(i, "Artikelnr") && x.A.Groep == D(A(i, "Artikelgroep")));
                    decimal aantal = D(A(i, "Aantal"));
                    if (n >= 0 && aantal <= 0) cart.RemoveAt(n);
                    else if (n >= 0) cart[n] = cart[n] with { Aantal = aantal };
                    else if (aantal > 0)
                    {
                        var a = Arts.FirstOrDefault(a => a.ApiKey == acc.ApiKey && (a.Intern == D(A(i, "InternArtikelnr")) || a.Nr == A(i, "Artikelnr")))
                            ?? throw new InvalidOperationException($"Onbekend artikel {A(i, "Artikelnr")}");
                        cart.Add(new Item(a, aantal, A(i, "Kenteken") ?? "", Guid.NewGuid().ToString("N")));
                    }
                    return cart.Count;
                }
            },
            ["OrderShoppingCart"] = r =>
            {
                var acc = Login(r);
                var q = r.Elements().First(e => e.Name.LocalName == "requestData");
                var cart = Cart(acc);
                Item[] lines;
                lock (cart) { lines = cart.ToArray(); cart.Clear(); }
                if (lines.Length == 0) throw new InvalidOperationException("De winkelwagen is leeg");
                var m = Members.First(x => x.ApiKey == acc.ApiKey);
                long nr = Orders.AddOrUpdate(m.ApiKey, m.FirstOrder, (_, n) => n + 1);
                Console.WriteLine($"shopportal {m.Naam}: order {nr} for {acc.KlantNr}: {string.Join(", ", lines.Select(l => $"{l.Aantal} x {l.A.Nr}"))}; " +
                    $"{A(q, "LeverMode")} {A(q, "Levertijd")} compleet={A(q, "CompleetLeveren")} ref={A(q, "Referentie")} {A(q, "Opmerking")}");
                return new XElement(Tp + "OrderShoppingCartResponse", new XElement(Tp + "OrderShoppingCartResult", new XElement(Dto + "OrdernrLeverancier", nr)));
            },
        });

        // The portal page the browser opens: the member's articles with add links, the cart and the order button the session asked for.
        app.MapGet("/shopportal/portal", (string ticket) => Page(ticket));
        app.MapGet("/shopportal/portal/add", (string ticket, int intern, string aantal) =>
        {
            if (!Sessions.TryGetValue(ticket ?? "", out var s)) return Page(ticket);
            var a = Arts.FirstOrDefault(x => x.ApiKey == s.Acc.ApiKey && x.Intern == intern);
            if (a == null) return Results.Content("Onbekend artikel " + intern, "text/plain", Encoding.UTF8, 404);
            Add(Cart(s.Acc), a, aantal == null ? 1 : D(aantal), s.Kenteken);
            return Page(ticket);
        });
    }

    static IResult Page(string ticket)
    {
        if (!Sessions.TryGetValue(ticket ?? "", out var s)) return Results.Content("<html><body>Sessie verlopen</body></html>", "text/html", Encoding.UTF8, 401);
        var m = Members.First(x => x.ApiKey == s.Acc.ApiKey);
        var sb = new StringBuilder($"<html><head><title>{WebUtility.HtmlEncode(m.Naam)}</title></head><body><h1>{WebUtility.HtmlEncode(m.Naam)} {WebUtility.HtmlEncode(s.Kenteken)}</h1><table>");
        foreach (var a in Arts.Where(a => a.ApiKey == s.Acc.ApiKey))
            sb.Append($"<tr><td>{a.Nr}</td><td>{a.Oms}</td><td>{a.Netto.ToString("0.00", Inv)}</td><td><a href=\"/shopportal/portal/add?ticket={ticket}&amp;intern={a.Intern}&amp;aantal=1\">Toevoegen</a></td></tr>");
        sb.Append("</table><ul>");
        var cart = Cart(s.Acc);
        lock (cart) foreach (var i in cart) sb.Append($"<li>{i.Aantal.ToString("0.##", Inv)} x {i.A.Nr} {i.A.Oms}</li>");
        sb.Append($"</ul><a href=\"{WebUtility.HtmlEncode(s.BestelUrl)}\">{WebUtility.HtmlEncode(s.BestelTekst)}</a></body></html>");
        return Results.Content(sb.ToString(), "text/html", Encoding.UTF8);
    }
}

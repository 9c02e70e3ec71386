// Stand-in for the wholesalers' webshops that 002's session drivers talk to (Aldoc, PartsCat, Lorlavo, Vrooam, Gamo, Cartal Rijsbergen, Grossier.nu, WMCat) and the tradeportal Catalog/User SOAP interfaces (Hbase, IWO, MGv3): each shop has its own accounts, articles, carts and orders.
using System.Collections.Concurrent;
using System.Data;
using System.Globalization;
using System.Net;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Text.Json;
using System.Xml.Linq;

public class Webshops : IService
{
    public const int TlsPort = 15443;
    record Art(string Nr, string Merk, string Oms, int Groep, decimal Bruto, decimal Netto, string Code = "");
    record Line(string Id, Art A, decimal Aantal);
    record Order(string Nr, string Cart, Line[] Lines, string Opmerking, string Levering);

    class Shop(string name, (string Klant, string User, string Pwd)[] accounts, params Art[] arts)
    {
        public string Name = name;
        public (string Klant, string User, string Pwd)[] Accounts = accounts;
        public Art[] Arts = arts;
        public int NextOrder;
        public readonly ConcurrentDictionary<string, string> Sessions = new();   // token -> cart key
        public readonly ConcurrentDictionary<string, List<Line>> Carts = new();
        public readonly List<Order> Orders = new();
    }

    static readonly (string, string, string)[] Tradeportal = { ("", "garage", "tp2024") };
    static readonly Dictionary<string, Shop> Shops = new Shop[]
    {
        new("hbase", Tradeportal, new Art("OC 593/4", "Mahle", "Oliefilter", 12, 12.95m, 9.07m), new Art("C 27 009", "Mann", "Luchtfilter", 13, 22.40m, 15.68m), new Art("GDB1550", "TRW", "Remblokset voor", 31, 45.90m, 32.13m)),
        new("iwo", Tradeportal, new Art("09.A728.11", "Brembo", "Remschijf voor", 30, 58.50m, 40.95m), new Art("HU 719/7 x", "Mann", "Oliefilter element", 12, 11.80m, 8.26m)),
        new("mgv3", Tradeportal, new Art("0 242 236 565", "Bosch", "Bougie", 40, 8.95m, 6.27m), new Art("S4 005", "Bosch", "Accu 60 Ah", 50, 109.00m, 76.30m)),
        new("aldoc", new[] { ("4711", "garage", "aldoc1") }, new Art("13.0460-7184.2", "ATE", "Remblokset achter", 31, 39.95m, 27.97m), new Art("VKMA 01250", "SKF", "Distributieriemset", 20, 129.00m, 90.30m)),
        new("partscat", new[] { ("BWH1", "garage", "pc2024") }, new Art("7700500155", "Renault", "Oliefilter", 12, 14.20m, 9.94m), new Art("8200432336", "Renault", "Luchtfilter", 13, 24.60m, 17.22m)),
        new("lorlavo", new[] { ("", "garage", "lorlavo1") }, new Art("W 712/95", "Mann", "Oliefilter", 12, 10.25m, 7.18m), new Art("BP 1234", "Lorlavo", "Remblokset voor", 31, 44.00m, 30.80m)),
        new("vrooam", new[] { ("", "garage", "vrooam1") }, new Art("F 026 407 006", "Bosch", "Oliefilter", 12, 9.50m, 6.65m, "SIL-10001"), new Art("22 1234 5", "Febi", "Stabilisatorstang", 60, 18.75m, 13.13m, "SIL-10002")),
        new("gamo", new[] { ("G-1001", "garage", "gamo1") }, new Art("1 457 429 192", "Bosch", "Luchtfilter", 13, 19.90m, 13.93m, "GM-5501"), new Art("620 3076 00", "LuK", "Koppelingsset", 70, 189.00m, 132.30m, "GM-5502")),
        new("rijsbergen", new[] { ("", "garage", "cartal1") }, new Art("MC-OC593", "Mahle", "Oliefilter", 12, 12.50m, 8.75m, "100593"), new Art("MC-2055516", "Michelin", "Band Primacy 4 205/55 R16 91V", 90, 109.00m, 76.30m, "900205")),
        new("grossiernu", new[] { ("GN-SEC-1", "garage", "gn2024") }, new Art("0 986 424 797", "Bosch", "Remblokset voor", 31, 41.50m, 29.05m, "GN-797"), new Art("HU 7008 z", "Mann", "Oliefilter element", 12, 13.40m, 9.38m, "GN-7008")),
        new("wmcat", new[] { ("", "WM4711", "wm2024") }, new Art("8GH 007 157-121", "Hella", "Halogeenlamp H7", 80, 7.95m, 5.57m, "WM-1571"), new Art("Z 252", "Beru", "Bougie", 40, 6.50m, 4.55m, "WM-0252")),
    }.Select((s, i) => { s.NextOrder = 11001 + 1000 * i; return s; }).ToDictionary(s => s.Name);

    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static readonly XNamespace Cat = "http://prinevia.example/", Usr = "http://prinevia.com/";
    static string F(decimal d) => d.ToString("0.00", Inv);
    static string Q(decimal d) => d.ToString("0.##", Inv);
    static decimal D(string s) => decimal.TryParse((s ?? "").Trim().Replace(',', '.'), NumberStyles.Any, Inv, out var d) ? d : 0;
    static IResult Xml(XElement x, int status = 200) => Results.Content(x.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8", Encoding.UTF8, status);
    static IResult Text(string s, int status) => Results.Content(s, "text/plain; charset=utf-8", Encoding.UTF8, status);

    static bool Login(Shop s, string klant, string user, string pwd) =>
        s.Accounts.Any(a => (klant == null || a.Klant == klant) && a.User.Equals(user ?? "", StringComparison.OrdinalIgnoreCase) && a.Pwd == pwd);
    static string Token(Shop s, string key) { var t = Guid.NewGuid().ToString("N"); s.Sessions[t] = key; s.Carts.GetOrAdd(key, _ => new()); return t; }
    static List<Line> CartOf(Shop s, string key) => s.Carts.GetOrAdd(key, _ => new());
    static List<Line> Cart(Shop s, string token) => s.Sessions.TryGetValue(token ?? "", out var key) ? CartOf(s, key) : null;
    static Art Find(Shop s, Func<Art, bool> f) => s.Arts.FirstOrDefault(f);

    static Line Add(List<Line> cart, Art a, decimal aantal)
    {
        lock (cart)
        {
            int i = cart.FindIndex(l => l.A.Nr == a.Nr && l.A.Groep == a.Groep);
            if (i >= 0) return cart[i] = cart[i] with { Aantal = cart[i].Aantal + aantal };
            var line = new Line((cart.Select(l => int.Parse(l.Id)).DefaultIfEmpty(0).Max() + 1).ToString("000"), a, aantal);
            cart.Add(line);
            return line;
        }
    }

    static Line[] Take(List<Line> cart, bool clear) { lock (cart) { var lines = cart.ToArray(); if (clear) cart.Clear(); return lines; } }

    /// <summary>Turns the lines into an order with the shop's next number; an empty order gives null.</summary>
    static string PlaceOrder(Shop s, string key, Line[] lines, string opmerking, string levering)
    {
        if (lines.Length == 0) return null;
        lock (s.Orders)
        {
            var nr = (s.NextOrder++).ToString();
            s.Orders.Add(new Order(nr, key, lines, opmerking, levering));
            Console.WriteLine($"{s.Name}: order {nr} for {key}: {string.Join(", ", lines.Select(l => $"{Q(l.Aantal)} x {l.A.Nr}"))} ({levering}) {opmerking}");
            return nr;
        }
    }

    /// <summary>The shop page a browser shows: articles with add links, the cart and an order link.</summary>
    static IResult Page(Shop s, string token, string title, string extra = "")
    {
        var cart = Cart(s, token);
        if (cart == null) return Results.Content($"<html><body><h1>{s.Name}</h1><p>Niet ingelogd</p></body></html>", "text/html", Encoding.UTF8, 401);
        var e = WebUtility.HtmlEncode(token);
        var sb = new StringBuilder($"<html><head><title>{WebUtility.HtmlEncode(title)}</title></head><body><h1>{WebUtility.HtmlEncode(title)}</h1><table>");
        foreach (var a in s.Arts)
            sb.Append($"<tr><td>{a.Nr}</td><td>{a.Merk}</td><td>{a.Oms}</td><td>{F(a.Netto)}</td><td><a href=\"/webshop/{s.Name}/add?cart={e}&amp;nr={WebUtility.UrlEncode(a.Nr)}&amp;aantal=1\">In winkelwagen</a></td></tr>");
        sb.Append("</table><h2>Winkelwagen</h2><ul>");
        foreach (var l in Take(cart, false)) sb.Append($"<li>{Q(l.Aantal)} x {l.A.Nr} {l.A.Oms}</li>");
        sb.Append($"</ul><a href=\"/webshop/{s.Name}/bestel?cart={e}\">Bestellen</a> {extra}</body></html>");
        return Results.Content(sb.ToString(), "text/html", Encoding.UTF8);
    }

    /// <summary>The next three slots on working days more than half an hour ahead: routes at 10:00 and 14:00, pick-up at 08:30, 12:00 and 16:00.</summary>
    static DateTime[] Times(DateTime now, bool afhalen)
    {
        var list = new List<DateTime>();
        for (var d = now.Date; list.Count < 3; d = d.AddDays(1))
            if (d.DayOfWeek != DayOfWeek.Saturday && d.DayOfWeek != DayOfWeek.Sunday)
                list.AddRange((afhalen ? new[] { 8.5, 12.0, 16.0 } : new[] { 10.0, 14.0 }).Select(h => d.AddHours(h)).Where(t => t > now.AddMinutes(30)));
        return list.Take(3).ToArray();
    }

    /// <summary>A DataSet holding one table, as .NET SOAP writes one.</summary>
    public static object[] Set(string table, IEnumerable<object[]> rows, params (string Name, Type Type)[] cols) => Soap.Set(Soap.Table(table, rows, cols));

    public void Map(WebApplication app)
    {
        MapPages(app);
        MapTradeportal(app);
        MapAldocPartsCat(app);
        MapHashShops(app);
        MapGamo(app);
        MapRijsbergen(app);
        MapGrossierNu(app);
        StartTls(tls => { MapPages(tls); MapGrossierNu(tls); });
        MapWmCat(app);
    }

    /// <summary>Pages a browser (or a job in its place) uses inside any shop.</summary>
    static void MapPages(WebApplication app)
    {
        app.MapGet("/webshop/{shop}", (string shop, string cart) => Shops.TryGetValue(shop, out var s) ? Page(s, cart, s.Name) : Results.NotFound());
        app.MapGet("/webshop/{shop}/add", (string shop, string cart, string nr, string aantal) =>
        {
            if (!Shops.TryGetValue(shop, out var s) || Cart(s, cart) is not { } c) return Results.NotFound();
            var a = Find(s, x => x.Nr.Equals(nr, StringComparison.OrdinalIgnoreCase));
            if (a == null) return Text("Onbekend artikel " + nr, 404);
            Add(c, a, aantal == null ? 1 : D(aantal));
            return Page(s, cart, s.Name);
        });
        app.MapGet("/webshop/{shop}/bestel", (string shop, string cart) =>
        {
            if (!Shops.TryGetValue(shop, out var s) || Cart(s, cart) is not { } c) return Results.NotFound();
            var nr = PlaceOrder(s, s.Sessions[cart], Take(c, true), "", "webshop");
            return Page(s, cart, nr == null ? "Winkelwagen is leeg" : "Order " + nr + " geplaatst");
        });
    }

    // Hbase (catalog HBASE) and IWO (catalog PARTSBASE): CatalogInterface gives a catalogue URL with a basket id (ubid), which its page carries in element _UID_; MGv3: UserInterface keeps a basket per user.
    static void MapTradeportal(WebApplication app)
    {
        var catalogs = new Dictionary<string, Shop> { ["HBASE"] = Shops["hbase"], ["PARTSBASE"] = Shops["iwo"] };
        Shop Catalog(string name) => catalogs.TryGetValue((name ?? "").ToUpperInvariant(), out var s) ? s : throw new InvalidOperationException("Onbekende catalogus " + name);
        (Shop, List<Line>) Basket(XElement r)
        {
            var ubid = Soap.Arg(r, "ubid") ?? "";
            var s = catalogs.Values.FirstOrDefault(x => x.Sessions.ContainsKey(ubid)) ?? throw new InvalidOperationException("Onbekende winkelwagen '" + ubid + "'");
            return (s, Cart(s, ubid));
        }
        Soap.Map(app, "/tradeportal/interface/cataloginterface.asmx", Cat, new()
        {
            ["GetCatalogURL"] = r =>
            {
                var s = Catalog(Soap.Arg(r, "catalog"));
                var o = (Soap.Arg(r, "options") ?? "").Split(';', StringSplitOptions.RemoveEmptyEntries).Select(p => p.Split('=', 2)).ToDictionary(p => p[0], p => p.Length > 1 ? p[1] : "");
                if (!Login(s, null, o.GetValueOrDefault("mgusr"), o.GetValueOrDefault("mgpwd"))) throw new InvalidOperationException("Ongeldige gebruikersnaam of wachtwoord");
                var ubid = Guid.NewGuid().ToString("N");
                s.Sessions[ubid] = ubid;
                CartOf(s, ubid);
                return $"catalog/{s.Name}?ubid={ubid}" + (o.TryGetValue("car", out var car) ? "&car=" + WebUtility.UrlEncode(car) : "");
            },
            ["GetBasket"] = r =>
            {
                var (s, cart) = Basket(r);
                return Set("Basket", Take(cart, false).Select(l => new object[] { l.A.Nr, l.A.Oms, l.Aantal, l.A.Bruto, l.A.Netto }),
                    ("Artikelnummer", typeof(string)), ("Omschrijving", typeof(string)), ("Aantal", typeof(decimal)), ("Bruto", typeof(decimal)), ("Netto", typeof(decimal)));
            },
            ["ClearBasket"] = r => { Take(Basket(r).Item2, true); return new XElement(Cat + "ClearBasketResponse"); },
        });
        app.MapGet("/tradeportal/catalog/{name}", (string name, string ubid, string car) =>
            Shops.TryGetValue(name, out var s) ? Page(s, ubid, $"{s.Name} catalogus" + (car == null ? "" : " - " + car), $"<input type=\"hidden\" id=\"_UID_\" value=\"{WebUtility.HtmlEncode(ubid)}\">") : Results.NotFound());

        var mg = Shops["mgv3"];
        List<Line> User(XElement r) => Login(mg, null, Soap.Arg(r, "userLogin"), Soap.Arg(r, "userPassword"))
            ? CartOf(mg, Soap.Arg(r, "userLogin").ToLowerInvariant()) : throw new InvalidOperationException("Ongeldige gebruikersnaam of wachtwoord");
        Soap.Map(app, "/tradeportal/interface/userinterface.asmx", Usr, new()
        {
            ["GetBasket"] = r => Set("Basket", Take(User(r), false).Select(l => new object[] { l.A.Nr, l.A.Oms, l.Aantal, l.A.Netto }),
                ("Artikelnummer", typeof(string)), ("Omschrijving", typeof(string)), ("Aantal", typeof(decimal)), ("PrijsPerStuk", typeof(decimal))),
            ["ClearBasket"] = r => { Take(User(r), true); return true; },
            ["GetDeliveryTimes"] = r => { User(r); return Times(DateTime.Now, false).Select(t => new XElement(Usr + "dateTime", t)).ToArray(); },
            ["GetTakeawayTimes"] = r => { User(r); return Times(DateTime.Now, true).Select(t => new XElement(Usr + "dateTime", t)).ToArray(); },
            ["ImportItemObject"] = r =>
            {
                var cart = User(r);
                var i = r.Elements().First(e => e.Name.LocalName == "item");
                string V(string n) => Soap.Arg(i, n) ?? "";
                var known = Find(mg, a => a.Nr.Equals(V("ItemNumber"), StringComparison.OrdinalIgnoreCase));
                Add(cart, known ?? new Art(V("ItemNumber"), V("Brand"), V("Description"), (int)D(V("ItemGroup")), D(V("Price")), D(V("NetPrice"))), D(V("ItemCount")));
                return true;
            },
            ["OrderBasket"] = r =>
            {
                var cart = User(r);
                var levering = (Soap.Arg(r, "orderDeliveryMode") == "1" ? "afhalen " : "bezorgen ") + Soap.Arg(r, "orderDeliveryDate");
                var nr = PlaceOrder(mg, Soap.Arg(r, "userLogin").ToLowerInvariant(), Take(cart, true), Soap.Arg(r, "orderReference") + " " + Soap.Arg(r, "orderRemarks"), levering);
                return nr == null ? "ERROR:Winkelwagen is leeg" : "ORDERID:" + nr;
            },
        });
        // The MGv3 shop itself: ?login=&password=[&auto=]; its cart page is the "checkout" URL the session watches for.
        app.MapGet("/mgv3", (string login, string password, string auto) =>
            Login(mg, null, login, password) ? Page(mg, Token(mg, login.ToLowerInvariant()), "Mijn Grossier" + (auto == null ? "" : " - " + auto)) : Text("Ongeldige login", 401));
        app.MapGet("/mgv3/shoppingcart/shoppingcartdisplay", (string cart) => Page(mg, cart, "Winkelwagen"));
    }

    // Aldoc: login.srf (login=klant•gebruiker, password), cart/fetch.alx as XML in cents. PartsCat: login (usr, pwd, cat), cart XML in euros.
    static void MapAldocPartsCat(WebApplication app)
    {
        var al = Shops["aldoc"];
        app.MapMethods("/aldoc/login.srf", new[] { "GET", "POST" }, async (HttpContext c) =>
        {
            var f = c.Request.HasFormContentType ? (await c.Request.ReadFormAsync()).ToDictionary(x => x.Key, x => x.Value.ToString()) : c.Request.Query.ToDictionary(x => x.Key, x => x.Value.ToString());
            var login = f.GetValueOrDefault("login", "").Split('•');
            if (login.Length != 2 || !Login(al, login[0], login[1], f.GetValueOrDefault("password"))) return Text("Ongeldige login", 401);
            return Page(al, Token(al, login[0] + "/" + login[1].ToLowerInvariant()), "Aldoc Online" + (f.TryGetValue("Kent", out var k) ? " - " + k : ""));
        });
        app.MapGet("/aldoc/cart/fetch.alx", (string cat, string usr, string pwd, string delete) =>
            !Login(al, cat, usr, pwd) ? Text("Ongeldige login", 401) : Xml(new XElement("Cart", new XElement("Items",
                Take(CartOf(al, cat + "/" + usr.ToLowerInvariant()), delete == "yes").Select(l => new XElement("Item", new XElement("Art",
                    new XElement("Ref", l.A.Nr), new XElement("Price", (int)(l.A.Bruto * 100)), new XElement("Net", (int)(l.A.Netto * 100)), new XElement("Qty", Q(l.Aantal)), new XElement("Descr", l.A.Oms))))))));

        var pc = Shops["partscat"];
        app.MapPost("/partscat", async (HttpContext c) =>
        {
            var f = await c.Request.ReadFormAsync();
            if (!Login(pc, f["cat"], f["usr"], f["pwd"])) return Text("Ongeldige login", 401);
            return Page(pc, Token(pc, f["cat"] + "/" + f["usr"].ToString().ToLowerInvariant()), "Parts Cat" + (f.ContainsKey("license") ? " - " + f["license"] : ""));
        });
        app.MapGet("/partscat/cart.xml", (string usr, string pwd, string cat, string delete) =>
            !Login(pc, cat, usr, pwd) ? Text("Ongeldige login", 401) : Xml(new XElement("Cart", new XElement("Items",
                Take(CartOf(pc, cat + "/" + usr.ToLowerInvariant()), delete == "yes").Select(l => new XElement("Item", new XElement("Art",
                    new XElement("Ref", l.A.Nr), new XElement("Price", F(l.A.Bruto)), new XElement("Qty", Q(l.Aantal)), new XElement("Descr", l.A.Oms))))))));
    }

    // Lorlavo and Vrooam: one URL taking form posts "action=getUserHash|getCart|addArticleToCart|processBasket"; Vrooam also opens its shop with ?action=login&hash=.
    static void MapHashShops(WebApplication app)
    {
        foreach (var s in new[] { Shops["lorlavo"], Shops["vrooam"] })
        {
            bool vrooam = s.Name == "vrooam";
            app.MapPost("/" + s.Name, async (HttpContext c) =>
            {
                var f = await c.Request.ReadFormAsync();
                string action = f["action"], hash = f["hash"];
                if (action == "getUserHash")
                    return Xml(new XElement("getUserHash", Login(s, null, f["username"], f["password"]) ? new XElement("hash", Token(s, f["username"].ToString().ToLowerInvariant())) : new XElement("error", "Ongeldige login")));
                if (Cart(s, hash) is not { } cart) return Xml(new XElement(action ?? "error", new XElement("error", "Onbekende hash")), 403);
                switch (action)
                {
                    case "getCart":
                        return Xml(new XElement("getCart", new XElement("items", Take(cart, f["emptycart"] == "true").Select(l => vrooam
                            ? new XElement("item", new XAttribute("id", l.A.Code), new XElement("fabriekscode", l.A.Nr), new XElement("omschrijving", l.A.Oms), new XElement("aantal", Q(l.Aantal)), new XElement("bruto", F(l.A.Bruto)), new XElement("netto", F(l.A.Netto)))
                            : new XElement("item", new XElement("mgartikelnummer", l.A.Nr), new XElement("mgartikelgroep", l.A.Groep), new XElement("omschrijving", l.A.Oms), new XElement("aantal", Q(l.Aantal)), new XElement("bruto", F(l.A.Bruto)), new XElement("netto", F(l.A.Netto)))))));
                    case "addArticleToCart":
                        var a = vrooam ? Find(s, x => x.Code == f["silisys"]) : Find(s, x => x.Nr == f["mgartikelnummer"].ToString().Replace('_', ' ') && x.Groep.ToString() == f["mgartikelgroep"]);
                        var line = a == null ? null : Add(cart, a, D(f["aantal"]));
                        return Xml(new XElement("addArticleToCart", new XElement("accepted", vrooam ? (line == null ? "-1" : Q(line.Aantal)) : (line != null).ToString().ToLowerInvariant())));
                    case "processBasket":
                        var levering = vrooam ? (string.IsNullOrEmpty(f["datum"]) ? "zo snel mogelijk" : "op " + f["datum"]) + (string.IsNullOrEmpty(f["kenteken"]) ? "" : " voor " + f["kenteken"]) : "route";
                        var nr = PlaceOrder(s, s.Sessions[hash], Take(cart, true), f["opdrachtnummer"].ToString().Replace('_', ' ') + " " + f["opmerking"].ToString().Replace('_', ' '), levering);
                        return Xml(new XElement("processBasket", new XElement("orderverwerkt", nr != null ? "true" : "false"), nr == null ? null : new XElement("orderid", nr)));
                }
                return Text("Onbekende actie " + action, 400);
            });
            app.MapGet("/" + s.Name, (string action, string hash, string kenteken) => action == "login" || !vrooam ? Page(s, hash, s.Name + (kenteken == null ? "" : " - " + kenteken)) : Text("Onbekende actie", 400));
        }
    }

    // Gamo: GET ?action=getmyhash|opencatalogus|getmybasket|routetijden, POST ?action=sendbasket with the order as XML.
    static void MapGamo(WebApplication app)
    {
        var s = Shops["gamo"];
        app.MapGet("/gamo", (string action, string gebruiker, string wachtwoord, string hash, string kenteken) => action switch
        {
            "getmyhash" => Xml(new XElement("getMyHash", Login(s, null, gebruiker, wachtwoord) ? new XElement("Hash", Token(s, gebruiker.ToLowerInvariant())) : new XElement("Error", "Ongeldige login"))),
            "opencatalogus" => Page(s, hash, "Gamo" + (kenteken == null ? "" : " - " + kenteken)),
            "getmybasket" => Cart(s, hash) is { } cart ? Xml(new XElement("getMyBasket", new XElement("Basket", new XElement("artikelen", Take(cart, false).Select(l => new XElement("artikel",
                new XElement("code", l.A.Code), new XElement("artikelnr", l.A.Nr), new XElement("merk", l.A.Merk), new XElement("omschrijving", l.A.Oms),
                new XElement("aantal", Q(l.Aantal)), new XElement("bruto", F(l.A.Bruto)), new XElement("netto", F(l.A.Netto)))))))) : Text("Onbekende hash", 403),
            "routetijden" => Xml(new XElement("GetDeliveryTimesResponse", Times(DateTime.Now, false).Select(t => new XElement("dateTime", t.ToString("yyyy-MM-dd HH:mm", Inv))),
                new XElement("dateTime", "Afhalen Filiaal Breda"))),
            _ => Text("Onbekende actie " + action, 400),
        });
        app.MapPost("/gamo", async (HttpContext c, string action, string hash) =>
        {
            if (action != "sendbasket") return Text("Onbekende actie " + action, 400);
            if (!s.Sessions.TryGetValue(hash ?? "", out var key)) return Text("Onbekende hash", 403);
            var b = XDocument.Parse((await new StreamReader(c.Request.Body).ReadToEndAsync()).Trim()).Root.Element("Basket");
            if (!s.Accounts.Any(a => a.User == key && a.Klant == (string)b.Element("klant_id"))) return Text("Onbekende klant " + (string)b.Element("klant_id"), 403);
            var lines = b.Element("artikelen").Elements("artikel").Select((x, i) => new Line((i + 1).ToString("000"),
                Find(s, a => a.Code == (string)x.Element("code")) ?? new Art((string)x.Element("artikelnr"), (string)x.Element("merk"), (string)x.Element("omschrijving"), 0, D((string)x.Element("bruto")), 0),
                D((string)x.Element("aantal")))).ToArray();
            var nr = PlaceOrder(s, key, lines, $"{(string)b.Element("opmerking")} {(string)b.Element("van")} {(string)b.Element("soort")} {(string)b.Element("auto")}".Trim(), "route " + (string)b.Element("routedatum"));
            return nr == null ? Text("Geen artikelen", 400) : Xml(new XElement("sendbasket", new XElement("ordernr", nr)));
        });
    }

    // Cartal Rijsbergen: the shop opens on /garagesystems with the caller's session id; /apis/webservice/* take XML posts with a token.
    static void MapRijsbergen(WebApplication app)
    {
        var s = Shops["rijsbergen"];
        var tokens = new ConcurrentDictionary<string, string>();
        var lineIds = new ConcurrentDictionary<string, Art>();   // exported cart-line ids stay known to the shop, also once their cart is cleared
        string Remember(string id, Art a) { lineIds[id] = a; return id; }
        XElement Resp(bool ok, params object[] data) => new("Cartal_Rijsbergen_Webservice_response", new XElement("success", ok ? "1" : "0"), new XElement("data", data));
        app.MapGet("/rijsbergen/garagesystems", (string user, string pass, string sessionid, string kenteken) =>
        {
            if (!Login(s, null, user, pass) || string.IsNullOrEmpty(sessionid)) return Text("Ongeldige login", 401);
            s.Sessions[sessionid] = "session/" + sessionid;
            return Page(s, sessionid, "Cartal Rijsbergen" + (string.IsNullOrEmpty(kenteken) ? "" : " - " + kenteken));
        });
        app.MapPost("/rijsbergen/apis/webservice/{*call}", async (HttpContext c, string call) =>
        {
            var x = XDocument.Parse((await new StreamReader(c.Request.Body).ReadToEndAsync()).Trim()).Root;
            string P(string n) => (string)x.Element("params")?.Element(n);
            if (call == "authenticate")
            {
                if (!Login(s, null, P("username"), P("password"))) return Xml(Resp(false, new XElement("error", "Ongeldige login")));
                var t = Guid.NewGuid().ToString("N");
                tokens[t] = P("username");
                return Xml(Resp(true, new XElement("token", t)));
            }
            if (!tokens.ContainsKey((string)x.Element("authentication")?.Element("token") ?? "")) return Xml(Resp(false, new XElement("error", "Ongeldig token")), 401);
            var cart = Cart(s, P("sessionId") ?? P("cartId"));
            if (cart == null) return Xml(Resp(false, new XElement("error", "Onbekende winkelwagen")));
            switch (call)
            {
                case "shoppingcart/getCartId":
                    var id = "RC" + s.Sessions[P("sessionId")].GetHashCode().ToString("X8");
                    s.Sessions[id] = s.Sessions[P("sessionId")];
                    return Xml(Resp(true, new XElement("cartId", id)));
                case "shoppingcart/exportCart":
                    return Xml(Resp(true, new XElement("items", Take(cart, false).Select(l => new XElement("item",
                        new XElement("cartLineId", Remember(P("cartId") + "-" + l.Id, l.A)), new XElement("matchCode", l.A.Nr), new XElement("supplierArticleGroup", l.A.Groep), new XElement("supplierArticleNumber", l.A.Code),
                        new XElement("description", l.A.Oms), new XElement("quantity", Q(l.Aantal)), new XElement("advicePrice", F(l.A.Bruto)), new XElement("salesPrice", F(l.A.Netto)),
                        l.A.Groep == 90 ? new XElement("tyreInfo", new XElement("environment", new XElement("fuelEfficiency", "C"), new XElement("grip", "A"), new XElement("noiceLevel", "69"), new XElement("noiceWave", "2"))) : null)))));
                case "shoppingcart/clearCart":
                    Take(cart, true);
                    return Xml(Resp(true));
                case "shoppingcart/addArticles":
                    var p = x.Element("params");
                    var adds = p.Descendants("matchCodeLine").Select(l => (Find(s, a => a.Nr == (string)l.Element("matchCode")), (string)l.Element("quantity")))
                        .Concat(p.Descendants("supplierArticleNumberLine").Select(l => (Find(s, a => a.Code == (string)l.Element("supplierArticleNumber") && a.Groep.ToString() == (string)l.Element("supplierArticleGroup")), (string)l.Element("quantity"))))
                        .Concat(p.Descendants("cartLine").Select(l => (lineIds.GetValueOrDefault((string)l.Element("cartLineId")), (string)l.Element("quantity")))).ToList();
                    if (adds.Any(a => a.Item1 == null)) return Xml(Resp(false, new XElement("error", "Onbekend artikel")));
                    adds.ForEach(a => Add(cart, a.Item1, D(a.Item2)));
                    return Xml(Resp(true));
                case "shoppingcart/sendCart":
                    var nr = PlaceOrder(s, s.Sessions[P("cartId")], Take(cart, true), $"{P("orderReference")} {P("orderRemark")}".Trim(), "levering " + P("orderDeliveryDate"));
                    return Xml(Resp(nr != null, nr == null ? new XElement("error", "Winkelwagen is leeg") : new XElement("orderId", nr)));
            }
            return Xml(Resp(false, new XElement("error", "Onbekende aanroep " + call)), 404);
        });
    }

    // Grossier.nu: tickets, the current cart as JSON (DELETE clears, POST orders). The session forces https, so these routes also listen with TLS on TlsPort.
    static void MapGrossierNu(WebApplication app)
    {
        var s = Shops["grossiernu"];
        var json = new JsonSerializerOptions { PropertyNamingPolicy = null };
        object CartJson(IEnumerable<Line> lines, string orderNr, string remark, string shipping) => new
        {
            CartArticles = lines.Select(l => new
            {
                Amount = (int)l.Aantal, ArticleDescription = l.A.Oms, ArticleKeyInfo = new { ArticleNr = l.A.Nr, Brand = l.A.Merk, FourceGroupId = (int?)l.A.Groep, WsArticleId = l.A.Code },
                CartArticleId = l.Id, PriceInfo = new { Gross = l.A.Bruto, Net = l.A.Netto, Retail = l.A.Bruto },
            }),
            CartId = (int?)null, OrderNumber = orderNr, Remark = remark, ShippingMethod = shipping,
        };
        app.MapGet("/grossiernu/security/tickets/ticket", (HttpContext c, string securitykey, string installerLoginName, string installerPassword) =>
        {
            if (!Login(s, securitykey, installerLoginName, installerPassword))
                return Results.Json(new { MetaData = new { Description = "Beveiligingssleutel, gebruikersnaam of wachtwoord onjuist", Error = "InvalidLogin", Help = "Controleer de webshopgegevens", IsError = true } }, json);
            var t = Token(s, securitykey + "/" + installerLoginName.ToLowerInvariant());
            return Results.Json(new { MetaData = new { IsError = false }, ShopUrl = $"{c.Request.Scheme}://{c.Request.Host}/grossiernu/shop?ticket={t}", TicketGuid = t }, json);
        });
        app.MapGet("/grossiernu/shop", (string ticket, string kenteken) => Page(s, ticket, "Grossier.nu" + (kenteken == null ? "" : " - " + kenteken)));
        app.MapMethods("/grossiernu/carts/current", new[] { "GET", "DELETE", "POST" }, async (HttpContext c, string securitykey, string ticket) =>
        {
            if (Cart(s, ticket) is not { } cart || !s.Sessions[ticket].StartsWith(securitykey + "/")) return Results.Json(new { MetaData = new { Error = "InvalidTicket", IsError = true } }, json, statusCode: 401);
            if (c.Request.Method == "GET") return Results.Json(CartJson(Take(cart, false), null, null, null), json);
            if (c.Request.Method == "DELETE") { Take(cart, true); return Results.Json(new { }); }
            var o = (await JsonDocument.ParseAsync(c.Request.Body)).RootElement;
            string Str(JsonElement e, string n) => e.TryGetProperty(n, out var v) && v.ValueKind == JsonValueKind.String ? v.GetString() : null;
            decimal Num(JsonElement e, string n) => e.TryGetProperty(n, out var v) && v.ValueKind == JsonValueKind.Number ? v.GetDecimal() : 0;
            var lines = o.GetProperty("CartArticles").EnumerateArray().Select((a, i) =>
            {
                var k = a.GetProperty("ArticleKeyInfo");
                var art = Find(s, x => x.Code == Str(k, "WsArticleId") || x.Nr == Str(k, "ArticleNr")) ?? new Art(Str(k, "ArticleNr"), Str(k, "Brand"), Str(a, "ArticleDescription"), 0, Num(a.GetProperty("PriceInfo"), "Retail"), Num(a.GetProperty("PriceInfo"), "Net"));
                return new Line((i + 1).ToString("000"), art, Num(a, "Amount"));
            }).ToArray();
            var nr = PlaceOrder(s, s.Sessions[ticket], lines, Str(o, "Remark"), Str(o, "ShippingMethod"));
            return Results.Json(CartJson(lines, nr ?? "0", Str(o, "Remark"), Str(o, "ShippingMethod")), json);
        });
    }

    /// <summary>A second listener on 127.0.0.1:TlsPort with the stand-in's own certificate (localhost.pfx; run scripts trust localhost.crt).</summary>
    static void StartTls(Action<WebApplication> map)
    {
        try
        {
            var cert = X509CertificateLoader.LoadPkcs12FromFile(Path.Combine(AppContext.BaseDirectory, "localhost.pfx"), null);
            var b = WebApplication.CreateBuilder();
            b.WebHost.ConfigureKestrel(k => k.Listen(IPAddress.Loopback, TlsPort, l => l.UseHttps(cert)));
            var tls = b.Build();
            map(tls);
            tls.StartAsync().Wait();
        }
        catch (Exception ex) { Console.Error.WriteLine($"TLS listener on {TlsPort} not started: {ex.GetBaseException().Message}"); }
    }

    // WMCat: login page (sid, user, pw, ref) and ootrans.aspx giving the cart as fixed-width "tcdbest4" records (MODE=0 clears it).
    static void MapWmCat(WebApplication app)
    {
        var s = Shops["wmcat"];
        app.MapPost("/wmcat/loginh.aspx", async (HttpContext c) =>
        {
            var f = await c.Request.ReadFormAsync();
            return Login(s, null, f["user"], f["pw"]) ? Page(s, Token(s, f["user"].ToString().ToUpperInvariant()), "WMCat" + (f.ContainsKey("ref") ? " - " + f["ref"] : "")) : Text("Ongeldige login", 401);
        });
        app.MapGet("/wmcat/ootrans.aspx", (string KD, string PW, string FMT, string MODE) =>
        {
            if (!Login(s, null, KD, PW)) return Text("Ongeldige login", 401);
            if (FMT != "tcdbest4") return Text("Onbekend formaat " + FMT, 400);
            var sb = new StringBuilder($"000TCDBEST4 {KD.ToUpperInvariant()} {DateTime.Now:yyyyMMddHHmm}\r\n");
            int n = 0;
            foreach (var l in Take(CartOf(s, KD.ToUpperInvariant()), MODE == "0"))
            {
                string head(string kind) => $"{++n:000}{kind}{l.Id,3}{l.A.Nr,-22}";
                sb.Append(head("1200")).Append($"{l.A.Merk,-10}{l.A.Oms,-60}".PadRight(204 - 32)).Append($"{(long)(l.Aantal * 100),8}  {l.A.Code,-20}\r\n");
                foreach (var (price, kind) in new[] { (l.A.Bruto, "VK"), (l.A.Netto, "EK") })
                    sb.Append(head("1201")).Append($"   EUR{"",9}{(long)(price * 100),10}".PadRight(77 - 32)).Append(kind).Append(" \r\n");
            }
            return Text(sb.ToString(), 200);
        });
    }
}

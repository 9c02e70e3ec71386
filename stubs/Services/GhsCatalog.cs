// Stand-in for the GHS catalogue REST API (/ghs/api): login with API key, cars, categories, products, per-session cart and orders.
using System.Collections.Concurrent;
using System.Text.Json;

public class GhsCatalog : IService
{
    record Account(string ApiKey, string UserName, string Password);
    record Model(string Make, string Id, string Name, int FromY, int FromM, int ToY, int ToM);
    record Car(string Id, string ModelId, string Name, string Engine, int Kw, string[] MotorCodes);
    record Plate(string Nr, string[] Cars, DateTime Apk, DateTime FirstAdmission);
    record Category(string Id, string Group, string Name);
    record Attr(string Id, string Name, string Value, string Unit);
    record Product(string Id, string ArticleNo, string Name, string Brand, string CategoryId, double Bruto, double Netto, int Linked, int All, string ValnevikGroup, string[] Cars, params Attr[] Attrs);
    record Line(string Id, Product P, int Quantity, string CarId, string Characteristic);
    class Session { public string Id, User; public List<Line> Cart = new(); public int Next; }

    static readonly Account[] Accounts = { new("ghs-demo-key", "garage", "welkom01") };
    static readonly (string Id, string Name)[] Makes = { ("VW", "Volkswagen"), ("OPEL", "Opel"), ("TOYOTA", "Toyota") };
    static readonly Model[] Models =
    {
        new("VW", "101", "Golf VII", 2012, 11, 2020, 12), new("VW", "102", "Polo VI", 2017, 6, 0, 0),
        new("OPEL", "201", "Astra K", 2015, 6, 2021, 12), new("TOYOTA", "301", "Yaris III", 2011, 1, 2020, 6),
    };
    static readonly Car[] Cars =
    {
        new("10001", "101", "1.4 TSI", "1395 cc", 92, new[] { "CZCA" }), new("10002", "101", "2.0 TDI", "1968 cc", 110, new[] { "CRBC", "CUNA" }),
        new("10201", "102", "1.0 TSI", "999 cc", 70, new[] { "DKLA" }), new("20101", "201", "1.4 Turbo", "1399 cc", 110, new[] { "B14XFT" }),
        new("30101", "301", "1.33 VVT-i", "1329 cc", 73, new[] { "1NR-FE" }),
    };
    static readonly Plate[] Plates =
    {
        new("GZ123X", new[] { "10001" }, new(2026, 3, 1), new(2016, 3, 14)), new("1ABC23", new[] { "10001", "10002" }, new(2025, 11, 20), new(2014, 11, 20)),
        new("XK528L", new[] { "30101" }, new(2026, 6, 30), new(2018, 6, 30)),
    };
    static readonly Category[] Categories =
    {
        new("101", "Filters", "Oliefilter"), new("102", "Filters", "Luchtfilter"), new("201", "Remmen", "Remschijven"), new("202", "Remmen", "Remblokken"),
    };
    static readonly Product[] Products =
    {
        new("P1001", "OC 593/4", "Oliefilter", "Mahle", "101", 12.95, 8.42, 5, 12, "12", new[] { "10001", "10201" }, new Attr("H", "Hoogte", "79", "mm")),
        new("P1002", "HU 7020 z", "Oliefilter element", "Mann", "101", 14.50, 9.80, 0, 4, "12", new[] { "10002" }),
        new("P1003", "W 712/95", "Oliefilter", "Mann", "101", 10.25, 6.90, 8, 20, "12", new[] { "20101", "30101" }),
        new("P1101", "C 27 009", "Luchtfilter", "Mann", "102", 22.40, 15.10, 3, 3, "13", new[] { "10001", "10002" }),
        new("P2001", "0 986 479 098", "Remschijf voor", "Bosch", "201", 64.00, 41.60, 2, 9, "30", new[] { "10001", "10002" }, new Attr("D", "Diameter", "312", "mm")),
        new("P2002", "DF4465", "Remschijf voor", "TRW", "201", 49.95, 33.10, 4, 4, "30", new[] { "10201", "20101" }, new Attr("D", "Diameter", "276", "mm")),
        new("P2101", "GDB1550", "Remblokset voor", "TRW", "202", 45.90, 29.80, 6, 15, "31", new[] { "10001", "10002", "10201" }),
        new("P2102", "0 986 494 524", "Remblokset voor", "Bosch", "202", 39.95, 26.00, 1, 2, "31", new[] { "20101", "30101" }),
    };
    static readonly ConcurrentDictionary<string, Session> Sessions = new();
    static int orders = 1000;
    static readonly JsonSerializerOptions Opt = new() { PropertyNamingPolicy = null, PropertyNameCaseInsensitive = true };

    public record CartIn(int Quantity, string ProductId, string Characteristic, string CarId);
    public record RouteIn(string CartItemId, string RouteId, int Quantity);
    public record OrderIn(string CustomerOrderReferenceNumber, string PaymentMethod, string DeliveryAddressId, List<RouteIn> ItemsOnRoutes);
    public record VLine(string ProductId, int Quantity, string Characteristics);
    public record VOrderIn(string OrderReference, bool Pickup, List<VLine> CartItems);

    static IResult J(object o, int status = 200) => Results.Json(o, Opt, statusCode: status);
    static IResult Fail(int status, string code, string message) => J(new { ResponseStatus = new { ErrorCode = code, Message = message } }, status);
    static string Bare(string s) => new((s ?? "").ToUpperInvariant().Where(char.IsLetterOrDigit).ToArray());
    static Session S(HttpContext c) => c.Request.Cookies.TryGetValue("ss-id", out var id) && Sessions.TryGetValue(id, out var s) ? s : null;
    static IResult Auth(HttpContext c, Func<Session, IResult> f) { var s = S(c); if (s == null) return Fail(401, "Unauthorized", "Niet ingelogd"); lock (s) return f(s); }

    /// <summary>Routes run at 10:00 and 15:00; "A" is pick-up at the counter now.</summary>
    static DateTime NextRoute(DateTime t) => t.Hour < 10 ? t.Date.AddHours(10) : t.Hour < 15 ? t.Date.AddHours(15) : t.Date.AddDays(1).AddHours(10);

    static object CarInfo(Car c, Plate p)
    {
        var m = Models.First(x => x.Id == c.ModelId);
        return new
        {
            CarId = c.Id, Manufacturer = Makes.First(x => x.Id == m.Make).Name, ManufacturerId = m.Make, TypeId = int.Parse(c.Id), ModelId = int.Parse(m.Id),
            CarModel = m.Name, CarType = c.Name, YearOfProductionFrom = m.FromY, MonthOfProductionFrom = m.FromM,
            YearOfProductionTo = m.ToY == 0 ? (int?)null : m.ToY, MonthOfProductionTo = m.ToY == 0 ? (int?)null : m.ToM, c.Engine, Power = c.Kw + " kW",
            Kilowatt = c.Kw, Horsepower = (int)Math.Round(c.Kw * 1.3596), MotorCodes = c.MotorCodes, ApkDate = p?.Apk, DateAscription = p?.FirstAdmission,
            DateFirstAdmission = p?.FirstAdmission, DateFirstAdmissionNL = p?.FirstAdmission,
        };
    }

    static object ProductJson(Product p, HttpContext c)
    {
        var now = DateTime.Now;
        return new
        {
            p.Id, p.ArticleNo, AlfaCode = Bare(p.ArticleNo), p.Name, BrandName = p.Brand, ProductGroupId = p.CategoryId, ProductGroup = Categories.First(x => x.Id == p.CategoryId).Name,
            BrutoPrice = p.Bruto, NettoPrice = p.Netto, UnitsPerSale = 1, QuantityLinkedWarehouse = p.Linked, QuantityAllWarehouses = p.All,
            AvailableLinkedWarehouse = p.Linked > 0 ? now : NextRoute(now).AddDays(1), AvailableNextRoute = NextRoute(now),
            ProductAttributes = p.Attrs.Select(a => new { a.Id, a.Name, ShortName = a.Id, a.Value, a.Unit }),
            Images = new[] { $"{c.Request.Scheme}://{c.Request.Host}/ghs/images/{p.Id}.png" },
            Valnevik = new { ProductId = Bare(p.ArticleNo), ProductGroupId = p.ValnevikGroup },
        };
    }

    static object LineJson(Line l) => new
    {
        l.Id, ItemType = "Product", ProductId = l.P.Id, AlfaCode = Bare(l.P.ArticleNo), ProductName = l.P.Name, ProductDescription = $"{l.P.Brand} {l.P.Name}",
        UnitsPerSale = 1, l.Quantity, NettoPrice = l.P.Netto, BrutoPrice = l.P.Bruto, l.P.ArticleNo, l.Characteristic, HasImage = true, ImageLink = $"/ghs/images/{l.P.Id}.png",
        CountryCode = "NL", ProductGroup = Categories.First(x => x.Id == l.P.CategoryId).Name, ProductGroupId = l.P.CategoryId, l.CarId,
    };

    static double Total(Session s) => Math.Round(s.Cart.Sum(l => l.Quantity * l.P.Netto), 2);

    public void Map(WebApplication app)
    {
        var g = app.MapGroup("/ghs/api");
        g.MapPost("auth/credentials", async (HttpContext c) =>
        {
            var f = await c.Request.ReadFormAsync();
            if (!Accounts.Any(a => a.ApiKey == c.Request.Headers["X-ApiKey"] && a.UserName.Equals(f["UserName"], StringComparison.OrdinalIgnoreCase) && a.Password == f["Password"]))
                return Fail(401, "Unauthorized", "Invalid UserName, Password or ApiKey");
            var s = new Session { Id = Guid.NewGuid().ToString("N"), User = f["UserName"] };
            Sessions[s.Id] = s;
            return J(new { SessionId = s.Id, UserName = s.User });
        });
        g.MapGet("cars", (HttpContext c) => Auth(c, s => J(new { Manufacturers = Makes.Select(m => new { ManufacturerId = m.Id, ManufacturerName = m.Name }) })));
        g.MapGet("cars/{make}", (HttpContext c, string make) => Auth(c, s => J(new
        {
            ManufacturerId = make, Models = Models.Where(m => m.Make.Equals(make, StringComparison.OrdinalIgnoreCase)).Select(m => new
            { ModelId = m.Id, ModelName = m.Name, YearOfProductionFrom = m.FromY, MonthOfProductionFrom = m.FromM, YearOfProductionTo = m.ToY, MonthOfProductionTo = m.ToM, Group = m.Name.Split(' ')[0] }),
        })));
        g.MapGet("cars/{make}/{model}", (HttpContext c, string make, string model) => Auth(c, s => J(new
        {
            ManufacturerId = make, ModelId = int.TryParse(model, out var n) ? n : 0,
            Types = Cars.Where(x => x.ModelId == model && Models.Any(m => m.Id == model && m.Make.Equals(make, StringComparison.OrdinalIgnoreCase))).Select(x =>
            {
                var m = Models.First(y => y.Id == x.ModelId);
                return new { TypeId = x.Id, TypeName = $"{x.Name} {x.Kw} kW", YearOfProductionFrom = m.FromY, MonthOfProductionFrom = m.FromM, YearOfProductionTo = m.ToY, MonthOfProductionTo = m.ToM, Remark = string.Join(", ", x.MotorCodes), Group = m.Name };
            }),
        })));
        g.MapGet("cars/info/car/{id}", (HttpContext c, string id) => Auth(c, s =>
            Cars.FirstOrDefault(x => x.Id == id) is { } car ? J(new { CarInfo = CarInfo(car, null) }) : Fail(404, "NotFound", "Onbekend voertuig " + id)));
        g.MapGet("cars/info/licenseplate/{plate}", (HttpContext c, string plate) => Auth(c, s =>
        {
            var p = Plates.FirstOrDefault(x => x.Nr == Bare(plate));
            return J(new { CarInfos = p == null ? new object[0] : p.Cars.Select(id => CarInfo(Cars.First(x => x.Id == id), p)).ToArray() });
        }));
        g.MapGet("cars/{id}/categories/groups", (HttpContext c, string id) => Auth(c, s => J(new
        {
            Categories = Categories.Where(_ => Cars.Any(x => x.Id == id)).Select(x => new { GroupName = x.Group, CategoryId = x.Id, x.Name, HasPartsLayout = false, HasProducts = Products.Any(p => p.CategoryId == x.Id && p.Cars.Contains(id)) }),
        })));
        g.MapGet("products/car/{id}", (HttpContext c, string id, string categoryId) => Auth(c, s =>
            J(new { Products = Products.Where(p => p.Cars.Contains(id) && (categoryId == null || p.CategoryId == categoryId)).Select(p => ProductJson(p, c)) })));
        g.MapGet("products", (HttpContext c, string searchTerm) => Auth(c, s =>
        {
            var t = Bare(searchTerm);
            var found = t.Length == 0 ? new Product[0] : Products.Where(p => Bare(p.ArticleNo).Contains(t) || Bare(p.Name).Contains(t) || Bare(p.Brand) == t);
            return J(new { Products = found.Select(p => ProductJson(p, c)) });
        }));
        g.MapGet("cart", (HttpContext c) => Auth(c, s => J(new { Items = s.Cart.Select(LineJson), TotalAmount = Total(s) })));
        g.MapDelete("cart/items", (HttpContext c) => Auth(c, s => { s.Cart.Clear(); return J(new { }); }));
        g.MapPost("cart/items", async (HttpContext c) =>
        {
            var i = await c.Request.ReadFromJsonAsync<CartIn>(Opt);
            return Auth(c, s =>
            {
                var p = Products.FirstOrDefault(x => x.Id == i.ProductId);
                if (p == null) return Fail(404, "ProductNotFound", "Onbekend product " + i.ProductId);
                if (i.Quantity <= 0) return Fail(400, "InvalidQuantity", "Aantal moet groter dan 0 zijn");
                var l = new Line("ci-" + ++s.Next, p, i.Quantity, i.CarId, i.Characteristic);
                s.Cart.Add(l);
                return J(new { CartItem = LineJson(l), NewTotalAmount = Total(s) });
            });
        });
        g.MapPut("cart/items/{id}", async (HttpContext c, string id) =>
        {
            var i = await c.Request.ReadFromJsonAsync<CartIn>(Opt);
            return Auth(c, s =>
            {
                var n = s.Cart.FindIndex(x => x.Id == id);
                if (n < 0) return Fail(404, "CartItemNotFound", "Onbekende regel " + id);
                if (i.Quantity <= 0) return Fail(400, "InvalidQuantity", "Aantal moet groter dan 0 zijn");
                s.Cart[n] = s.Cart[n] with { Quantity = i.Quantity, CarId = i.CarId, Characteristic = i.Characteristic };
                return J(new { CartItem = LineJson(s.Cart[n]), NewTotalAmount = Total(s) });
            });
        });
        g.MapDelete("cart/items/{id}", (HttpContext c, string id) => Auth(c, s =>
            s.Cart.RemoveAll(x => x.Id == id) == 0 ? Fail(404, "CartItemNotFound", "Onbekende regel " + id) : J(new { NewTotalAmount = Total(s) })));
        g.MapGet("cart/routes", (HttpContext c) => Auth(c, s => J(new { Routes = new[] { new { Id = "N", When = NextRoute(DateTime.Now) }, new { Id = "A", When = DateTime.Now } } })));
        g.MapGet("cart/items/{id}/shipping", (HttpContext c, string id) => Auth(c, s =>
        {
            var l = s.Cart.FirstOrDefault(x => x.Id == id);
            if (l == null) return Fail(404, "CartItemNotFound", "Onbekende regel " + id);
            // Taken from the linked warehouse first, then the central one; the rest is back-ordered.
            int linked = Math.Min(l.Quantity, l.P.Linked), central = Math.Min(l.Quantity - linked, l.P.All - l.P.Linked), rest = l.Quantity - linked - central;
            var route = NextRoute(DateTime.Now);
            var parts = new[] { ("Filiaal", linked, route), ("Centraal magazijn", central, route.AddDays(1)), ("Nalevering", rest, DateTime.Today.AddDays(7)) };
            return J(new { Shipments = parts.Where(x => x.Item2 > 0).Select((x, n) => new { ShipmentId = $"{id}-{n + 1}", ShipmentLocation = x.Item1, DeliveryDate = x.Item3, AvailableNextRoute = route, Quantity = x.Item2 }) });
        }));
        g.MapPost("cart/place-order", async (HttpContext c) =>
        {
            var o = await c.Request.ReadFromJsonAsync<OrderIn>(Opt);
            return Auth(c, s =>
            {
                if (s.Cart.Count == 0) return Fail(400, "CartEmpty", "De winkelwagen is leeg");
                var bad = (o.ItemsOnRoutes ?? new()).FirstOrDefault(r => !s.Cart.Any(l => l.Id == r.CartItemId) || (r.RouteId != "N" && r.RouteId != "A"));
                if (bad != null) return Fail(400, "InvalidRoute", $"Regel {bad.CartItemId} op route {bad.RouteId} bestaat niet");
                var placed = new
                {
                    Id = "orders/" + Interlocked.Increment(ref orders), PlacedOn = DateTime.Now, UserName = s.User, SessionId = s.Id,
                    PlaceOrderRequest = o with { ItemsOnRoutes = o.ItemsOnRoutes ?? new() }, TotalAmount = Total(s), Items = s.Cart.Select(LineJson).ToList(),
                };
                s.Cart.Clear();
                return J(new { NewSessionId = s.Id, PlacedOrder = placed });
            });
        });
        g.MapPost("valnevik/place-order", async (HttpContext c) =>
        {
            var o = await c.Request.ReadFromJsonAsync<VOrderIn>(Opt);
            return Auth(c, s =>
            {
                if (o.CartItems == null || o.CartItems.Count == 0) return Fail(400, "NoLines", "Geen orderregels");
                var bad = o.CartItems.FirstOrDefault(l => l.Quantity <= 0 || !Products.Any(p => $"{Bare(p.ArticleNo)}-{p.ValnevikGroup}" == l.ProductId));
                if (bad != null) return Fail(400, "ProductNotFound", "Onbekend product of aantal: " + bad.ProductId);
                return J(new { OrderId = "orders/" + Interlocked.Increment(ref orders), o.Pickup, Lines = o.CartItems.Count });
            });
        });
        g.MapGet("valnevik/products", (HttpContext c, string productIds) => Auth(c, s =>
        {
            var ids = (productIds ?? "").Split(',', StringSplitOptions.RemoveEmptyEntries);
            return J(new { Products = Products.Where(p => ids.Contains($"{Bare(p.ArticleNo)}-{p.ValnevikGroup}")).Select(p => ProductJson(p, c)) });
        }));
        // The GHS webshop as 002's session uses it: XML login with an auth token for the shop page, the cart camel-cased with the brand under product.
        var tokens = new ConcurrentDictionary<string, string>();
        var w = app.MapGroup("/ghs/shop");
        w.MapPost("auth/credentials", async (HttpContext c) =>
        {
            var f = await c.Request.ReadFormAsync();
            if (!Accounts.Any(a => a.ApiKey == c.Request.Headers["X-ApiKey"] && a.UserName.Equals(f["UserName"], StringComparison.OrdinalIgnoreCase) && a.Password == f["Password"]))
                return Results.Content("<AuthenticateResponse><ResponseStatus><ErrorCode>Unauthorized</ErrorCode></ResponseStatus></AuthenticateResponse>", "application/xml", statusCode: 401);
            var s = new Session { Id = Guid.NewGuid().ToString("N"), User = f["UserName"] };
            Sessions[s.Id] = s;
            var token = Guid.NewGuid().ToString("N");
            tokens[token] = s.Id;
            return Results.Content(new System.Xml.Linq.XElement("AuthenticateResponse", new System.Xml.Linq.XElement("SessionId", s.Id), new System.Xml.Linq.XElement("UserName", s.User),
                new System.Xml.Linq.XElement("AuthToken", token)).ToString(), "application/xml");
        });
        w.MapGet("cart", (HttpContext c) => Auth(c, s => Results.Json(new
        {
            items = s.Cart.Select(l => new { id = l.Id, productId = l.P.Id, articleNo = l.P.ArticleNo, productName = l.P.Name, quantity = l.Quantity, brutoPrice = l.P.Bruto, nettoPrice = l.P.Netto, product = new { brandName = l.P.Brand } }),
            totalAmount = Total(s),
        })));
        // The shop page (wsv_URL2): ?auth_token=, optionally under car/licenseplate/{plate}/home; its add links fill the session's cart.
        w.MapGet("web/{**path}", (string path, string auth_token, string productId, int? quantity) =>
        {
            if (!tokens.TryGetValue(auth_token ?? "", out var id) || !Sessions.TryGetValue(id, out var s)) return Results.Content("Niet ingelogd", "text/plain", statusCode: 401);
            var plate = Plates.FirstOrDefault(p => path != null && path.StartsWith("car/licenseplate/") && p.Nr == Bare(path.Split('/')[2]));
            lock (s)
            {
                if (path == "add" && Products.FirstOrDefault(p => p.Id == productId) is { } add) s.Cart.Add(new Line("ci-" + ++s.Next, add, quantity ?? 1, null, null));
                var html = new System.Text.StringBuilder($"<html><head><title>GHS webshop{(plate == null ? "" : " - " + plate.Nr)}</title></head><body><table>");
                foreach (var p in Products.Where(p => plate == null || p.Cars.Intersect(plate.Cars).Any()))
                    html.Append($"<tr><td>{p.ArticleNo}</td><td>{p.Brand} {p.Name}</td><td>{p.Netto:0.00}</td><td><a href=\"/ghs/shop/web/add?auth_token={auth_token}&amp;productId={p.Id}&amp;quantity=1\">In winkelwagen</a></td></tr>");
                html.Append("</table><ul>").Append(string.Concat(s.Cart.Select(l => $"<li>{l.Quantity} x {l.P.ArticleNo} {l.P.Name}</li>"))).Append("</ul></body></html>");
                return Results.Content(html.ToString(), "text/html");
            }
        });
        app.MapGet("/ghs/images/{id}.png", (string id) =>
        {
            if (!Products.Any(p => p.Id == id)) return Results.NotFound();
            var dir = new DirectoryInfo(AppContext.BaseDirectory);
            while (dir != null && !File.Exists(Path.Combine(dir.FullName, "assets", "placeholder.png"))) dir = dir.Parent;
            return dir == null ? Results.NotFound() : Results.File(Path.Combine(dir.FullName, "assets", "placeholder.png"), "image/png");
        });
    }
}

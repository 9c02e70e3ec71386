// Stand-in for the ROB-net REST API v2 (lease service requests and invoices), with its own request register; a bearer token is required.
using System.Text.Json.Nodes;

public class RobNet : IService
{
    class Verzoek
    {
        public string Id = Guid.NewGuid().ToString(), Status = "approved", Kenteken, Werkorder, RemarkSupplier, RemarkLessor, Contact, Telefoon;
        public int Nummer, Leverancier, Lessor = 501, Dagen = 1; public DateTime Aangemaakt = DateTime.UtcNow, Gewijzigd = DateTime.UtcNow, Werkplaatsdatum = DateTime.Today;
        public List<(string Code, string Operatie, string Reden, string Waarde, decimal Prijs)> Onderdelen = new();
        public List<(int Id, decimal Bedrag)> Facturen = new();
        public decimal Goedgekeurd => Onderdelen.Sum(o => o.Prijs);
        public decimal Gefactureerd => Facturen.Sum(f => f.Bedrag);
    }

    static readonly Dictionary<string, string> RobCodes = new() { ["5401"] = "Kilometerstand", ["1101"] = "Olie verversen", ["2301"] = "Remblokken voor", ["19"] = "Registreren", ["01"] = "Vervangen", ["99"] = "Overig", ["10"] = "Onderhoud" };
    static readonly object Sync = new();
    static int s_nummer = 7000, s_factuur = 900;
    static readonly List<Verzoek> Verzoeken = new()
    {
        new() { Nummer = ++s_nummer, Leverancier = 12345, Kenteken = "61ZXN8", Werkorder = "WO-2024-0815", Onderdelen = { ("1101", "01", "10", "", 89.50m), ("2301", "01", "10", "", 210.00m) } },
        new() { Nummer = ++s_nummer, Leverancier = 12345, Kenteken = "VGK23B", Werkorder = "WO-2024-0816", Status = "requested", Onderdelen = { ("2301", "01", "10", "", 245.00m) } },
    };

    public void Map(WebApplication app)
    {
        app.MapGet("/v2/servicerequests", (HttpContext c) => Met(c, () => Results.Json(new
        {
            serviceRequests = Verzoeken.Select(v => new { href = $"/v2/servicerequests/{v.Id}", id = v.Id, lastModifiedUtc = v.Gewijzigd, lessorId = v.Lessor, lessorName = "LEASE NEDERLAND B.V.",
                serviceRequestNumber = v.Nummer, supplierId = v.Leverancier, licensePlate = v.Kenteken, workOrderNumber = v.Werkorder, status = v.Status, invoicing = Facturatie(v) }).ToList(),
            hasMore = false,
        })));

        app.MapGet("/v2/servicerequests/{id}", (HttpContext c, string id) => Met(c, () => Results.Json(new { data = Gegevens(Zoek(id)) })));

        app.MapPost("/v2/servicerequests", (HttpContext c, JsonObject body) => Met(c, () =>
        {
            var kenteken = (string)J(J(body, "vehicle"), "licensePlate");
            if (string.IsNullOrWhiteSpace(kenteken)) throw new RobFout(400, "VEHICLE_REQUIRED", "Het kenteken ontbreekt");
            if ((int?)J(body, "supplierId") is not > 0) throw new RobFout(400, "SUPPLIER_REQUIRED", "Het leveranciersnummer ontbreekt");
            var a = J(body, "appointment");
            var v = new Verzoek
            {
                Nummer = ++s_nummer, Status = (string)J(body, "status") ?? "draft", Leverancier = (int)J(body, "supplierId"), Kenteken = kenteken, Werkorder = (string)J(a, "workOrderNumber"),
                Werkplaatsdatum = (DateTime?)J(a, "workshopDate") ?? DateTime.Today, Dagen = (int?)J(a, "estimatedDurationInDays") ?? 1, Contact = (string)J(J(a, "contact"), "name"),
                Telefoon = (string)J(J(a, "contact"), "phone"), RemarkSupplier = (string)J(J(body, "remarks"), "supplier"),
            };
            foreach (var o in (J(body, "Components") as JsonArray) ?? new JsonArray())
                v.Onderdelen.Add(((string)J(J(o, "Rob"), "Code"), (string)J(J(o, "Operation"), "Code"), (string)J(J(o, "Reason"), "Code"), (string)J(o, "Value"), 0m));
            Verzoeken.Add(v);
            return Results.Json(new { data = Gegevens(v) }, statusCode: 201);
        }));

        app.MapGet("/v2/servicerequests/{id}/invoicetemplate", (HttpContext c, string id) => Met(c, () =>
        {
            var v = Zoek(id);
            if (v.Status != "approved") throw new RobFout(409, "NOT_APPROVED", $"Serviceaanvraag {v.Nummer} is niet goedgekeurd (status {v.Status})");
            return Results.Json(new
            {
                invoiceType = "Debit", currencyType = "EUR",
                identityReceiver = new { robNumber = v.Lessor, name = "LEASE NEDERLAND B.V.", address = new { street = "Leaseplein", streetNumber = 1, postalCode = "1000AA", city = "Amsterdam" } },
                totalAmountToInvoice = v.Goedgekeurd - v.Gefactureerd, totalAmountInvoiced = v.Facturen.Select(f => new { vatPercentage = 21, priceWithoutVat = f.Bedrag }).ToList(),
            });
        }));

        app.MapPost("/v2/servicerequests/{id}/invoices", (HttpContext c, string id, JsonObject body) => Met(c, () =>
        {
            var v = Zoek(id);
            if (v.Status != "approved") throw new RobFout(409, "NOT_APPROVED", $"Serviceaanvraag {v.Nummer} is niet goedgekeurd (status {v.Status})");
            var bedrag = (decimal?)J(J(body, "total"), "excludingVat") ?? 0;
            var open = v.Goedgekeurd - v.Gefactureerd;
            if (bedrag > open) throw new RobFout(422, "AMOUNT_EXCEEDS_APPROVED", $"Factuurbedrag {bedrag:0.00} is hoger dan het goedgekeurde openstaande bedrag {open:0.00}");
            if (string.IsNullOrEmpty((string)J(body, "invoiceNumber"))) throw new RobFout(400, "INVOICE_NUMBER_REQUIRED", "Het factuurnummer ontbreekt");
            var factuur = (++s_factuur, bedrag);
            v.Facturen.Add(factuur);
            if (v.Gefactureerd >= v.Goedgekeurd) v.Status = "invoiced";
            v.Gewijzigd = DateTime.UtcNow;
            return Results.Json(new { id = factuur.Item1 }, statusCode: 201);
        }));
    }

    class RobFout(int status, string code, string tekst) : Exception(tekst) { public int Status = status; public string Code = code; }

    /// <summary>Runs a call under the register lock, with the bearer token checked; a refusal becomes the API's error body.</summary>
    static IResult Met(HttpContext c, Func<IResult> doe)
    {
        try
        {
            var auth = c.Request.Headers.Authorization.ToString();
            // Any bearer token longer than the bare prefix is accepted in this stub, whatever its
            // content, whereas the real API validates the token before serving the call.
            if (!auth.StartsWith("Bearer ") || auth.Length <= 7) throw new RobFout(401, "UNAUTHORIZED", "Geen geldig bearer token");
            lock (Sync) return doe();
        }
        catch (RobFout f)
        {
            return Results.Json(new { type = "about:blank", title = f.Message, status = f.Status, detail = f.Message, traceId = c.TraceIdentifier, errors = new[] { new { code = f.Code, description = f.Message } } }, statusCode: f.Status);
        }
    }

    /// <summary>A member of a JSON object by name, case-insensitive (the client writes some names capitalised).</summary>
    static JsonNode J(JsonNode n, string naam) => (n as JsonObject)?.FirstOrDefault(p => string.Equals(p.Key, naam, StringComparison.OrdinalIgnoreCase)).Value;

    static Verzoek Zoek(string id) => Verzoeken.FirstOrDefault(v => v.Id == id || v.Nummer.ToString() == id) ?? throw new RobFout(404, "NOT_FOUND", $"Serviceaanvraag {id} bestaat niet");

    static object Facturatie(Verzoek v) => new { status = v.Status == "invoiced" ? "Invoiced" : v.Status == "approved" ? "ReadyForInvoicing" : "NotReadyForInvoicing",
        totalAmountApproved = v.Goedgekeurd, totalAmountToInvoice = v.Goedgekeurd - v.Gefactureerd, totalAmountInvoiced = v.Gefactureerd };

    static object Gegevens(Verzoek v) => new
    {
        id = v.Id, creationTimeStamp = v.Aangemaakt, status = v.Status, readOnly = v.Status == "invoiced", supplierId = v.Leverancier, lessorId = v.Lessor, licensePlate = v.Kenteken,
        remarks = new { supplier = v.RemarkSupplier, lessor = v.RemarkLessor },
        appointment = new { workshopDate = v.Werkplaatsdatum, workOrderNumber = v.Werkorder, contact = new { name = v.Contact, phone = v.Telefoon }, estimatedDurationInDays = v.Dagen },
        components = v.Onderdelen.Select((o, i) => new
        {
            id = $"0f000000-0000-0000-0000-{i + 1:D12}", rob = new { code = o.Code, description = RobCodes.GetValueOrDefault(o.Code ?? "") }, supplierCode = o.Code,
            operation = new { code = o.Operatie, description = RobCodes.GetValueOrDefault(o.Operatie ?? "") }, reason = new { code = o.Reden, description = RobCodes.GetValueOrDefault(o.Reden ?? "") },
            value = o.Waarde, price = o.Prijs, status = new { code = v.Status == "draft" ? "D" : "A", description = v.Status == "draft" ? "Concept" : "Goedgekeurd" },
        }).ToList(),
        invoicing = Facturatie(v),
    };
}

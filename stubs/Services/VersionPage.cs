// Stand-in for the vendor's version page (/download/_latestversion.htm): shows the newest released program version.
public class VersionPage : IService
{
    static readonly (int Version, DateTime Released)[] Releases = { (5120, new(2024, 1, 15)), (5130, new(2024, 9, 2)), (5140, new(2025, 3, 10)), (5150, new(2099, 1, 1)) };

    public void Map(WebApplication app) => app.MapGet("/download/_latestversion.htm", () =>
    {
        var latest = Releases.Where(r => r.Released <= DateTime.Today).MaxBy(r => r.Version);
        return Results.Content($"<html><body><h3>Easy-work</h3><p>Nieuwste versie: <span id=\"versie\">{latest.Version}</span> ({latest.Released:dd-MM-yyyy})</p>" +
            "<p>Uw versie: <span id=\"versieoud\"></span></p></body></html>", "text/html");
    });
}

' Jobs of part 006 PrineviaEasyCore.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.Database
Imports Prinevia.QuickORM

Partial Public Class HostJobs

    ''' <summary>J006-1 [article numbers…]: article info from the webshop service, for a known and an unknown number by default.</summary>
    Public Shared Sub J006_1(args As String())
        ' The service address is the ServicesUrl setting with the web service endpoint path
        ' appended, so the setting holds only the base address.
        Dim url = Setting("ServicesUrl") & "/WebShopInterface.asmx"
        Dim context As New EcContext With {.Filiaalnr = 1}
        ' Any given arguments replace both built-in article numbers entirely; with no arguments
        ' the known and the unknown number are queried in turn.
        For Each nr In If(args.Length > 0, args, {"OF-1234", "ZZ-999"})
            Dim ai = EasyInterface.EiEasyTradeArtikelInfo.GetInfoExt(context, url, 1, "secret", "user", "password", nr, 0, 1, 1, "")
            ' A missing result, or one whose article number is Nothing, is reported as not found
            ' and skipped, so the stock and alternative lines below only run for a resolved
            ' article.
            If ai Is Nothing OrElse ai.Artikelnummer Is Nothing Then
                Console.WriteLine("{0}: not found", nr)
                Continue For
            End If
            Console.WriteLine(ArtikelLine(ai))
            ' Per-branch stock is printed as key/value pairs joined by commas, so an empty
            ' collection prints empty parentheses after the total.
            Console.WriteLine("  stock {0} ({1})", ai.VoorraadTotaal, String.Join(", ", ai.VoorraadPerFiliaal.Select(Function(v) $"branch {v.Key}: {v.Value}")))
            ' Alternatives reuse the main article's one-line format and are indented under it.
            For Each alt In ai.AlternatieveArtikelen
                Console.WriteLine("  alternative " & ArtikelLine(alt))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Formats one article as a single line, with both prices to two decimals, e.g. a gross price
    ''' of 12.5 prints as 12.50.
    ''' </summary>
    Private Shared Function ArtikelLine(ai As EcArtikelInfo) As String
        Return $"{ai.Artikelnummer} ({ai.InternArtikelnummerLeverancier}, group {ai.Artikelgroep}) {ai.Omschrijving} / {ai.AanvullendeOmschrijving}: gross {ai.BrutoPrijs:0.00}, discount {ai.KortingsPercentage}% {ai.KortingsCode}, net {ai.NettoPrijs:0.00}, stock {ai.VoorraadTotaal}"
    End Function

    ''' <summary>J006-4 [name] [plate]: stores a customer, a car and an SMS template, then renders the template for them.</summary>
    Public Shared Sub J006_4(args As String())
        Dim cs = Setting("EasyWork")
        Dim kenteken = Arg(args, 1, "12ABC3")
        ' The insert and the SCOPE_IDENTITY select run as one batch, so the first cell of the
        ' returned table is the new customer's id.
        Dim cmd As New ExtSqlCommand("INSERT INTO Relaties (rel_Naam) VALUES (@naam); SELECT CAST(SCOPE_IDENTITY() AS int)", False, cs)
        cmd.AddSqlParameter("@naam", Arg(args, 0, "J. de Vries"))
        Dim klantnr = CInt(cmd.GetDataTable.Rows(0)(0))
        ' The car row points to its owner through the id just read, so the customer insert must
        ' come first.
        cmd = New ExtSqlCommand("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_Eigenaar, ken_Automerk) VALUES (@guid, @kenteken, @nr, @merk)", False, cs)
        cmd.AddSqlParameter("@guid", Guid.NewGuid)
        cmd.AddSqlParameter("@kenteken", kenteken)
        cmd.AddSqlParameter("@nr", klantnr)
        cmd.AddSqlParameter("@merk", "Volvo")
        cmd.ExecuteNonQuery()
        ' The template is stored only after the customer and car exist, so its query can find them
        ' when rendered.
        Dim id = AddBerichtenTemplate(cs)
        Dim template As New EcBerichtenTemplate(cs, id)
        Console.WriteLine("{0} ({1}): {2}", template.Naam, template.Soort, template.Template)
        ' These are the same two values the stored query filters on through @klantnr and
        ' @kenteken.
        Console.WriteLine(template.RenderTemplate(klantnr, kenteken))
    End Sub

    ''' <summary>Stores an SMS template with its query and three placeholders; returns its id.</summary>
    Public Shared Function AddBerichtenTemplate(cs As String) As Integer
        ' The query text is stored first because both the field rows and the template row refer to
        ' its id.
        Dim cmd As New ExtSqlCommand("INSERT INTO BerichtenTemplatesData (btd_SQL) VALUES (@sql); SELECT CAST(SCOPE_IDENTITY() AS int)", False, cs)
        cmd.AddSqlParameter("@sql", "SELECT rel_Naam, ken_Kenteken, ken_Automerk FROM Relaties INNER JOIN Kenteken ON ken_Eigenaar = rel_InternRelatienr WHERE rel_InternRelatienr = @klantnr AND ken_Kenteken = @kenteken")
        Dim dataId = CInt(cmd.GetDataTable.Rows(0)(0))
        ' Each spec is split on spaces into placeholder, column and number, e.g. "[KENTEKEN]
        ' ken_Kenteken 1" gives field [KENTEKEN], column ken_Kenteken and format 1.
        For Each f In From x In {"[NAAM] rel_Naam 0", "[KENTEKEN] ken_Kenteken 1", "[MERK] ken_Automerk 0"} Select x.Split(" "c)
            cmd = New ExtSqlCommand("INSERT INTO BerichtenTemplatesDataFields (btf_TemplateData, btf_TemplateField, btf_DataField, btf_Omschrijving, btf_VerkorteNaam, btf_SpecialDisplayFormat) VALUES (@data, @field, @column, @oms, @kort, @format)", False, cs)
            cmd.AddSqlParameter("@data", dataId)
            cmd.AddSqlParameter("@field", f(0))
            cmd.AddSqlParameter("@column", f(1))
            cmd.AddSqlParameter("@oms", f(1))
            ' The short name is the placeholder without its brackets, e.g. [MERK] becomes MERK.
            cmd.AddSqlParameter("@kort", f(0).Trim("["c, "]"c))
            ' The third part goes through CInt, so it must be an integer string.
            cmd.AddSqlParameter("@format", CInt(f(2)))
            cmd.ExecuteNonQuery()
        Next
        ' The template row is inserted last, linked to the stored query by dataId; its id is
        ' returned to the caller.
        cmd = New ExtSqlCommand("INSERT INTO BerichtenTemplates (bt_Soort, bt_Naam, bt_Omschrijving, bt_Template, bt_TemplateData) VALUES (@soort, @naam, @oms, @template, @data); SELECT CAST(SCOPE_IDENTITY() AS int)", False, cs)
        cmd.AddSqlParameter("@soort", CInt(EcBerichtenTemplate.BerichtenTemplateSoort.SMS))
        cmd.AddSqlParameter("@naam", "Auto klaar")
        cmd.AddSqlParameter("@oms", "Melding auto gereed")
        ' Each bracketed name in the text matches one of the three field rows stored above.
        cmd.AddSqlParameter("@template", "Beste [NAAM], uw [MERK] met kenteken [KENTEKEN] staat klaar.")
        cmd.AddSqlParameter("@data", dataId)
        Return CInt(cmd.GetDataTable.Rows(0)(0))
    End Function

    ''' <summary>J006-5 [table]: stores field constants for a table (one field an alias of a field in another table) and reads them back.</summary>
    Public Shared Sub J006_5(args As String())
        Dim cs = Setting("EasyWork")
        Dim tabel = Arg(args, 0, "J006Artikel")
        ' The J006Bedrag constant is stored first so that art_Prijs can name it in its alias
        ' column.
        AddConstante(cs, "J006Bedrag", "Bedrag", "", "Bedrag", TypeCode.Decimal, 11, "N2", 1)
        AddConstante(cs, tabel, "art_Artikelnr", "", "Artikelnummer", TypeCode.String, 20, "", 0)
        ' This field has no length or format of its own; its alias column holds the other table
        ' and field joined by a comma.
        AddConstante(cs, tabel, "art_Prijs", "J006Bedrag,Bedrag", "Verkoopprijs", TypeCode.String, 0, "", 0)
        ' The reader is given the same table name that the two field rows were stored under.
        Dim reader As New Constanten.AtlConstantenReader(New ExtDbContext(cs), tabel)
        For Each r In reader.Rows
            Console.WriteLine("{0}: ""{1}"" {2} len {3} format '{4}' {5}", r.Veldnaam, r.Omschrijving, r.DataType, r.MaxLength, r.FormatString, r.Alignment)
        Next
    End Sub

    Public Shared Sub AddConstante(cs As String, tabel As String, veld As String, alsVeld As String, omschrijving As String, type As TypeCode, lengte As Integer, format As String, alignment As Short)
        ' The same @type value fills both cs_ConstanteType and cs_DataType.
        Dim cmd As New ExtSqlCommand("INSERT INTO CConstanten (cs_TabelNaam, cs_VeldNaam, cs_AlsVeldNaam, cs_Omschrijving, cs_ConstanteType, cs_DataType, cs_MaxLength, cs_FormatString, cs_Alignment) VALUES (@tabel, @veld, @als, @oms, @type, @type, @lengte, @format, @align)", False, cs)
        cmd.AddSqlParameter("@tabel", tabel)
        cmd.AddSqlParameter("@veld", veld)
        cmd.AddSqlParameter("@als", alsVeld)
        cmd.AddSqlParameter("@oms", omschrijving)
        ' The TypeCode is stored as its integer value, e.g. Decimal as 15 and String as 18.
        cmd.AddSqlParameter("@type", CInt(type))
        cmd.AddSqlParameter("@lengte", lengte)
        cmd.AddSqlParameter("@format", format)
        cmd.AddSqlParameter("@align", CInt(alignment))
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>J006-6 [table] [fields…]: adds data-dictionary rows through the process-wide legacy connection in a transaction, then lists them.</summary>
    Public Shared Sub J006_6(args As String())
        Dim conn As New ALDETOR_DBConnection
        conn.OpenConnection(Setting("EasyWork"))
        ' The connection becomes the shared gConnection before the transaction starts.
        gConnection = conn
        conn.BeginTransaction()
        Dim ds As New ALDETOR_DataSet(conn)
        ds.OpenTable("SELECT DatabaseName, TableName, FieldName FROM A_DD")
        ' The first argument is always the table name; only arguments after it are fields, so a
        ' single argument uses the default fields with that table.
        For Each veld In If(args.Length > 1, args.Skip(1), {"ken_Kenteken", "ken_Automerk"})
            Dim row = ds.NewRow
            row("DatabaseName") = "EasyWork"
            row("TableName") = Arg(args, 0, "Kenteken")
            row("FieldName") = veld
            ds.Tables(0).Rows.Add(row)
        Next
        ' Update writes the added rows inside the open transaction, and Commit makes them
        ' permanent.
        ds.Update()
        conn.Commit()
        ' Transaction is cleared after Commit so the connection carries no finished transaction
        ' into the listing query.
        conn.Transaction = Nothing
        Dim dt = DiverseDatabase.BuildDataTable("SELECT DatabaseName, TableName, FieldName FROM A_DD ORDER BY TableName, FieldName")
        For Each r As DataRow In dt.Rows
            Console.WriteLine("{0}.{1}.{2}", r("DatabaseName"), r("TableName"), r("FieldName"))
        Next
        ' The connection stays open through the listing and is closed at the end.
        conn.CloseConnection()
    End Sub

End Class

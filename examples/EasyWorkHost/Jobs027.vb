' Jobs of part 027 PrineviaRDWWinforms: the RDW services screen as the .NET program hosts it (VB6Modus off) and as 016 hosts it for VB6 (on).
Imports System.Reflection
Imports Prinevia.Generic
Imports Prinevia.RDW
Imports Prinevia.RDW.EventData
Imports Prinevia.RDW.Winforms

Partial Public Class HostJobs

    ''' <summary>
    ''' Provider names paired with their enum values. The order matters: Keuze027 takes the first
    ''' two for VB6Modus and all three otherwise. Open027 looks up a provider's name here with
    ''' First, which throws for a provider missing from this table.
    ''' </summary>
    Private Shared ReadOnly Providers027 As (Naam As String, P As RDW_Provider)() = {("RDC", RDW_Provider.RDC), ("VWE", RDW_Provider.VWE), ("A2SP", RDW_Provider.A2SP)}

    ''' <summary>The garage's RDW settings and its vehicles, customers, inspectors and countries, in both the VB6 and the .NET tables.</summary>
    Friend Shared Sub Seed027()
        ' The parameters are shared across columns: @p0 fills most participant and user numbers,
        ' @p1 the inspection body number, @p2 and @p3 the user and password of the gateway, VWE
        ' and A2SP accounts alike, and @p4 a fixed early date for both date columns.
        Sql015("INSERT INTO RdcVast (Rdc_ProviderAllowed, Rdc_ProviderPreference, Rdc_Deelnemersnr, Rdc_APKDeelnemersnr, Rdc_BPMDeelnemersnr, Rdc_DVSDeelnemersnr, Rdc_NAPDeelnemersnr, Rdc_ORBDeelnemersnr, Rdc_OKRDeelnemersnr, Rdc_ROBDeelnemersnr, " &
               "Rdc_BedrijfsnrOrb, Rdc_KeuringsInstantienr, Rdc_Klantnr, Rdc_Gateway_Username, Rdc_Gateway_Password, Rdc_VWE_UserName, Rdc_VWE_UserNumber, Rdc_VWE_UserPassword, Rdc_A2SP_UserName, Rdc_A2SP_UserNumber, Rdc_A2SP_UserPassword, " &
               "Rdc_DatumBijgewerkt, Rdc_DatumWijzWachtw, Rdc_ROB_Bearer) VALUES (11, 1, @p0, @p0, @p0, @p0, @p0, @p0, @p0, '12345', '12345', @p1, @p0, @p2, @p3, @p2, @p0, @p3, @p2, @p0, @p3, @p4, @p4, 'rob-token')",
               RdwKlant, RdwKi, RdwUser, RdwPassword, New Date(2000, 1, 1))
        ' Each vehicle string splits on '|' into ten fields: plate, make, type, chassis, meldcode,
        ' fuel, odometer, first admission date, vehicle kind and owner. For 61ZXN8, v(6) is
        ' "84350" and v(9) is "1001", which is the seeded customer below.
        For Each v In {"61ZXN8|VOLKSWAGEN|GOLF|WVWZZZAUZJW214321|4321|B|84350|2018-03-15|P|1001", "VGK23B|FORD|TRANSIT CUSTOM|WF0YXXTTGYKR57788|7788|D|151400|2019-06-01|B|1002", "HX404T|TOYOTA|PRIUS|JTDKN3DU0A0051122|1122|B|98000|2020-01-10|P|1001"}.Select(Function(x) x.Split("|"c))
            ' Several parameters fill two columns each: the plate fills full and short form, the
            ' fuel both fuel columns, the odometer both readings, and the owner both owner and
            ' driver. The odometer registration date is always 30 days before the run date.
            Sql015("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_KentekenVerkort, ken_Automerk, ken_Autotype, ken_Chasisnr, ken_RDW_kode, ken_Brandstof, ken_Brandstof1, ken_Kilometerstand, ken_Tellerstand, ken_TellerSoort, " &
                   "ken_TellerRegistratieDatum, ken_Datum_afg_deel1, ken_DatumEersteToelating, ken_Voertuigsoort, ken_Eigenaar, ken_Bestuurder) VALUES (@p0, @p1, @p1, @p2, @p3, @p4, @p5, @p6, @p6, @p7, @p7, 'K', @p8, @p9, @p9, @p10, @p11, @p11)",
                   Guid.NewGuid(), v(0), v(1), v(2), v(3), v(4), v(5), CInt(v(6)), Date.Today.AddDays(-30), CDate(v(7)), v(8), CInt(v(9)))
        Next
        ' The customer strings hold number, name, street, and postcode with place together.
        ' Customer 1003 is the one made the company's own stock below.
        For Each k In {"1001|J. de Boer|Dorpsstraat 1|1234AB Ergenshuizen", "1002|Bouwbedrijf Smit B.V.|Havenweg 8|5678CD Werkdorp", "1003|Eigen voorraad|Industrieweg 5|5678CD Werkdorp"}.Select(Function(x) x.Split("|"c))
            Sql015("INSERT INTO Klant (kl_Klantnr, kl_Naam, kl_Straat, kl_PC_Woonpl, kl_Kontaktpers) VALUES (@p0, @p1, @p2, @p3, '')", CInt(k(0)), k(1), k(2), k(3))
            Sql015("INSERT INTO Relaties (rel_Naam) VALUES (@p0)", k(1))
            ' Both this insert and the next take MAX(rel_InternRelatienr), so they rely on the
            ' Relaties row inserted just before and on that number rising per insert. Reordering
            ' these statements would link a customer to another relation.
            Sql015("INSERT INTO RelKlanten (kla_GUID, kla_Klantnr, kla_Relatienr, kla_Actief, kla_GeenExterneDataVersturen) SELECT @p0, @p1, MAX(rel_InternRelatienr), 1, 0 FROM Relaties", Guid.NewGuid(), CInt(k(0)))
            ' The whole "postcode place" string goes into adr_Postcode, and adr_Plaats stays
            ' empty.
            Sql015("INSERT INTO RelAdres (adr_Relatienr, adr_SoortAdres, adr_Standaard, adr_Naam, adr_Adres, adr_Nr, adr_Postcode, adr_Plaats, adr_Land) SELECT MAX(rel_InternRelatienr), 1, 1, @p0, @p1, '', @p2, '', 'NL' FROM Relaties", k(1), k(2), k(3))
        Next
        ' The same two inspectors go into both user tables with the same pass numbers. Pass 123456
        ' is the one the jobs type and the one J027_12 expects its search to return.
        Sql015("INSERT INTO Gebruikers (gebr_UserId, gebr_Naam, gebr_VolledigeNaam, gebr_Keurmeester, gebr_Pasnummer, gebr_Keurmeesternaam) VALUES (7, 'jan', 'Jan de Vries', 1, '123456', 'J. de Vries'), (8, 'piet', 'Piet Jansen', 1, '654321', 'P. Jansen')")
        Sql015("INSERT INTO OptieGebruikers (gebr_UserId, gebr_Naam, gebr_NaamVolledig, gebr_Keurmeester, gebr_KeurmeesterPasnummer) VALUES (7, 'jan', 'Jan de Vries', 1, '123456'), (8, 'piet', 'Piet Jansen', 1, '654321')")
        ' Points the own-stock setting at customer 1003, seeded above.
        Sql015("INSERT INTO AVastGeg (cfg_Key, cfg_KlantnrEigenVoorraad) VALUES (1, 1003)")
        Sql015("INSERT INTO LandKodes (lk_Landkode2, lk_Landkode3, lk_Landnaam) VALUES ('NL', 'NLD', 'Nederland'), ('BE', 'BEL', 'België'), ('DE', 'DEU', 'Duitsland')")
    End Sub

    ''' <summary>The services screen on a form, set up as its host does (VB6Modus on or off), with the host printing what it receives.</summary>

    Friend Shared Function Open027(vb6 As Boolean, Optional provider As RDW_Provider = RDW_Provider.RDC) As ucDiensten
        ' A fixed size and a top-left position give screenshots taken by Snap015 the same framing
        ' on each run.
        Dim f As New Form With {.Text = "RDW diensten" & If(vb6, " (VB6)", ""), .Size = New Size(1280, 1000), .StartPosition = FormStartPosition.Manual, .Location = Point.Empty}
        ' The sample-check address matches the address seeded for customer 1003.
        Dim uc As New ucDiensten With {.Dock = DockStyle.Fill, .VB6Modus = vb6, .ConnectionString = Setting("EasyWork"), .PathTempFiles = IO.Path.GetTempPath(),
                                       .Steekproef_Huisnummer = "5", .Steekproef_Straat = "Industrieweg", .Steekproef_Postcode = "5678CD", .Steekproef_Woonplaats = "Werkdorp"}
        ' Both transaction events go to Transactie027, which also remembers the reference that
        ' Answer027 later types into prompts.
        AddHandler uc._RDWTransactie, Sub(t) Transactie027("_RDWTransactie", t)
        AddHandler uc._RDWTransactieAPK, Sub(t) Transactie027("_RDWTransactieAPK", t)
        AddHandler uc.UpdateKilometerstand, Sub(km, kenteken) Console.WriteLine("host: UpdateKilometerstand {0} km, {1}", km, kenteken)
        AddHandler uc.UpdateKentekenGegevens, Sub(k, apk, d, t, km, vin) Console.WriteLine("host: UpdateKentekenGegevens {0} APK tot {1:dd-MM-yyyy}, {2} km, {3}", k, apk, km, vin)
        f.Controls.Add(uc)
        f.Show()
        ' The form is shown before Initialize. Only the .NET host raises the shown event itself;
        ' VB6Modus skips that call.
        uc.Initialize()
        If Not vb6 Then uc.RaiseShownEvent()
        ' The provider is set through the radio group's EditValue, as a user's pick would set it.
        ' Pump023 then lets the screen react before the menu is read.
        CType(Find027(uc, "rgProvider"), DevExpress.XtraEditors.RadioGroup).EditValue = provider
        Pump023()
        ' Started only after the screen is up, so message boxes and prompts raised by every later
        ' step of the job are answered without a user.
        Answer027()
        ' Only visible menu links are listed, which are the services this mode and provider offer.
        Console.WriteLine("opened ({0}, {1}); services: {2}", If(vb6, "VB6Modus", ".NET"), Providers027.First(Function(p) p.P = provider).Naam, String.Join(", ", Nav027(uc).Where(Function(l) l.Visible).Select(Function(l) l.Caption)))
        Return uc
    End Function

    ''' <summary>The last transaction reference the RDW gave, which the user types when the screen asks for it.</summary>
    Private Shared Referentie027 As String = ""

    ''' <summary>
    ''' Prints one line per transaction event. The document size is added when a document came with
    ''' it, and approval and expiry are added for the APK subtype.
    ''' </summary>
    Private Shared Sub Transactie027(naam As String, t As ED_RDWTransactie)
        Dim apk = TryCast(t, ED_RDWTransactieAPK)
        Console.WriteLine("host: {0} {1} {2} transactie {3} {4:dd-MM-yyyy HH:mm} teller {5}{6} {7}{8}", naam, t.Dienst, t.Kenteken, t.Transactienummer, t.Transactiedatum, t.Tellerstand, t.Tellersoort,
                          If(t.Document Is Nothing, "", $"document {t.Document.Length} bytes "), If(apk Is Nothing, "", $"goedgekeurd {apk.APKGoedgekeurd} vervalt {apk.APKVervalDatum:dd-MM-yyyy}"))
        ' Takes the first answer field whose name contains "referentie" in any case, or is exactly
        ' "Orv Id", and that has a non-empty value. When none matches, the reference from an
        ' earlier transaction is kept.
        Dim referentie = t.AntwoordVelden.FirstOrDefault(Function(p) (p.Name.ToLower().Contains("referentie") OrElse p.Name = "Orv Id") AndAlso CStr(p.Value) <> "")
        If referentie IsNot Nothing Then Referentie027 = CStr(referentie.Value)
        ' Only the first six answer fields are printed.
        For Each p In t.AntwoordVelden.Take(6)
            Console.WriteLine("    {0}: {1}", p.Name, p.Value)
        Next
    End Sub

    ''' <summary>Answers message boxes (Yes, or OK), and takes a picture of each PDF viewer before closing it.</summary>
    Private Shared Sub Answer027()
        ' A timer with a Tick event ticks on the UI thread, also while a modal dialog runs its own
        ' message loop. That is how it can answer boxes opened by ShowDialog, polling every 300
        ' ms.
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                ' ToList takes a copy first, because answering or closing forms
                                ' changes Application.OpenForms during the loop.
                                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        ' The box text lives in a non-public field read by
                                        ' reflection. The ?. operators make a missing field print
                                        ' as empty instead of throwing.
                                        Dim text = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f))
                                        Console.WriteLine("message box '{0}': {1} -> Yes", f.Text, text?.Replace(vbCrLf, " / "))
                                        ' Setting DialogResult on a modal form closes it and hands
                                        ' that value back to the code that showed it.
                                        f.DialogResult = DialogResult.Yes
                                    ElseIf TypeOf f Is Prinevia.EasyCore.WinForms.FrmTekstInvoerScherm Then
                                        Dim invoer = CType(f, Prinevia.EasyCore.WinForms.FrmTekstInvoerScherm)
                                        ' The prompt gets the last reference Transactie027 saw, or
                                        ' an empty string before any transaction has arrived.
                                        ScreenUser.Find(Of DevExpress.XtraEditors.TextEdit)(f).EditValue = Referentie027
                                        Console.WriteLine("prompt '{0}': {1} := {2} -> OK", f.Text, invoer.Veldomschrijving, invoer.Veldtekst)
                                        f.DialogResult = DialogResult.OK
                                    ElseIf TypeOf f Is frmPDFDevX Then
                                        ' The viewer is photographed under a file name built from
                                        ' its title, then closed so the job can go on.
                                        Snap015(f, Shot027(f.Text))
                                        f.Close()
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    Private Shared Function Shot027(name As String) As String
        ' Characters not allowed in file names are removed by splitting on them and joining the
        ' pieces, and spaces become underscores. For example, "A/B test" becomes "AB_test.png" in
        ' the temp folder.
        Return IO.Path.Combine(IO.Path.GetTempPath(), String.Concat(name.Split(IO.Path.GetInvalidFileNameChars())).Replace(" ", "_").Replace(":", "") & ".png")
    End Function

    Private Shared Function Find027(uc As Control, name As String) As Control
        ' Searches all descendants by name. Indexing (0) throws when no control has that name, so
        ' a renamed control stops the job at this point.
        Return uc.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Field027(uc As ucDiensten, name As String) As Object
        ' Reads a property by name, public or not. An unknown name makes GetProperty return
        ' Nothing, and GetValue then throws.
        Return GetType(ucDiensten).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(uc)
    End Function

    Private Shared Function Nav027(uc As ucDiensten) As IEnumerable(Of DevExpress.XtraNavBar.NavBarItemLink)
        ' Flattens the links of every menu group into one sequence, in group order.
        Return CType(Field027(uc, "nbcDiensten"), DevExpress.XtraNavBar.NavBarControl).Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup)().SelectMany(Function(g) g.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)())
    End Function


    ''' <summary>Set while the picked service is not in the menu: the fields and F1 that follow are skipped, as the user cannot reach them.</summary>
    Private Shared Overslaan027 As Boolean

    Friend Shared Sub Dienst027(uc As ucDiensten, item As String)
        Dim nbi = Field027(uc, item)
        ' Matches the link by the item object read from the control. First throws when that item
        ' has no link in any group.
        Dim link = Nav027(uc).First(Function(l) l.Item Is nbi)
        Console.WriteLine("service '{0}'{1}", link.Caption, If(link.Visible, "", ": not offered by this provider"))
        ' The flag stays set until the next Dienst027 call. Every Vul027 and Verstuur027 until
        ' then returns at once, including those on pages opened with a start method.
        Overslaan027 = Not link.Visible
        If Overslaan027 Then Return
        ' Clicking the link opens the service's page, and Pump023 lets the switch finish before
        ' fields are filled.
        link.PerformClick()
        Pump023()
    End Sub

    ''' <summary>Types into editors by name: a plate field is then left, so the screen looks the vehicle up.</summary>
    Friend Shared Sub Vul027(uc As ucDiensten, ParamArray velden As (Naam As String, Waarde As Object)())
        If Overslaan027 Then Return
        For Each v In velden
            Dim c = Find027(uc, v.Naam)
            ' Editors get the value itself through EditValue, so a Date or an enum keeps its type.
            ' Other controls get its text through CStr.
            If TypeOf c Is DevExpress.XtraEditors.BaseEdit Then CType(c, DevExpress.XtraEditors.BaseEdit).EditValue = v.Waarde Else c.Text = CStr(v.Waarde)
            ' A field whose name ends in "Kenteken", such as "APKVoertuiggeg_Kenteken", has its
            ' protected OnValidated called by reflection. This raises Validated as leaving the
            ' field would, and that starts the vehicle lookup.
            If v.Naam.EndsWith("Kenteken") Then GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Next
        ' Pumping once after all fields lets whatever the field changes and lookups queued get
        ' processed before anything is sent.
        Pump023()
    End Sub

    ''' <summary>Prints the editors of the open tab page: name = text.</summary>
    Friend Shared Sub Velden027(uc As ucDiensten)
        Dim page = CType(Field027(uc, "pcDiensten"), DevExpress.XtraTab.XtraTabControl).SelectedTabPage
        Dim editors As New List(Of String)
        Dim walk As Action(Of Control) = Sub(c)
                                             For Each child As Control In c.Controls
                                                 ' Keeps only editors whose name has an underscore
                                                 ' and whose text is not empty, and shortens the name
                                                 ' to the part after the last underscore. For
                                                 ' example, "APKMelden_Pasnummer" with "123456"
                                                 ' prints as "Pasnummer=123456".
                                                 If TypeOf child Is DevExpress.XtraEditors.BaseEdit AndAlso child.Name.Contains("_") AndAlso child.Text <> "" Then editors.Add($"{child.Name.Split("_"c).Last()}={child.Text}")
                                                 walk(child)
                                             Next
                                         End Sub
        ' The walk goes down every level of the page, so editors inside panels and group boxes are
        ' found too.
        walk(page)
        Console.WriteLine("  [{0}] {1}", page.Text, String.Join(", ", editors))
    End Sub

    ''' <summary>Presses F1 (send) as the host's key handler passes it on, then prints the answer grid of the page and takes a picture.</summary>
    Friend Shared Sub Verstuur027(uc As ucDiensten, Optional shot As String = Nothing)
        If Overslaan027 Then Return
        ' F1 goes in through the same entry point the host's key handler uses. Pump023 lets the
        ' answer arrive before the grids are read.
        uc.FunctionKeyPressed(Keys.F1)
        Pump023()
        Antwoord027(uc)
        ' With a name given, the whole form is saved after the answer has been printed.
        If shot IsNot Nothing Then Snap015(uc.FindForm(), Shot027(shot))
    End Sub

    Friend Shared Sub Antwoord027(uc As ucDiensten)
        Dim page = CType(Field027(uc, "pcDiensten"), DevExpress.XtraTab.XtraTabControl).SelectedTabPage
        ' Candidates from both searches are narrowed to grid controls, and Distinct drops any grid
        ' found twice.
        For Each gc In page.Controls.Find("*", True).Concat(Grids027(page)).OfType(Of DevExpress.XtraGrid.GridControl)().Distinct()
            Dim rijen = TryCast(gc.DataSource, IList)
            ' A grid is skipped when its data source is not an IList or holds no rows.
            If rijen Is Nothing OrElse rijen.Count = 0 Then Continue For
            Console.WriteLine("  grid {0}: {1} rows", gc.Name, rijen.Count)
            For Each r In rijen.Cast(Of Object)().Take(12)
                Dim p = TryCast(r, PropertyList)
                ' At most 12 rows are printed. A PropertyList row prints as Name = Value; any
                ' other row prints all its public property values joined by " | ".
                Console.WriteLine("    " & If(p IsNot Nothing, $"{p.Name} = {p.Value}", String.Join(" | ", r.GetType().GetProperties().Select(Function(x) x.GetValue(r)))))
            Next
        Next
    End Sub

    Private Shared Function Grids027(c As Control) As IEnumerable(Of Control)
        ' Returns every descendant, each control before its own children.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Grids027(x)))
    End Function


    ''' <summary>The providers named in args, else those the screen offers (VB6Modus: RDC and VWE).</summary>
    Private Shared Function Keuze027(args As String(), vb6 As Boolean) As (Naam As String, P As RDW_Provider)()
        ' Names are matched in any case, but the result keeps the order of Providers027. For
        ' example, args {"a2sp", "rdc"} give RDC, then A2SP.
        Dim gekozen = Providers027.Where(Function(p) args.Contains(p.Naam, StringComparer.OrdinalIgnoreCase)).ToArray()
        ' With no provider named, VB6Modus runs the first two entries (RDC and VWE), and .NET runs
        ' all three.
        Return If(gekozen.Length > 0, gekozen, Providers027.Take(If(vb6, 2, 3)).ToArray())
    End Function

    ''' <summary>VB6Modus from args ("vb6" on, "net" or A2SP, which VB6Modus does not offer, off), else the job's default.</summary>
    Private Shared Function Vb6Modus027(args As String(), standaard As Boolean) As Boolean
        ' "vb6" wins over "net" and A2SP. Only A2SP is matched in any case. For example, {"net",
        ' "vb6"} gives True, {"a2sp"} gives False, and no match gives the job's default.
        Return If(args.Contains("vb6"), True, If(args.Contains("net") OrElse args.Contains("A2SP", StringComparer.OrdinalIgnoreCase), False, standaard))
    End Function

    ''' <summary>Opens the screen and runs act once per provider, picking the provider as the user does.</summary>
    Private Shared Sub PerProvider027(args As String(), standaard As Boolean, act As Action(Of ucDiensten, String, Integer))
        Seed027()
        Dim vb6Modus = Vb6Modus027(args, standaard)
        ' One screen serves every provider of the run, so a later provider starts on the page the
        ' previous one left open.
        Dim uc = Open027(vb6Modus)
        Dim i = 0
        For Each p In Keuze027(args, vb6Modus)
            Console.WriteLine("=== provider {0}", p.Naam)
            CType(Find027(uc, "rgProvider"), DevExpress.XtraEditors.RadioGroup).EditValue = p.P
            Pump023()
            ' i is the provider's place in this run. Callers add i times 10 to odometer readings,
            ' so the third provider reports 84400 + 2 * 10 = 84420, above the reading sent by the
            ' one before.
            act(uc, p.Naam, i)
            i += 1
        Next
        ' The form is closed only after every provider has run.
        uc.FindForm().Close()
    End Sub

    ''' <summary>J027-1 [vb6|net]: the screen set up (VB6Modus, then .NET); opened on APK melden for 61ZXN8 as the program does; the plate VGK23B typed on vehicle data is looked up and its technical data asked (F1) per provider.</summary>
    Public Shared Sub J027_1(args As String())
        Seed027()
        ' "vb6" runs VB6Modus only and "net" runs .NET only. Otherwise both run, VB6Modus first.
        For Each vb6Modus In If(args.Contains("vb6"), {True}, If(args.Contains("net"), {False}, {True, False}))
            Dim uc = Open027(vb6Modus)
            ' The screen is opened the way the program opens it, with 84400 km, above the 84350
            ' seeded for this plate.
            uc.startAPKMelden("61ZXN8", "", 84400, RDW_TellerstandEenheid.Kilometers, "", "", "")
            Velden027(uc)
            For Each p In Keuze027(args, vb6Modus)
                Console.WriteLine("=== provider {0}", p.Naam)
                CType(Find027(uc, "rgProvider"), DevExpress.XtraEditors.RadioGroup).EditValue = p.P
                Dienst027(uc, "nbiAPKVoertuiggegevens")
                Vul027(uc, ("APKVoertuiggeg_Kenteken", "VGK23B"))
                Velden027(uc)
                ' The screenshot name carries mode and provider, for example J027-1-vb6-RDC.png.
                Verstuur027(uc, $"J027-1-{If(vb6Modus, "vb6", "net")}-{p.Naam}")
            Next
            uc.FindForm().Close()
        Next
    End Sub

    ''' <summary>APK melden as the program starts it: plate, chassis and odometer given, the inspector's pass and PIN typed, approval or rejection chosen (a rejection with defect 205), sent with F1.</summary>
    Private Shared Sub Apk027(uc As ucDiensten, kenteken As String, chassis As String, km As Integer, goed As Boolean, Optional shot As String = Nothing)
        ' The APK page is opened by the start method and not through the menu. A skip flag set by
        ' an earlier Dienst027 still applies to the fields below.
        uc.startAPKMelden(kenteken, chassis, km, RDW_TellerstandEenheid.Kilometers, "", "", "")
        ' The kind of inspection is typed as its text, "Goedkeur" or "Afkeur", like any other
        ' field.
        Vul027(uc, ("APKMelden_Pasnummer", "123456"), ("APKMelden_Pincode", "1234"), ("APKMelding_Soortkeuring", If(goed, "Goedkeur", "Afkeur")))
        If Not goed Then
            Dim punten = CType(Find027(uc, "UcAPKMeldpunten1"), ucAPKMeldpunten)
            ' The defect goes straight into the list without the picker. Only its id and count are
            ' set, so the printout shows whatever action the list holds for it.
            punten.Reparatiepunten.Add(New RDW_VoertuigGebrek With {.GebrekIdentificatie = "205", .GebrekAantal = 1})
            Console.WriteLine("  defect 205 added: {0}", String.Join(", ", punten.Reparatiepunten.Select(Function(g) g.GebrekIdentificatie & " " & g.GebrekActie)))
        End If
        Velden027(uc)
        Verstuur027(uc, shot)
    End Sub

    ''' <summary>J027-2 [vb6|net] [RDC|VWE|A2SP]: per provider an APK approval of 61ZXN8 (a sample check is confirmed when one is drawn, the report PDF opens in the viewer) and a rejection of VGK23B.</summary>
    Public Shared Sub J027_2(args As String())
        PerProvider027(args, True, Sub(uc, p, i)
                                       ' The approval reading rises by 10 per provider from 84400.
                                       ' The rejection reading starts at 151500, above the 151400
                                       ' seeded for VGK23B.
                                       Apk027(uc, "61ZXN8", "WVWZZZAUZJW214321", 84400 + i * 10, True, $"J027-2-{p}")
                                       Apk027(uc, "VGK23B", "WF0YXXTTGYKR57788", 151500 + i * 10, False)
                                   End Sub)
        ' DATALENGTH gives the size in bytes of each stored PDF, or NULL when a row has none.
        Rows015("apkform", "SELECT apkf_Kenteken, apkf_Vervaldatum, apkf_Transaktiekode, apkf_Goedgekeurd, apkf_Afgekeurd, DATALENGTH(apkf_PDF) FROM apkform")
    End Sub

    ''' <summary>J027-3 [vb6|net]: the batch APK queue: after 1 January 2025 the screen hides it and offers no F9; the queue bar itself lists, adds and removes entries of APKMulti.</summary>
    Public Shared Sub J027_3(args As String())
        Seed027()
        ' The batch queue job defaults to VB6Modus.
        Dim uc = Open027(Vb6Modus027(args, True))
        Dienst027(uc, "nbiAPKMelding")
        ' Prints whether the screen shows the batch group at all.
        Console.WriteLine("batch panel shown: {0}", Find027(uc, "gcAPKMelding_Automatisch").Visible)
        Dim bar = CType(Find027(uc, "UcMultiAPKBar1"), ucMultiAPKBar)
        Dim melding As New dataEKIAPK_MeldingGoedkeuringAPK
        With melding.Aanvraag
            ' The report is built by hand from the same numbers the seed and the other jobs use:
            ' the seeded meldcode of 61ZXN8, pass 123456 and PIN 1234.
            .RDCNummer = RdwKlant : .KINummerMelding = RdwKi : .Kenteken = "61ZXN8" : .Meldcode = "4321" : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234" : .Tellerstand = 84400
            ' The sample-check address is the same one Open027 gives the screen.
            .AdresSteekproef = New RDW_Adres With {.Straat = "Industrieweg", .Huisnummer = "5", .Postcode = "5678CD", .Woonplaats = "Werkdorp"}
        End With
        Console.WriteLine("AddAPKGoedkeur 61ZXN8 -> {0}", bar.AddAPKGoedkeur(melding, "J. de Boer", "J. de Vries", "VOLKSWAGEN", "GOLF"))
        ' Reads the queue back through the bar itself: count, pass numbers and whether the plate
        ' is queued.
        Console.WriteLine("queue: {0} to report, pass numbers {1}, 61ZXN8 queued: {2}", bar.AantalNogTeMelden, String.Join(",", bar.PasnummersTeMeldenItems), bar.CheckItemExists("61ZXN8"))
        uc.startAPKMelden("HX404T", "JTDKN3DU0A0051122", 98100, RDW_TellerstandEenheid.Kilometers, "", "", "")
        Vul027(uc, ("APKMelden_Pasnummer", "123456"), ("APKMelden_Pincode", "1234"), ("APKMelding_Soortkeuring", "Goedkeur"))
        ' F9 on a filled-in approval of HX404T. The table printed next shows whether it went into
        ' APKMulti.
        uc.FunctionKeyPressed(Keys.F9)
        Pump023()
        Rows015("APKMulti after F9 on HX404T", "SELECT apkm_KentekenVerkort, apkm_Tellerstand FROM APKMulti")
        ' The entry is located with FindItem and removed with DeleteItem, and the table is printed
        ' again to show the effect.
        bar.DeleteItem(bar.FindItem("61ZXN8"))
        Rows015("APKMulti after DeleteItem(61ZXN8)", "SELECT apkm_KentekenVerkort, apkm_Tellerstand FROM APKMulti")
        uc.FindForm().Close()
    End Sub

    ''' <summary>J027-4 [vb6|net] [RDC|VWE|A2SP]: per provider an approval is reported, then looked up again (APK raadplegen, with its report) and the technical data of 61ZXN8 asked.</summary>
    Public Shared Sub J027_4(args As String())
        PerProvider027(args, True, Sub(uc, p, i)
                                       Apk027(uc, "61ZXN8", "WVWZZZAUZJW214321", 84400 + i * 10, True)
                                       Dienst027(uc, "nbiAPKRaadplegen")
                                       Vul027(uc, ("APKRaadplegen_Kenteken", "61ZXN8"), ("APKRaadplegen_Soortkeuring", "Goedkeur"))
                                       Verstuur027(uc, $"J027-4-{p}")
                                       Dienst027(uc, "nbiAPKVoertuiggegevens")
                                       Vul027(uc, ("APKVoertuiggeg_Kenteken", "61ZXN8"))
                                       Verstuur027(uc)
                                   End Sub)
    End Sub

    ''' <summary>J027-5 [vb6|net]: the stored APK report PDFs: an approval is reported, the list shows it with its PDF in the viewer, it is ticked and deleted with its button.</summary>
    Public Shared Sub J027_5(args As String())
        ' RDC is put first in args, so a provider is always named and the defaults of Keuze027
        ' never apply. Other providers named in args run as well.
        PerProvider027({"RDC"}.Concat(args).ToArray(), True, Sub(uc, p, i)
                                                                 Apk027(uc, "61ZXN8", "WVWZZZAUZJW214321", 84400, True)
                                                                 uc.startAPKFormulieren()
                                                                 Pump023()
                                                                 Dim gv = CType(Field027(uc, "gvAPKFormulieren"), DevExpress.XtraGrid.Views.Grid.GridView)
                                                                 ' Row handle 0 is the first row shown. The cast
                                                                 ' assumes the grid is bound to a DataView, and it
                                                                 ' fails when the list is empty.
                                                                 Dim rij = CType(gv.GetRow(0), DataRowView)
                                                                 Console.WriteLine("  forms: {0}; first {1} afgemeld {2:dd-MM-yyyy} vervalt {3:dd-MM-yyyy}, viewer: {4}", gv.RowCount, rij("apkf_Kenteken"), rij("apkf_Afmelddatum"), rij("apkf_Vervaldatum"),
                                                                                   If(CType(Find027(uc, "APKFormulier_PdfViewer"), DevExpress.XtraPdfViewer.PdfViewer).IsDocumentOpened, "PDF open", "empty"))
                                                                 Snap015(uc.FindForm(), Shot027("J027-5-formulieren"))
                                                                 ' The delete mark is ticked directly on the data
                                                                 ' row. The button's protected OnClick, called by
                                                                 ' reflection, then raises Click as a real click
                                                                 ' does.
                                                                 rij("verwijder") = True
                                                                 Console.WriteLine("  click '{0}'", Find027(uc, "APKFormulier_Verwijderen").Text)
                                                                 GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find027(uc, "APKFormulier_Verwijderen"), {EventArgs.Empty})
                                                                 Pump023()
                                                                 Rows015("apkform after delete", "SELECT apkf_Kenteken FROM apkform")
                                                             End Sub)
    End Sub

    ''' <summary>J027-6 [vb6|net]: the APK defect list is fetched again (as the program asks it) and stored, then shown on 'Lijst Controlepunten'.</summary>
    Public Shared Sub J027_6(args As String())
        Seed027()
        ' This job defaults to the .NET mode.
        Dim uc = Open027(Vb6Modus027(args, False))
        Rows015("ApkGebrekInfo (fetched when the screen opened)", "SELECT agi_Code, agi_Omschrijving, agi_Voertuigsoorten, agi_ActieBijGoedkeur, agi_ActieBijAfkeur FROM ApkGebrekInfo ORDER BY agi_Code")
        ' The seeded update date is an early one, so this shows whether opening the screen stored
        ' a new date.
        Rows015("RdcVast", "SELECT Rdc_DatumBijgewerkt FROM RdcVast")
        For Each datumCheck In {True, False}
            Dim t = uc.UpdateGebrekenlijst(datumCheck)
            ' Result waits for the returned task. The run with the date check is followed by one
            ' without it, so the second run does not depend on the stored date.
            Console.WriteLine("UpdateGebrekenlijst({0}): {1} {2}", datumCheck, t.Result.OK, t.Result.Message)
        Next
        ' The checkpoints page is opened by its start method, and F1 then fetches and prints its
        ' grid.
        uc.startUpdateTechnischecontrolepunten()
        Pump023()
        Verstuur027(uc, "J027-6-controlepunten")
        uc.FindForm().Close()
    End Sub

    ''' <summary>J027-7 [vb6|net] [RDC|VWE|A2SP]: inspector 123456 looked up (the number found with the inspector search), his PIN changed and back, his address changed, and the inspection body looked up.</summary>
    Public Shared Sub J027_7(args As String())
        PerProvider027(args, False, Sub(uc, p, i)
                                        Dienst027(uc, "nbiOverigOpvragenKeurmeester")
                                        Vul027(uc, ("APKOpvKeurmeester_Pasnummer", "123456"), ("APKOpvKeurmeester_Pincode", "1234"))
                                        Verstuur027(uc, $"J027-7-{p}")
                                        Dienst027(uc, "nbiOverigWijzigenPincode")
                                        ' The PIN goes from 1234 to 5678 and back. The seeded PIN
                                        ' 1234, which every other step types, is again current
                                        ' afterwards.
                                        For Each pin In {("1234", "5678"), ("5678", "1234")}
                                            Vul027(uc, ("APKPincode_Pasnummer", "123456"), ("APKPincode_Oud", pin.Item1), ("APKPincode_Nieuw", pin.Item2), ("APKPincode_NieuwHerhaal", pin.Item2))
                                            Verstuur027(uc)
                                        Next
                                        Dienst027(uc, "nbiOverigeWijzigenKeurmeester")
                                        Vul027(uc, ("APKWijzigKM_Pasnummer", "123456"), ("APKWijzigKM_Pincode", "1234"), ("APKWijzigKM_Straat", "Molenweg"), ("APKWijzigKM_Huisnummer", "7"), ("APKWijzigKM_Postcode", "4321ZX"),
                                               ("APKWijzigKM_Plaats", "Ergenshuizen"), ("APKWijzigKM_Landcode", "NL"), ("APKWijzigKM_CorStraat", "Postbus"), ("APKWijzigKM_CorHuisnummer", "12"), ("APKWijzigKM_CorPostcode", "4321ZX"),
                                               ("APKWijzigKM_CorPlaats", "Ergenshuizen"), ("APKWijzigKM_CorLandcode", "NL"))
                                        Verstuur027(uc)
                                        ' Looking up the inspection body needs no fields, so F1
                                        ' follows the menu click directly.
                                        Dienst027(uc, "nbiOverigOpvragenKeuringsinstantie")
                                        Verstuur027(uc)
                                    End Sub)
    End Sub

    ''' <summary>J027-8 [vb6|net] [RDC|VWE|A2SP]: an OKR odometer reading for VGK23B after maintenance, as the program opens it (startOKRTellerstand).</summary>
    Public Shared Sub J027_8(args As String())
        PerProvider027(args, True, Sub(uc, p, i)
                                       ' The start method gets 152000 + i * 100 km, and the same
                                       ' reading is typed into the odometer field before sending.
                                       uc.startOKRTellerstand("VGK23B", "WF0YXXTTGYKR57788", 152000 + i * 100, RDW_TellerstandEenheid.Kilometers, "", "", "")
                                       Vul027(uc, ("OKR_Tellerstand", CStr(152000 + i * 100)))
                                       Velden027(uc)
                                       Verstuur027(uc, $"J027-8-{p}")
                                   End Sub)
        ' Read after all providers, this shows whether the reported reading reached the stored
        ' vehicle data.
        Rows015("kenteken", "SELECT ken_Kenteken, ken_Kilometerstand, ken_Tellerstand FROM Kenteken WHERE ken_Kenteken = 'VGK23B'")
    End Sub

    ''' <summary>J027-9 [vb6|net] [RDC|VWE|A2SP] (one provider a run, RDC by default: the register keeps what each did): the vehicle register: 61ZXN8 taken into company stock, its stock and indemnity certificates, stock status, a sale entered and withdrawn, WOK status of HX404T, export declaration of VGK23B, an export plate for 61ZXN8, and dismantling of HX404T.</summary>
    Public Shared Sub J027_9(args As String())
        ' With no provider named, RDC is added, so one provider runs by default instead of the two
        ' or three Keuze027 would pick.
        If Not Providers027.Any(Function(p) args.Contains(p.Naam, StringComparer.OrdinalIgnoreCase)) Then args = args.Concat({"RDC"}).ToArray()
        PerProvider027(args, False, Sub(uc, p, i)
                                        Dienst027(uc, "nbiORXInBedrijfsvoorraad")
                                        ' The plate is taken into company stock first. The
                                        ' certificate, stock status and sale steps below all
                                        ' concern that plate.
                                        Vul027(uc, ("ORxInBedrijfsVrrd_Documenttype", "Kentekenbewijs"), ("ORxInBedrijfsVrrd_Kenteken", "61ZXN8"), ("ORxInBedrijfsVrrd_Meldcode", "4321"),
                                               ("ORxInBedrijfsVrrd_Tellerstand", CStr(84500 + i * 10)), ("ORxInBedrijfsVrrd_Tellersoort", "Kilometers"))
                                        Verstuur027(uc, $"J027-9-{p}")
                                        ' Each pair holds a menu item and its plate field; these
                                        ' three services need nothing but the plate.
                                        For Each dienst In {("nbiORXBedrijfsvoorraadbewijs", "ORxVrrdBewijs_Kenteken"), ("nbiORXVrijwaringsbewijs", "ORxVrijwaring_Kenteken"), ("nbiORXOpvragenVoorraadstatus", "ORxOpvragenVoorraadstatus_Kenteken")}
                                            Dienst027(uc, dienst.Item1)
                                            Vul027(uc, (dienst.Item2, "61ZXN8"))
                                            Verstuur027(uc)
                                        Next
                                        Dienst027(uc, "nbiORXInvoerenVerkoop")
                                        Vul027(uc, ("ORxInvoerenVerkoop_Kenteken", "61ZXN8"), ("ORxInvoerenVerkoop_Meldcode", "4321"), ("ORxInvoerenVerkoop_BedrijfsnrKoper", "67890"),
                                               ("ORxInvoerenVerkoop_Tellerstand", CStr(84500 + i * 10)), ("ORxInvoerenVerkoop_TellerSoort", "Kilometers"))
                                        Verstuur027(uc)
                                        Dienst027(uc, "nbiORXIntrekkenOpenstaandeVerkoop")
                                        Vul027(uc, ("ORxIntrekkenVerkoop_Kenteken", "61ZXN8"), ("ORxIntrekkenVerkoop_Meldcode", "4321"))
                                        Verstuur027(uc)
                                        Dienst027(uc, "nbiORXWokstatus")
                                        Vul027(uc, ("ORxWok_Kenteken", "HX404T"))
                                        Verstuur027(uc)
                                        ' One set of exporter details serves both export pages.
                                        ' Each page prefixes the field names with its own name, as
                                        ' the Select calls below do.
                                        Dim exporteur = {("AchternaamExporteur", "Jansen"), ("VoornaamExporteur", "Piet"), ("Straat", "Havenweg"), ("Huisnummer", "8"), ("Postcode", "5678CD"), ("Plaats", "Werkdorp"),
                                                         ("Landcode", "NLD"), ("LegitimatieLand", "NLD"), ("LegitimatiePlaats", "Werkdorp"), ("Legitimatienr", "NX1234567"), ("Legitimatiesoort", RDW_SoortLegitimatie.P),
                                                         ("LegitimatieDatum", New Date(2020, 5, 1)), ("GeboorteDatum", New Date(1975, 11, 2))}
                                        Dienst027(uc, "nbiORXExportverklaring")
                                        ' CObj makes each pair (String, Object), so the shared
                                        ' details and the page's own fields concatenate into one
                                        ' ParamArray. Dates and the enum reach EditValue with
                                        ' their own types.
                                        Vul027(uc, exporteur.Select(Function(e) ("ORxEVerklaring_" & e.Item1, CObj(e.Item2))).Concat({("ORxEVerklaring_Documenttype", CObj("Kentekenbewijs")), ("ORxEVerklaring_Kenteken", "VGK23B"),
                                               ("ORxEVerklaring_Meldcode", "7788"), ("ORxEVerklaring_Tellerstand", CStr(152500 + i * 10)), ("ORxEVerklaring_TellerSoort", "Kilometers")}).ToArray())
                                        Verstuur027(uc)
                                        Dienst027(uc, "nbiORXExportkenteken")
                                        ' Field names must match the controls exactly, capitals
                                        ' included; this page spells Tellersoort differently from
                                        ' the export declaration page.
                                        Vul027(uc, exporteur.Select(Function(e) ("ORxExportKnt_" & e.Item1, CObj(e.Item2))).Concat({("ORxExportKnt_Documenttype", CObj("Kentekenbewijs")), ("ORxExportKnt_Kenteken", "61ZXN8"),
                                               ("ORxExportKnt_Meldcode", "4321"), ("ORxExportKnt_Tellerstand", CStr(84600 + i * 10)), ("ORxExportKnt_Tellersoort", "Kilometers")}).ToArray())
                                        Verstuur027(uc)
                                        Dienst027(uc, "nbiORXAutodemontage")
                                        ' Dismantling is reported for HX404T, which was only
                                        ' looked up before, with two plates handed in.
                                        Vul027(uc, ("ORxDemontage_Documenttype", "Kentekenbewijs"), ("ORxDemontage_Kenteken", "HX404T"), ("ORxDemontage_Meldcode", "1122"), ("ORxDemontage_Tellerstand", CStr(98100 + i * 10)),
                                               ("ORxDemontage_TellerSoort", "Kilometers"), ("ORxDemontage_Aantalingeleverdeplaten", "2"))
                                        Verstuur027(uc)
                                    End Sub)
    End Sub

    ''' <summary>J027-10 [vb6|net] [RDC|VWE|A2SP]: the BPM amount of 61ZXN8 on a trade-in date and a driving licence check.</summary>
    Public Shared Sub J027_10(args As String())
        PerProvider027(args, False, Sub(uc, p, i)
                                        Dienst027(uc, "nbiBPM")
                                        ' The trade-in date is passed as a Date, so it reaches the
                                        ' editor through EditValue unchanged.
                                        Vul027(uc, ("BPM_Kenteken", "61ZXN8"), ("BPM_Meldcode", "4321"), ("BPM_Inruildatum", New Date(2026, 3, 1)))
                                        Verstuur027(uc, $"J027-10-{p}")
                                        Dienst027(uc, "nbiDVSRijbewijs")
                                        Vul027(uc, ("DVS_Rijbewijsnr", "5012345678"), ("DVS_Geboortedatum", New Date(1980, 5, 17)))
                                        Verstuur027(uc)
                                    End Sub)
    End Sub

    ''' <summary>J027-11: a kentekencard read through the card reader (the stubs/EVR stand-in reads the card file put in EVR_READER); F10 takes it over.</summary>
    Public Shared Sub J027_11(args As String())
        Dim testData = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestData")
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "J027-11-reader")
        IO.Directory.CreateDirectory(folder)
        ' The reader folder is emptied, so a card file left by an earlier run does not count as a
        ' card already in the reader.
        Array.ForEach(IO.Directory.GetFiles(folder), AddressOf IO.File.Delete)
        ' The variable is set for this process before the dialog exists, so reader code running in
        ' this process sees the folder.
        Environment.SetEnvironmentVariable("EVR_READER", folder)
        Using f As New frmReadKentekencard With {.CertificatePath = New List(Of String) From {IO.Path.Combine(testData, "CSCA test.cer")}}
            ' Ticks come every 1.5 s: tick 1 puts the card file in place, tick 2 does nothing and
            ' gives the reader time, and tick 3 photographs the dialog, stops the timer and
            ' presses F10.
            Dim tm As New Timer With {.Interval = 1500}
            Dim stap = 0
            AddHandler tm.Tick, Sub()
                                    stap += 1
                                    If stap = 1 Then
                                        Console.WriteLine("card inserted")
                                        IO.File.Copy(IO.Path.Combine(testData, "kentekencard.txt"), IO.Path.Combine(folder, "card.txt"))
                                    ElseIf stap = 3 Then
                                        Snap015(f, Shot027("J027-11-kaart"))
                                        Console.WriteLine("F10 Overnemen")
                                        tm.Stop()
                                        f.HandleFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys._F10, f)
                                    End If
                                End Sub
            tm.Start()
            ' ShowDialog blocks until F10's handling closes the dialog; the timer keeps ticking
            ' inside its modal loop.
            Console.WriteLine("dialog: {0}", f.ShowDialog())
            Dim ci = f.LastCardinfo
            ' The ?. operators print empty fields when no card was read.
            Console.WriteLine("LastCardinfo: {0} meldcode {1} {2} {3}, kaart {4}", ci?.Kenteken_A, ci?.Meldcode, ci?.Merk_D1, ci?.Handelsbenaming_D3, ci?.Documentnummer)
        End Using
    End Sub

    ''' <summary>Runs act on the search dialog of type T once it is shown.</summary>
    Private Shared Sub Zoek027(Of T As Prinevia.EasyCore.WinForms.FrmZoekScherm)(zoek As String, rij As Integer)
        ' The act is registered before the dialog exists. The caller must call this before the F6
        ' that opens the modal dialog, or nothing would act on it.
        WhenShown015(Of T)(Sub(d)
                               Dim tekst = Find027(d, "TxtZoekterm")
                               CType(tekst, DevExpress.XtraEditors.BaseEdit).EditValue = zoek
                               ' Enter is sent through the protected OnKeyDown, which starts the
                               ' search the way pressing Enter would.
                               GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tekst, {New KeyEventArgs(Keys.Enter)})
                               Pump023()
                               Dim gv = CType(ScreenUser.Find(Of DevExpress.XtraGrid.GridControl)(d).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                               Console.WriteLine("  [{0}] '{1}': {2} rows", d.Text, zoek, gv.RowCount)
                               For r = 0 To gv.RowCount - 1
                                   ' Every result row is printed with the display text of its
                                   ' visible columns only.
                                   Console.WriteLine("    " & String.Join(" | ", gv.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(c) c.Visible).Select(Function(c) gv.GetRowCellDisplayText(r, c))))
                               Next
                               Snap015(d, Shot027($"J027-12-{GetType(T).Name}"))
                               ' The row handle picks the row, with 0 being the first. F12 then
                               ' takes it over, and the chosen value fills the field that pressed
                               ' F6.
                               gv.FocusedRowHandle = rij
                               d.HandleFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, d)
                           End Sub)
    End Sub

    ''' <summary>J027-12 [vb6|net]: the plate search (F6 on the plate field) finds the Fords, the inspector search (F6 on the inspector number) finds Jan; the choices fill the screen.</summary>
    Public Shared Sub J027_12(args As String())
        Seed027()
        Dim uc = Open027(Vb6Modus027(args, True))
        Dienst027(uc, "nbiAPKMelding")
        Dim zoekVeld = Sub(naam As String)
                           Dim c = Find027(uc, naam)
                           c.Focus()
                           ' F6 is passed with the focused field as its source, so the screen
                           ' opens the search that belongs to that field.
                           uc.HandleFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F6, c)
                           Pump023()
                       End Sub
        ' Each search is registered just before its F6, because the modal dialog blocks until the
        ' registered act takes a row.
        Zoek027(Of frmZoekKenteken)("FORD", 0)
        zoekVeld("APKMelden_Kenteken")
        Zoek027(Of frmZoekKeurmeester)("jan", 0)
        zoekVeld("APKMelden_Keurmeesternr")
        Velden027(uc)
        uc.FindForm().Close()
    End Sub

    ''' <summary>J027-13: the APK defect screens as VB6Modus shows them: for a rejection the defect search dialog (F6 on the points list) is searched for "band" and defect 410 picked; the points list shows it.</summary>
    Public Shared Sub J027_13(args As String())
        Seed027()
        ' This job always runs in VB6Modus.
        Dim uc = Open027(True)
        uc.startAPKMelden("VGK23B", "WF0YXXTTGYKR57788", 151500, RDW_TellerstandEenheid.Kilometers, "", "", "")
        ' Choosing a rejection makes the page take defects for a rejected inspection.
        Vul027(uc, ("APKMelding_Soortkeuring", "Afkeur"))
        Dim punten = CType(Find027(uc, "UcAPKMeldpunten1"), ucAPKMeldpunten)
        Dim kies = Sub(keuze As ucAPKGebrekenKeuze)
                       keuze.SearchText = "band"
                       Pump023()
                       Dim tl = ScreenUser.Find(Of Prinevia.EasyCore.WinForms.TreeList)(keuze)
                       ' Looks two levels below the groups: a node there with children gives its
                       ' children, and a leaf gives itself. The first leaf is picked, and First
                       ' throws when the search found none.
                       Dim blad = tl.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)().SelectMany(Function(n) n.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)()).SelectMany(Function(n) If(n.HasChildren, n.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)(), {n})).First(Function(n) Not n.HasChildren)
                       Console.WriteLine("  picker '{0}': {1} groups", keuze.SearchText, tl.Nodes.Count)
                       tl.SetFocusedNode(blad)
                       blad.Selected = True
                       ' The node is focused and selected, then Enter is sent through OnKeyDown to
                       ' take it, as a user's keypress would.
                       GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tl, {New KeyEventArgs(Keys.Enter)})
                       Pump023()
                   End Sub
        ' An empty defect row with count 1 is added and the first row focused before the popup
        ' opens. The points printed afterwards show what the pick put in the list.
        punten.Reparatiepunten.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1})
        Dim gv = CType(punten.Controls.Find("gcAPKTCP", True)(0), DevExpress.XtraGrid.GridControl).MainView
        CType(gv, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
        ' The handler is registered before ShowPopup, because the search dialog it acts on opens
        ' during that call.
        WhenShown015(Of Prinevia.EasyCore.WinForms.FrmShowUcFunctionKeys)(Sub(d)
                                                                               Snap015(d, Shot027("J027-13-zoekdialoog"))
                                                                               kies(ScreenUser.Find(Of ucAPKGebrekenKeuze)(d))
                                                                           End Sub)
        punten.ShowPopup()
        Pump023()
        Console.WriteLine("  points: {0}", String.Join(", ", punten.Reparatiepunten.Select(Function(g) $"{g.GebrekIdentificatie} {g.GebrekActie} x{g.GebrekAantal}")))
        Snap015(uc.FindForm(), Shot027("J027-13"))
        uc.FindForm().Close()
    End Sub

End Class

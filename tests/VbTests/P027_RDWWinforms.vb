' Tests of part 027 PrineviaRDWWinforms: the RDW services screen against the SQL Server and web-service stand-ins, as its hosts drive it.
Imports System.Configuration
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Prinevia.Generic
Imports Prinevia.RDW
Imports Prinevia.RDW.EventData
Imports Prinevia.RDW.Winforms
Imports Xunit

''' <summary>The stand-ins with the garage's RDW settings, vehicles, customers, inspectors and countries (VB6 and .NET tables); the RDW URLs point at them.</summary>
Public Class Rdw027Fixture
    Implements IDisposable

    ''' <summary>
    ''' Shared by all tests of the class, so rows written by one test, such as stored APK forms,
    ''' stay for later tests.
    ''' </summary>
    Public ReadOnly Sql As New SqlServerFixture
    Public ReadOnly Services As New ServicesFixture
    ''' <summary>
    ''' Starts far above the 1000 stored on every vehicle, so each reading from Km is higher than
    ''' any reading stored before.
    ''' </summary>
    Private m_km As Integer = 200000

    Public Sub New()
        Dim instellingen = CType(GetType(Diensten).Assembly.GetType("Prinevia.RDW.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        For Each p As SettingsProperty In instellingen.Properties
            Dim waarde = TryCast(instellingen(p.Name), String)
            If waarde IsNot Nothing AndAlso waarde.StartsWith("http") Then instellingen(p.Name) = Regex.Replace(waarde, "^https?://[^/]+", Services.Url)
        Next
        Exec("INSERT INTO RdcVast (Rdc_ProviderAllowed, Rdc_ProviderPreference, Rdc_Deelnemersnr, Rdc_APKDeelnemersnr, Rdc_BPMDeelnemersnr, Rdc_DVSDeelnemersnr, Rdc_NAPDeelnemersnr, Rdc_ORBDeelnemersnr, Rdc_OKRDeelnemersnr, Rdc_ROBDeelnemersnr, " &
             "Rdc_BedrijfsnrOrb, Rdc_KeuringsInstantienr, Rdc_Gateway_Username, Rdc_Gateway_Password, Rdc_VWE_UserName, Rdc_VWE_UserNumber, Rdc_VWE_UserPassword, Rdc_A2SP_UserName, Rdc_A2SP_UserNumber, Rdc_A2SP_UserPassword, " &
             "Rdc_DatumBijgewerkt, Rdc_DatumWijzWachtw, Rdc_ROB_Bearer) VALUES (11, 1, '4711', '4711', '4711', '4711', '4711', '4711', '4711', '12345', '12345', 'K1234', 'garage', 'geheim', 'garage', '4711', 'geheim', 'garage', '4711', 'geheim', '2000-01-01', '2000-01-01', 'token')")
        ' Each entry splits into plate, make, type, chassis, report code and fuel; the plate fills
        ' both plate columns, the fuel fills both fuel columns, and every vehicle belongs to
        ' customer 1001.
        For Each v In {"61ZXN8|VOLKSWAGEN|GOLF|WVWZZZAUZJW214321|4321|B", "VGK23B|FORD|TRANSIT CUSTOM|WF0YXXTTGYKR57788|7788|D", "HX404T|TOYOTA|PRIUS|JTDKN3DU0A0051122|1122|B"}.Select(Function(x) x.Split("|"c))
            Exec("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_KentekenVerkort, ken_Automerk, ken_Autotype, ken_Chasisnr, ken_RDW_kode, ken_Brandstof, ken_Brandstof1, ken_Kilometerstand, ken_Tellerstand, ken_TellerSoort, ken_Eigenaar) " &
                 "VALUES (@p0, @p1, @p1, @p2, @p3, @p4, @p5, @p6, @p6, 1000, 1000, 'K', 1001)", Guid.NewGuid(), v(0), v(1), v(2), v(3), v(4), v(5))
        Next
        Exec("INSERT INTO Klant (kl_Klantnr, kl_Naam) VALUES (1001, 'J. de Boer')")
        Exec("INSERT INTO Gebruikers (gebr_UserId, gebr_Naam, gebr_VolledigeNaam, gebr_Keurmeester, gebr_Pasnummer, gebr_Keurmeesternaam) VALUES (7, 'jan', 'Jan de Vries', 1, '123456', 'J. de Vries'), (9, 'kees', 'Kees Balie', 0, '', '')")
        ' The same inspector in the second user table, so the search finds exactly one inspector
        ' in either mode.
        Exec("INSERT INTO OptieGebruikers (gebr_UserId, gebr_Naam, gebr_NaamVolledig, gebr_Keurmeester, gebr_KeurmeesterPasnummer) VALUES (7, 'jan', 'Jan de Vries', 1, '123456')")
        Exec("INSERT INTO AVastGeg (cfg_Key, cfg_KlantnrEigenVoorraad) VALUES (1, 1003)")
        Exec("INSERT INTO LandKodes (lk_Landkode2, lk_Landkode3, lk_Landnaam) VALUES ('NL', 'NLD', 'Nederland'), ('BE', 'BEL', 'België')")
    End Sub

    Public Sub Exec(sql As String, ParamArray values As Object())
        Using con As New SqlClient.SqlConnection(Me.Sql.ConnectionString), cmd As New SqlClient.SqlCommand(sql, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Gives the first column of the first row, Nothing when there is no row and DBNull for a NULL
    ''' value.
    ''' </summary>
    Public Function Scalar(sql As String) As Object
        Using con As New SqlClient.SqlConnection(Me.Sql.ConnectionString), cmd As New SqlClient.SqlCommand(sql, con)
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A new, higher odometer reading for each report (the register refuses a lower one).</summary>
    Public Function Km() As Integer
        ' The first call gives 200100, the next 200200; the count is not reset between tests.
        m_km += 100
        Return m_km
    End Function

    ''' <summary>The screen on a shown form, set up as the host does; message boxes are answered with Yes and PDF viewers closed.</summary>
    Public Function Open(vb6 As Boolean, events As List(Of ED_RDWTransactie), Optional provider As RDW_Provider = RDW_Provider.RDC) As ucDiensten
        ' Each call makes a new form; the caller must close it, which the test class does in
        ' Dispose.
        Dim f As New Form With {.Size = New Size(1280, 1000)}
        Dim uc As New ucDiensten With {.Dock = DockStyle.Fill, .VB6Modus = vb6, .ConnectionString = Sql.ConnectionString, .PathTempFiles = IO.Path.GetTempPath(),
                                       .Steekproef_Huisnummer = "5", .Steekproef_Straat = "Industrieweg", .Steekproef_Postcode = "5678CD", .Steekproef_Woonplaats = "Werkdorp"}
        ' Both kinds of transaction go into the one list the test passes in, so a test can use
        ' Single when it expects exactly one event.
        AddHandler uc._RDWTransactie, Sub(t) events.Add(t)
        AddHandler uc._RDWTransactieAPK, Sub(t) events.Add(t)
        f.Controls.Add(uc)
        f.Show()
        uc.Initialize()
        ' Set after Initialize, so the chosen provider replaces whatever Initialize selected.
        Control(uc, "rgProvider").EditValue = provider
        ' A WinForms timer ticks on the UI thread, including while a modal dialog runs its own
        ' message loop, so it can answer dialogs that would otherwise block the test.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                ' Message boxes are matched by type name because only the name is
                                ' checked; ToList takes a copy, because setting DialogResult
                                ' closes forms and changes OpenForms.
                                For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso (x.GetType().Name = "MessageBoxForm" OrElse TypeOf x Is frmPDFDevX)).ToList()
                                    d.DialogResult = DialogResult.Yes
                                Next
                                ' The timer stops itself once the screen's form has been closed.
                                If f.IsDisposed Then tm.Dispose()
                            End Sub
        tm.Start()
        Return uc
    End Function

    Public Shared Function Control(uc As Control, name As String) As DevExpress.XtraEditors.BaseEdit
        ' Searches all nested controls; a name that is not found throws on the (0) index.
        Return CType(uc.Controls.Find(name, True)(0), DevExpress.XtraEditors.BaseEdit)
    End Function

    Public Shared Function Field(uc As ucDiensten, name As String) As Object
        ' Reads a non-public instance property of the screen by name; an unknown name gives
        ' Nothing from GetProperty, and the GetValue call then throws.
        Return GetType(ucDiensten).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(uc)
    End Function

    ''' <summary>Clicks the service in the nav bar, as the user does.</summary>
    Public Shared Sub Dienst(uc As ucDiensten, item As String)
        Dim nbi = Field(uc, item)
        ' Looks through the links of every group for the one whose Item is the same object; First
        ' throws if the item has no link.
        CType(Field(uc, "nbcDiensten"), DevExpress.XtraNavBar.NavBarControl).Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup)().SelectMany(Function(g) g.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)()).First(Function(l) l.Item Is nbi).PerformClick()
    End Sub

    ''' <summary>Types into the editors; a plate field is then left, so the screen looks the vehicle up.</summary>
    Public Shared Sub Vul(uc As ucDiensten, ParamArray velden As (Naam As String, Waarde As Object)())
        For Each v In velden
            Dim c = Control(uc, v.Naam)
            c.EditValue = v.Waarde
            ' Invoking OnValidated raises Validated as if focus left the field, which starts the
            ' vehicle lookup.
            If v.Naam.EndsWith("Kenteken") Then GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Next
    End Sub

    Public Shared Function Rijen(uc As ucDiensten, grid As String) As List(Of PropertyList)
        ' The CType throws if the grid holds another kind of list; an unset grid gives Nothing.
        Return CType(CType(uc.Controls.Find(grid, True)(0), DevExpress.XtraGrid.GridControl).DataSource, List(Of PropertyList))
    End Function

    ''' <summary>An APK report as the program starts it, with pass and PIN typed, sent with F1.</summary>
    Public Function Apk(uc As ucDiensten, kenteken As String, chassis As String, goed As Boolean, Optional gebrek As String = Nothing) As Integer
        Dim km = Me.Km()
        uc.startAPKMelden(kenteken, chassis, km, RDW_TellerstandEenheid.Kilometers, "", "", "")
        Vul(uc, ("APKMelden_Pasnummer", "123456"), ("APKMelden_Pincode", "1234"), ("APKMelding_Soortkeuring", If(goed, "Goedkeur", "Afkeur")))
        If gebrek IsNot Nothing Then CType(uc.Controls.Find("UcAPKMeldpunten1", True)(0), ucAPKMeldpunten).Reparatiepunten.Add(New RDW_VoertuigGebrek With {.GebrekIdentificatie = gebrek, .GebrekAantal = 1})
        uc.FunctionKeyPressed(Keys.F1)
        Return km
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes any form still open from a test, working on a copy of OpenForms, before the
        ' services and the database are disposed.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Services.Dispose()
        Sql.Dispose()
    End Sub
End Class

''' <summary>
''' xUnit makes a new instance for each test, so m_events starts empty each time, while the fixture
''' and its database are shared.
''' </summary>
Public Class P027_RDWWinforms
    Implements IClassFixture(Of Rdw027Fixture), IDisposable

    Private ReadOnly m_fixture As Rdw027Fixture
    Private ReadOnly m_events As New List(Of ED_RDWTransactie)
    Private m_uc As ucDiensten

    Public Sub New(fixture As Rdw027Fixture)
        m_fixture = fixture
    End Sub

    Private Function Open(Optional vb6 As Boolean = True, Optional provider As RDW_Provider = RDW_Provider.RDC) As ucDiensten
        m_uc = m_fixture.Open(vb6, m_events, provider)
        Return m_uc
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the form lets the fixture's dialog timer stop itself.
        m_uc?.FindForm()?.Close()
    End Sub

    <Fact>
    Public Sub J027_1_PlateTypedIsLookedUpAndTechnicalDataReachesTheHost()
        Dim uc = Open()
        Rdw027Fixture.Dienst(uc, "nbiAPKVoertuiggegevens")
        ' Leaving the plate field fills the report code 7788 from the vehicle row.
        Rdw027Fixture.Vul(uc, ("APKVoertuiggeg_Kenteken", "VGK23B"))
        Assert.Equal("7788", Rdw027Fixture.Control(uc, "APKVoertuiggeg_Meldcode").Text)
        uc.FunctionKeyPressed(Keys.F1)
        Assert.Equal(ED_RDWTransactie.RDW_Diensten.EKIAPK_TechnischeGegevensTbvKeuringsinstantie, m_events.Single().Dienst)
        Assert.Contains(Rdw027Fixture.Rijen(uc, "gcAPKVoertuiggeg"), Function(p) p.Name = "Merk" AndAlso CStr(p.Value) = "FORD")
    End Sub

    <Fact>
    Public Sub J027_2_ApprovalIsReportedStoredWithItsReportAndPassedToTheHost()
        Dim uc = Open()
        Dim km = m_fixture.Apk(uc, "61ZXN8", "WVWZZZAUZJW214321", True)
        Dim t = CType(m_events.Single(), ED_RDWTransactieAPK)
        Assert.True(t.APKGoedgekeurd)
        Assert.Equal(km, t.Tellerstand)
        Assert.True(t.APKVervalDatum > Date.Today)
        ' The stored PDF must be exactly as long as the document passed to the host.
        Assert.Equal(t.Document.Length, CInt(m_fixture.Scalar("SELECT DATALENGTH(apkf_PDF) FROM apkform WHERE apkf_Kenteken = '61ZXN8'")))
    End Sub

    <Fact>
    Public Sub J027_2_RejectionNeedsARejectionPoint()
        Dim uc = Open()
        ' A rejection with no rejection point raises no event; the same report with defect 205 is
        ' sent.
        m_fixture.Apk(uc, "VGK23B", "WF0YXXTTGYKR57788", False)
        Assert.Empty(m_events)
        m_fixture.Apk(uc, "VGK23B", "WF0YXXTTGYKR57788", False, "205")
        Assert.False(CType(m_events.Single(), ED_RDWTransactieAPK).APKGoedgekeurd)
    End Sub

    <Fact>
    Public Sub J027_3_BatchQueueIsOffAfterTheCutoffDate()
        Dim uc = Open()
        Rdw027Fixture.Dienst(uc, "nbiAPKMelding")
        Assert.False(uc.Controls.Find("gcAPKMelding_Automatisch", True)(0).Visible)
        uc.startAPKMelden("HX404T", "JTDKN3DU0A0051122", m_fixture.Km(), RDW_TellerstandEenheid.Kilometers, "", "", "")
        ' F9 would queue the report, but the table stays empty after the cutoff date.
        uc.FunctionKeyPressed(Keys.F9)
        Assert.Equal(0, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM APKMulti")))
    End Sub

    <Fact>
    Public Sub J027_3_QueueBarRemovesItsEntryFromTheTable()
        Dim bar = CType(Open().Controls.Find("UcMultiAPKBar1", True)(0), ucMultiAPKBar)
        Dim melding As New dataEKIAPK_MeldingGoedkeuringAPK
        With melding.Aanvraag
            .RDCNummer = "4711" : .KINummerMelding = "K1234" : .Kenteken = "61ZXN8" : .Meldcode = "4321" : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234"
            ' Only the street of the sample address is filled; the test expects the add to succeed
            ' with that alone.
            .AdresSteekproef = New RDW_Adres With {.Straat = "Industrieweg"}
        End With
        Assert.True(bar.AddAPKGoedkeur(melding, "J. de Boer", "J. de Vries", "VOLKSWAGEN", "GOLF"))
        Assert.True(bar.CheckItemExists("61ZXN8"))
        bar.DeleteItem(bar.FindItem("61ZXN8"))
        Assert.False(bar.CheckItemExists("61ZXN8"))
    End Sub

    <Fact>
    Public Sub J027_4_ReportedApprovalCanBeLookedUpAgain()
        Dim uc = Open()
        m_fixture.Apk(uc, "61ZXN8", "WVWZZZAUZJW214321", True)
        ' Taken before the lookup, whose event is then the last one in the list.
        Dim transactie = m_events.Single().Transactienummer
        Rdw027Fixture.Dienst(uc, "nbiAPKRaadplegen")
        Rdw027Fixture.Vul(uc, ("APKRaadplegen_Kenteken", "61ZXN8"), ("APKRaadplegen_Soortkeuring", "Goedkeur"))
        uc.FunctionKeyPressed(Keys.F1)
        Assert.Equal(ED_RDWTransactie.RDW_Diensten.EKIAPK_APKRaadplegen, m_events.Last().Dienst)
        ' The lookup must return the transaction number of the earlier report.
        Assert.Equal(transactie, m_events.Last().Transactienummer)
    End Sub

    <Fact>
    Public Sub J027_5_StoredReportsAreListedWithTheirPdf()
        Dim uc = Open()
        m_fixture.Apk(uc, "61ZXN8", "WVWZZZAUZJW214321", True)
        uc.startAPKFormulieren()
        ' At least one row, because other tests may already have stored forms in the shared
        ' database.
        Assert.True(CType(Rdw027Fixture.Field(uc, "gvAPKFormulieren"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount >= 1)
        Assert.True(CType(uc.Controls.Find("APKFormulier_PdfViewer", True)(0), DevExpress.XtraPdfViewer.PdfViewer).IsDocumentOpened)
    End Sub

    <Fact>
    Public Sub J027_6_DefectListIsFetchedOnceADay()
        Dim uc = Open()
        Assert.True(CInt(m_fixture.Scalar("SELECT COUNT(*) FROM ApkGebrekInfo")) > 0)
        Dim t = uc.UpdateGebrekenlijst(True)
        Assert.True(t.Result.OK)
        Assert.Equal("Gegevens zijn vandaag al bijgewerkt.", t.Result.Message)
    End Sub

    <Fact>
    Public Sub J027_7_InspectorIsLookedUpAndAWrongPinIsRefused()
        ' Runs with the second user table (vb6 False).
        Dim uc = Open(False)
        Rdw027Fixture.Dienst(uc, "nbiOverigOpvragenKeurmeester")
        Rdw027Fixture.Vul(uc, ("APKOpvKeurmeester_Pasnummer", "123456"), ("APKOpvKeurmeester_Pincode", "1234"))
        uc.FunctionKeyPressed(Keys.F1)
        Assert.Contains(Rdw027Fixture.Rijen(uc, "gcAPKOpvKeurmeester"), Function(p) CStr(p.Value).Contains("Vries"))
        Rdw027Fixture.Vul(uc, ("APKOpvKeurmeester_Pincode", "9999"))
        uc.FunctionKeyPressed(Keys.F1)
        ' A wrong PIN leaves the grid with no data source instead of the earlier inspector rows.
        Assert.Null(CType(uc.Controls.Find("gcAPKOpvKeurmeester", True)(0), DevExpress.XtraGrid.GridControl).DataSource)
    End Sub

    <Fact>
    Public Sub J027_8_OkrReadingIsRegisteredAndStored()
        Dim uc = Open()
        Dim km = m_fixture.Km()
        uc.startOKRTellerstand("VGK23B", "WF0YXXTTGYKR57788", km, RDW_TellerstandEenheid.Kilometers, "", "", "")
        Rdw027Fixture.Vul(uc, ("OKR_Tellerstand", CStr(km)))
        uc.FunctionKeyPressed(Keys.F1)
        Assert.Equal(ED_RDWTransactie.RDW_Diensten.OKR_TellerstandOnderhoud, m_events.Single().Dienst)
        ' The reading sent with F1 is also written to the vehicle row.
        Assert.Equal(km, CInt(m_fixture.Scalar("SELECT ken_Kilometerstand FROM Kenteken WHERE ken_KentekenVerkort = 'VGK23B'")))
    End Sub

    <Fact>
    Public Sub J027_9_VehicleTakenIntoStockBelongsToTheOwnStock()
        Dim uc = Open(False)
        Rdw027Fixture.Dienst(uc, "nbiORXInBedrijfsvoorraad")
        Rdw027Fixture.Vul(uc, ("ORxInBedrijfsVrrd_Documenttype", "Kentekenbewijs"), ("ORxInBedrijfsVrrd_Kenteken", "61ZXN8"), ("ORxInBedrijfsVrrd_Meldcode", "4321"),
                          ("ORxInBedrijfsVrrd_Tellerstand", CStr(m_fixture.Km())), ("ORxInBedrijfsVrrd_Tellersoort", "Kilometers"))
        uc.FunctionKeyPressed(Keys.F1)
        Assert.Contains(m_events, Function(t) t.Dienst = ED_RDWTransactie.RDW_Diensten.ORX_OpnemenInBedrijfsvoorraad)
        ' After the stock report the owner is the own-stock customer from AVastGeg.
        Assert.Equal(1003, CInt(m_fixture.Scalar("SELECT ken_Eigenaar FROM Kenteken WHERE ken_Kenteken = '61ZXN8'")))
        ' F8 on the indemnity tab prints the indemnity answer shown there.
        Rdw027Fixture.Dienst(uc, "nbiORXVrijwaringsbewijs")
        Rdw027Fixture.Vul(uc, ("ORxVrijwaring_Kenteken", "61ZXN8"))
        uc.FunctionKeyPressed(Keys.F1)
        ' Typed as a Func so the lambda can call itself; it returns every nested control, depth
        ' first.
        Dim alle As Func(Of Control, IEnumerable(Of Control)) = Function(c) c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(alle(x)))
        Dim f8 = alle(uc.UcFunctieToetsen).OfType(Of Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton)().Single(Function(b) b.FunctionKey = Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8)
        ' The F8 button must be bound to the indemnity grid, whose rows must not be empty.
        Assert.Same(uc.Controls.Find("gcORxVrijwaring", True)(0), f8.Control)
        Assert.NotEmpty(Rdw027Fixture.Rijen(uc, "gcORxVrijwaring"))
    End Sub

    <Theory>
    <InlineData(RDW_Provider.RDC, True, True)>
    <InlineData(RDW_Provider.VWE, True, False)>
    <InlineData(RDW_Provider.A2SP, False, True)>
    Public Sub J027_10_MenuOffersBpmAndDvsPerProvider(provider As RDW_Provider, bpm As Boolean, dvs As Boolean)
        ' The menu items shown depend only on the provider: BPM for RDC and VWE, DVS for RDC and
        ' A2SP.
        Dim uc = Open(False, provider)
        Assert.Equal(bpm, CType(Rdw027Fixture.Field(uc, "nbiBPM"), DevExpress.XtraNavBar.NavBarItem).Visible)
        Assert.Equal(dvs, CType(Rdw027Fixture.Field(uc, "nbiDVSRijbewijs"), DevExpress.XtraNavBar.NavBarItem).Visible)
        If bpm Then
            Rdw027Fixture.Dienst(uc, "nbiBPM")
            Rdw027Fixture.Vul(uc, ("BPM_Kenteken", "61ZXN8"), ("BPM_Meldcode", "4321"), ("BPM_Inruildatum", New Date(2026, 3, 1)))
            uc.FunctionKeyPressed(Keys.F1)
            Assert.Equal(ED_RDWTransactie.RDW_Diensten.BPM_Opvragen, m_events.Single().Dienst)
        End If
    End Sub

    <Fact>
    Public Sub J027_11_CardReadIsTakenOverWithF10()
        Dim testData = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(P027_RDWWinforms).Assembly.Location), "TestData")
        ' A new folder under the temp path for each run, given to the reader through EVR_READER,
        ' holds a copy of the test card file.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "P027-reader-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("EVR_READER", folder)
        IO.File.Copy(IO.Path.Combine(testData, "kentekencard.txt"), IO.Path.Combine(folder, "card.txt"))
        Using f As New frmReadKentekencard With {.CertificatePath = New List(Of String) From {IO.Path.Combine(testData, "CSCA test.cer")}}
            Dim tm As New Timer With {.Interval = 300}
            ' Waits until the form has read the card, then stops and presses F10, which must close
            ' the dialog with OK.
            AddHandler tm.Tick, Sub()
                                    If f.LastCardinfo Is Nothing Then Return
                                    tm.Stop()
                                    f.HandleFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys._F10, f)
                                End Sub
            tm.Start()
            Assert.Equal(DialogResult.OK, f.ShowDialog())
            Assert.Equal("7-KZL-59", f.LastCardinfo.Kenteken_A)
        End Using
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub J027_12_InspectorSearchFindsInspectorsOnly(vb6 As Boolean)
        Using f As New frmZoekKeurmeester
            Dim tm As New Timer With {.Interval = 200}
            ' Starts at -1, so the assert fails if the timer never got to count the rows.
            Dim rijen = -1
            AddHandler tm.Tick, Sub()
                                    If Not f.Visible Then Return
                                    tm.Stop()
                                    Dim tekst = f.Controls.Find("TxtZoekterm", True)(0)
                                    ' Enter in the search box starts the search; the test then
                                    ' counts the rows and closes the dialog with Cancel.
                                    GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tekst, {New KeyEventArgs(Keys.Enter)})
                                    rijen = CType(CType(f.Controls.Find("GcZoekresultaten", True)(0), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView).RowCount
                                    f.DialogResult = DialogResult.Cancel
                                End Sub
            tm.Start()
            f.ShowDialog(m_fixture.Sql.ConnectionString, "", False, vb6)
            ' Only user 7 is an inspector in either table, so exactly one row is expected.
            Assert.Equal(1, rijen)
        End Using
    End Sub

    <Fact>
    Public Sub J027_13_DefectPickedInTheSearchDialogBecomesARejectionPoint()
        Dim uc = Open()
        uc.startAPKMelden("VGK23B", "WF0YXXTTGYKR57788", m_fixture.Km(), RDW_TellerstandEenheid.Kilometers, "", "", "")
        Rdw027Fixture.Vul(uc, ("APKMelding_Soortkeuring", "Afkeur"))
        Dim punten = CType(uc.Controls.Find("UcAPKMeldpunten1", True)(0), ucAPKMeldpunten)
        ' An empty repair point is added and focused, so the defect picked in the dialog goes into
        ' that row.
        punten.Reparatiepunten.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1})
        CType(CType(punten.Controls.Find("gcAPKTCP", True)(0), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of Prinevia.EasyCore.WinForms.FrmShowUcFunctionKeys)().FirstOrDefault(Function(x) x.Visible)
                                If d Is Nothing Then Return
                                tm.Stop()
                                Dim keuze = CType(d.Controls.Find("UcAPKGebrekenKeuze1", True)(0), ucAPKGebrekenKeuze)
                                keuze.SearchText = "band"
                                Dim tl = CType(keuze.Controls.Find("tlGebreken", True)(0), Prinevia.EasyCore.WinForms.TreeList)
                                ' Goes from the root nodes to their children and, where these have
                                ' children, on to the grandchildren, and takes the first node
                                ' without children.
                                Dim blad = tl.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)().SelectMany(Function(n) n.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)()).SelectMany(Function(n) If(n.HasChildren, n.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)(), {n})).First(Function(n) Not n.HasChildren)
                                tl.SetFocusedNode(blad)
                                blad.Selected = True
                                GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tl, {New KeyEventArgs(Keys.Enter)})
                            End Sub
        tm.Start()
        ' The timer above answers the dialog; after it closes, the picked defect must have become
        ' the rejection point.
        punten.ShowPopup()
        Assert.True(punten.HasAfkeurpunten())
        Assert.Equal("410", punten.Reparatiepunten.Single().GebrekIdentificatie)
    End Sub

    <Fact>
    Public Sub OdometerUnitOfTheVehicleIsShownInTheUnitLookUps()
        Dim uc = Open()
        uc.startAPKMelden("61ZXN8", "WVWZZZAUZJW214321", 5000, RDW_TellerstandEenheid.Miles, "", "", "")
        Assert.Equal("Miles", Rdw027Fixture.Control(uc, "APKMelding_Tellersoort").EditValue)
        ' The Kilometer unit shows as "Kilometers" and Miles as "Miles".
        uc.startAPKMelden("61ZXN8", "WVWZZZAUZJW214321", 5000, RDW_TellerstandEenheid.Kilometer, "", "", "")
        Assert.Equal("Kilometers", Rdw027Fixture.Control(uc, "APKMelding_Tellersoort").EditValue)
    End Sub

    <Fact>
    Public Sub OwnersOptOutOfDataSharingHoldsWithoutADriver()
        ' Owner 1005 has opted out of data sharing and the vehicle has no driver; the opt-out must
        ' still apply.
        m_fixture.Exec("INSERT INTO RelKlanten (kla_GUID, kla_Klantnr, kla_Relatienr, kla_Actief, kla_GeenExterneDataVersturen) VALUES (@p0, 1005, 0, 1, 1)", Guid.NewGuid())
        m_fixture.Exec("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_KentekenVerkort, ken_Automerk, ken_Chasisnr, ken_RDW_kode, ken_TellerSoort, ken_Eigenaar) VALUES (@p0, 'GB123X', 'GB123X', 'OPEL', 'W0L000051T2123456', '3456', 'K', 1005)", Guid.NewGuid())
        Dim uc = Open(False)
        Rdw027Fixture.Dienst(uc, "nbiAPKVoertuiggegevens")
        Rdw027Fixture.Vul(uc, ("APKVoertuiggeg_Kenteken", "GB123X"))
        Assert.True(uc.ActieveAutoGegevens.NoDataSharing)
    End Sub

    <Fact>
    Public Sub CountriesAreListedByNameInTheChosenCode()
        Dim uc = Open()
        ' Both lists are sorted by country name, so België comes before Nederland and its code BEL
        ' before NLD.
        Assert.Equal({"BEL", "NLD"}, uc.Landcodes(ucDiensten.LandWeergave.Code3Letters).Select(Function(p) CStr(p.Value)))
        Assert.Equal({"België", "Nederland"}, uc.Landcodes(ucDiensten.LandWeergave.Code2Letters).Select(Function(p) p.Name))
    End Sub

    <Fact>
    Public Sub ActiveVehicleNotifiesOnlyRealChanges()
        Dim auto As New CAutoGegevens
        Dim namen As New List(Of String)
        AddHandler auto.PropertyChanged, Sub(s, e) namen.Add(e.PropertyName)
        ' SetTeller raises Tellersoort and Tellerstand; setting the same 1200 again raises
        ' nothing.
        auto.SetTeller(1200, RDW_TellerstandEenheid.Miles, Date.Today)
        auto.Tellerstand = 1200
        auto.Clear()
        ' Clear raises one event with an empty name, then leaves the reading at zero and the date
        ' at Nothing.
        Assert.Equal({"Tellersoort", "Tellerstand", ""}, namen)
        Assert.Equal(0, auto.Tellerstand)
        Assert.Null(auto.TellerRegistratieDatum)
    End Sub

End Class

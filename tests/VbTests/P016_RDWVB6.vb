' Tests of part 016 PrineviaRDWVB6: the COM classes created as VB6 does (CreateObject), on the stand-ins of Rdw027Fixture.
Imports Xunit
Imports VB6 = Prinevia.RDW.VB6

''' <summary>
''' All tests use the same Rdw027Fixture, so database rows from one test can still be there in
''' another.
''' </summary>
Public Class P016_RDWVB6
    Implements IClassFixture(Of Rdw027Fixture)

    Private ReadOnly m_fixture As Rdw027Fixture
    ''' <summary>
    ''' Collects "plate km" strings from every UpdateKilometerstand event raised during the test.
    ''' </summary>
    Private ReadOnly m_km As New List(Of String)

    Public Sub New(fixture As Rdw027Fixture)
        m_fixture = fixture
    End Sub

    Private Function Direct() As Object
        ' The object is created by ProgID and called late-bound, as a VB6 host would. It is cast
        ' to the typed class only to attach the event handler.
        Dim dd = CreateObject("Prinevia.RDW.VB6.DienstenDirect")
        dd.Initialize(m_fixture.Sql.ConnectionString, IO.Path.GetTempPath(), False)
        AddHandler CType(dd, VB6.DienstenDirect).UpdateKilometerstand, Sub(km, kenteken) m_km.Add($"{kenteken} {km}")
        Return dd
    End Function

    <Fact>
    Public Sub J016_1_ControlReportsAnApkForTheVb6Program()
        Using f As New Form
            Dim ocx As VB6.ucDiensten = CreateObject("Prinevia.RDW.VB6.ucDiensten")
            ocx.ConnectionString = m_fixture.Sql.ConnectionString
            ocx.PathTempFiles = IO.Path.GetTempPath()
            ocx.Steekproef_Straat = "Industrieweg"
            AddHandler ocx.UpdateKilometerstand, Sub(stand, kenteken) m_km.Add($"{kenteken} {stand}")
            f.Controls.Add(ocx)
            f.Show()
            ocx.Initialize()
            ' The COM control holds the Winforms ucDiensten as its first child, and that child
            ' runs in VB6 mode.
            Dim uc = CType(ocx.Controls(0), Prinevia.RDW.Winforms.ucDiensten)
            Assert.True(uc.VB6Modus)
            Dim km = m_fixture.Km()
            ' Spaces and dashes are removed from the plate before it is shown in the form.
            ocx.startAPKMelden(" 61-ZXN-8 ", "WVWZZZAUZJW214321", km, Nothing, Nothing, Nothing)
            Assert.Equal("61ZXN8", Rdw027Fixture.Control(uc, "APKMelden_Kenteken").Text)
            Rdw027Fixture.Vul(uc, ("APKMelden_Pasnummer", "123456"), ("APKMelden_Pincode", "1234"), ("APKMelding_Soortkeuring", "Goedkeur"), ("APKMelding_Tellersoort", "Kilometers"))
            ' Every 200 ms the timer answers any visible message box or PDF preview with Yes, so
            ' the modal windows opened inside FunctionKeyPressed close themselves.
            Dim tm As New Timer With {.Interval = 200}
            AddHandler tm.Tick, Sub()
                                    For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso (x.GetType().Name = "MessageBoxForm" OrElse TypeOf x Is Prinevia.RDW.Winforms.frmPDFDevX)).ToList()
                                        d.DialogResult = DialogResult.Yes
                                    Next
                                End Sub
            tm.Start()
            ocx.FunctionKeyPressed(112)
            tm.Dispose()
            Assert.Equal($"61ZXN8 {km}", m_km.Last())
            ' Exactly one APK form row must hold this plate and reading.
            Assert.Equal(1, CInt(m_fixture.Scalar($"SELECT COUNT(*) FROM apkform WHERE apkf_Kenteken = '61ZXN8' AND apkf_Kilometerstand = {km}")))
        End Using
    End Sub

    <Fact>
    Public Sub J016_2_OpenRobWorkOrdersAreFetchedOnce()
        Dim dd = Direct()
        Dim msg As String = ""
        ' A second fetch adds no ROBHeader rows, so work orders already stored are not inserted
        ' again.
        Assert.True(dd.ROB_GetStatusWerkorders_V2(1, 501, msg))
        Dim aantal = CInt(m_fixture.Scalar("SELECT COUNT(*) FROM ROBHeader"))
        Assert.True(aantal > 0)
        Assert.True(dd.ROB_GetStatusWerkorders_V2(1, 501, msg))
        Assert.Equal(aantal, CInt(m_fixture.Scalar("SELECT COUNT(*) FROM ROBHeader")))
    End Sub

    <Fact>
    Public Sub J016_3_SentInvoiceMarksTheWorkOrderInvoiced()
        Dim dd = Direct()
        Dim msg As String = ""
        dd.ROB_GetStatusWerkorders_V2(1, 501, msg)
        Dim wo = CInt(m_fixture.Scalar("SELECT MIN(rob_Werkopdrachtnummer) FROM ROBHeader"))
        ' msg carries the failure text into the assertion message when the call returns False.
        Assert.True(dd.ROB_VerwerkFactuur_V2(1, 12345, "12345678", 501, wo, "RABONL2U", 51.45, 245.0, 21.0, 0.0, 0.0, 9.0, 0.0, 0.0, 0.0, "NL001234567B01", "J. de Vries", "D",
                                             Date.Today, "F-1", "", "NL91RABO0123456789", "VGK23B", "1", "LEASE NEDERLAND B.V.", "1000AA", "Leaseplein", "Amsterdam",
                                             "5", "GARAGE DE VRIES B.V.", "5678CD", "Industrieweg", "Werkdorp", "ROB", "0101234567", 51.45, 245.0, 296.45, msg), msg)
        Assert.Equal("G", CStr(m_fixture.Scalar($"SELECT rob_FactuurStatus FROM ROBHeader WHERE rob_Werkopdrachtnummer = {wo}")))
    End Sub

    <Fact>
    Public Sub J016_4_NapReadingIsStoredWithTheNapHistory()
        Dim dd = Direct()
        Dim msg As String = ""
        Dim km = m_fixture.Km()
        ' The plate is written with dashes but stored and looked up in its shortened form, in both
        ' Kenteken and NAPXML.
        Assert.True(dd.startNAPOpvoeren("HX-404-T", km, msg, "", 1), msg)
        Assert.Equal(km, CInt(m_fixture.Scalar("SELECT ken_Kilometerstand FROM Kenteken WHERE ken_KentekenVerkort = 'HX404T'")))
        Assert.Equal(km, CInt(m_fixture.Scalar("SELECT MAX(nap_Kilometerstand) FROM NAPXML WHERE nap_Kentekenverkort = 'HX404T'")))
        Assert.Contains($"HX404T {km}", m_km)
    End Sub

    <Fact>
    Public Sub J016_5_OkrReadingIsRegisteredAndFoundLocally()
        Dim dd = Direct()
        Dim msg As String = ""
        Dim km = m_fixture.Km()
        Assert.True(dd.startOKROpvoeren("VGK23B", km, True, msg, "", 1), msg)
        ' checkOKRIsUpdated matches only the exact reading just registered; one km more is not
        ' found.
        Assert.True(dd.checkOKRIsUpdated("VGK23B", km))
        Assert.False(dd.checkOKRIsUpdated("VGK23B", km + 1))
    End Sub

    <Fact>
    Public Sub NewReadingIsCheckedAgainstTheStoredHistory()
        Dim dd = Direct()
        ' With a stored reading of 98000, 90000 is lower and counts as deviating, while 99000 is
        ' OK. A plate written with dashes is matched to the shortened stored form.
        m_fixture.Exec("INSERT INTO NAPXML (nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_TellerVervangen, nap_EigenStand) VALUES ('ZZ99ZZ', '2024-01-08', 98000, 0, 0)")
        Assert.Equal(VB6.DienstenDirect.StatusNAPKilometerCheck.KilometerstandAfwijkend, dd.CheckKilometerstand("ZZ-99-ZZ", "90000"))
        Assert.Equal(VB6.DienstenDirect.StatusNAPKilometerCheck.OK, dd.CheckKilometerstand("ZZ99ZZ", "99000"))
        ' A reading dated now with nap_EigenStand 1 makes any new reading for the same plate today
        ' come back as "already entered today".
        m_fixture.Exec("INSERT INTO NAPXML (nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_TellerVervangen, nap_EigenStand) VALUES ('ZZ99ZZ', @p0, 99500, 0, 1)", Date.Now)
        Assert.Equal(VB6.DienstenDirect.StatusNAPKilometerCheck.VandaagReedsOpgevoerd, dd.CheckKilometerstand("ZZ99ZZ", "99900"))
    End Sub

End Class

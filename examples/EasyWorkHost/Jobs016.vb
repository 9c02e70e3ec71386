' Jobs of part 016 PrineviaRDWVB6: the COM classes as the VB6 program uses them (CreateObject): the services control ucDiensten and DienstenDirect.
Imports VB6 = Prinevia.RDW.VB6

Partial Public Class HostJobs

    ''' <summary>J016-1 [RDC|VWE]: the VB6 form with the ActiveX control: set up and initialised, then opened on APK melden, vehicle data, OKR reading, APK forms and the defect list as the program calls them; F1 passed on as key code 112.</summary>
    Public Shared Sub J016_1(args As String())
        Seed027()
        Dim f As New Form With {.Text = "EasyWork (VB6)", .Size = New Size(1280, 1000), .StartPosition = FormStartPosition.Manual, .Location = Point.Empty}
        Dim ocx As VB6.ucDiensten = CreateObject("Prinevia.RDW.VB6.ucDiensten")
        ocx.Dock = DockStyle.Fill
        ocx.ConnectionString = Setting("EasyWork")
        ocx.PathTempFiles = IO.Path.GetTempPath()
        ocx.TestMode = False
        ocx.Steekproef_Huisnummer = "5" : ocx.Steekproef_Straat = "Industrieweg" : ocx.Steekproef_Postcode = "5678CD" : ocx.Steekproef_Woonplaats = "Werkdorp"
        AddHandler ocx.UpdateKilometerstand, Sub(km, kenteken) Console.WriteLine("VB6: UpdateKilometerstand {0} km, {1}", km, kenteken)
        AddHandler ocx.WantsToClose, Sub() Console.WriteLine("VB6: WantsToClose")
        f.Controls.Add(ocx)
        f.Show()
        ocx.Initialize()
        Pump023()
        Answer027()
        Dim uc = CType(ocx.Controls(0), Prinevia.RDW.Winforms.ucDiensten)
        Console.WriteLine("control {0}: VB6Modus {1}, colours {2:X6}/{3:X6}", ocx.GetType().FullName, uc.VB6Modus, ocx.ForegroundColor, ocx.BackgroundColor)
        Dim i = 0
        For Each p In Keuze027(args, True)
            Console.WriteLine("=== provider {0}", p.Naam)
            CType(Find027(uc, "rgProvider"), DevExpress.XtraEditors.RadioGroup).EditValue = p.P
            Pump023()
            ocx.startAPKMelden("61-ZXN-8", "WVWZZZAUZJW214321", 84400 + i * 10, "", "", "")
            Vul027(uc, ("APKMelden_Pasnummer", "123456"), ("APKMelden_Pincode", "1234"), ("APKMelding_Soortkeuring", "Goedkeur"), ("APKMelding_Tellersoort", "Kilometers"))
            Velden027(uc)
            ocx.FunctionKeyPressed(112)
            Pump023()
            Antwoord027(uc)
            Snap015(f, Shot027($"J016-1-{p.Naam}"))
            ocx.startVoertuiggegevens("VGK23B", "WF0YXXTTGYKR57788", "", "", "")
            ocx.FunctionKeyPressed(112)
            Pump023()
            Antwoord027(uc)
            ocx.startOKRTellerstand("VGK23B", "WF0YXXTTGYKR57788", 152000 + i * 100, "", "", "")
            Vul027(uc, ("OKR_Tellersoort", "Kilometers"))
            ocx.FunctionKeyPressed(112)
            Pump023()
            Antwoord027(uc)
            i += 1
        Next
        ocx.startAPKFormulieren()
        Pump023()
        Console.WriteLine("APK forms listed: {0}", CType(Field027(uc, "gvAPKFormulieren"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
        ocx.startUpdateTechnischecontrolepunten()
        ocx.FunctionKeyPressed(112)
        Pump023()
        Antwoord027(uc)
        ocx.FunctionKeyPressed(Keys.F4)
        Pump023()
        f.Close()
    End Sub

    ''' <summary>DienstenDirect as VB6 creates and sets it up.</summary>
    Private Shared Function Direct016() As Object
        Dim dd = CreateObject("Prinevia.RDW.VB6.DienstenDirect")
        dd.Initialize(Setting("EasyWork"), IO.Path.GetTempPath(), False)
        AddHandler CType(dd, VB6.DienstenDirect).UpdateKilometerstand, Sub(km, kenteken) Console.WriteLine("VB6: UpdateKilometerstand {0} km, {1}", km, kenteken)
        Return dd
    End Function

    Private Shared Sub Rob016()
        Rows015("ROBHeader", "SELECT rob_Werkopdrachtnummer, rob_Kenteken, rob_Leveranciersnummer, rob_LeasemaatschappijNummer, rob_FactuurStatus, rob_WerkOpdrachtFactureerbaar, rob_TotaalBedragExBtw, rob_ReedsGefactureerdBedrag, rob_Factuurnummer FROM ROBHeader ORDER BY rob_Werkopdrachtnummer")
    End Sub

    ''' <summary>J016-2: the open ROB work orders of lease company 501 for branch 1 fetched into ROBHeader (twice: the second run updates the same rows).</summary>
    Public Shared Sub J016_2(args As String())
        Seed027()
        Dim dd = Direct016()
        For Each ronde In {1, 2}
            Dim msg As String = ""
            Console.WriteLine("ROB_GetStatusWerkorders_V2 -> {0} '{1}'", dd.ROB_GetStatusWerkorders_V2(1, 501, msg), msg)
        Next
        Rob016()
    End Sub

    ''' <summary>J016-3: after the sync, the invoice of the first work order not yet invoiced is sent to ROB; ROBHeader shows it invoiced.</summary>
    Public Shared Sub J016_3(args As String())
        Seed027()
        Dim dd = Direct016()
        Dim msg As String = ""
        dd.ROB_GetStatusWerkorders_V2(1, 501, msg)
        Rob016()
        Dim wo As Integer
        Using con As New SqlClient.SqlConnection(Setting("EasyWork")), cmd As New SqlClient.SqlCommand("SELECT MIN(rob_Werkopdrachtnummer) FROM ROBHeader WHERE rob_Factuurnummer = 0", con)
            con.Open()
            wo = CInt(cmd.ExecuteScalar())
        End Using
        Dim ok = dd.ROB_VerwerkFactuur_V2(1, 12345, "12345678", 501, wo, "RABONL2U", 62.9, 299.5, 21.0, 0.0, 0.0, 9.0, 0.0, 0.0, 0.0, "NL001234567B01", "J. de Vries", "D",
                                          Date.Today, "F2026-0042", "", "NL91RABO0123456789", "61ZXN8", "1", "LEASE NEDERLAND B.V.", "1000AA", "Leaseplein", "Amsterdam",
                                          "5", "GARAGE DE VRIES B.V.", "5678CD", "Industrieweg", "Werkdorp", "ROB", "0101234567", 62.9, 299.5, 362.4, msg)
        Console.WriteLine("ROB_VerwerkFactuur_V2 work order {0} -> {1} '{2}'", wo, ok, msg)
        Rob016()
    End Sub

    ''' <summary>J016-4 [RDC|VWE]: an odometer reading of 61ZXN8 registered at NAP per provider; kenteken and NAPXML follow, the host gets UpdateKilometerstand.</summary>
    Public Shared Sub J016_4(args As String())
        Seed027()
        Dim dd = Direct016()
        Dim i = 0
        For Each p In Keuze027(args, True)
            Dim msg As String = ""
            Console.WriteLine("{0}: startNAPOpvoeren 61-ZXN-8 {1} -> {2} '{3}'", p.Naam, 84500 + i * 100, dd.startNAPOpvoeren("61-ZXN-8", 84500 + i * 100, msg, "", CInt(p.P)), msg)
            i += 1
        Next
        Rows015("kenteken", "SELECT ken_KentekenVerkort, ken_Kilometerstand FROM Kenteken WHERE ken_KentekenVerkort = '61ZXN8'")
        Rows015("NAPXML", "SELECT nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_TellerVervangen, nap_EigenStand FROM NAPXML ORDER BY nap_Datum")
    End Sub

    ''' <summary>J016-5 [RDC|VWE]: OKR readings of VGK23B (maintenance, then damage repair) per provider, each checked locally afterwards; the local check of a new reading against the stored history.</summary>
    Public Shared Sub J016_5(args As String())
        Seed027()
        Dim dd = Direct016()
        Dim i = 0
        For Each p In Keuze027(args, True)
            For Each schade In {False, True}
                Dim stand = 152000 + i * 100 + If(schade, 50, 0)
                Dim msg As String = ""
                Console.WriteLine("{0}: startOKROpvoeren VGK23B {1} {2} -> {3} '{4}'; checkOKRIsUpdated {5}", p.Naam, stand, If(schade, "schade", "onderhoud"), dd.startOKROpvoeren("VGK23B", stand, schade, msg, "", CInt(p.P)), msg, dd.checkOKRIsUpdated("VGK23B", stand))
            Next
            i += 1
        Next
        Sql015("INSERT INTO NAPXML (nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_TellerVervangen, nap_EigenStand) VALUES ('HX404T', '2024-01-08', 98000, 0, 0)")
        For Each k In {("VGK23B", "160000"), ("HX404T", "90000"), ("HX404T", "99000")}
            Console.WriteLine("CheckKilometerstand {0} {1}: {2}", k.Item1, k.Item2, CType(dd.CheckKilometerstand(k.Item1, k.Item2), [Enum]))
        Next
        Rows015("NAPXML", "SELECT nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_EigenStand FROM NAPXML ORDER BY nap_Datum")
    End Sub

End Class

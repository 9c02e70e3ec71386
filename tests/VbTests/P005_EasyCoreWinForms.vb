' Tests of part 005 PrineviaEasyCoreWinForms: its screens under Xvfb, used by a User that types, presses keys and clicks.
Imports System.ComponentModel
Imports System.Reflection
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton
Imports Prinevia.QuickORM
Imports Xunit

Public Class P005_EasyCoreWinForms
    Implements IClassFixture(Of SqlServerFixture)

    ''' <summary>
    ''' Connection string of the SQL Server fixture; each test and the TestZoek and EcContext
    ''' objects use it.
    ''' </summary>
    Private ReadOnly m_cs As String

    ''' <summary>
    ''' xUnit builds a new instance per test, so every test starts from the same three EcKlanten
    ''' rows, whatever ran before.
    ''' </summary>
    Public Sub New(sql As SqlServerFixture)
        m_cs = sql.ConnectionString
        Using db As New ExtDbContext(m_cs)
            db.ExecuteNonQuery("DELETE FROM EcKlanten")
            For Each k In {(1, "Autobedrijf Jansen", "Amsterdam"), (2, "Garage De Vries", "Rotterdam"), (3, "Bandenhuis Amstel", "Amstelveen")}
                ' The tuple items fill the positional parameters @p0 to @p2.
                db.ExecuteNonQuery("INSERT INTO EcKlanten (kl_ID, kl_Naam, kl_Plaats) VALUES (@p0, @p1, @p2)", k.Item1, k.Item2, k.Item3)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub J005_1_ModuleDialogReturnsTheModulesResult()
        Dim m As New TestModule
        ' The steps are: type the name, then press F9. TestModule.Toets saves the name and closes
        ' with OK.
        Using New User(Sub(f) User.Type(f, "txtNaam", "Garage De Vries"), Sub(f) User.Key(f, Keys.F9))
            ' ShowModuleDialog returns the DialogResult the module set before closing.
            Assert.Equal(DialogResult.OK, FrmShowUcFunctionKeys.ShowModuleDialog(m))
        End Using
        Assert.Equal("Garage De Vries", m.Opgeslagen)
        ' F4 closes without setting a DialogResult, and MagSluiten allows it because txtNaam is
        ' empty, so the dialog gives Cancel.
        Using dlg As New frmDlgOnderhoudsModule(New TestModule), u As New User(Sub(f) User.Key(f, Keys.F4))
            Assert.Equal(DialogResult.Cancel, dlg.ShowDialog())
        End Using
    End Sub

    <Fact>
    Public Sub J005_2_KeysFollowTheFocusedEditorValidationAndAllowCloseRefuse()
        ' The local list is named keys, so the steps below must write Windows.Forms.Keys for the
        ' key enum.
        Dim m As New TestModule, keys As New List(Of String)
        ' Trace: on txtPlaats, F7 is enabled. On txtNaam, F7 is off. F9 with an empty name fails
        ' Valideer, so nothing is saved. After typing "Jansen", F4 is refused by MagSluiten and
        ' the form stays visible. The last F9 saves.
        Using New User(Sub(f) User.Focus(f, "txtPlaats"), Sub(f) keys.Add(User.Keys(f)), Sub(f) User.Focus(f, "txtNaam"), Sub(f) keys.Add(User.Keys(f)),
                       Sub(f) User.Key(f, Windows.Forms.Keys.F9), Sub(f) User.Type(f, "txtNaam", "Jansen"), Sub(f) User.Key(f, Windows.Forms.Keys.F4),
                       Sub(f) keys.Add(f.Visible.ToString), Sub(f) User.Key(f, Windows.Forms.Keys.F9))
            Assert.Equal(DialogResult.OK, FrmShowUcFunctionKeys.ShowModuleDialog(m))
        End Using
        Assert.Equal({"F4 Terug, F7 Plaats, F9 Opslaan", "F4 Terug, F9 Opslaan", "True"}, keys)
        ' The refused F4 is the only close attempt while the name is typed but unsaved, so the
        ' count is 1.
        Assert.Equal(1, m.Geweigerd)
        Assert.Equal("Jansen", m.Opgeslagen)
    End Sub

    <Fact>
    Public Sub J005_3_MessageBoxGivesTheClickedButton()
        ' Click finds the button by its text without "&", or by its name.
        Using New User(Sub(f) User.Click(f, "Yes"))
            Assert.Equal(MsgBoxResult.Yes, EcMsgBox.Show("Opslaan?", MsgBoxStyle.YesNo))
        End Using
    End Sub

    <Fact>
    Public Sub J005_4_ChoiceListGivesTheChosenItem()
        ' Row selects list index 2, the third item, and Enter confirms it.
        Using keuze As New FrmKeuzeScherm("Levering"), u As New User(Sub(f) User.Row(f, "IlbKeuzes", 2), Sub(f) User.Key(f, Keys.Enter))
            keuze.AddItem(1, "Ophalen")
            keuze.AddItem(2, "Bezorgen")
            keuze.AddItem(3, "Verzenden", "PostNL")
            Assert.Equal(DialogResult.OK, keuze.ShowDialog(Nothing))
            ' The third AddItem argument is returned as Object, next to its ID.
            Assert.Equal(3, keuze.GetResultaat.ID)
            Assert.Equal("PostNL", keuze.GetResultaat.Object)
        End Using
    End Sub

    <Fact>
    Public Sub J005_5_SearchDialogFindsRowsByAllTermsAndGivesTheChosenRow()
        ' Rows come back ordered by kl_ID, and only clients 1 and 2 have "dam" in name or place.
        ' Grid row 1 is therefore client 2, and F12 confirms it.
        Using zoek As New TestZoek(m_cs), u As New User(Sub(f) User.Type(f, "TxtZoekterm", "a*dam"), Sub(f) User.Key(f, Keys.Enter),
                                                        Sub(f) User.Row(f, "GvZoekresultaten", 1), Sub(f) User.Key(f, Keys.F12))
            Assert.Equal(DialogResult.OK, zoek.ShowDialog())
            Assert.Equal("Garage De Vries", zoek.GetResultaat(Of DataRowView)()("kl_Naam"))
        End Using
    End Sub

    <Fact>
    Public Sub J005_6_TextDateAndLoginDialogsGiveTheTypedValues()
        Using tekst As New FrmTekstInvoerScherm, u As New User(Sub(f) User.Type(f, "txtWaarde", "12-ABC-3"), Sub(f) User.Key(f, Keys.F12))
            Assert.Equal(DialogResult.OK, tekst.ShowDialog())
            Assert.Equal("12-ABC-3", tekst.Veldtekst)
        End Using
        ' F1 and then F12 are pressed with a lower limit set, and the assert expects the result to
        ' equal that limit.
        Using datum As New FrmDatumInvoerScherm With {.MinDatum = #1/1/2026#}, u As New User(Sub(f) User.Key(f, Keys.F1), Sub(f) User.Key(f, Keys.F12))
            Assert.Equal(DialogResult.OK, datum.ShowDialog())
            Assert.Equal(#1/1/2026#, datum.Veldwaarde)
        End Using
        Using login As New FrmUsernamePasswordScherm, u As New User(Sub(f) User.Type(f, "txtGebruikersnaam", "monteur"), Sub(f) User.Type(f, "txtWachtwoord", "geheim"), Sub(f) User.Key(f, Keys.F12))
            Assert.Equal(DialogResult.OK, login.ShowDialog())
            Assert.Equal("monteur/geheim", login.Gebruikersnaam & "/" & login.Wachtwoord)
        End Using
    End Sub

    <Fact>
    Public Sub J005_7_EditPopupStoresTheNewValueThroughItsCommand()
        Dim cmd As New ExtSqlCommand("UPDATE EcKlanten SET kl_Plaats = @waarde WHERE kl_ID = 2", False, m_cs)
        ' TypeFocused writes into whatever editor has focus when the popup opens, so no control
        ' name is needed.
        Using popup As New FrmEditPopup With {.OldValue = "Rotterdam", .ExtSQLCommand = cmd}, u As New User(Sub(f) User.TypeFocused(f, "Delft"), Sub(f) User.Key(f, Keys.F12))
            Assert.Equal(DialogResult.OK, popup.ShowDialog())
            Assert.Equal("Delft", popup.NewValue)
        End Using
        Assert.Equal("Delft", New ExtDbContext(m_cs).GetFirstDataRow("SELECT kl_Plaats FROM EcKlanten WHERE kl_ID = 2")(0))
    End Sub

    <Fact>
    Public Sub J005_8_NotepadReportsChangedOrCancelled()
        ' The typed text replaces "Banden", and F9 reports Changed with the new text.
        Using k As New FrmKladblok, u As New User(Sub(f) User.TypeFocused(f, "Uitlijnen"), Sub(f) User.Key(f, Keys.F9))
            Dim r = k.ShowKladblok("Notitie", "Banden")
            Assert.Equal(FrmKladblok.KLADBLOKSTATUS.Changed, r.Status)
            Assert.Equal("Uitlijnen", r.Text)
        End Using
        Using k As New FrmKladblokRtf, u As New User(Sub(f) User.Key(f, Keys.F4))
            ' F4 gives Cancelled even with RTF input.
            Assert.Equal(FrmKladblokRtf.KLADBLOKSTATUS.Cancelled, k.ShowKladblok("Notitie", "{\rtf1\ansi Remmen\par}").Status)
        End Using
        Using k As New FrmKladblokRtf, u As New User(Sub(f) User.Key(f, Keys.Enter))
            ' Enter without typing leaves the text as it was, so the status is Unchanged.
            Assert.Equal(FrmKladblokRtf.KLADBLOKSTATUS.Unchanged, k.ShowKladblok("Notitie", "Banden").Status)
        End Using
    End Sub

    <Fact>
    Public Sub J005_9_ProgressIndicatorSetsCancelOnEscape()
        Dim gedaan = 0, cancel = False
        ' The loop below blocks the form's thread and pumps with DoEvents. The User timer ticks
        ' (Click at about 200 ms, Escape at about 400 ms) only run inside those DoEvents calls.
        Using werk As New Form, u As New User(Sub(f) User.Click(f, "Start"), Sub(f) User.Key(f, Keys.Escape))
            werk.Controls.Add(New Button With {.Text = "Start"})
            AddHandler werk.Controls(0).Click, Sub()
                                       ' P1Max matches the loop bound of 50 steps of 40 ms. A run
                                       ' that is never cancelled ends at 50, outside the asserted
                                       ' range.
                                       Using vi As New EcVoortgangsIndicator(werk, False) With {.P1Max = 50}
                                           vi.Show(EcVoortgangStyle.VoorgrondenAchtergrond)
                                           Do While gedaan < 50 AndAlso Not vi.Cancel
                                               Threading.Thread.Sleep(40)
                                               Application.DoEvents()
                                               gedaan += 1
                                               vi.P1Step()
                                           Loop
                                           ' Cancel is read before Hide and Dispose, while the
                                           ' indicator still exists.
                                           cancel = vi.Cancel
                                           vi.Hide()
                                       End Using
                                       ' Closing the main form ends Application.Run so the test
                                       ' can continue.
                                       werk.Close()
                                   End Sub
            Application.Run(werk)
        End Using
        Assert.True(cancel)
        ' An Escape that stops the loop early leaves gedaan between 1 and 49.
        Assert.InRange(gedaan, 1, 49)
    End Sub

    <Fact>
    Public Sub J005_10_DocumentViewerZoomsAndMailsTheDocument()
        Dim mail As New TestMail
        Dim viewer As New UcDocumentViewer With {.Filename = "wo.txt", .MailComponent = mail}
        ' ShowDocument gives True once the text bytes are loaded.
        Assert.True(viewer.ShowDocument(System.Text.Encoding.UTF8.GetBytes("Werkorder 1042"), "txt", "Werkorder"))
        Dim zoom As Single
        ' The zoom is read right after F10, before F7 mails the document and F4 closes the dialog.
        Using New User(Sub(f) User.Key(f, Keys.F10), Sub(f) zoom = CType(viewer.DocumentControl, DevExpress.XtraRichEdit.RichEditControl).ActiveView.ZoomFactor, Sub(f) User.Key(f, Keys.F7), Sub(f) User.Key(f, Keys.F4))
            FrmShowUcFunctionKeys.ShowModuleDialog(viewer)
        End Using
        ' The compare uses a precision of 3 decimals, so float rounding of 1.1 does not fail it.
        Assert.Equal(1.1F, zoom, 3)
        ' Trim makes the compare ignore whitespace around the text, such as a line end.
        Assert.Equal("wo.txt: Werkorder 1042", mail.Sent.Trim)
    End Sub

    <Fact>
    Public Sub J005_11_ImagePickerGivesTheTickedPicture()
        ' The Select index makes the IDs 1 and 2.
        Dim fotos = {"voor", "achter"}.Select(Function(n, i) New ucImageSelectorImage With {.ID = i + 1, .GUID = Guid.NewGuid, .Caption = n}).ToList
        Dim toegevoegd As Integer = 0
        ' F7 adds a picture (ToonToevoegen is True). The first picture is unticked and the second
        ' ticked, then F12 confirms.
        Using s As New FrmAfbeeldingSelectie With {.ToonToevoegen = True, .Afbeeldingen = fotos}, u As New User(Sub(f) User.Key(f, Keys.F7), Sub(f) User.Tick(f, 0, False), Sub(f) User.Tick(f, 1, True), Sub(f) User.Key(f, Keys.F12))
            ' The first picture starts selected, so only the ticks change the result to "achter".
            s.GeselecteerdeAfbeelding = fotos(0)
            AddHandler s.Toevoegen, Sub(id) toegevoegd = id
            Assert.Equal(DialogResult.OK, s.ShowDialog())
            Assert.Equal("achter", s.GeselecteerdeAfbeelding.Caption)
        End Using
        ' The Toevoegen handler received 1.
        Assert.Equal(1, toegevoegd)
    End Sub

    <Fact>
    Public Sub J005_11_APictureClickedInAPlacedPickerOpensInTheViewer()
        Dim geopend As String = Nothing
        Using frm As New Form, kiezer As New ucImageSelector With {.Dock = DockStyle.Fill}
            frm.Controls.Add(kiezer)
            kiezer.SetImages({New ucImageSelectorImage With {.ID = 1, .GUID = Guid.NewGuid, .Caption = "voor", .Thumbnail = New Bitmap(48, 32), .Image = New Bitmap(320, 200)}}.ToList)
            ' muis calls the protected OnMouseDown or OnMouseUp of the gallery through reflection
            ' with a left click at 10,10, inside the single thumbnail. This bypasses the message
            ' loop.
            Dim muis = Sub(f As Form, naam As String) GetType(Control).GetMethod(naam, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(User.Find(Of DevExpress.XtraBars.Ribbon.GalleryControl)(f), {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
            ' The click opens a new form, which is then last in OpenForms. The third step records
            ' its type, and the two Close steps close it and then frm.
            Using New User(Sub(f) muis(f, "OnMouseDown"), Sub(f) muis(f, "OnMouseUp"), Sub(f) geopend = f.GetType.Name, Sub(f) f.Close(), Sub(f) f.Close())
                frm.ShowDialog()
            End Using
        End Using
        Assert.Equal("FrmShowUcFunctionKeys", geopend)
    End Sub

    <Fact>
    Public Sub J005_12_FieldTypeMaintenanceSavesTheChangedType()
        Using db As New ExtDbContext(m_cs)
            ' Deleting first keeps the insert from adding a second T005 row on a later run.
            db.ExecuteNonQuery("DELETE FROM EcFieldType WHERE Naam = @p0", "T005")
            db.ExecuteNonQuery("INSERT INTO EcFieldType (Naam, Omschrijving, DataType, TextStyle, NrOfDecimals, MaxLength, MinValue, MaxValue, FormatString, CustomFilterString, DefaultValue, Alignment, SelectTextOnFocus, AllowNegative, MagTotaliseren, SearchWindowName) VALUES (@p0, 'oud', 18, 0, 0, 10, 0, 0, '', '', '', 0, 0, 0, 0, '')", "T005")
        End Using
        Dim context As New EcContext With {.ConnectionString = m_cs}
        ' The position in GetAll is used as the list row, so it assumes lstFieldTypes shows the
        ' types in that order.
        Dim index = EcFieldType.GetAll(context).FindIndex(Function(x) x.Naam = "T005")
        ' Trace: select T005, type the new description, F9 saves, OK answers the box that opens,
        ' then F4 closes the screen.
        Using frm As New FrmOnderhoudEcFieldType With {.Context = context}, u As New User(Sub(f) User.Row(f, "lstFieldTypes", index), Sub(f) User.Type(f, "TxtOmschrijving", "nieuw"),
                                                                                          Sub(f) User.Key(f, Keys.F9), Sub(f) User.Click(f, "OK"), Sub(f) User.Focus(f, "TxtOmschrijving"), Sub(f) User.Key(f, Keys.F4))
            frm.ShowDialog()
        End Using
        ' The type is read again from the database, so the assert sees what was stored, not the
        ' form's copy.
        Assert.Equal("nieuw", EcFieldType.GetAll(context).First(Function(x) x.Naam = "T005").Omschrijving)
    End Sub

    <Fact>
    Public Sub J005_13_WarningOpensTheNotificationsOfTheHeader()
        Dim rows = -1
        ' The shell holds only the header, so Controls(0) is the UcProgrammaKop. Setting Meldingen
        ' with a warning opens the notification form, whose grid is counted before F4 and Close.
        Using shell As New Form, u As New User(Sub(f) CType(f.Controls(0), UcProgrammaKop).Meldingen = New List(Of EcMelding) From {
                                                   New EcMelding With {.Actief = True, .Soort = EcMelding.MeldingSoort.Waarschuwing, .Titel = "Back-up"},
                                                   New EcMelding With {.Actief = True, .Titel = "Update"}, New EcMelding With {.Actief = False}},
                                               Sub(f) rows = CType(User.Find(Of DevExpress.XtraGrid.GridControl)(f).MainView, DevExpress.XtraGrid.Views.Grid.GridView).RowCount,
                                               Sub(f) User.Key(f, Keys.F4), Sub(f) f.Close())
            shell.Controls.Add(New UcProgrammaKop With {.Dock = DockStyle.Top})
            Application.Run(shell)
        End Using
        ' Three notifications are set, one inactive, and the grid shows 2 rows.
        Assert.Equal(2, rows)
    End Sub

    <Fact>
    Public Sub J005_14_LookUpFillsFromItsTableAndSortPickerBuildsOrderBy()
        Using frm As New Form
            Dim klant As New EasyControls.LookUpEdit With {.DropDownUseAutoLink = True, .DropDownLinkConnectionString = m_cs, .DropDownLinkTable = "EcKlanten", .DropDownLinkKeyField = "kl_ID", .DropDownLinkValueField = "kl_Naam"}
            Dim sortering As New SelectieControl With {.Soort = SelectieControl.SelectieSoort.SqlSorteren, .Dock = DockStyle.Bottom}
            sortering.AddItem(New SelectieControl.SelectieItem With {.Naam = "Plaats", .Veld = "kl_Plaats"})
            frm.Controls.AddRange({klant, sortering})
            ' Trace: pick "Plaats", btnAdd opens a choice list, and its second item with Enter
            ' gives the descending order.
            Using New User(Sub(f) User.Row(f, "lstSelectieL", 0), Sub(f) User.Click(f, "btnAdd"), Sub(f) User.Row(f, "IlbKeuzes", 1), Sub(f) User.Key(f, Keys.Enter), Sub(f) frm.Close())
                Application.Run(frm)
            End Using
            ' The look-up filled itself from EcKlanten, which holds the three rows the constructor
            ' inserted.
            Assert.Equal(3, CType(klant.Properties.DataSource, DataTable).Rows.Count)
            Assert.Equal("kl_Plaats DESC", sortering.OrderBySQL)
        End Using
        Dim oud As New ucControlGroupController, aantal As New EasyControls.ComboBoxEdit With {.DisplayFormat = EcGlobals.EcDisplayFormat.Getal, .UseMinMax = True, .MaxValue = 10}
        aantal.ControlGroupController = oud
        ' Replacing the controller detaches the editor from the old one, so disabling the old
        ' controller below leaves aantal enabled.
        aantal.ControlGroupController = New ucControlGroupController
        oud.Enabled = False
        Assert.True(aantal.Enabled)
        ' The assignment must not throw on a null value with min and max in use.
        aantal.EditValue = DBNull.Value
        Dim datum As New EasyControls.DateEdit With {.EditValue = #12/17/2026#, .SelectionStart = 2, .SelectionLength = 1}
        ' The protected OnKeyDown is called through reflection with Backspace on a one-character
        ' selection inside the date; the call must not throw.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(datum, {New KeyEventArgs(Keys.Back)})
        Dim zoek As New EasyControls.KeyValueSearchEdit With {.EditValue = ""}, bedrag As New RepositoryTextEdit With {.DisplayFormat = EcGlobals.EcDisplayFormat.Bedrag}
        ' An empty KeyValueSearchEdit passes validation.
        Assert.True(zoek.DoValidate())
        ' The Bedrag mask is an optional minus, digits, an optional point and at most 2 decimals.
        Assert.Equal("[-]?[0-9]*\.?[0-9]{0,2}", bedrag.Mask.EditMask)
        Dim mask As New DevExpress.XtraEditors.Mask.MaskProperties
        ' With format Geen and a character list, the mask is one or more of those characters.
        EcGlobals.SetRegularExpression(EcGlobals.EcDisplayFormat.Geen, 0, 0, mask, New DevExpress.Utils.FormatInfo, "0123456789")
        Assert.Equal("[0123456789]+", mask.EditMask)
    End Sub

    <Fact>
    Public Sub WhereBuilderNumbersOneClausePerNonEmptyTermAndItsParameter()
        ' An empty term and a Nothing array both give no WHERE at all.
        Assert.Equal("", FrmZoekScherm.CreateWhereString("naam LIKE @z", "@z", {""}))
        Assert.Equal("", FrmZoekScherm.CreateWhereString("naam LIKE @z", "@z", Nothing))
        ' Only non-empty terms are numbered: "jan", "" and "piet" give @z1 and @z2. Each @z in the
        ' clause is renamed, and the clauses are joined with AND.
        Assert.Equal(" WHERE ( naam LIKE @z1) AND ( naam LIKE @z2) ", FrmZoekScherm.CreateWhereString("naam LIKE @z", "@z", {"jan", "", "piet"}))
        Dim cmd As New ExtSqlCommand("SELECT 1", False, m_cs)
        ' Values are trimmed and wrapped in %: " jan " becomes "%jan%". The empty term again gets
        ' no parameter.
        FrmZoekScherm.AddWhereParameters(cmd, "@z", {" jan ", "", "piet"})
        Assert.Equal({"@z1=%jan%", "@z2=%piet%"}, cmd.Parameters.Cast(Of SqlClient.SqlParameter).Select(Function(p) p.ParameterName & "=" & CStr(p.Value)))
    End Sub

    <Fact>
    Public Sub FunctionKeyAliasesAreTheKeyCodesAndEscapeHasNoButton()
        ' FunctionKeys values equal the Keys codes, so a key event maps straight onto them.
        Assert.Equal(CInt(Keys.F9), CInt(FunctionKeys.F9))
        Assert.Equal(FunctionKeys.F4_Terug, FunctionKeys._F4)
        Assert.Equal(CInt(Keys.Escape), CInt(FunctionKeys.Annuleer_Esc))
        Dim bar As New UcFunctieToetsen, pressed As New List(Of FunctionKeys)
        bar.FunctietoetsIngedrukt = Sub(k, c) pressed.Add(k)
        bar.SetFunctietoets(FunctionKeys.F9, "Bewaar")
        bar.SetFunctietoets(FunctionKeys.Esc, "Terug")
        ' F9_Opslaan is an alias of F9, so the button set as F9 is found.
        Assert.True(bar.CheckFunctietoets(FunctionKeys.F9_Opslaan, False))
        ' Escape gets no button even after SetFunctietoets, so the check gives False.
        Assert.False(bar.CheckFunctietoets(FunctionKeys.Esc))
        ' Escape has no button and F2 was never set, so only F9 reaches FunctietoetsIngedrukt.
        For Each k In {Keys.F9, Keys.Escape, Keys.F2}
            bar.Parent_KeyDown(bar, New KeyEventArgs(k))
        Next
        Assert.Equal(New FunctionKeys() {FunctionKeys.F9_Opslaan}, pressed.ToArray())
    End Sub

    <Fact>
    Public Sub DisplayFormatAliasesKeepTheMaskOfTheirFormat()
        Dim mask As New DevExpress.XtraEditors.Mask.MaskProperties, display As New DevExpress.Utils.FormatInfo
        EcGlobals.SetRegularExpression(EcGlobals.EcDisplayFormat.Kenteken2008, 0, 0, mask, display)
        Assert.Equal("[0-9A-Z]{6}", mask.EditMask)
        ' With 8 digits and 2 decimals, 6 remain before the point.
        EcGlobals.SetRegularExpression(EcGlobals.EcDisplayFormat.EDFAmount, 8, 2, mask, display)
        Assert.Equal("[-]?[0-9]{0,6}\.?[0-9]{0,2}", mask.EditMask)
        EcGlobals.SetRegularExpression(EcGlobals.EcDisplayFormat.MMKNumber, 5, 0, mask, display)
        ' MMKNumber with 5 and 0 gets the same mask as EDFAmount with 8 and 2.
        Assert.Equal("[-]?[0-9]{0,6}\.?[0-9]{0,2}", mask.EditMask)
        ' Enum value 10 is Kenteken.
        Assert.Equal(EcGlobals.EcDisplayFormat.Kenteken, CType(10, EcGlobals.EcDisplayFormat))
    End Sub

    <Fact>
    Public Sub ValidationClampsToTheLimitsAndRefusesAnEmptyMandatoryField()
        Using frm As New Form
            ' The value 150 is above MaxValue 100.
            Dim bedrag As New EasyControls.TextEdit With {.DisplayFormat = EcGlobals.EcDisplayFormat.EDFInteger, .UseMinMax = True, .MinValue = 0, .MaxValue = 100, .EditValue = "150"}
            Dim naam As New EasyControls.TextEdit With {.MandatoryField = True, .Top = 30}
            frm.Controls.AddRange({bedrag, naam})
            ' Show creates the handles the editors need for validation.
            frm.Show()
            Assert.False(naam.DoValidate())
            Assert.Equal("Dit is een verplicht veld.", naam.ErrorText)
            ' Validating the too-large value opens a box, and the step clicks its OK.
            Using New User(Sub(f) User.Click(f, "OK"))
                Assert.True(bedrag.DoValidate())
            End Using
            ' After OK the value is clamped to the limit of 100.
            Assert.Equal(100.0, CDbl(bedrag.EditValue))
        End Using
    End Sub

    <Fact>
    Public Sub ChoiceListPicksASingleItemDirectlyAndAbortsWhenEmpty()
        Using keuze As New FrmKeuzeScherm
            ' With no items the list gives Abort without showing a choice.
            Assert.Equal(DialogResult.Abort, keuze.ShowDialog(Nothing))
            keuze.AddItem(7, "Enige")
            ' With one item the list gives OK at once, and no User steps are queued.
            Assert.Equal(DialogResult.OK, keuze.ShowDialog(Nothing))
            Assert.Equal(7, keuze.GetResultaat.ID)
        End Using
    End Sub

    ''' <summary>
    ''' Module with two editors in PcTop. It records the saved name in Opgeslagen and counts refused
    ''' closes in Geweigerd.
    ''' </summary>
    Private Class TestModule
        Inherits UcBaseFunctionkeysDevX
        Public ReadOnly Naam As New EasyControls.TextEdit With {.Name = "txtNaam", .Dock = DockStyle.Top}
        Public ReadOnly Plaats As New EasyControls.TextEdit With {.Name = "txtPlaats", .Dock = DockStyle.Top}
        Public Opgeslagen As String, Geweigerd As Integer

        Public Sub New()
            Size = New Size(400, 120)
            PcTop.Controls.AddRange({Plaats, Naam})
        End Sub

        ''' <summary>
        ''' Runs for the focused control: F7 is enabled only while Plaats has focus, which is why
        ''' the key texts differ per editor.
        ''' </summary>
        Private Sub ZetToetsen(control As Control) Handles Me._SetFunctietoetsenVoorControl
            _SetFunctietoets(FunctionKeys.F4_Terug, "", True, False, control)
            _SetFunctietoets(FunctionKeys.F7_Onderhoud, "Plaats", control Is Plaats, False, control)
            _SetFunctietoets(FunctionKeys.F9_Opslaan, "", True, False, control)
        End Sub

        Private Sub Toets(key As FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt
            ' ValidateLastActiveEditor raises _ValideerIngaven, so an empty Naam makes F9 do
            ' nothing.
            If key = FunctionKeys.F9_Opslaan AndAlso ValidateLastActiveEditor() Then
                Opgeslagen = Naam.Text
                ' DialogResult is set before Close, so ShowModuleDialog returns OK.
                DialogResult = DialogResult.OK
                Close()
            ElseIf key = FunctionKeys.F4_Terug Then
                ' F4 closes without a DialogResult, and J005_1 shows the host then gives Cancel.
                Close()
            End If
        End Sub

        Private Sub Valideer(control As Control, e As CancelEventArgs) Handles Me._ValideerIngaven
            e.Cancel = control Is Naam AndAlso Naam.Text = ""
        End Sub

        Private Sub MagSluiten(ByRef allow As Boolean) Handles Me._AllowClose
            ' Closing is allowed after a save, or when no name was typed; each refusal is counted.
            allow = Opgeslagen IsNot Nothing OrElse Naam.Text = ""
            If Not allow Then Geweigerd += 1
        End Sub
    End Class

    ''' <summary>
    ''' Search form whose _ZoekenEx handler queries EcKlanten with the builder methods of
    ''' FrmZoekScherm.
    ''' </summary>
    Private Class TestZoek
        Inherits FrmZoekScherm
        Private ReadOnly m_cs As String

        Public Sub New(cs As String)
            m_cs = cs
        End Sub

        Private Sub Zoek(termen As String(), ByRef dataSource As Object) Handles Me._ZoekenEx
            ' Each term gets its own numbered copy of the clause, joined with AND, so a row must
            ' match every term in name or place.
            Dim cmd As New ExtSqlCommand("SELECT kl_ID, kl_Naam FROM EcKlanten" & CreateWhereString("(kl_Naam LIKE @z OR kl_Plaats LIKE @z)", "@z", termen) & "ORDER BY kl_ID", False, m_cs)
            AddWhereParameters(cmd, "@z", termen)
            ' The ByRef dataSource hands the table back to the form for its result grid.
            dataSource = cmd.GetDataTable()
        End Sub
    End Class

    Private Class TestMail
        Implements IMailComponent
        ''' <summary>
        ''' Text of the last SendMail with data: file name, a colon and the UTF-8 content.
        ''' </summary>
        Public Sent As String

        ''' <summary>
        ''' The overload without data records nothing.
        ''' </summary>
        Public Sub SendMail() Implements IMailComponent.SendMail
        End Sub

        Public Sub SendMail(bestandsnaam As String, data() As Byte) Implements IMailComponent.SendMail
            Sent = bestandsnaam & ": " & System.Text.Encoding.UTF8.GetString(data)
        End Sub
    End Class

    ''' <summary>Runs one step a timer tick on the topmost form (from its message queue, so a step may open a modal dialog); closes a screen left open 4 s after the last step, so a test fails instead of hanging.</summary>
    Private Class User
        Implements IDisposable
        ''' <summary>
        ''' At 200 ms per tick, 20 idle ticks make about 4 s.
        ''' </summary>
        Private ReadOnly m_timer As New Timer With {.Interval = 200}
        Private ReadOnly m_steps As Queue(Of Action(Of Form))
        ''' <summary>
        ''' m_idle counts ticks after the last step, and m_failure keeps the first exception a step
        ''' threw.
        ''' </summary>
        Private m_idle As Integer, m_failure As Exception

        Public Sub New(ParamArray steps As Action(Of Form)())
            m_steps = New Queue(Of Action(Of Form))(steps)
            AddHandler m_timer.Tick, AddressOf OnTick
            m_timer.Start()
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs)
            ' Before a form opens the tick does nothing, so the next step waits for the dialog.
            If Application.OpenForms.Count = 0 Then Return
            ' The last entry of OpenForms is the most recently opened form, which is taken as the
            ' topmost.
            Dim form = Application.OpenForms(Application.OpenForms.Count - 1)
            If m_steps.Count > 0 Then
                ' The step is taken off the queue before it is posted, so a slow step is never run
                ' twice.
                Dim [step] = m_steps.Dequeue()
                ' BeginInvoke posts into the form's queue and the tick returns. A step that opens
                ' a modal dialog does not stop the timer, and later ticks run from the dialog's
                ' loop.
                form.BeginInvoke(Sub()
                                     Try
                                         [step](form)
                                     Catch ex As Exception
                                         ' Only the first failure is kept, and Dispose rethrows
                                         ' it.
                                         m_failure = If(m_failure, ex)
                                     End Try
                                 End Sub)
            Else
                ' The counter never resets and counts only once the queue is empty. From the 21st
                ' such tick, the topmost form is closed on each tick.
                m_idle += 1
                If m_idle > 20 Then form.Close()
            End If
        End Sub

        ''' <summary>
        ''' The search is depth-first, so the first match in control order wins. A Nothing name
        ''' matches any control of type T.
        ''' </summary>
        Public Shared Function Find(Of T As Class)(root As Control, Optional name As String = Nothing) As T
            For Each c As Control In root.Controls
                If TypeOf c Is T AndAlso (name Is Nothing OrElse c.Name = name) Then Return TryCast(c, T)
                Dim found = Find(Of T)(c, name)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Public Shared Sub Focus(form As Form, name As String)
            Dim c = Find(Of Control)(form, name)
            If TypeOf c Is DevExpress.XtraEditors.BaseEdit Then CType(c, DevExpress.XtraEditors.BaseEdit).Focus() Else c.Focus()
        End Sub

        Public Shared Sub Type(form As Form, name As String, text As String)
            Focus(form, name)
            ' Focus comes first, so the named control is the active editor when later keys or
            ' validation run.
            Find(Of Control)(form, name).Text = text
        End Sub

        Public Shared Sub TypeFocused(form As Form, text As String)
            Dim c = Focused(form)
            ' Inside a DevExpress editor the focused control is its inner text box, so the text
            ' goes to the editor itself.
            If TypeOf c.Parent Is DevExpress.XtraEditors.BaseEdit Then c = c.Parent
            c.Text = text
        End Sub

        Private Shared Function Focused(form As Form) As Control
            Dim c As Control = form
            Do
                ' The search follows ActiveControl through containers, or else the child that
                ' ContainsFocus, down to the innermost control.
                Dim inner = If(TryCast(c, ContainerControl)?.ActiveControl, c.Controls.Cast(Of Control)().FirstOrDefault(Function(x) x.ContainsFocus))
                If inner Is Nothing Then Return c
                c = inner
            Loop
        End Function

        ''' <summary>Posts key-down and key-up to the focused window (Mono's XplatUI.PostMessage), so the key goes through the message loop.</summary>
        Public Shared Sub Key(form As Form, key As Keys)
            Dim c = Focused(form)
            ' &H100 and &H101 are WM_KEYDOWN and WM_KEYUP, with the key code as wParam.
            Post(c, &H100, New IntPtr(key), IntPtr.Zero)
            Post(c, &H101, New IntPtr(key), IntPtr.Zero)
        End Sub

        Public Shared Sub Click(form As Form, text As String)
            Dim b = FindButton(form, text)
            ' lParam packs y into the high 16 bits and x into the low ones. A 75x23 button gives
            ' 11 << 16 Or 37 = 720933, its centre.
            Dim at = New IntPtr((b.Height \ 2) << 16 Or (b.Width \ 2))
            ' &H201 and &H202 are the left-button down and up messages; wParam 1 marks the left
            ' button as held.
            Post(b, &H201, New IntPtr(1), at)
            Post(b, &H202, IntPtr.Zero, at)
        End Sub

        Private Shared Function FindButton(root As Control, text As String) As Control
            For Each c As Control In root.Controls
                ' The "&" is removed for mnemonics, so "&Yes" matches "Yes". A button can also be
                ' matched by name, such as "btnAdd".
                If TypeOf c Is IButtonControl AndAlso (c.Text.Replace("&", "") = text OrElse c.Name = text) Then Return c
                Dim found = FindButton(c, text)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Private Shared Sub Post(c As Control, msg As Integer, wParam As IntPtr, lParam As IntPtr)
            Dim asm = GetType(Control).Assembly
            Dim msgType = asm.GetType("System.Windows.Forms.Msg")
            ' PostMessage and its Msg enum are internal to the Forms assembly, so both are found
            ' by reflection. Enum.ToObject turns the int into Msg, and c.Handle creates the handle
            ' if needed.
            asm.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(IntPtr), msgType, GetType(IntPtr), GetType(IntPtr)}, Nothing).
                Invoke(Nothing, {c.Handle, [Enum].ToObject(msgType, msg), wParam, lParam})
        End Sub

        ''' <summary>Moves to a row of a list (by name) or of a grid view (a property of the form).</summary>
        Public Shared Sub Row(form As Form, name As String, index As Integer)
            Dim t = form.GetType(), view As Object = Nothing
            ' DeclaredOnly looks only at one type's own properties, so the loop climbs the base
            ' types to find a non-public grid view in a base form.
            While view Is Nothing AndAlso t IsNot Nothing
                view = t.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)?.GetValue(form)
                t = t.BaseType
            End While
            If TypeOf view Is DevExpress.XtraGrid.Views.Grid.GridView Then
                CType(view, DevExpress.XtraGrid.Views.Grid.GridView).GridControl.Focus()
                CType(view, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = index
            Else
                Focus(form, name)
                ' CallByName sets SelectedIndex late-bound, so any list control with that property
                ' works.
                CallByName(Find(Of Control)(form, name), "SelectedIndex", CallType.Let, index)
            End If
        End Sub

        Public Shared Sub Tick(form As Form, index As Integer, value As Boolean)
            ' The index counts all gallery items across all groups.
            Find(Of DevExpress.XtraBars.Ribbon.GalleryControl)(form).Gallery.GetAllItems()(index).Checked = value
        End Sub

        ''' <summary>The enabled F-key buttons with a text: "F4 Terug, F9 Opslaan".</summary>
        Public Shared Function Keys(form As Form) As String
            Dim all As New List(Of UcFunctieToetsen.FunctionButton)
            Dim walk As Action(Of Control) = Sub(root)
                                                 For Each c As Control In root.Controls
                                                     ' Only visible, enabled buttons with a text count,
                                                     ' in control-tree order.
                                                     If TypeOf c Is UcFunctieToetsen.FunctionButton AndAlso c.Visible AndAlso c.Enabled AndAlso c.Text <> "" Then all.Add(CType(c, UcFunctieToetsen.FunctionButton))
                                                     walk(c)
                                                 Next
                                             End Sub
            walk(form)
            ' Casting FunctionKey to Keys gives names such as "F4".
            Return String.Join(", ", all.Select(Function(b) CType(b.FunctionKey, Windows.Forms.Keys).ToString & " " & b.Text))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            m_timer.Dispose()
            ' Throwing from Dispose at the end of the Using fails the test with the step's
            ' exception as inner exception.
            If m_failure IsNot Nothing Then Throw New InvalidOperationException("step failed", m_failure)
        End Sub
    End Class

End Class

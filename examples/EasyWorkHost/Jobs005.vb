' Jobs of part 005 PrineviaEasyCoreWinForms: its screens, opened from the host and used by a ScreenUser (customers in EcKlanten, database/005_EasyCoreWinForms.sql).
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton
Imports Prinevia.QuickORM

Partial Public Class HostJobs

    ''' <summary>J005-1 [name] [png]: a module with the F-key bar as a dialog (F9 stores), in frmDlgOnderhoudsModule (F4 back) and an info panel in FrmShowInfoModule.</summary>
    Public Shared Sub J005_1(args As String())
        ' The steps below act on HostModule, whose F9 handler writes "name, place" into
        ' Opgeslagen. With the default name and nothing typed into txtPlaats, the stored text is
        ' "Garage De Vries, " with an empty place.
        Dim klant As New HostModule
        ' Each step runs on its own 400 ms timer tick against the topmost form. Shot with the
        ' default empty file returns at once but still uses up a tick, so F9 comes on the third
        ' tick.
        Using New ScreenUser(Sub(f) ScreenUser.Type(f, "txtNaam", Arg(args, 0, "Garage De Vries")), Sub(f) ScreenUser.Shot(f, Arg(args, 1, "")), Sub(f) ScreenUser.Key(f, Keys.F9))
            ' VB evaluates arguments left to right, so klant.Opgeslagen is read only after
            ' ShowModuleDialog has returned and F9 has stored it.
            Console.WriteLine("ShowModuleDialog -> {0}, stored '{1}'", FrmShowUcFunctionKeys.ShowModuleDialog(klant), klant.Opgeslagen)
        End Using
        ' A second, fresh HostModule is used here. F4 sets DialogResult to Cancel, and MagSluiten
        ' still allows the close because nothing was typed and Naam.Text = "".
        Using dlg As New frmDlgOnderhoudsModule(New HostModule With {.Dock = DockStyle.Fill})
            Using New ScreenUser(Sub(f) ScreenUser.Key(f, Keys.F4))
                Console.WriteLine("frmDlgOnderhoudsModule -> {0}", dlg.ShowDialog())
            End Using
        End Using
        ' This is a bare 300 x 80 panel whose only content is a label that fills it, handed to
        ' FrmShowInfoModule to show.
        Dim info As New UcBaseDevX With {.Size = New Size(300, 80)}
        info.Controls.Add(New EasyControls.LabelControl With {.Text = "3 open werkorders", .Dock = DockStyle.Fill})
        Using frm As New FrmShowInfoModule(info)
            ' The first step prints the text of the label found inside the shown form. The second
            ' step closes the form itself, because no key is sent.
            Using New ScreenUser(Sub(f) Console.WriteLine("  [{0}] shows '{1}'", f.Text, ScreenUser.Find(Of EasyControls.LabelControl)(f).Text), Sub(f) f.Close())
                Console.WriteLine("FrmShowInfoModule -> {0}", frm.ShowDialog())
            End Using
        End Using
    End Sub

    ''' <summary>J005-2: keys per focused editor, a refused empty name (validation), a refused close while unsaved, then stored with F9.</summary>
    Public Shared Sub J005_2(args As String())
        ' Trace: F9 on an empty name is met by Valideer's Cancel, so nothing is stored. On
        ' txtPlaats, F7 is offered and fills "Utrecht". F4 is refused because the name is set but
        ' unsaved. The final F9 stores "Autobedrijf Jansen, Utrecht".
        Dim klant As New HostModule
        ' The two PrintKeys steps show the F-key bar before and after focus moves to txtPlaats.
        ' ZetToetsen enables F7 only for that control.
        Using New ScreenUser(Sub(f) ScreenUser.Focus(f, "txtNaam"), Sub(f) ScreenUser.PrintKeys(f), Sub(f) ScreenUser.Key(f, Keys.F9),
                             Sub(f) ScreenUser.Type(f, "txtNaam", "Autobedrijf Jansen"), Sub(f) ScreenUser.Focus(f, "txtPlaats"), Sub(f) ScreenUser.PrintKeys(f),
                             Sub(f) ScreenUser.Key(f, Keys.F7), Sub(f) ScreenUser.Key(f, Keys.F4), Sub(f) ScreenUser.Key(f, Keys.F9))
            ' Opgeslagen stays Nothing if the final F9 were also refused. The "stored" part of the
            ' output then prints empty.
            Console.WriteLine("module -> {0}, stored '{1}'", FrmShowUcFunctionKeys.ShowModuleDialog(klant), klant.Opgeslagen)
        End Using
    End Sub

    ''' <summary>J005-3 [button]: EcMsgBox with Yes/No/Cancel; the user clicks a button, the host prints the MsgBoxResult.</summary>
    Public Shared Sub J005_3(args As String())
        ' Click matches the button by its text with "&" removed, or by its control name. The
        ' argument must therefore be the button text as the message box shows it, for example
        ' "No".
        Using New ScreenUser(Sub(f) ScreenUser.Click(f, Arg(args, 0, "No")))
            ' The dialog asks for Yes, No or Cancel. Its MsgBoxResult is whatever the clicked
            ' button returns, and that is printed.
            Console.WriteLine("EcMsgBox -> {0}", EcMsgBox.Show("Wijzigingen opslaan?_Kies Ja of Nee.", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question))
        End Using
    End Sub

    ''' <summary>J005-4 [row]: FrmKeuzeScherm with three items; the user moves to a row and presses Enter.</summary>
    Public Shared Sub J005_4(args As String())
        ' The items get IDs 1 to 3. The second and third also carry an object, which the output
        ' line shows in parentheses.
        Using keuze As New FrmKeuzeScherm("Levering", "Hoe wordt de bestelling geleverd?", False)
            keuze.AddItem(1, "Ophalen")
            keuze.AddItem(2, "Bezorgen", "route 7")
            keuze.AddItem(3, "Verzenden", "PostNL")
            ' SelectRow first looks for a property called IlbKeuzes on the form's type chain, and
            ' only then for a control with that name. Row numbers count from 0.
            Using New ScreenUser(Sub(f) ScreenUser.SelectRow(f, "IlbKeuzes", CInt(Arg(args, 0, "2"))), Sub(f) ScreenUser.Key(f, Keys.Enter))
                Dim result = keuze.ShowDialog(Nothing)
                ' The null-conditional calls keep the print from throwing when the dialog returns
                ' with no result, for example after Cancel. The fields then print empty.
                Console.WriteLine("FrmKeuzeScherm -> {0}: {1} {2} ({3})", result, keuze.GetResultaat?.ID, keuze.GetResultaat?.Tekst, keuze.GetResultaat?.Object)
            End Using
        End Using
    End Sub

    ''' <summary>J005-5 [term] [row]: a search dialog over EcKlanten; the user types terms (a*b), presses Enter, goes to a row and presses F12.</summary>
    Public Shared Sub J005_5(args As String())
        ' Searches should run against the fixed four rows, so the table is reset first.
        Dim cs = Setting("EasyWork")
        ZetKlanten(cs)
        ' HostZoekKlant answers the search through its Zoek handler. Both it and the connection
        ' string live only as long as this Using block.
        Using zoek As New HostZoekKlant(cs)
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "TxtZoekterm", Arg(args, 0, "a*dam")), Sub(f) ScreenUser.Key(f, Keys.Enter),
                                 Sub(f) ScreenUser.SelectRow(f, "GvZoekresultaten", CInt(Arg(args, 1, "1"))), Sub(f) ScreenUser.Key(f, Keys.F12))
                Dim result = zoek.ShowDialog()
                ' GetResultaat is typed to DataRowView, because Zoek hands the dialog a DataTable.
                ' The ?( ) lookups print blanks when nothing was chosen.
                Dim row = zoek.GetResultaat(Of DataRowView)()
                Console.WriteLine("FrmZoekScherm -> {0}: {1} {2} {3}", result, row?("kl_ID"), row?("kl_Naam"), row?("kl_Plaats"))
            End Using
        End Using
    End Sub

    ''' <summary>J005-6 [text] [date] [user] [password]: the text, date and user/password dialogs; the user types and presses F12 or Enter.</summary>
    Public Shared Sub J005_6(args As String())
        ' The text dialog is preset only with its captions. The user's text comes back in
        ' Veldtekst after F12.
        Using tekst As New FrmTekstInvoerScherm With {.Titel = "Kenteken", .Veldomschrijving = "Kenteken", .Omschrijving = "Geef het kenteken op."}
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "txtWaarde", Arg(args, 0, "12-ABC-3")), Sub(f) ScreenUser.Key(f, Keys.F12))
                Console.WriteLine("FrmTekstInvoerScherm -> {0} '{1}'", tekst.ShowDialog(), tekst.Veldtekst)
            End Using
        End Using
        ' MinDatum and MaxDatum bound the dialog to the years 2026 and 2027. The default 15 March
        ' 2027 lies inside that range.
        Using datum As New FrmDatumInvoerScherm With {.Titel = "Datum", .Veldomschrijving = "Afleverdatum", .MinDatum = #1/1/2026#, .MaxDatum = #12/31/2027#}
            ' ToShortDateString formats the default date in the current culture. This is the form
            ' a user would type into the date editor here.
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "deWaarde", Arg(args, 1, #3/15/2027#.ToShortDateString)), Sub(f) ScreenUser.Key(f, Keys.Enter))
                Console.WriteLine("FrmDatumInvoerScherm -> {0} {1:yyyy-MM-dd}", datum.ShowDialog(), datum.Veldwaarde)
            End Using
        End Using
        Using login As New FrmUsernamePasswordScherm With {.Titel = "Aanmelden"}
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "txtGebruikersnaam", Arg(args, 2, "monteur")), Sub(f) ScreenUser.Type(f, "txtWachtwoord", Arg(args, 3, "geheim")), Sub(f) ScreenUser.Key(f, Keys.F12))
                ' Only the password's length is printed, as asterisks. If() turns a Nothing
                ' password into "", which gives zero stars instead of an exception.
                Console.WriteLine("FrmUsernamePasswordScherm -> {0} {1}/{2}", login.ShowDialog(), login.Gebruikersnaam, New String("*"c, If(login.Wachtwoord, "").Length))
            End Using
        End Using
    End Sub

    ''' <summary>J005-7 [new place]: FrmEditPopup on the place of customer 2; F12 stores it through its ExtSqlCommand (parameter waarde).</summary>
    Public Shared Sub J005_7(args As String())
        ' The popup edits customer 2's place. ZetKlanten first restores "Rotterdam", the value
        ' that OldValue shows.
        Dim cs = Setting("EasyWork")
        ZetKlanten(cs)
        ' Only @id is bound here. @waarde is left for FrmEditPopup to fill with the typed value
        ' when F12 stores.
        Dim cmd As New ExtSqlCommand("UPDATE EcKlanten SET kl_Plaats = @waarde WHERE kl_ID = @id", False, cs)
        cmd.AddSqlParameter("@id", 2)
        Using popup As New FrmEditPopup With {.Titel = "Plaats", .Omschrijving = "Nieuwe plaats van de klant", .OldValue = "Rotterdam", .ExtSQLCommand = cmd}
            ' TypeFocused writes into whichever editor holds the focus when the popup opens. It
            ' does not look an editor up by name.
            Using New ScreenUser(Sub(f) ScreenUser.TypeFocused(f, Arg(args, 0, "Delft")), Sub(f) ScreenUser.Key(f, Keys.F12))
                Console.WriteLine("FrmEditPopup -> {0}: {1} -> {2}", popup.ShowDialog(), popup.OldValue, popup.NewValue)
            End Using
        End Using
        ' The place is read back straight from the table. @p0 takes the next argument, 2, so the
        ' output shows what the store really wrote.
        Console.WriteLine("stored: {0}", New ExtDbContext(cs).GetFirstDataRow("SELECT kl_Plaats FROM EcKlanten WHERE kl_ID = @p0", 2)(0))
    End Sub

    ''' <summary>J005-8 [line]: the notepad (plain) and the RTF notepad; the user adds a line and stores with F9, or leaves with F4.</summary>
    Public Shared Sub J005_8(args As String())
        Using kladblok As New FrmKladblok
            ' TypeFocused replaces the whole text, not adds to it. The existing line "Banden
            ' wisselen" is therefore typed again before the new line, giving two lines in all.
            Using New ScreenUser(Sub(f) ScreenUser.TypeFocused(f, "Banden wisselen" & vbCrLf & Arg(args, 0, "Uitlijnen")), Sub(f) ScreenUser.Key(f, Keys.F9))
                Dim r = kladblok.ShowKladblok("Notitie", "Banden wisselen")
                ' Both CRLF and a lone LF are turned into " / ", whichever line ending the notepad
                ' hands back.
                Console.WriteLine("FrmKladblok -> {0}: {1}", r.Status, r.Text.Replace(vbCrLf, " / ").Replace(vbLf, " / "))
            End Using
        End Using
        Using rtf As New FrmKladblokRtf
            ' Here only F4 is pressed, so this run shows the status and text when leaving without
            ' storing. The F9 run below is the contrast.
            Using New ScreenUser(Sub(f) ScreenUser.Key(f, Keys.F4))
                Dim r = rtf.ShowKladblok("Notitie (RTF)", "{\rtf1\ansi Let op: remmen controleren.\par}")
                Console.WriteLine("FrmKladblokRtf F4 -> {0}: {1}", r.Status, r.Text.Replace(vbLf, " ").Trim)
            End Using
        End Using
        ' A new FrmKladblokRtf and a new ScreenUser are used for the F9 case. The first
        ' ScreenUser's timer was disposed at its End Using.
        Using rtf As New FrmKladblokRtf
            Using New ScreenUser(Sub(f) ScreenUser.TypeFocused(f, "Remmen vervangen"), Sub(f) ScreenUser.Key(f, Keys.F9))
                Dim r = rtf.ShowKladblok("Notitie (RTF)", "{\rtf1\ansi Let op: remmen controleren.\par}")
                Console.WriteLine("FrmKladblokRtf F9 -> {0}: {1}", r.Status, r.Text.Replace(vbLf, " ").Trim)
            End Using
        End Using
    End Sub

    ''' <summary>J005-9 [steps]: EcVoortgangsIndicator over a host window, two bars; the user starts the work with a button and presses Escape halfway, the work loop sees Cancel.</summary>
    Public Shared Sub J005_9(args As String())
        ' The default is 20 customers. Each customer takes three inner steps of at least 30 ms, so
        ' a run lasts at least 1.8 s, longer than the two 400 ms ticks before Escape is posted.
        Dim stappen = CInt(Arg(args, 0, "20"))
        Using werk As New Form With {.Text = "Facturen", .Size = New Size(500, 300)}
            Dim start As New Button With {.Text = "Facturen aanmaken", .Dock = DockStyle.Bottom}
            werk.Controls.Add(start)
            ' The handler runs the whole work loop on the UI thread, inside the click.
            ' Application.DoEvents in the loop is what lets the timer ticks and the posted Escape
            ' through while it runs.
            AddHandler start.Click,
                Sub()
                    Using vi As New EcVoortgangsIndicator(werk, False)
                        vi.Melding = "Facturen worden aangemaakt"
                        vi.P1Omschrijving = "Klanten" : vi.P1Max = stappen
                        vi.P2Omschrijving = "Regels" : vi.P2Max = 3
                        ' The indicator is shown before the loop starts. The ScreenUser's next
                        ' tick may then find the indicator's own form as the topmost one.
                        vi.Show(EcVoortgangStyle.VoorgrondenAchtergrond)
                        Dim gedaan = 0
                        ' Cancel is checked only before each customer. A customer already started
                        ' still finishes its three steps, and gedaan counts it.
                        Do While gedaan < stappen AndAlso Not vi.Cancel
                            ' The second bar restarts for each customer, so it runs 0 to 3 while
                            ' the first bar counts customers.
                            vi.P2Reset()
                            For r = 1 To 3
                                vi.P2Step()
                                Threading.Thread.Sleep(30)
                                Application.DoEvents()
                            Next
                            gedaan += 1
                            vi.P1Value = gedaan
                        Loop
                        ' gedaan below stappen together with Cancel=True shows that the Escape
                        ' stopped the work early.
                        Console.WriteLine("work: {0} of {1} customers, Cancel={2}, bar visible={3}", gedaan, stappen, vi.Cancel, vi.IsVisible)
                        vi.Hide()
                        Console.WriteLine("after Hide: visible={0}", vi.IsVisible)
                    End Using
                    ' Closing werk ends Application.Run, and with it the ScreenUser's remaining
                    ' ticks.
                    werk.Close()
                End Sub
            ' The middle step prints the indicator's message if the topmost form holds a
            ' UcVoortgangsIndicator. Find returns Nothing otherwise, and ?. then prints empty.
            Using New ScreenUser(Sub(f) ScreenUser.Click(f, "Facturen aanmaken"), Sub(f) Console.WriteLine("  [{0}] shows '{1}'", f.Text, ScreenUser.Find(Of UcVoortgangsIndicator)(f)?.Melding), Sub(f) ScreenUser.Key(f, Keys.Escape))
                Application.Run(werk)
            End Using
        End Using
    End Sub

    ''' <summary>J005-10 [png]: UcDocumentViewer with a text document (F10 zoom, F7 mail to the host), then an image.</summary>
    Public Shared Sub J005_10(args As String())
        ' HostMail receives what F7 sends. Its two-argument SendMail decodes the bytes back to
        ' text as UTF-8.
        Dim viewer As New UcDocumentViewer With {.Filename = "werkorder.txt", .MailComponent = New HostMail, .Size = New Size(600, 400)}
        ' The document is UTF-8 bytes with CRLF line breaks, the same encoding HostMail uses to
        ' print it back.
        Dim tekst = System.Text.Encoding.UTF8.GetBytes("Werkorder 1042" & vbCrLf & "Kenteken 12-ABC-3" & vbCrLf & "Banden wisselen")
        Console.WriteLine("ShowDocument txt -> {0}", viewer.ShowDocument(tekst, "txt", "Werkorder 1042"))
        ' The zoom step casts DocumentControl to a RichEditControl. If a text document were shown
        ' in another control, the cast would throw and Tick would report the step as failed.
        Using New ScreenUser(Sub(f) ScreenUser.PrintKeys(f), Sub(f) ScreenUser.Key(f, Keys.F10), Sub(f) ScreenUser.Key(f, Keys.F10),
                             Sub(f) Console.WriteLine("  [{0}] zoom {1:0.0}", f.Text, CType(viewer.DocumentControl, DevExpress.XtraRichEdit.RichEditControl).ActiveView.ZoomFactor),
                             Sub(f) ScreenUser.Shot(f, Arg(args, 0, "")), Sub(f) ScreenUser.Key(f, Keys.F7), Sub(f) ScreenUser.Key(f, Keys.F4))
            FrmShowUcFunctionKeys.ShowModuleDialog(viewer, FormBorderStyle.Sizable)
        End Using
        Dim plaatje As New UcDocumentViewer With {.Size = New Size(300, 200)}
        ' A blank 120 x 80 bitmap is enough to show that ShowImage accepts an image with a
        ' caption.
        Console.WriteLine("ShowImage -> {0}", plaatje.ShowImage(New Bitmap(120, 80), "Schade voorzijde"))
        Using New ScreenUser(Sub(f) ScreenUser.PrintKeys(f), Sub(f) ScreenUser.Key(f, Keys.F4))
            FrmShowUcFunctionKeys.ShowModuleDialog(plaatje)
        End Using
    End Sub

    ''' <summary>J005-11 [item]: FrmAfbeeldingSelectie with three pictures, the first ticked; F7 asks to add it, the user ticks another instead and presses F12.</summary>
    Public Shared Sub J005_11(args As String())
        ' The IDs come out as 1, 2 and 3, because fotos.Count is read before each Add.
        Dim fotos As New List(Of ucImageSelectorImage)
        For Each naam In {"voorzijde", "achterzijde", "interieur"}
            fotos.Add(New ucImageSelectorImage With {.ID = fotos.Count + 1, .GUID = Guid.NewGuid, .Caption = naam, .Description = naam & ".jpg", .Thumbnail = New Bitmap(48, 32), .Image = New Bitmap(320, 200)})
        Next
        Using selectie As New FrmAfbeeldingSelectie With {.Titel = "Foto's", .Omschrijving = "Kies een foto", .ToonToevoegen = True, .Afbeeldingen = fotos}
            AddHandler selectie.Toevoegen, Sub(id) Console.WriteLine("  Toevoegen raised for picture {0}", id)
            ' The first picture is preset as selected. That is why the steps untick index 0 before
            ' ticking another one.
            selectie.GeselecteerdeAfbeelding = fotos(0)
            ' F7 should raise Toevoegen, which the handler above prints. Indexes into GetAllItems
            ' count from 0, so the default 1 is the second picture.
            Using New ScreenUser(Sub(f) ScreenUser.PrintKeys(f), Sub(f) ScreenUser.Key(f, Keys.F7),
                                 Sub(f) ScreenUser.CheckImage(f, 0, False), Sub(f) ScreenUser.CheckImage(f, CInt(Arg(args, 0, "1")), True), Sub(f) ScreenUser.Key(f, Keys.F12))
                Console.WriteLine("FrmAfbeeldingSelectie -> {0}: {1}", selectie.ShowDialog(), selectie.GeselecteerdeAfbeelding?.Caption)
            End Using
        End Using
    End Sub

    ''' <summary>J005-12 [description]: FrmOnderhoudEcFieldType over two field types; the user picks the second, changes its description, F9 stores, F4 leaves.</summary>
    Public Shared Sub J005_12(args As String())
        Dim cs = Setting("EasyWork")
        Using db As New ExtDbContext(cs)
            ' Only these two names are deleted first, so the job can be rerun without duplicate
            ' rows. Other field types are left as they are.
            db.ExecuteNonQuery("DELETE FROM EcFieldType WHERE Naam IN (@p0, @p1)", "Bedrag", "Kenteken")
            For Each ft In {("Bedrag", "Geldbedrag", TypeCode.Decimal, 2), ("Kenteken", "Kenteken", TypeCode.String, 0)}
                ' @p0 to @p3 map in order onto the arguments after the SQL. The TypeCode is stored
                ' as its integer value.
                db.ExecuteNonQuery("INSERT INTO EcFieldType (Naam, Omschrijving, DataType, TextStyle, NrOfDecimals, MaxLength, MinValue, MaxValue, FormatString, CustomFilterString, DefaultValue, Alignment, SelectTextOnFocus, AllowNegative, MagTotaliseren, SearchWindowName) VALUES (@p0, @p1, @p2, 0, @p3, 10, 0, 0, '', '', '', 0, 1, 0, 0, '')", ft.Item1, ft.Item2, CInt(ft.Item3), ft.Item4)
            Next
        End Using
        Using frm As New FrmOnderhoudEcFieldType With {.Context = New EcContext With {.ConnectionString = cs}}
            ' Row 1 is the second field type in lstFieldTypes. The OK click answers the message
            ' that follows F9, and focus goes back to the description before F4 leaves.
            Using New ScreenUser(Sub(f) ScreenUser.SelectRow(f, "lstFieldTypes", 1), Sub(f) ScreenUser.Type(f, "TxtOmschrijving", Arg(args, 0, "Nederlands kenteken")),
                                 Sub(f) ScreenUser.Key(f, Keys.F9), Sub(f) ScreenUser.Click(f, "OK"), Sub(f) ScreenUser.Focus(f, "TxtOmschrijving"), Sub(f) ScreenUser.Key(f, Keys.F4))
                frm.ShowDialog()
            End Using
        End Using
        ' The two rows are read back through EcFieldType.GetAll. The output therefore shows what
        ' the form stored, not what the job typed.
        For Each ft In EcFieldType.GetAll(New EcContext With {.ConnectionString = cs}).Where(Function(x) x.Naam = "Bedrag" OrElse x.Naam = "Kenteken")
            Console.WriteLine("EcFieldType {0}: {1} ({2})", ft.Naam, ft.Omschrijving, ft.DataType)
        Next
    End Sub

    ''' <summary>J005-13 [png]: the shell: header with notifications (a warning opens mdlMeldingen, F4 closes it), a tile that starts a module in the screen stack, KPI and pie panels, the output window.</summary>
    Public Shared Sub J005_13(args As String())
        Using shell As New Form With {.Text = "EasyWork", .Size = New Size(1000, 700)}
            Dim kop As New UcProgrammaKop With {.Dock = DockStyle.Top, .Sessie = "Sessie 1", .Filiaalnaam = "Vestiging Utrecht"}
            Dim container As New UcProgrammaContainer With {.Dock = DockStyle.Fill}
            Dim zijbalk As New UcSidebar With {.Dock = DockStyle.Left}
            Dim tegels As New EasyControls.TileControl With {.Dock = DockStyle.Bottom, .Height = 140}
            Dim groep As New DevExpress.XtraEditors.TileGroup
            tegels.Groups.Add(groep)
            ' The tile's tag carries the module name. The ItemClick handler reads it back to
            ' choose what to start.
            TileMenuFunctions.AddTile(groep, "Klanten_beheer", Color.SteelBlue, DevExpress.XtraEditors.TileItemSize.Wide, New Bitmap(64, 64), False, New TileItemTag With {.ModuleName = "Klanten"})
            tegels.EndInit()
            AddHandler tegels.ItemClick, Sub(s, e)
                                             Dim tag = CType(e.Item.Tag, TileItemTag)
                                             Console.WriteLine("  tile {0} -> start module {1}", e.Item.Text.Replace(vbCrLf, " "), tag.ModuleName)
                                             ' A placeholder UcBaseDevX named after the module
                                             ' becomes the active program. The output later prints
                                             ' ActiefProgramma.Name to show that the tile started
                                             ' it.
                                             container.ActiefProgramma = New UcBaseDevX With {.Name = tag.ModuleName}
                                         End Sub
            Dim omzet As New ucInfoPanelSmall With {.Dock = DockStyle.Right, .Title = "Omzet", .TitleLeft = "Deze maand", .Line1Left = "Facturen", .Result1Left = "€ 12.400", .IconType = ucInfoPanelSmall.IconTypes.Money}
            Dim taart As New ucInfoPanelChart With {.Dock = DockStyle.Right, .Title = "Werk", .SubTitle = "per soort"}
            taart.WedgeSets = New BindingList(Of ucInfoPanelChart.WedgeSet) From {New ucInfoPanelChart.WedgeSet With {.Name = "Uren", .Wedges = New BindingList(Of ucInfoPanelChart.Wedge) From {
                New ucInfoPanelChart.Wedge With {.Name = "APK", .Percentage = 40}, New ucInfoPanelChart.Wedge With {.Name = "Onderhoud", .Percentage = 60}}}}
            ' WinForms lays out docked controls from the last added to the first. The header is
            ' placed at the top first, then the tiles, side bar and panels, and the Fill
            ' container, added first, takes what is left.
            shell.Controls.AddRange({container, omzet, taart, zijbalk, tegels, kop})
            ' This click step looks for the button by the two-line text with a CRLF. The tile
            ' handler prints that text with the CRLF replaced.
            Using New ScreenUser(Sub(f) ScreenUser.Click(f, "Klanten" & vbCrLf & "beheer"),
                                 Sub(f) kop.Meldingen = New List(Of EcMelding) From {
                                     New EcMelding With {.Actief = True, .Soort = EcMelding.MeldingSoort.Waarschuwing, .Tijdstip = #3/2/2026 9:15:00 AM#, .Titel = "Back-up", .Omschrijving = "De back-up van vannacht is mislukt."},
                                     New EcMelding With {.Actief = True, .Soort = EcMelding.MeldingSoort.Info, .Tijdstip = #3/2/2026 8:00:00 AM#, .Titel = "Update", .Omschrijving = "Versie 9.4 staat klaar."},
                                     New EcMelding With {.Actief = False, .Titel = "Oud"}},
                                 Sub(f) ScreenUser.PrintGrid(f, "gvMeldingen"), Sub(f) ScreenUser.Key(f, Keys.F4),
                                 Sub(f) ScreenUser.Shot(f, Arg(args, 0, "")),
                                 Sub(f) FrmOutputWindow.Instance.AddOutputLine("Facturen verstuurd: 12"),
                                 Sub(f) Console.WriteLine("  [{0}] {1}", f.Text, CType(f, FrmOutputWindow).Output.Substring(14).Trim), Sub(f) ScreenUser.Key(f, Keys.F4),
                                 Sub(f) shell.Close())
                ' The steps run while the shell's own message loop runs, and the last step closes
                ' it. The summary line below reads the controls after the form has closed.
                Application.Run(shell)
            End Using
            ' Meldingen.Count counts the whole list assigned above, 3 entries, including the
            ' inactive "Oud".
            Console.WriteLine("shell: {0} / {1}, {2} notifications shown, active module {3}, KPI {4} {5} {6}, pie {7}", kop.Sessie, kop.Filiaalnaam, kop.Meldingen.Count, container.ActiefProgramma?.Name, omzet.Title, omzet.Line1Left, omzet.Result1Left, String.Join(", ", taart.WedgeSets(0).Wedges.Select(Function(w) w.Name & " " & w.Percentage & "%")))
        End Using
    End Sub

    ''' <summary>J005-14 [plate]: data-bound editors: a mandatory plate with its mask, a look-up filled from EcKlanten, a control group set to label mode, and the ORDER BY picker (with its direction dialog).</summary>
    Public Shared Sub J005_14(args As String())
        Dim cs = Setting("EasyWork")
        ' The look-up below fills itself from EcKlanten, so the four rows are reset first.
        ZetKlanten(cs)
        Using frm As New Form With {.Text = "Werkorder", .Size = New Size(640, 420)}
            Dim groep As New ucControlGroupController
            ' Both editors share groep. Setting groep.LabelMode later is expected to switch both
            ' into label mode, and the step prints each one's LabelMode.
            Dim kenteken As New EasyControls.TextEdit With {.Name = "txtKenteken", .MandatoryField = True, .DisplayFormat = EasyControls.EcGlobals.EcDisplayFormat.Kenteken, .Dock = DockStyle.Top, .ControlGroupController = groep}
            Dim klant As New EasyControls.LookUpEdit With {.Name = "luKlant", .DropDownUseAutoLink = True, .DropDownLinkConnectionString = cs, .DropDownLinkTable = "EcKlanten", .DropDownLinkKeyField = "kl_ID", .DropDownLinkValueField = "kl_Naam", .Dock = DockStyle.Top, .ControlGroupController = groep}
            Dim sortering As New SelectieControl With {.Name = "selSortering", .Soort = SelectieControl.SelectieSoort.SqlSorteren, .Dock = DockStyle.Fill}
            sortering.AddItem(New SelectieControl.SelectieItem With {.Naam = "Naam", .Veld = "kl_Naam"})
            sortering.AddItem(New SelectieControl.SelectieItem With {.Naam = "Plaats", .Veld = "kl_Plaats"})
            frm.Controls.AddRange({sortering, klant, kenteken})
            ' The plate is validated twice: once empty, where the mandatory check applies, and
            ' once with the default "12ABC3". Each Validate step prints DoValidate's answer and
            ' the ErrorText.
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "txtKenteken", ""), Sub(f) ScreenUser.Validate(kenteken),
                                 Sub(f) ScreenUser.Type(f, "txtKenteken", Arg(args, 0, "12ABC3")), Sub(f) ScreenUser.Validate(kenteken),
                                 Sub(f) Console.WriteLine("  mask of txtKenteken: {0} {1}", kenteken.Properties.Mask.MaskType, kenteken.Properties.Mask.EditMask),
                                 Sub(f) ScreenUser.Choose(klant, 1),
                                 Sub(f) groep.LabelMode = True, Sub(f) Console.WriteLine("  group in label mode: {0} {1}", kenteken.LabelMode, klant.LabelMode),
                                 Sub(f) ScreenUser.SelectRow(f, "lstSelectieL", 1), Sub(f) ScreenUser.Click(f, "btnAdd"),
                                 Sub(f) ScreenUser.SelectRow(f, "IlbKeuzes", 1), Sub(f) ScreenUser.Key(f, Keys.Enter),
                                 Sub(f) frm.Close())
                Application.Run(frm)
            End Using
            Console.WriteLine("editors: plate '{0}', customer {1} '{2}', ORDER BY {3}", kenteken.EditValue, klant.EditValue, klant.Text, sortering.OrderBySQL)
            ' OrderBySQL is placed straight into the SQL text. The field names it can hold come
            ' from the two SelectieItems above, kl_Naam and kl_Plaats.
            For Each r As DataRow In New ExtDbContext(cs).GetDataTable("SELECT kl_Naam, kl_Plaats FROM EcKlanten ORDER BY " & sortering.OrderBySQL).Rows
                Console.WriteLine("  {0}, {1}", r(0), r(1))
            Next
        End Using
    End Sub

    ''' <summary>Puts the four customers of the 005 jobs into EcKlanten.</summary>
    Friend Shared Sub ZetKlanten(cs As String)
        Using db As New ExtDbContext(cs)
            ' All rows are deleted, not only the four IDs, so every 005 job starts from exactly
            ' these customers.
            db.ExecuteNonQuery("DELETE FROM EcKlanten")
            ' Customer 4 is inserted as inactive. IDs are set explicitly so that jobs can refer to
            ' customer 2.
            For Each k In {(1, "Autobedrijf Jansen", "Amsterdam", True), (2, "Garage De Vries", "Rotterdam", True), (3, "Bandenhuis Amstel", "Amstelveen", True), (4, "Oude Garage", "Edam", False)}
                db.ExecuteNonQuery("INSERT INTO EcKlanten (kl_ID, kl_Naam, kl_Plaats, actief) VALUES (@p0, @p1, @p2, @p3)", k.Item1, k.Item2, k.Item3, k.Item4)
            Next
        End Using
    End Sub

End Class

''' <summary>A host module on the F-key bar: F9 stores (name required), F7 fills the place (only offered on txtPlaats), F4 leaves (refused while unsaved).</summary>
Friend Class HostModule
    Inherits UcBaseFunctionkeysDevX

    ''' <summary>
    ''' The names txtNaam and txtPlaats are what the jobs' ScreenUser steps look these editors up
    ''' by.
    ''' </summary>
    Public ReadOnly Naam As New EasyControls.TextEdit With {.Name = "txtNaam", .Dock = DockStyle.Top}
    Public ReadOnly Plaats As New EasyControls.TextEdit With {.Name = "txtPlaats", .Dock = DockStyle.Top}
    ''' <summary>
    ''' Opgeslagen stays Nothing until F9 succeeds. MagSluiten treats Nothing as "not stored".
    ''' </summary>
    Public Opgeslagen As String

    Public Sub New()
        Caption = "Klant"
        Size = New Size(480, 150)
        ' Both editors dock Top, and later-added controls are laid out first. Naam, added second,
        ' therefore sits above Plaats.
        PcTop.Controls.Add(Plaats)
        PcTop.Controls.Add(Naam)
    End Sub

    ''' <summary>
    ''' The third argument passed for F7 is True only when the control is Plaats. F4 and F9 get True
    ''' for every control.
    ''' </summary>
    Private Sub ZetToetsen(control As Control) Handles Me._SetFunctietoetsenVoorControl
        _SetFunctietoets(FunctionKeys.F4_Terug, "", True, False, control)
        _SetFunctietoets(FunctionKeys.F7_Onderhoud, "Plaats", control Is Plaats, False, control)
        _SetFunctietoets(FunctionKeys.F9_Opslaan, "", True, False, control)
    End Sub

    ''' <summary>
    ''' Every key is logged with the control it arrived on. This is how the job output shows which
    ''' editor had the focus.
    ''' </summary>
    Private Sub Toets(key As FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt
        Console.WriteLine("  module: {0} on {1}", CType(key, Keys), control?.Name)
        Select Case key
            Case FunctionKeys.F7_Onderhoud
                Plaats.Text = "Utrecht"
            Case FunctionKeys.F9_Opslaan
                ' Valideer cancels a blank name. In the J005-2 trace, F9 on an empty name stores
                ' nothing and the dialog stays open.
                If ValidateLastActiveEditor() Then
                    Opgeslagen = Naam.Text & ", " & Plaats.Text
                    ' DialogResult is set before Close because MagSluiten reads it. OK lets the
                    ' close through even before the name check.
                    DialogResult = DialogResult.OK
                    Close()
                End If
            Case FunctionKeys.F4_Terug
                ' Cancel makes MagSluiten decide. A name that was typed but not stored refuses the
                ' close.
                DialogResult = DialogResult.Cancel
                Close()
        End Select
    End Sub

    Private Sub Valideer(control As Control, e As CancelEventArgs) Handles Me._ValideerIngaven
        ' Only Naam is checked. Trim makes a name of spaces count as empty.
        If control Is Naam AndAlso Naam.Text.Trim = "" Then
            e.Cancel = True
            Console.WriteLine("  module: name is required")
        End If
    End Sub

    Private Sub MagSluiten(ByRef allow As Boolean) Handles Me._AllowClose
        ' The close is allowed if the name was stored, or the result is not Cancel, or the name is
        ' exactly "". For example, F4 with name "Autobedrijf Jansen" and nothing stored is
        ' refused, while F4 with an empty name closes.
        allow = Opgeslagen IsNot Nothing OrElse DialogResult <> DialogResult.Cancel OrElse Naam.Text = ""
        If Not allow Then Console.WriteLine("  module: close refused, not stored")
    End Sub
End Class

''' <summary>The host's search dialog over EcKlanten: each term of a*b must occur in the name or the place.</summary>
Friend Class HostZoekKlant
    Inherits FrmZoekScherm

    Private ReadOnly m_cs As String

    Public Sub New(cs As String)
        m_cs = cs
        Onderwerp = "Klant zoeken"
        Omschrijving = "Zoek op naam of plaats; scheid termen met *"
    End Sub

    ''' <summary>
    ''' The result goes back to the dialog through the ByRef dataSource. Each term of the split
    ''' search text arrives in termen.
    ''' </summary>
    Private Sub Zoek(termen As String(), ByRef dataSource As Object) Handles Me._ZoekenEx
        ' The same @z placeholder is used in the template here and in AddWhereParameters below.
        ' The two must stay equal, or the command gets parameters its SQL does not name.
        Dim where = CreateWhereString("(kl_Naam LIKE @z OR kl_Plaats LIKE @z)", "@z", termen)
        Console.WriteLine("  search SQL:{0}", where)
        ' The WHERE text is joined with no spaces added on either side. The string from
        ' CreateWhereString must therefore bring its own spacing around it.
        Dim cmd As New ExtSqlCommand("SELECT kl_ID, kl_Naam, kl_Plaats, actief FROM EcKlanten" & where & "ORDER BY kl_ID", False, m_cs)
        AddWhereParameters(cmd, "@z", termen)
        dataSource = cmd.GetDataTable()
    End Sub
End Class

''' <summary>The host's mail component: shows what the viewer hands it.</summary>
Friend Class HostMail
    Implements IMailComponent

    Public Sub SendMail() Implements IMailComponent.SendMail
        Console.WriteLine("  mail: nothing attached")
    End Sub

    Public Sub SendMail(bestandsnaam As String, data() As Byte) Implements IMailComponent.SendMail
        ' The bytes are decoded as UTF-8 to print them. A Nothing array would throw at
        ' data.Length.
        Console.WriteLine("  mail: {0}, {1} bytes: {2}", bestandsnaam, data.Length, System.Text.Encoding.UTF8.GetString(data).Replace(vbCrLf, " / ").Replace(vbLf, " / ").Trim)
    End Sub
End Class

''' <summary>Acts on the screens a job opens, as a user would: one step a timer tick, on the topmost open form.</summary>
Friend Class ScreenUser
    Implements IDisposable

    ''' <summary>
    ''' This is a Windows Forms timer, so it ticks only while a message loop runs. A step therefore
    ''' runs only once a dialog or Application.Run is pumping messages.
    ''' </summary>
    Private ReadOnly m_timer As New Timer With {.Interval = 400}
    Private ReadOnly m_steps As Queue(Of Action(Of Form))
    ''' <summary>
    ''' This counts ticks that had no step left to run. At 400 ms, the 76th idle tick is the first
    ''' where m_idle x 400 exceeds 30000, about 30.4 s after the last step.
    ''' </summary>
    Private m_idle As Integer

    Public Sub New(ParamArray steps As Action(Of Form)())
        ' The queue keeps the order of the arguments. With no arguments it starts empty, and idle
        ' counting begins at the first tick that finds a form.
        m_steps = New Queue(Of Action(Of Form))(steps)
        AddHandler m_timer.Tick, AddressOf Tick
        ' The timer starts here, so the ScreenUser must be created before the screen is shown.
        ' Until a form opens, ticks do nothing.
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        ' With no form open, the tick neither runs a step nor counts as idle.
        If Application.OpenForms.Count = 0 Then Return
        ' The last entry in OpenForms is the most recently opened form, so a dialog opened by a
        ' step becomes the target of the next step.
        Dim form = Application.OpenForms(Application.OpenForms.Count - 1)
        If m_steps.Count = 0 Then
            m_idle += 1
            If m_idle * m_timer.Interval > 30000 Then HostJobs.StepFailed(form, "the screen stayed open 30 s after the last step")
            Return
        End If
        ' The step is dequeued before it runs, so a failing step is not retried. The next tick
        ' moves on to the following step.
        Dim [step] = m_steps.Dequeue()
        ' Run from the message queue, not inside the tick: a step that opens a modal dialog would otherwise hold the timer.
        form.BeginInvoke(Sub()
                             Try
                                 ' The step receives the form captured at the tick. If the step
                                 ' closes that form, the next tick finds whichever form is then
                                 ' last in OpenForms.
                                 [step](form)
                             Catch ex As Exception
                                 ' Exceptions are caught here so they do not escape into the
                                 ' message loop. Named's "no control" exception, for example, is
                                 ' reported through StepFailed.
                                 HostJobs.StepFailed(form, ex.Message)
                             End Try
                         End Sub)
    End Sub

    ''' <summary>The control named name (or the first of type T) below root.</summary>
    Public Shared Function Find(Of T As Class)(root As Control, Optional name As String = Nothing) As T
        ' The search is depth-first in Controls order, so a match deep under an earlier child wins
        ' over a later sibling. A name of Nothing matches the first control of type T.
        For Each c As Control In root.Controls
            If TypeOf c Is T AndAlso (name Is Nothing OrElse c.Name = name) Then Return TryCast(c, T)
            Dim found = Find(Of T)(c, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Named throws instead of returning Nothing. Steps that use it therefore fail with a clear
    ''' message when the control is missing.
    ''' </summary>
    Private Shared Function Named(form As Form, name As String) As Control
        Dim c = Find(Of Control)(form, name)
        If c Is Nothing Then Throw New InvalidOperationException("no control " & name)
        Return c
    End Function

    Private Shared Sub FocusOn(c As Control)
        ' The cast makes a Focus method that BaseEdit declares itself the one called for
        ' DevExpress editors. Other controls use Control.Focus.
        If TypeOf c Is DevExpress.XtraEditors.BaseEdit Then CType(c, DevExpress.XtraEditors.BaseEdit).Focus() Else c.Focus()
    End Sub

    Public Shared Sub Focus(form As Form, name As String)
        FocusOn(Named(form, name))
        Console.WriteLine("  [{0}] focus {1}", form.Text, name)
    End Sub

    ''' <summary>Focuses the named editor and types text into it.</summary>
    Public Shared Sub Type(form As Form, name As String, text As String)
        Dim editor = Named(form, name)
        ' The editor is focused first, so a later Key, TypeFocused or PrintKeys acts on the editor
        ' that was just typed into.
        FocusOn(editor)
        editor.Text = text
        Console.WriteLine("  [{0}] {1} := '{2}'", form.Text, name, text)
    End Sub

    ''' <summary>Types text into the editor that has the focus.</summary>
    Public Shared Sub TypeFocused(form As Form, text As String)
        Dim editor = Focused(form)
        ' Focused can end on the inner text box of a DevExpress editor. Climbing to the outer
        ' BaseEdit sets Text on the editor itself and logs its name.
        While editor.Parent IsNot Nothing AndAlso TypeOf editor.Parent Is DevExpress.XtraEditors.BaseEdit
            editor = editor.Parent
        End While
        editor.Text = text
        Console.WriteLine("  [{0}] {1} := '{2}'", form.Text, editor.Name, text.Replace(vbCrLf, " / "))
    End Sub

    Private Shared Function Focused(form As Form) As Control
        Dim c As Control = form
        Do
            ' ActiveControl is preferred for container controls. Otherwise the first child that
            ' ContainsFocus is taken, and the loop stops at the deepest control found, or at the
            ' form itself if nothing is focused.
            Dim inner = If(TryCast(c, ContainerControl)?.ActiveControl, c.Controls.Cast(Of Control)().FirstOrDefault(Function(x) x.ContainsFocus))
            If inner Is Nothing Then Return c
            c = inner
        Loop
    End Function

    Private Shared Function ControlName(c As Control) As String
        ' This climbs to the nearest named ancestor, so an unnamed inner box is reported as its
        ' editor. It returns "" when nothing up the chain has a name.
        While c.Name = "" AndAlso c.Parent IsNot Nothing
            c = c.Parent
        End While
        Return c.Name
    End Function

    ''' <summary>Presses a key: key-down and key-up are posted to the focused window and go through the message loop as typed keys do.</summary>
    Public Shared Sub Key(form As Form, key As Keys)
        Dim c = Focused(form)
        Console.WriteLine("  [{0}] key {1} on {2}", form.Text, key, ControlName(c))
        ' &H100 and &H101 are the Windows WM_KEYDOWN and WM_KEYUP messages, with the key code in
        ' wParam. Posting them lets the form's own key handling see them in order.
        Post(c, &H100, New IntPtr(key), IntPtr.Zero)
        Post(c, &H101, New IntPtr(key), IntPtr.Zero)
    End Sub

    ''' <summary>Puts a window message in the queue of the control's window (Mono's XplatUI.PostMessage).</summary>
    Private Shared Sub Post(c As Control, msg As Integer, wParam As IntPtr, lParam As IntPtr)
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msgType = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        ' PostMessage is looked up by its exact parameter types, because it is internal to the
        ' Windows Forms assembly. If those internal types are absent, xplat or post is Nothing and
        ' this throws.
        Dim post = xplat.GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(IntPtr), msgType, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        ' Reading c.Handle creates the window handle if it does not exist yet, so the message
        ' always has a target window.
        post.Invoke(Nothing, {c.Handle, [Enum].ToObject(msgType, msg), wParam, lParam})
    End Sub

    ''' <summary>Moves to a row of a list or grid, as the arrow keys or a click would.</summary>
    Public Shared Sub SelectRow(form As Form, name As String, row As Integer)
        Dim view As Object = Nothing
        Dim t = form.GetType()
        While view Is Nothing AndAlso t IsNot Nothing
            ' DeclaredOnly makes each level of the type chain be searched for its own property,
            ' including non-public ones. The walk stops at the first level that yields a
            ' non-Nothing value.
            view = t.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)?.GetValue(form)
            t = t.BaseType
        End While
        If TypeOf view Is DevExpress.XtraGrid.Views.Grid.GridView Then
            Dim gv = CType(view, DevExpress.XtraGrid.Views.Grid.GridView)
            gv.GridControl.Focus()
            ' For a GridView, the grid control is focused and the row handle set. The output then
            ' prints the display text of every column in that row.
            gv.FocusedRowHandle = row
            Console.WriteLine("  [{0}] row {1} of {2}: {3}", form.Text, row, name, String.Join(" ", Enumerable.Range(0, gv.Columns.Count).Select(Function(i) gv.GetRowCellDisplayText(row, gv.Columns(i)))))
            Return
        End If
        Dim list = Named(form, name)
        FocusOn(list)
        ' CallByName sets SelectedIndex late-bound, so any list control with SelectedIndex and
        ' SelectedItem properties can be used here.
        CallByName(list, "SelectedIndex", CallType.Let, row)
        Dim item = CallByName(list, "SelectedItem", CallType.Get)
        ' Choice-list items implement IKeuzeItem, so their Tekst is shown. Any other item is
        ' printed through its own ToString.
        Console.WriteLine("  [{0}] row {1} of {2}: {3}", form.Text, row, name, If(TypeOf item Is IKeuzeItem, CType(item, IKeuzeItem).Tekst, item))
    End Sub

    ''' <summary>Picks a row of a look-up's list.</summary>
    Public Shared Sub Choose(lookUp As DevExpress.XtraEditors.LookUpEdit, row As Integer)
        lookUp.Focus()
        Dim table = CType(lookUp.Properties.DataSource, DataTable)
        ' The look-up's DataSource must be a DataTable, or the cast throws. The row index is the
        ' table's own row order.
        lookUp.EditValue = table.Rows(row)(lookUp.Properties.ValueMember)
        Console.WriteLine("  {0}: {1} rows, chose '{2}'", lookUp.Name, table.Rows.Count, lookUp.Text)
    End Sub

    ''' <summary>Leaves the editor: its validation runs and the host prints the outcome.</summary>
    Public Shared Sub Validate(editor As DevExpress.XtraEditors.BaseEdit)
        ' Arguments are evaluated left to right, so ErrorText is read after DoValidate has run. It
        ' therefore shows that validation's message.
        Console.WriteLine("  {0} '{1}' valid: {2} {3}", editor.Name, editor.Text, editor.DoValidate(), editor.ErrorText)
    End Sub

    ''' <summary>Ticks the checkbox of a picture in the image selector.</summary>
    Public Shared Sub CheckImage(form As Form, index As Integer, value As Boolean)
        Dim gallery = Find(Of DevExpress.XtraBars.Ribbon.GalleryControl)(form)
        ' GetAllItems collects items across all gallery groups. The index counts from 0 in that
        ' combined list.
        Dim item = gallery.Gallery.GetAllItems()(index)
        item.Checked = value
        Console.WriteLine("  [{0}] picture '{1}' ticked: {2}", form.Text, item.Caption, value)
    End Sub

    ''' <summary>Prints the texts of the enabled F-key buttons.</summary>
    Public Shared Sub PrintKeys(form As Form)
        Dim buttons = New List(Of UcFunctieToetsen.FunctionButton)
        Collect(form, buttons)
        ' Only buttons that are enabled and carry text are listed. Each is named by its
        ' FunctionKey cast to Keys, for example "F9".
        Console.WriteLine("  [{0}] keys on {1}: {2}", form.Text, ControlName(Focused(form)), String.Join(", ", buttons.Where(Function(b) b.Enabled AndAlso b.Text <> "").Select(Function(b) CType(b.FunctionKey, Keys).ToString & " " & b.Text)))
    End Sub

    Private Shared Sub Collect(root As Control, buttons As List(Of UcFunctieToetsen.FunctionButton))
        For Each c As Control In root.Controls
            ' Hidden buttons are skipped, but the recursion still searches their children.
            If TypeOf c Is UcFunctieToetsen.FunctionButton AndAlso c.Visible Then buttons.Add(CType(c, UcFunctieToetsen.FunctionButton))
            Collect(c, buttons)
        Next
    End Sub

    ''' <summary>Prints the rows a grid view shows.</summary>
    Public Shared Sub PrintGrid(form As Form, name As String)
        Dim gc = Find(Of DevExpress.XtraGrid.GridControl)(form)
        Dim gv = CType(gc.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Every row from 0 to RowCount - 1 is printed, with only the visible columns joined by " |
        ' ".
        For r = 0 To gv.RowCount - 1
            Console.WriteLine("  [{0}] {1}", form.Text, String.Join(" | ", gv.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(c) c.Visible).Select(Function(c) gv.GetRowCellDisplayText(r, c))))
        Next
    End Sub

    ''' <summary>Clicks the button whose text (or name) is text: mouse down and up in its middle.</summary>
    Public Shared Sub Click(form As Form, text As String)
        ' Message boxes keep their text in a private msgbox_text field. Other forms have no such
        ' field, so message stays Nothing and prints empty.
        Dim message = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(form)
        Console.WriteLine("  [{0}] {1} -> click {2}", form.Text, CStr(message)?.Replace(vbCrLf, " / "), text.Replace(vbCrLf, " "))
        Dim button = FindButton(form, text)
        If button Is Nothing Then Throw New InvalidOperationException("no button " & text)
        ' lParam packs y into the high word and x into the low word. For a 75 x 23 button that is
        ' y 11 and x 37, giving (11 << 16) Or 37 = 720933.
        Dim at = New IntPtr((button.Height \ 2) << 16 Or (button.Width \ 2))
        ' &H201 and &H202 are WM_LBUTTONDOWN and WM_LBUTTONUP. The wParam of 1 marks the left
        ' button as down during the press.
        Post(button, &H201, New IntPtr(1), at)
        Post(button, &H202, IntPtr.Zero, at)
    End Sub

    Private Shared Function FindButton(root As Control, text As String) As Control
        For Each c As Control In root.Controls
            ' The "&" that marks a mnemonic is removed, so "&Ja" matches "Ja". A match on the
            ' control name also counts.
            If TypeOf c Is IButtonControl AndAlso (c.Text.Replace("&", "") = text OrElse c.Name = text) Then Return c
            Dim found = FindButton(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Saves what the form shows on screen as a PNG (no file: nothing).</summary>
    Public Shared Sub Shot(form As Form, file As String)
        ' In VB, a Nothing string also equals "", so a missing file argument skips the shot as
        ' well.
        If file = "" Then Return
        Using bmp As New Bitmap(form.ClientSize.Width, form.ClientSize.Height)
            Using g = Graphics.FromImage(bmp)
                ' CopyFromScreen copies the pixels currently on the screen. Any window lying over
                ' the form's client area ends up in the PNG too.
                g.CopyFromScreen(form.PointToScreen(Point.Empty), Point.Empty, form.ClientSize)
            End Using
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Console.WriteLine("  [{0}] screenshot {1}", form.Text, file)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing stops the ticks. Steps still in the queue are dropped and never run.
        m_timer.Dispose()
    End Sub

End Class

' Stores results of RDW APK (vehicle inspection) queries in the local database and keeps vehicle
' records in step with them. The three StoreAPK overloads each insert or overwrite one apkform row
' per licence plate and differ only in the approved/rejected flags they set.
' UpdateDBKilometerstand and UpdateKenteken change the matching kenteken row only when exactly one
' row matches, then raise events so listeners can refresh. UpdateNAPXMLTable and StoreTCP delete
' and re-insert table contents inside one transaction. Every method opens its own connection from
' m_ConnectionString, and VB6Modus switches which key columns and counter columns are used.
Imports Prinevia.QuickORM
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.Generic
Imports DevExpress.XtraTreeList.StyleFormatConditions
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils
Imports RDW
Imports DevExpress.Utils.DPI
Imports DevExpress.Utils.Html.Internal
Imports System.Security.Cryptography

Partial Public Class ucDiensten
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX



    ''' <summary>
    ''' Upserts the apkform row for an approved APK and returns its Guid. When no row exists, a new
    ''' Guid is written to apkf_ID (outside VB6Modus) and returned. When a row exists and VB6Modus
    ''' is off, the stored apkf_ID is returned instead. In VB6Modus the returned Guid is freshly
    ''' generated and is not written to any column.
    ''' </summary>
    Private Function StoreAPK(ByRef antwoordAPK As dataEKIAPK_OpvragenGoedkeuringAPK.antwoordClass, ByRef antwoordAPKFormulier As dataEKIAPK_opvragenAPKrapport.antwoordClass) As Guid
        Dim apkid As Guid

        ' Generated before the lookup so that the insert path, the VB6Modus path and the path
        ' where no dataset comes back all have a value to return.
        apkid = Guid.NewGuid

        'APK opslaan in database
        Using conn As ExtSqlConnection = New ExtSqlConnection(m_ConnectionString)
            Dim cmd As ExtSqlCommand
            Dim eds As ExtDataSet
            Dim dr As DataRow
            Dim dt As DataTable

            ' Only the first matching row is used below. If several rows share the plate, Rows(0)
            ' is overwritten and the others stay as they are.
            cmd = New ExtSqlCommand(conn, "Select * FROM apkform WHERE apkf_Kenteken = @kenteken")
            cmd.AddSqlParameter("kenteken", antwoordAPK.Kenteken)
            eds = cmd.GetExtDataSet
            ' If GetExtDataSet returns Nothing, nothing is stored, but the new Guid is still
            ' returned.
            If eds IsNot Nothing Then
                dt = eds.Tables(0)
                If dt.Rows.Count = 0 Then
                    dr = dt.NewRow
                    ' In VB6Modus apkf_ID is not assigned on the new row.
                    If Not VB6Modus Then dr("apkf_ID") = apkid
                    ' TmsCreate is set only on insert, so an overwritten row keeps its original
                    ' creation time.
                    dr("TmsCreate") = Now()
                Else
                    dr = dt.Rows(0)
                    If Not VB6Modus Then apkid = dr("apkf_ID")
                End If
                ' Every listed column is rewritten, including on an existing row, so earlier
                ' rejection codes, names or repair codes are reset to blanks and zeros.
                With antwoordAPK
                    dr("apkf_Kenteken") = .Kenteken
                    dr("apkf_Automerk") = ""        '    Char*30
                    dr("apkf_Autotype") = ""        '    Char*30
                    dr("apkf_Chassisnr") = ""       '    Char*20
                    dr("apkf_Meldkode") = .Meldcode  '    Char*10
                    dr("apkf_Kilometerstand") = .Tellerstand '    Long
                    dr("apkf_eigenaar") = 0 '    Long
                    dr("apkf_Naam") = "" '    Char*40
                    ' Date and time values are passed to FixSQLDateString with the pattern for
                    ' each column, so dates and times are stored as text rather than as date
                    ' columns.
                    dr("apkf_Afmelddatum") = FixSQLDateString(antwoordAPK.MeldingsdatumKeuringsinstantie, "dd-MM-yyyy") '    Char*6
                    dr("apkf_Afmeldtijd") = FixSQLDateString(antwoordAPK.MeldingstijdKeuringsinstantie, "HH:mm")    '    Char*4
                    dr("apkf_Vervaldatum") = FixSQLDateString(antwoordAPK.VervaldatumKeuring, "dd-MM-yyyy")   '    Char*6
                    dr("apkf_WachtenTot") = FixSQLDateString(antwoordAPK.EindeQuarantaineTijd, "HH:mm")   '    Char*4
                    ' WelSteekproef and GeenSteekproef are always written as opposites of the same
                    ' flag.
                    dr("apkf_WelSteekproef") = .Steekproef   '    Boolean
                    dr("apkf_GeenSteekproef") = Not .Steekproef '    Boolean
                    dr("apkf_Transaktiekode") = .TransactiecodeErkenning     '    Char*4
                    dr("apkf_AfmeldStatus") = 0   'Integer
                    dr("apkf_Keurmeesternr") = 0  'Long
                    dr("apkf_Pasnr") = .PasnummerKeurmeester    'Char*20
                    dr("apkf_KeurmeesterNaam") = "" 'Char*40
                    dr("apkf_KInr") = .KINummerMelding   'Char*16
                    ' This overload records an approval: Goedgekeurd True and Afgekeurd False. The
                    ' rejection overloads set the reverse.
                    dr("apkf_Goedgekeurd") = True '    Boolean
                    dr("apkf_Formuliernr") = "" '    Char*20
                    dr("apkf_GoedgekeurdNaRep") = False '    Boolean
                    dr("apkf_Afgekeurd") = False '    Boolean
                    dr("apkf_AC1") = 0 '    Integer
                    dr("apkf_AC2") = 0 '    Integer
                    dr("apkf_AC3") = 0 '    Integer
                    dr("apkf_AC4") = 0 '    Integer
                    dr("apkf_AC5") = 0 '    Integer
                    dr("apkf_OmsAC1") = "" '    Char*40
                    dr("apkf_OmsAC2") = "" '    Char*40
                    dr("apkf_OmsAC3") = "" '    Char*40
                    dr("apkf_OmsAC4") = "" '    Char*40
                    dr("apkf_OmsAC5") = "" '    Char*40
                    dr("apkf_Repkode1") = "" '    Char*5
                    dr("apkf_Repkode2") = "" '    Char*5
                    dr("apkf_Repkode3") = "" '    Char*5
                    dr("apkf_Repkode4") = "" '    Char*5
                    dr("apkf_Repkode5") = "" '    Char*5
                    dr("apkf_Repkode6") = "" '    Char*5
                    dr("apkf_Repkode7") = "" '    Char*5
                    dr("apkf_Repkode8") = "" '    Char*5
                    dr("apkf_Repkode9") = "" '    Char*5
                    dr("apkf_Repkode10") = "" '    Char*5
                    dr("apkf_Repkode11") = "" '    Char*5
                    dr("apkf_Repkode12") = "" '    Char*5
                    dr("apkf_Referentie") = "" '    Char*10
                    ' The report is optional. Passing Nothing clears any PDF already stored on an
                    ' existing row to DBNull.
                    If antwoordAPKFormulier IsNot Nothing Then 'PDF
                        dr("apkf_PDF") = antwoordAPKFormulier.APKrapport
                    Else
                        dr("apkf_PDF") = DBNull.Value
                    End If

                End With
                ' The count is checked again: zero means dr came from NewRow and is still
                ' detached, so it must be added. An existing row already belongs to the table and
                ' must not be added twice.
                If dt.Rows.Count = 0 Then dt.Rows.Add(dr)
                ' Writes the insert or the changes back through the dataset. The Using block then
                ' disposes the connection.
                eds.Update()
            End If
        End Using
        Return apkid
    End Function

    ''' <summary>
    ''' Same upsert as the approval overload, but for a rejection report (MeldingAfkeuringAPK). It
    ''' writes the same columns, so a change to one overload usually has to be mirrored in the other
    ''' two.
    ''' </summary>
    Private Function StoreAPK(ByRef antwoordAPK As dataEKIAPK_MeldingAfkeuringAPK.antwoordClass, ByRef antwoordAPKFormulier As dataEKIAPK_opvragenAPKrapport.antwoordClass) As Guid
        Dim apkid As Guid

        apkid = Guid.NewGuid

        'APK opslaan in database
        Using conn As ExtSqlConnection = New ExtSqlConnection(m_ConnectionString)
            Dim cmd As ExtSqlCommand
            Dim eds As ExtDataSet
            Dim dr As DataRow
            Dim dt As DataTable

            cmd = New ExtSqlCommand(conn, "Select * FROM apkform WHERE apkf_Kenteken = @kenteken")
            cmd.AddSqlParameter("kenteken", antwoordAPK.Kenteken)
            eds = cmd.GetExtDataSet
            If eds IsNot Nothing Then
                dt = eds.Tables(0)
                If dt.Rows.Count = 0 Then
                    dr = dt.NewRow
                    If Not VB6Modus Then dr("apkf_ID") = apkid
                    dr("TmsCreate") = Now()
                Else
                    dr = dt.Rows(0)
                    If Not VB6Modus Then apkid = dr("apkf_ID")
                End If
                With antwoordAPK
                    dr("apkf_Kenteken") = .Kenteken
                    dr("apkf_Automerk") = ""        '    Char*30
                    dr("apkf_Autotype") = ""        '    Char*30
                    dr("apkf_Chassisnr") = ""       '    Char*20
                    dr("apkf_Meldkode") = .Meldcode  '    Char*10
                    dr("apkf_Kilometerstand") = .Tellerstand '    Long
                    dr("apkf_eigenaar") = 0 '    Long
                    dr("apkf_Naam") = "" '    Char*40
                    dr("apkf_Afmelddatum") = FixSQLDateString(antwoordAPK.MeldingsdatumKeuringsinstantie, "dd-MM-yyyy") '    Char*6
                    dr("apkf_Afmeldtijd") = FixSQLDateString(antwoordAPK.MeldingstijdKeuringsinstantie, "HH:mm")    '    Char*4
                    dr("apkf_Vervaldatum") = FixSQLDateString(antwoordAPK.VervaldatumKeuring, "dd-MM-yyyy")   '    Char*6
                    dr("apkf_WachtenTot") = FixSQLDateString(antwoordAPK.EindeQuarantaineTijd, "HH:mm")   '    Char*4
                    dr("apkf_WelSteekproef") = .Steekproef   '    Boolean
                    dr("apkf_GeenSteekproef") = Not .Steekproef '    Boolean
                    dr("apkf_Transaktiekode") = .TransactiecodeErkenning     '    Char*4
                    dr("apkf_AfmeldStatus") = 0   'Integer
                    dr("apkf_Keurmeesternr") = 0  'Long
                    dr("apkf_Pasnr") = .PasnummerKeurmeester    'Char*20
                    dr("apkf_KeurmeesterNaam") = "" 'Char*40
                    dr("apkf_KInr") = .KINummerMelding   'Char*16
                    ' Rejection flags: Goedgekeurd False and Afgekeurd True. GoedgekeurdNaRep
                    ' stays False in all three overloads.
                    dr("apkf_Goedgekeurd") = False '    Boolean
                    dr("apkf_Formuliernr") = "" '    Char*20
                    dr("apkf_GoedgekeurdNaRep") = False '    Boolean
                    dr("apkf_Afgekeurd") = True '    Boolean
                    dr("apkf_AC1") = 0 '    Integer
                    dr("apkf_AC2") = 0 '    Integer
                    dr("apkf_AC3") = 0 '    Integer
                    dr("apkf_AC4") = 0 '    Integer
                    dr("apkf_AC5") = 0 '    Integer
                    dr("apkf_OmsAC1") = "" '    Char*40
                    dr("apkf_OmsAC2") = "" '    Char*40
                    dr("apkf_OmsAC3") = "" '    Char*40
                    dr("apkf_OmsAC4") = "" '    Char*40
                    dr("apkf_OmsAC5") = "" '    Char*40
                    dr("apkf_Repkode1") = "" '    Char*5
                    dr("apkf_Repkode2") = "" '    Char*5
                    dr("apkf_Repkode3") = "" '    Char*5
                    dr("apkf_Repkode4") = "" '    Char*5
                    dr("apkf_Repkode5") = "" '    Char*5
                    dr("apkf_Repkode6") = "" '    Char*5
                    dr("apkf_Repkode7") = "" '    Char*5
                    dr("apkf_Repkode8") = "" '    Char*5
                    dr("apkf_Repkode9") = "" '    Char*5
                    dr("apkf_Repkode10") = "" '    Char*5
                    dr("apkf_Repkode11") = "" '    Char*5
                    dr("apkf_Repkode12") = "" '    Char*5
                    dr("apkf_Referentie") = "" '    Char*10
                    If antwoordAPKFormulier IsNot Nothing Then 'PDF
                        dr("apkf_PDF") = antwoordAPKFormulier.APKrapport
                    Else
                        dr("apkf_PDF") = DBNull.Value
                    End If

                End With
                If dt.Rows.Count = 0 Then dt.Rows.Add(dr)
                eds.Update()
            End If
        End Using
        Return apkid
    End Function

    ''' <summary>
    ''' Same upsert for a queried rejection (OpvragenAfkeuringAPK). Apart from the parameter type,
    ''' its body matches the MeldingAfkeuringAPK overload line for line.
    ''' </summary>
    Private Function StoreAPK(ByRef antwoordAPK As dataEKIAPK_OpvragenAfkeuringAPK.antwoordClass, ByRef antwoordAPKFormulier As dataEKIAPK_opvragenAPKrapport.antwoordClass) As Guid
        Dim apkid As Guid

        apkid = Guid.NewGuid

        'APK opslaan in database
        Using conn As ExtSqlConnection = New ExtSqlConnection(m_ConnectionString)
            Dim cmd As ExtSqlCommand
            Dim eds As ExtDataSet
            Dim dr As DataRow
            Dim dt As DataTable

            cmd = New ExtSqlCommand(conn, "Select * FROM apkform WHERE apkf_Kenteken = @kenteken")
            cmd.AddSqlParameter("kenteken", antwoordAPK.Kenteken)
            eds = cmd.GetExtDataSet
            If eds IsNot Nothing Then
                dt = eds.Tables(0)
                If dt.Rows.Count = 0 Then
                    dr = dt.NewRow
                    If Not VB6Modus Then dr("apkf_ID") = apkid
                    dr("TmsCreate") = Now()
                Else
                    dr = dt.Rows(0)
                    If Not VB6Modus Then apkid = dr("apkf_ID")
                End If
                With antwoordAPK
                    dr("apkf_Kenteken") = .Kenteken
                    dr("apkf_Automerk") = ""        '    Char*30
                    dr("apkf_Autotype") = ""        '    Char*30
                    dr("apkf_Chassisnr") = ""       '    Char*20
                    dr("apkf_Meldkode") = .Meldcode  '    Char*10
                    dr("apkf_Kilometerstand") = .Tellerstand '    Long
                    dr("apkf_eigenaar") = 0 '    Long
                    dr("apkf_Naam") = "" '    Char*40
                    dr("apkf_Afmelddatum") = FixSQLDateString(antwoordAPK.MeldingsdatumKeuringsinstantie, "dd-MM-yyyy") '    Char*6
                    dr("apkf_Afmeldtijd") = FixSQLDateString(antwoordAPK.MeldingstijdKeuringsinstantie, "HH:mm")    '    Char*4
                    dr("apkf_Vervaldatum") = FixSQLDateString(antwoordAPK.VervaldatumKeuring, "dd-MM-yyyy")   '    Char*6
                    dr("apkf_WachtenTot") = FixSQLDateString(antwoordAPK.EindeQuarantaineTijd, "HH:mm")   '    Char*4
                    dr("apkf_WelSteekproef") = .Steekproef   '    Boolean
                    dr("apkf_GeenSteekproef") = Not .Steekproef '    Boolean
                    dr("apkf_Transaktiekode") = .TransactiecodeErkenning     '    Char*4
                    dr("apkf_AfmeldStatus") = 0   'Integer
                    dr("apkf_Keurmeesternr") = 0  'Long
                    dr("apkf_Pasnr") = .PasnummerKeurmeester    'Char*20
                    dr("apkf_KeurmeesterNaam") = "" 'Char*40
                    dr("apkf_KInr") = .KINummerMelding   'Char*16
                    ' Same rejection flags as the MeldingAfkeuringAPK overload.
                    dr("apkf_Goedgekeurd") = False '    Boolean
                    dr("apkf_Formuliernr") = "" '    Char*20
                    dr("apkf_GoedgekeurdNaRep") = False '    Boolean
                    dr("apkf_Afgekeurd") = True '    Boolean
                    dr("apkf_AC1") = 0 '    Integer
                    dr("apkf_AC2") = 0 '    Integer
                    dr("apkf_AC3") = 0 '    Integer
                    dr("apkf_AC4") = 0 '    Integer
                    dr("apkf_AC5") = 0 '    Integer
                    dr("apkf_OmsAC1") = "" '    Char*40
                    dr("apkf_OmsAC2") = "" '    Char*40
                    dr("apkf_OmsAC3") = "" '    Char*40
                    dr("apkf_OmsAC4") = "" '    Char*40
                    dr("apkf_OmsAC5") = "" '    Char*40
                    dr("apkf_Repkode1") = "" '    Char*5
                    dr("apkf_Repkode2") = "" '    Char*5
                    dr("apkf_Repkode3") = "" '    Char*5
                    dr("apkf_Repkode4") = "" '    Char*5
                    dr("apkf_Repkode5") = "" '    Char*5
                    dr("apkf_Repkode6") = "" '    Char*5
                    dr("apkf_Repkode7") = "" '    Char*5
                    dr("apkf_Repkode8") = "" '    Char*5
                    dr("apkf_Repkode9") = "" '    Char*5
                    dr("apkf_Repkode10") = "" '    Char*5
                    dr("apkf_Repkode11") = "" '    Char*5
                    dr("apkf_Repkode12") = "" '    Char*5
                    dr("apkf_Referentie") = "" '    Char*10
                    If antwoordAPKFormulier IsNot Nothing Then 'PDF
                        dr("apkf_PDF") = antwoordAPKFormulier.APKrapport
                    Else
                        dr("apkf_PDF") = DBNull.Value
                    End If

                End With
                If dt.Rows.Count = 0 Then dt.Rows.Add(dr)
                eds.Update()
            End If
        End Using
        Return apkid
    End Function

    ''' <summary>
    ''' Raises the stored odometer reading for one plate and returns True unless an exception
    ''' occurs. It also returns True when no row matches or when the reading is not higher than the
    ''' one stored.
    ''' </summary>
    Private Function UpdateDBKilometerstand(ByVal kentekenverkort As String, ByVal kilometerstand As Integer) As Boolean
        Try
            Using conn As ExtSqlConnection = New ExtSqlConnection(m_ConnectionString)
                Dim cmd As ExtSqlCommand
                Dim eds As ExtDataSet
                Dim dr As DataRow
                Dim dt As DataTable

                ' VB6Modus decides which plate column is searched. In both modes the value
                ' searched for is the normalised plate below.
                If VB6Modus Then
                    cmd = New ExtSqlCommand(conn, "Select * FROM kenteken WHERE ken_KentekenVerkort = @kenteken")
                Else
                    cmd = New ExtSqlCommand(conn, "Select * FROM kenteken WHERE ken_Kenteken = @kenteken")
                End If

                ' Normalises the plate by trimming and removing hyphens, e.g. " 12-AB-34 " becomes
                ' "12AB34".
                cmd.AddSqlParameter("kenteken", kentekenverkort.Trim.Replace("-", ""))
                eds = cmd.GetExtDataSet
                If eds IsNot Nothing Then
                    dt = eds.Tables(0)
                    ' Only a unique match is updated. Zero or several matching rows leave the
                    ' table untouched.
                    If dt.Rows.Count = 1 Then
                        dr = dt.Rows(0)
                        ' A zero or negative reading is never stored, and a stored reading is only
                        ' ever raised. For example, stored 50000 and new 48000 keeps 50000, while
                        ' a DBNull stored value is replaced.
                        If kilometerstand > 0 Then
                            If VB6Modus Then
                                ' VB6Modus keeps the reading in ken_Kilometerstand. Otherwise
                                ' ken_Tellerstand is used.
                                If dr("ken_Kilometerstand") Is Nothing OrElse IsDBNull(dr("ken_Kilometerstand")) OrElse kilometerstand > CType(dr("ken_Kilometerstand"), Integer) Then
                                    dr("ken_Kilometerstand") = kilometerstand
                                End If
                            Else
                                If dr("ken_Tellerstand") Is Nothing OrElse IsDBNull(dr("ken_Tellerstand")) OrElse kilometerstand > CType(dr("ken_Tellerstand"), Integer) Then
                                    dr("ken_Tellerstand") = kilometerstand
                                End If

                            End If
                        End If
                        ' Called even when no column changed, in which case there are no row
                        ' changes to send.
                        eds.Update()
                    End If
                End If
            End Using
            ' Raised after the connection is closed, whenever no exception occurred, even if
            ' nothing was written. It passes the caller's plate string, not the normalised one.
            RaiseEvent UpdateKilometerstand(kilometerstand, kentekenverkort)
            Return True
        Catch ex As Exception
            ' Any failure is swallowed. The event is then not raised, and the caller only sees
            ' False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces all NAPXML odometer-history rows for one plate with the given registrations.
    ''' </summary>
    Private Sub UpdateNAPXMLTable(kentekenverkort As String, ByRef kilometerRegistraties As List(Of RDW_KilometerRegistratie))

        ' Runs only for a plate of exactly 6 characters, so a hyphenated form such as "12-AB-34"
        ' (8 characters) is ignored. A Nothing or empty list leaves the existing history in place.
        If kentekenverkort.Length = 6 AndAlso kilometerRegistraties IsNot Nothing AndAlso kilometerRegistraties.Count > 0 Then
            Using conn As ExtSqlConnection = New ExtSqlConnection(m_ConnectionString)

                ' The delete and the inserts share one transaction. CommitTransaction is reached
                ' only when both steps succeed without throwing.
                conn.BeginTransaction()
                Dim cmd As ExtSqlCommand = New ExtSqlCommand(conn, "DELETE FROM NAPXML WHERE nap_Kentekenverkort = @kenteken")
                cmd.AddSqlParameter("kenteken", kentekenverkort)
                cmd.ExecuteNonQuery()


                ' The whole table is loaded for its schema and as the target for new rows. Only
                ' added rows are pending, so Update inserts just these.
                cmd = New ExtSqlCommand(conn, "Select * FROM NAPXML")
                Dim eds As ExtDataSet = cmd.GetExtDataSet

                For Each kr In kilometerRegistraties
                    Dim dr As DataRow = eds.Tables(0).NewRow
                    dr("nap_Kentekenverkort") = kentekenverkort
                    ' Only the date part of the mutation is kept, so the time of day is dropped.
                    dr("nap_Datum") = kr.DatumMutatie.Date
                    ' A reading that ToInt cannot convert is stored as 0.
                    dr("nap_Kilometerstand") = EcGlobalFunctions.ToInt(kr.KilometerStand, 0)
                    dr("nap_TellerVervangen") = kr.Tellervervanging
                    dr("nap_EigenStand") = kr.EigenStand

                    eds.Tables(0).Rows.Add(dr)
                Next

                eds.Update()
                conn.CommitTransaction()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Applies APK and vehicle data to the unique kenteken row for the plate. Each value is written
    ''' only when it carries something: a Date equal to Nothing, an empty string or a non-positive
    ''' reading is skipped. It optionally appends a formatted block to the row's history text.
    ''' </summary>
    Private Sub UpdateKenteken(kenteken As String, vervaldatumAPK As Date, melddatumAPK As Date, meldtijdAPK As Date, transactiecodeAPK As String, kilometerstand As Integer, chassisnummer As String, titel As String, ByRef properties As List(Of PropertyList))

        Try
            If Not String.IsNullOrEmpty(kenteken) Then

                Using conn As ExtSqlConnection = New ExtSqlConnection(m_ConnectionString)
                    Dim cmd As ExtSqlCommand
                    Dim eds As ExtDataSet
                    Dim dr As DataRow
                    Dim dt As DataTable


                    If VB6Modus Then
                        cmd = New ExtSqlCommand(conn, "Select * FROM kenteken WHERE ken_KentekenVerkort = @kenteken")
                    Else
                        cmd = New ExtSqlCommand(conn, "Select * FROM kenteken WHERE ken_Kenteken = @kenteken")
                    End If

                    ' The plate is normalised by GenericFunctions.GetKentekenVerkort before
                    ' searching in either mode.
                    cmd.AddSqlParameter("kenteken", GenericFunctions.GetKentekenVerkort(kenteken))
                    eds = cmd.GetExtDataSet
                    If eds IsNot Nothing Then
                        dt = eds.Tables(0)
                        If dt.Rows.Count = 1 Then
                            dr = dt.Rows(0)

                            ' A Date compared with Nothing means the default DateTime, i.e. no
                            ' expiry date was supplied.
                            If vervaldatumAPK <> Nothing Then
                                dr("ken_DatumAPK") = FixSQLDate(vervaldatumAPK.Date)
                                ' Outside VB6Modus, an expiry written here is marked as not coming
                                ' from an external source.
                                If Not VB6Modus Then dr("ken_DatumAPKExtern") = False
                            End If

                            If melddatumAPK <> Nothing Then
                                ' Combines the date part of melddatumAPK with the time of day of
                                ' meldtijdAPK. For example, a report day plus a meldtijd of 10:15
                                ' gives that day at 10:15.
                                dr("ken_APKMeldDatum") = FixSQLDate(melddatumAPK.Date.Add(meldtijdAPK.TimeOfDay))
                            End If

                            If transactiecodeAPK <> "" Then
                                dr("ken_APKTransactieCode") = transactiecodeAPK
                            End If

                            ' Same raise-only rule as UpdateDBKilometerstand: a reading lower than
                            ' or equal to the stored one is ignored.
                            If kilometerstand > 0 Then
                                If VB6Modus Then
                                    If dr("ken_Kilometerstand") Is Nothing OrElse IsDBNull(dr("ken_Kilometerstand")) OrElse kilometerstand > CType(dr("ken_Kilometerstand"), Integer) Then
                                        dr("ken_Kilometerstand") = kilometerstand
                                    End If

                                Else
                                    If dr("ken_Tellerstand") Is Nothing OrElse IsDBNull(dr("ken_Tellerstand")) OrElse kilometerstand > CType(dr("ken_Tellerstand"), Integer) Then
                                        dr("ken_Tellerstand") = kilometerstand
                                        ' Outside VB6Modus, the registration moment is updated
                                        ' together with the reading, using the same date-plus-time
                                        ' combination as ken_APKMeldDatum.
                                        dr("ken_TellerRegistratieDatum") = FixSQLDate(melddatumAPK.Date.Add(meldtijdAPK.TimeOfDay))
                                    End If

                                End If
                            End If

                            ' The column name is spelled ken_Chasisnr and must be kept as is to
                            ' match the table.
                            If chassisnummer <> "" Then
                                dr("ken_Chasisnr") = chassisnummer
                            End If

                            'Historie bijwerken indien mogelijk
                            If properties IsNot Nothing Then
                                ' Finds the longest property name so that the values line up. For
                                ' example, names "Kenteken" (8) and "Km" (2) give longest = 8.
                                Dim longest As Integer = 0
                                For Each prop In properties
                                    If prop.Name.Length > longest Then
                                        longest = prop.Name.Length
                                    End If
                                Next

                                ' Each block starts with two blank lines, then the title, then a
                                ' dash line as wide as the longest name (8 dashes in the example).
                                Dim newhist As String = vbCrLf & vbCrLf & titel & vbCrLf & Space(longest).Replace(" ", "-") & vbCrLf
                                For Each prop In properties
                                    ' Each line is the padded name, a colon and the value. In the
                                    ' example, "Km" becomes "Km      : " followed by its value.
                                    newhist = newhist & prop.Name.PadRight(longest, " "c) & ": " & prop.Value & vbCrLf
                                Next

                                ' Appends to the existing history. A DBNull value turns into an
                                ' empty string through ToString, so the first entry also works.
                                dr("ken_Historie") = dr("ken_Historie").ToString & newhist
                            End If

                            eds.Update()
                        End If
                    End If


                End Using

                ' Both events are raised whenever the plate is not empty, even if no row matched
                ' or nothing changed. The reading is passed as given, including 0.
                RaiseEvent UpdateKilometerstand(kilometerstand, GenericFunctions.GetKentekenVerkort(kenteken))
                RaiseEvent UpdateKentekenGegevens(GenericFunctions.GetKentekenVerkort(kenteken), vervaldatumAPK, melddatumAPK, meldtijdAPK, kilometerstand, chassisnummer)
            End If

        Catch ex As Exception
            ' Any failure, including one from the database update, is shown to the user with the
            ' plate and error text. The method then returns, so the events are skipped if the
            ' failure happened before them.
            EcMsgBox.Show("Het kenteken " & kenteken & " kon niet worden bijgewerkt met de laatste gegevens." + vbNewLine +
                                      "Fout: " & ex.Message,
                                      MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "", Nothing, False)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the entire Apkrep table with the given control points, one row per entry.
    ''' </summary>
    Private Sub StoreTCP(ByRef controlepunten As List(Of RDW_Controlepunt))
        'RDW_Controlepunt
        Dim sqlString As String

        ' A list with five or fewer entries changes nothing, so a short or empty result cannot
        ' wipe the table. A Nothing list would throw here.
        If controlepunten.Count > 5 Then  'Safeguard
            Using conn As ExtSqlConnection = New ExtSqlConnection(m_ConnectionString)
                Dim cmd As ExtSqlCommand
                Dim eds As ExtDataSet

                Dim dr As DataRow


                ' The full delete and the re-insert run in one transaction, so CommitTransaction
                ' is reached only after both steps succeed.
                conn.BeginTransaction()

                ' Removes every row, not just the rows matching the new list.
                sqlString = "DELETE FROM Apkrep"
                cmd = New ExtSqlCommand(conn, sqlString)
                cmd.ExecuteNonQuery()

                ' Loaded after the delete, so the dataset holds only the schema plus the rows
                ' added below.
                sqlString = "Select * FROM Apkrep"

                cmd = New ExtSqlCommand(conn, sqlString)
                eds = cmd.GetExtDataSet

                For Each cp In controlepunten
                    dr = eds.Tables(0).NewRow

                    ' The RDW defect identification, description, article number and action code
                    ' map one-to-one onto the Apkrep columns.
                    dr("apkr_Kode") = cp.GebrekIdentificatie
                    dr("apkr_Omschrijving") = cp.GebrekOmschrijving
                    dr("apkr_ArtikelCode") = cp.Artikelnummer
                    dr("apkr_ActieCode") = cp.GebrekActie
                    eds.Tables(0).Rows.Add(dr)
                Next

                eds.Update()
                conn.CommitTransaction()

            End Using

        End If

    End Sub

End Class

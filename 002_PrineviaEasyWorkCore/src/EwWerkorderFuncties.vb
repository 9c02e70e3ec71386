''' <summary>
''' Copies order history detail lines into an existing order's OrderDetail table inside one
''' transaction, and can move them to a chosen line position. The single shared method opens its own
''' connection and reads the order's highest line numbers. It then inserts one detail row per
''' history line, numbered after those maxima. For lines of kind "S" it also copies their history
''' sub rows into OrderDetailSub under the new row's Guid. When a target position inside the
''' existing lines is given, it then renumbers every line of the order, and any exception rolls back
''' all inserts and renumbering and yields False.
''' </summary>
Public Class EwWerkorderFuncties

    ''' <summary>
    ''' Returns True only after the commit; every failure, including a failed connection, is traced
    ''' and turns into False. Rows belong to the order through context.Filiaalnr plus ordernummer.
    ''' Each entry of regels is inserted in list order, so its list position decides its line
    ''' number. An opRegelnummer of 0 or less, or above the current highest line number, leaves the
    ''' new lines appended at the end.
    ''' </summary>
    Shared Function VoegToeAanOrder(context As EwContext, ordernummer As Integer, regels As List(Of DboOrderHistDetailRow), opRegelnummer As Integer) As Boolean

        ' Declared outside the Try so the Catch and Finally can see whether a connection was ever
        ' created before rolling back or disposing it.
        Dim connection As Prinevia.QuickORM.ExtSqlConnection = Nothing
        Dim extCmd As Prinevia.QuickORM.ExtSqlCommand
        Dim extDs As Prinevia.QuickORM.ExtDataSet
        Dim CmdText As String = Nothing

        Try
            connection = New Prinevia.QuickORM.ExtSqlConnection(context.ConnectionString)
            ' Every command below is given this connection, so the inserts and the renumbering are
            ' committed or rolled back together.
            connection.BeginTransaction()

            Dim maxRegelnr As Integer = 0
            Dim maxInternRegelnr As Integer = 0
            ' One-based counter of the detail line being added, used to offset both maxima: with
            ' existing highest numbers 5 and 12, the first new line gets Regelnr 6 and
            ' InternRegelnr 13, the second gets 7 and 14.
            Dim regels_toe_te_voegen As Integer = 1

            ' ISNULL turns the empty MAX of an order without lines into 0, so the new lines then
            ' start at 1.
            CmdText = "SELECT ISNULL(MAX(od_internregelnr),0) as MaxInternRegelnr, ISNULL(MAX(od_regelnr),0) as MaxRegelnr " +
                "FROM OrderDetail " +
                "WHERE od_filiaalnr = @filiaalnr AND od_ordernr = @ordernr"
            extCmd = New Prinevia.QuickORM.ExtSqlCommand(CmdText)
            extCmd.AddSqlParameter("filiaalnr", context.Filiaalnr)
            extCmd.AddSqlParameter("ordernr", ordernummer)
            extCmd.Connection = connection
            Dim r As DataRow = extCmd.GetFirstDataRow
            maxRegelnr = r("MaxRegelnr")
            maxInternRegelnr = r("MaxInternRegelnr")

            ' Alle regels toevoegen
            For Each dboRegel As DboOrderHistDetailRow In regels
                ' Regel Toevoegen
                CmdText = "SELECT TOP 0 * FROM OrderDetail"
                ' TOP 0 returns no rows but does return the table's columns, giving an empty table
                ' to build the new OrderDetail row in.
                extDs = New Prinevia.QuickORM.ExtSqlCommand(CmdText) With {.Connection = connection}.GetExtDataSet

                Dim newRow As DataRow = extDs.FirstTable.NewRow
                Dim orderRow As New DboOrderDetailRow(newRow)
                orderRow.OverwriteMode = True
                ' Narrowing to Int16 throws for a branch number outside its range, which ends in
                ' rollback and False.
                orderRow.od_Filiaalnr = CType(context.Filiaalnr, Int16)
                orderRow.od_Ordernr = ordernummer
                orderRow.od_Regelnr = maxRegelnr + regels_toe_te_voegen
                orderRow.od_InternRegelnr = maxInternRegelnr + regels_toe_te_voegen
                orderRow.od_InternArtikelnr = dboRegel.ohd_InternArtikelnr
                orderRow.od_Artikelnr = dboRegel.ohd_Artikelnr
                orderRow.od_Omschrijving = dboRegel.ohd_Omschrijving
                orderRow.od_BrutoprijsArtikelStam = dboRegel.ohd_BrutoprijsArtikelStam
                orderRow.od_BrutoprijsOorspronkelijk = dboRegel.ohd_Brutoprijsoorspronkelijk
                orderRow.od_Brutoprijs = dboRegel.ohd_Brutoprijs
                orderRow.od_KortingspercOorspronkelijk = dboRegel.ohd_KortingspercOorspronkelijk
                orderRow.od_Kortingsperc = dboRegel.ohd_Kortingsperc
                orderRow.od_KortingsCode = dboRegel.ohd_KortingsCode
                orderRow.od_NettoprijsOorspronkelijk = dboRegel.ohd_NettoprijsOorspronkelijk
                orderRow.od_Nettoprijs = dboRegel.ohd_Nettoprijs
                orderRow.od_AantalOorspronkelijk = dboRegel.ohd_AantalOorspronkelijk
                orderRow.od_Aantal = dboRegel.ohd_Aantal
                orderRow.od_AantalTeLeveren = dboRegel.ohd_AantalTeLeveren
                orderRow.od_AantalBO = dboRegel.ohd_AantalBO
                orderRow.od_PrijsEenheid = dboRegel.ohd_PrijsEenheid
                orderRow.od_VerpakkingsEenheid = dboRegel.ohd_VerpakkingsEenheid
                orderRow.od_Verkoopeenheid = dboRegel.ohd_Verkoopeenheid
                orderRow.od_Btwcode = dboRegel.ohd_Btwcode
                orderRow.od_Regelsoort = dboRegel.ohd_Regelsoort
                orderRow.od_RegelTotaal = dboRegel.ohd_RegelTotaal
                orderRow.od_ArtikelGroep = dboRegel.ohd_ArtikelGroep
                orderRow.od_Kourantheidskode = dboRegel.ohd_Kourantheidskode
                orderRow.od_Kode_Voorraad = dboRegel.ohd_Kode_Voorraad
                orderRow.od_PartsnetOpgehaald = dboRegel.ohd_PartsnetOpgehaald
                orderRow.od_PrijsAangepastDoorGebruiker = dboRegel.ohd_PrijsAangepastDoorGebruiker
                ' Each copied line starts with the standard status whatever the history line had,
                ' while the sub rows below keep their history status.
                orderRow.od_RegelStatus = Enums.AtlOrderRegelStatus.Standaard
                orderRow.od_AantalBesteld = dboRegel.ohd_AantalBesteld
                orderRow.TmsCreate = dboRegel.TmsCreate
                orderRow.od_LinkID = dboRegel.ohd_LinkID
                orderRow.LinkedDataRow("od_LinkID") = dboRegel.LinkedDataRow("ohd_LinkID")

                ' od_uniqueId is wel vastgelegt, alleen nog niet weggeschreven in database.
                ' Deze moet worden uitgevraagd en gerefreshed
                orderRow.od_UniqueID = Guid.NewGuid()
                orderRow.od_Printen = dboRegel.ohd_Printen
                orderRow.od_VerwerkingsID = 0
                orderRow.od_VerwerkingKostenKent = dboRegel.ohd_VerwerkingKostenKent
                orderRow.od_BovagKode = dboRegel.ohd_BovagKode
                orderRow.LinkedDataRow("od_KostprijsArbeid") = dboRegel.LinkedDataRow("ohd_KostprijsArbeid")

                extDs.FirstTable.Rows.Add(newRow)
                ' The detail row is written per line, before its sub rows, which point to it
                ' through od_UniqueID.
                extDs.Update()

                ' Only lines whose kind is exactly "S" (case-sensitive comparison) carry sub rows;
                ' every other kind skips the sub row copy.
                If String.Equals(orderRow.od_Regelsoort, "S") Then
                    Dim parentDetailId As Guid = orderRow.od_UniqueId
                    ' Sub rows are looked up by the history line's id but attached to the new
                    ' detail line's id, so the history records are only read.
                    Dim parentHistDetailId As Guid = dboRegel.ohd_UniqueId

                    CmdText = "SELECT * FROM OrderHistDetailSub WHERE ohds_OrderDetailID = @p0"
                    Dim subCmd = Prinevia.QuickORM.ExtSqlCommand.CreateWithParams(CmdText, parentHistDetailId)
                    subCmd.Connection = connection
                    Dim subDs As Prinevia.QuickORM.ExtDataSet = subCmd.GetExtDataSet
                    ' Restarts at 1 for every "S" line, so each parent's sub rows are numbered 1,
                    ' 2, 3 on their own.
                    Dim subrgl = 1
                    For Each subRow As DataRow In subDs.FirstTable.Rows
                        ' Regel Toevoegen
                        CmdText = "SELECT TOP 0 * FROM OrderDetailSub"
                        Dim extSubCmd = Prinevia.QuickORM.ExtSqlCommand.CreateWithParams(CmdText)
                        extSubCmd.Connection = connection
                        Dim extSubDs As Prinevia.QuickORM.ExtDataSet = extSubCmd.GetExtDataSet
                        Dim histSubRow As DboOrderHistDetailSubRow
                        histSubRow = New DboOrderHistDetailSubRow(subRow)

                        Dim extNewRow As DataRow = extSubDs.FirstTable.NewRow
                        Dim extOrderRow As New DboOrderDetailSubRow(extNewRow)

                        extOrderRow.OverwriteMode = True
                        extOrderRow.ods_ID = System.Guid.NewGuid
                        extOrderRow.ods_OrderDetailID = parentDetailId
                        extOrderRow.ods_Filiaalnr = CType(context.Filiaalnr, Int16)
                        extOrderRow.ods_Ordernr = ordernummer
                        extOrderRow.ods_Regelnr = subrgl
                        ' Uses the order's starting maximum, not the parent's own intern number:
                        ' with maxInternRegelnr 12, the first two sub rows of every "S" line get
                        ' 13 and 14.
                        extOrderRow.ods_InternRegelnr = maxInternRegelnr + subrgl
                        extOrderRow.ods_InternArtikelnr = histSubRow.ohds_InternArtikelnr
                        extOrderRow.ods_Artikelnr = histSubRow.ohds_Artikelnr
                        extOrderRow.ods_Omschrijving = histSubRow.ohds_Omschrijving
                        extOrderRow.ods_BrutoprijsArtikelStam = histSubRow.ohds_BrutoprijsArtikelStam
                        extOrderRow.ods_BrutoprijsOorspronkelijk = histSubRow.ohds_BrutoprijsOorspronkelijk
                        extOrderRow.ods_Brutoprijs = histSubRow.ohds_Brutoprijs
                        extOrderRow.ods_KortingspercOorspronkelijk = histSubRow.ohds_KortingspercOorspronkelijk
                        extOrderRow.ods_Kortingsperc = histSubRow.ohds_Kortingsperc
                        extOrderRow.ods_KortingsCode = histSubRow.ohds_KortingsCode
                        extOrderRow.ods_NettoprijsOorspronkelijk = histSubRow.ohds_NettoprijsOorspronkelijk
                        extOrderRow.ods_Nettoprijs = histSubRow.ohds_Nettoprijs
                        extOrderRow.ods_AantalOorspronkelijk = histSubRow.ohds_AantalOorspronkelijk
                        extOrderRow.ods_Aantal = histSubRow.ohds_Aantal
                        extOrderRow.ods_AantalTeLeveren = histSubRow.ohds_AantalTeLeveren
                        extOrderRow.ods_AantalBO = histSubRow.ohds_AantalBO
                        extOrderRow.ods_PrijsEenheid = histSubRow.ohds_PrijsEenheid
                        extOrderRow.ods_VerpakkingsEenheid = histSubRow.ohds_VerpakkingsEenheid
                        extOrderRow.ods_Verkoopeenheid = histSubRow.ohds_Verkoopeenheid
                        extOrderRow.ods_Btwcode = histSubRow.ohds_Btwcode
                        extOrderRow.ods_Regelsoort = histSubRow.ohds_Regelsoort
                        extOrderRow.ods_RegelTotaal = histSubRow.ohds_RegelTotaal
                        extOrderRow.ods_ArtikelGroep = histSubRow.ohds_ArtikelGroep
                        extOrderRow.ods_Kourantheidskode = histSubRow.ohds_Kourantheidskode
                        extOrderRow.ods_Kode_Voorraad = histSubRow.ohds_Kode_Voorraad
                        extOrderRow.ods_PartsnetOpgehaald = histSubRow.ohds_PartsnetOpgehaald
                        extOrderRow.ods_PrijsAangepastDoorGebruiker = histSubRow.ohds_PrijsAangepastDoorGebruiker
                        extOrderRow.ods_RegelStatus = histSubRow.ohds_RegelStatus
                        extOrderRow.ods_AantalBesteld = histSubRow.ohds_AantalBesteld
                        ' Unlike the detail line, which keeps the history creation time, each sub
                        ' row is stamped with the current time and an empty link id.
                        extOrderRow.TmsCreate = System.DateTime.Now
                        extOrderRow.ods_LinkID = Guid.Empty

                        extOrderRow.ods_Printen = histSubRow.ohds_Printen
                        extOrderRow.ods_VerwerkingsID = 0
                        extOrderRow.ods_VerwerkingKostenKent = histSubRow.ohds_VerwerkingKostenKent
                        extOrderRow.ods_BovagKode = histSubRow.ohds_BovagKode
                        extOrderRow.ods_KostprijsArbeid = histSubRow.ohds_KostprijsArbeid

                        ' Checks the underlying column after the typed copy above; a stock code
                        ' that ends up DBNull is stored as 0 instead.
                        If DBNull.Value.Equals(extNewRow("ods_Kode_Voorraad")) Then
                            extOrderRow.ods_Kode_Voorraad = 0
                        End If

                        ' The TOP 0 table starts empty, so clearing makes sure the following
                        ' Update inserts exactly this one sub row.
                        extSubDs.FirstTable.Rows.Clear()
                        extSubDs.FirstTable.Rows.Add(extNewRow)
                        extSubDs.Update()

                        subrgl += 1
                    Next

                End If

                regels_toe_te_voegen += 1
            Next

            ' Nu de Ordernr's aanpassen mocht er een regelnummer ergens in het 
            ' aanwezige order tussenkomen.
            ' Optie: RegelsOpnummer aangegeven. Algoritme:
            ' Wijzig alle regelnummer >= regelnummer met cijfer '1' voorop
            ' Wijzig daarna het cijfer '1' in een '0' . Oude regelnummers zijn dan weg
            ' met die waarde
            If opRegelnummer > 0 And opRegelnummer <= maxRegelnr Then
                ' Runs only when the requested position lies within the lines that existed before
                ' this call, 1 to maxRegelnr.
                CmdText = "SELECT * FROM OrderDetail " +
                "WHERE od_filiaalnr = @filiaalnr AND od_ordernr = @ordernr " +
                "ORDER BY od_Regelnr"
                extCmd = New Prinevia.QuickORM.ExtSqlCommand(CmdText)
                extCmd.AddSqlParameter("filiaalnr", context.Filiaalnr)
                extCmd.AddSqlParameter("ordernr", ordernummer)
                extCmd.Connection = connection
                extDs = extCmd.GetExtDataSet

                ' Alle regels met regelnummer >= 'opregelnummer' tijdelijk met '10000' verhogen.
                For Each extOrderDetailRow As DataRow In extDs.Rows
                    Dim dboOrderDetail As New DboOrderDetailRow(extOrderDetailRow)
                    ' Only the old lines from the target position onward are shifted; the new
                    ' lines, numbered above maxRegelnr, keep their numbers, so sorting now places
                    ' them right after the lines before the target.
                    If dboOrderDetail.od_Regelnr >= opRegelnummer AndAlso dboOrderDetail.od_Regelnr <= maxRegelnr Then
                        dboOrderDetail.od_Regelnr += 10000
                    End If
                Next
                ' Written back before rereading, because the second pass takes its order from the
                ' database sort on the shifted numbers.
                extDs.Update()

                ' Alle regels nu aanpassen
                extCmd = New Prinevia.QuickORM.ExtSqlCommand(CmdText)
                extCmd.AddSqlParameter("filiaalnr", context.Filiaalnr)
                extCmd.AddSqlParameter("ordernr", ordernummer)
                extCmd.Connection = connection
                extDs = extCmd.GetExtDataSet
                Dim regelnrTeller As Integer = 1
                For Each extOrderDetailRow As DataRow In extDs.Rows
                    Dim dboOrderDetail As New DboOrderDetailRow(extOrderDetailRow)
                    ' Every line of the order gets a consecutive number from 1, so any gaps in the
                    ' old numbering are closed as well.
                    dboOrderDetail.od_Regelnr = regelnrTeller
                    regelnrTeller += 1
                Next
                extDs.Update()
            End If

            ' Reached only when every insert and update above succeeded.
            connection.CommitTransaction()
            Return True
        Catch ex As Exception
            ' Er gaat iets fout. Rollback uitvoeren
            System.Diagnostics.Trace.TraceError(ex.ToString())
            ' The connection is Nothing when its constructor failed, and then there is no
            ' transaction to roll back.
            If connection IsNot Nothing Then
                connection.RollbackTransaction()
            End If
        Finally
            ' Runs on both paths, after the commit or after the rollback.
            If connection IsNot Nothing Then connection.Dispose()
        End Try
        ' Reached only through the Catch, since the Try returns True right after committing.
        Return False
    End Function

End Class

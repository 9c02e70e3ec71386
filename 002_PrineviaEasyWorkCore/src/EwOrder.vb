' Merges chosen detail lines of one order into a single new combined line, and offers small
' lookups on the OrderDetail table. VoegRegelsSamen opens its own connection and transaction. It
' first inserts the combined head row so that its od_UniqueID exists. For each chosen line it then
' copies the line into OrderDetailSub pointing at that head and deletes the original, and at the
' end it writes the summed total back onto the head. The order comes from the Ordernr property and
' the branch from Context.Filiaalnr, both set by the constructor. The private lookups take the
' caller's open connection, so their reads run inside that caller's transaction.
Imports Prinevia.QuickORM


Public Class EwOrder

    Property Context As EwContext

    Property Ordernr As Integer

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="context"></param>
    ''' <param name="ordernr"></param>
    Public Sub New(context As EwContext, ordernr As Integer)
        Me.Context = context
        Me.Ordernr = ordernr
    End Sub

    ''' <summary>
    ''' Samenvoegen rijen -> 
    ''' </summary>
    ''' <param name="rowGuids"></param>
    Public Function VoegRegelsSamen(rowGuids As List(Of Guid), Optional Btwkode As Integer = -1) As Guid

        ' Returns the od_UniqueID of the new combined row. On any exception the whole merge is
        ' rolled back and the exception is thrown again, so the order is left as it was.
        Dim conn As ExtSqlConnection = Nothing
        Dim cmdText As String = Nothing
        Try

            'Open connectie en begin transactie
            conn = New ExtSqlConnection(Me.Context.ConnectionString)
            ' Every read, insert and delete below uses this one connection, so all of them are
            ' committed or rolled back together.
            conn.BeginTransaction()

            'Haal orderdetail op
            cmdText = "SELECT * FROM OrderDetail WHERE od_filiaalnr = @od_filiaalnr AND od_ordernr = @od_ordernr ORDER BY od_internregelnr"
            Dim sqlcmd As New ExtSqlCommand(cmdText) With {
                .Connection = conn
            }
            sqlcmd.AddSqlParameter("od_filiaalnr", Me.Context.Filiaalnr)
            sqlcmd.AddSqlParameter("od_ordernr", Me.Ordernr)
            Dim dsOrderDetail As ExtDataSet = sqlcmd.GetExtDataSet

            ' An order with no loaded detail rows is refused before anything is written, and the
            ' throw lands in the Catch, which rolls back.
            If dsOrderDetail.State <> ExtDataSetState.Filled Then
                Throw New Exception("Order bevat geen detail rows!")
            End If

            ' The maxima come from the loaded rows, not from a MAX query. For example, Regelnr
            ' values 1, 2 and 4 with InternRegelnr 3, 5 and 7 give 4 and 7, so the head row below
            ' gets Regelnr 5 and InternRegelnr 8.
            Dim maxRegelnr As Integer = 0
            Dim maxInternRegelnr As Integer = 0
            For Each drMaxNrs As DataRow In dsOrderDetail.FirstTable.Rows
                Dim rMaxNrs As New DboOrderDetailRow(drMaxNrs)
                If rMaxNrs.od_Regelnr > maxRegelnr Then maxRegelnr = rMaxNrs.od_Regelnr
                If rMaxNrs.od_InternRegelnr > maxInternRegelnr Then maxInternRegelnr = rMaxNrs.od_InternRegelnr
            Next

            Dim totaal As Decimal = 0

            Dim newRowTop As Guid = Guid.Empty

            ' Only od_Filiaalnr and od_Ordernr of this last row (sorted by od_internregelnr) are
            ' used, to give the head row the same branch and order.
            Dim rowOP As DboOrderDetailRow
            With dsOrderDetail.FirstTable
                rowOP = New DboOrderDetailRow(.Rows(.Rows.Count - 1))
            End With

            ' The head row is built in the same table as the loaded lines, so that
            ' dsOrderDetail.Update can insert it. OverwriteMode is switched on before any field is
            ' assigned.
            Dim dboNewRowTop As New DboOrderDetailRow(dsOrderDetail.FirstTable.NewRow)
            dboNewRowTop.OverwriteMode = True

            dboNewRowTop.od_Filiaalnr = rowOP.od_Filiaalnr
            dboNewRowTop.od_Ordernr = rowOP.od_Ordernr
            dboNewRowTop.od_Regelnr = maxRegelnr + 1
            dboNewRowTop.od_InternRegelnr = maxInternRegelnr + 1
            dboNewRowTop.od_Omschrijving = "Samengestelde regel"
            dboNewRowTop.od_Regelsoort = "S" 'Regelsoort Samengesteld aritkel
            dboNewRowTop.od_InternArtikelnr = 0
            dboNewRowTop.od_Artikelnr = ""
            dboNewRowTop.od_PartsnetOpgehaald = 0
            dboNewRowTop.od_UniqueID = Guid.NewGuid
            dboNewRowTop.od_Printen = Enums.EwPrintMode.Wel_Printen
            dboNewRowTop.od_VerwerkingsID = 0
            dboNewRowTop.od_VerwerkingKostenKent = False
            dboNewRowTop.od_BovagKode = -1
            dboNewRowTop.od_KostprijsArbeid = Nothing

            ' Inserting the head now, before the loop, makes its od_UniqueID available as
            ' ods_OrderDetailID for the sub rows.
            dsOrderDetail.FirstTable.Rows.Add(dboNewRowTop.LinkedDataRow)
            dsOrderDetail.Update()

            newRowTop = dboNewRowTop.od_UniqueID

            ' Sub rows are numbered 1, 2, 3 in the order of rowGuids, not by their original
            ' Regelnr. The counter advances only when a sub row was actually inserted.
            Dim subRegelnr As Integer = 1
            For Each rowGuid As Guid In rowGuids

                ' Each line is found by od_UniqueID alone, inside the open transaction. Its branch
                ' and order are not compared with this order.
                Dim dboRegel As New DboOrderDetailRow(Me.GetOrderDetail(conn, rowGuid))

                ' Running sum for the head row. For example, lines of 10.00 and 5.50 give 15.50.
                totaal += dboRegel.od_RegelTotaal

                'Overzetten naar subregels
                cmdText = "SELECT TOP 0 * FROM OrderDetailSub"
                ' The TOP 0 query returns an empty table with the OrderDetailSub schema, into
                ' which the copy is added and then inserted by Update.
                Dim ds As ExtDataSet = New ExtSqlCommand(cmdText) With {
                    .Connection = conn
                }.GetExtDataSet

                If ds.TableCount = 1 Then
                    Dim dbo As New DboOrderDetailSubRow(ds.Tables(0).NewRow)
                    dbo.OverwriteMode = True
                    ' ods_ID keeps the original od_UniqueID and ods_OrderDetailID links the sub
                    ' row to the new head. EwOrderDetail reads sub rows by exactly these two keys.
                    dbo.ods_ID = dboRegel.od_UniqueID
                    dbo.ods_OrderDetailID = newRowTop
                    dbo.ods_Filiaalnr = dboRegel.od_Filiaalnr
                    dbo.ods_Ordernr = dboRegel.od_Ordernr
                    dbo.ods_Regelnr = subRegelnr
                    dbo.ods_InternRegelnr = subRegelnr
                    dbo.ods_InternArtikelnr = dboRegel.od_InternArtikelnr
                    dbo.ods_Artikelnr = dboRegel.od_Artikelnr
                    dbo.ods_Omschrijving = dboRegel.od_Omschrijving
                    dbo.ods_BrutoprijsArtikelStam = dboRegel.od_BrutoprijsArtikelStam
                    dbo.ods_BrutoprijsOorspronkelijk = dboRegel.od_BrutoprijsOorspronkelijk
                    dbo.ods_Brutoprijs = dboRegel.od_Brutoprijs
                    dbo.ods_KortingspercOorspronkelijk = dboRegel.od_KortingspercOorspronkelijk
                    dbo.ods_Kortingsperc = dboRegel.od_Kortingsperc
                    dbo.ods_KortingsCode = dboRegel.od_KortingsCode
                    dbo.ods_NettoprijsOorspronkelijk = dboRegel.od_NettoprijsOorspronkelijk
                    dbo.ods_Nettoprijs = dboRegel.od_Nettoprijs
                    dbo.ods_AantalOorspronkelijk = dboRegel.od_AantalOorspronkelijk
                    dbo.ods_Aantal = dboRegel.od_Aantal
                    dbo.ods_AantalTeLeveren = dboRegel.od_AantalTeLeveren
                    dbo.ods_AantalBO = dboRegel.od_AantalBO
                    dbo.ods_PrijsEenheid = dboRegel.od_PrijsEenheid
                    dbo.ods_VerpakkingsEenheid = dboRegel.od_VerpakkingsEenheid
                    dbo.ods_Verkoopeenheid = dboRegel.od_Verkoopeenheid
                    dbo.ods_Btwcode = dboRegel.od_Btwcode
                    dbo.ods_Regelsoort = dboRegel.od_Regelsoort
                    dbo.ods_RegelTotaal = dboRegel.od_RegelTotaal
                    dbo.ods_ArtikelGroep = dboRegel.od_ArtikelGroep
                    dbo.ods_Kourantheidskode = dboRegel.od_Kourantheidskode
                    dbo.ods_Kode_Voorraad = dboRegel.od_Kode_Voorraad
                    dbo.ods_PartsnetOpgehaald = dboRegel.od_PartsnetOpgehaald
                    dbo.ods_PrijsAangepastDoorGebruiker = dboRegel.od_PrijsAangepastDoorGebruiker
                    dbo.ods_RegelStatus = dboRegel.od_RegelStatus
                    dbo.ods_AantalBesteld = dboRegel.od_AantalBesteld
                    dbo.ods_LinkID = dboRegel.od_LinkID
                    dbo.ods_Printen = dboRegel.od_Printen
                    dbo.ods_VerwerkingsID = dboRegel.od_VerwerkingsID
                    dbo.ods_VerwerkingKostenKent = dboRegel.od_VerwerkingKostenKent
                    dbo.ods_BovagKode = dboRegel.od_BovagKode
                    dbo.ods_KostprijsArbeid = dboRegel.od_KostprijsArbeid
                    dbo.TmsCreate = dboRegel.TmsCreate

                    ds.Tables(0).Rows.Add(dbo.LinkedDataRow)
                    ds.Update()

                    subRegelnr += 1
                End If

                'Verwijderen live OrderDetail Rij
                cmdText = "DELETE FROM OrderDetail WHERE od_UniqueID = @id"
                ' The original line is removed with a direct DELETE on the shared connection, not
                ' through dsOrderDetail, so the rows loaded in that dataset are not marked as
                ' deleted.
                Dim cmdDelete As New ExtSqlCommand(cmdText) With {
                    .Connection = conn
                }
                cmdDelete.AddSqlParameter("id", rowGuid)
                cmdDelete.ExecuteNonQuery()

            Next

            'Update newrowtop
            dboNewRowTop.OverwriteMode = True
            ' The head row is completed only now, because the total is known only after the loop.
            ' With Aantal 1, Brutoprijs and Nettoprijs equal RegelTotaal; for example one piece at
            ' 15.50 gives 15.50.
            dboNewRowTop.od_RegelTotaal = totaal
            dboNewRowTop.od_Brutoprijs = totaal
            dboNewRowTop.od_Nettoprijs = totaal
            dboNewRowTop.od_Aantal = 1 'Default op 1

            'Default waarde 
            If (Btwkode >= 0) Then
                ' A negative Btwkode, including the default -1, falls to the Else branch and gives
                ' Btwcode 2. A value of 0 or higher is stored as given.
                dboNewRowTop.od_Btwcode = Btwkode
            Else
                dboNewRowTop.od_Btwcode = 2
            End If

            ' This second Update writes the now-complete head row. The merged originals were
            ' removed by SQL, not in the dataset.
            dsOrderDetail.Update()



            ' The commit comes only after the head row is final, so a failure at any earlier step
            ' leaves the order unchanged.
            conn.CommitTransaction()

            Return newRowTop

        Catch ex As Exception

            If conn IsNot Nothing Then conn.RollbackTransaction()

            Throw ex

        Finally

            If conn IsNot Nothing Then conn.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Ophalen van maxima van de Regel- en InterRegelnummers in order
    ''' </summary>
    ''' <param name="conn">m Verbindig</param>
    ''' <returns>DataRow met twee velden: "MaxRegelnr" and "MaxInternRegelnr"</returns>
    Private Function GetMaxRegelnummers(conn As ExtSqlConnection) As DataRow
        ' ISNULL turns the MAX over an order without detail rows into 0. A caller that adds one to
        ' these values then starts at 1 for both numbers.
        Dim cmdText As String = "SELECT isnull(max(od_Regelnr),0) as MaxRegelnr,isnull(max(od_InternRegelnr),0) as MaxInternRegelnr FROM [OrderDetail] where od_filiaalnr = @od_filiaalnr and od_ordernr = @od_ordernr"
        Dim cmd As New ExtSqlCommand(cmdText) With {
            .Connection = conn
        }
        cmd.AddSqlParameter("od_filiaalnr", Me.Context.Filiaalnr)
        cmd.AddSqlParameter("od_ordernr", Me.Ordernr)
        Return cmd.GetFirstDataRow
    End Function

    ''' <summary>
    ''' Verbinding met de orderdetailtable
    ''' </summary>
    ''' <param name="conn"></param>
    ''' <param name="uniqueID"></param>
    ''' <returns></returns>
    Private Function GetOrderDetail(conn As ExtSqlConnection, uniqueID As Guid) As DataRow
        ' Looks the line up by od_UniqueID only, on the caller's connection, so the read joins the
        ' caller's transaction.
        Dim cmdText As String = "SELECT * FROM OrderDetail WHERE (od_uniqueid = @id)"
        Dim cmd As New ExtSqlCommand(cmdText) With {
            .Connection = conn
        }
        cmd.AddSqlParameter("id", uniqueID)
        Return cmd.GetFirstDataRow
    End Function

    ''' <summary>
    ''' Verbinding met de orderdetailtable
    ''' </summary>
    ''' <param name="conn">De verbinding naar het erp</param>
    Private Function GetOrderDetail(conn As ExtSqlConnection, filiaalnr As Integer, ordernr As Integer, internRegelnr As Integer) As DataRow
        ' This overload finds a line by branch, order and od_internregelnr instead of by its
        ' unique id.
        Dim cmdText As String = "SELECT * FROM OrderDetail WHERE (od_filiaalnr = @od_filiaalnr and od_ordernr = @od_ordernr and od_internregelnr = @od_internregelnr)"
        Dim cmd As New ExtSqlCommand(cmdText) With {
            .Connection = conn
        }
        cmd.AddSqlParameter("od_filiaalnr", filiaalnr)
        cmd.AddSqlParameter("od_ordernr", ordernr)
        cmd.AddSqlParameter("od_internregelnr", internRegelnr)

        Return cmd.GetFirstDataRow
    End Function

    ''' <summary>
    ''' Shared, so it needs no EwOrder instance; the caller supplies branch, order and the
    ''' connection. Rows are sorted by od_regelnr, unlike the od_internregelnr sort in
    ''' VoegRegelsSamen.
    ''' </summary>
    Public Shared Function GetOrderDetailRegels(conn As ExtSqlConnection, filiaalnr As Integer, ordernr As Integer) As ExtDataSet


        Dim cmdText As String = "SELECT * FROM OrderDetail WHERE (od_filiaalnr = @filiaalnr and od_ordernr = @ordernr) ORDER BY od_regelnr"
        Dim cmd As New ExtSqlCommand(cmdText) With {
            .Connection = conn
        }
        cmd.AddSqlParameter("filiaalnr", filiaalnr)
        cmd.AddSqlParameter("ordernr", ordernr)

        Return cmd.GetExtDataSet

    End Function

End Class

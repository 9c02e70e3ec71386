' Wraps one OrderDetail row, identified by its od_UniqueID, together with the OrderDetailSub rows
' attached to it. The constructor loads the row once into m_dsOrderDetail. Regel exposes that row
' for reading and editing, UpdateRegel saves the edits, and GetSubRegels reads the attached sub
' rows. Terugzetten moves every sub row back into OrderDetail as new lines and removes the head,
' while TerugzettenRegel moves back a single sub row. The two delete methods remove either the
' head with its subs or only chosen subs. The restore and delete methods each open their own
' connection and transaction, roll back and return False on any exception, and the restore methods
' take branch and order from the loaded Regel.
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.Enums

Public Class EwOrderDetail

    Property Context As EwContext = Nothing

    Property OrderDetailID As Guid? = Nothing

    ''' <summary>
    ''' Holds the row loaded by BindDetailRegel for the object's whole lifetime, so that changes
    ''' made to that row can be saved later by UpdateRegel.
    ''' </summary>
    Private m_dsOrderDetail As ExtDataSet = Nothing


    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="context"></param>
    ''' <param name="orderDetailID"></param>
    Public Sub New(context As EwContext, orderDetailID As Guid)
        ' The row is loaded at once, so Regel shows the database state at construction time. It is
        ' not refreshed after the restore or delete methods change the tables.
        Me.Context = context
        Me.OrderDetailID = orderDetailID
        'Binden data
        Me.BindDetailRegel()
    End Sub

    Private Sub BindDetailRegel()
        ' Reads by od_UniqueID with an index hint on IX_OrderDetail_Unique. It runs on its own
        ' connection string, outside the transactions of the other methods.
        Dim cmdText As String = "SELECT * FROM OrderDetail WITH (INDEX(IX_OrderDetail_Unique)) WHERE od_UniqueID = @id"
        Dim cmd As New ExtSqlCommand(cmdText)
        cmd.ConnectionString = Context.ConnectionString
        ' OrderDetailID must hold a value, here and in every method below, since each of them
        ' reads .Value.
        cmd.AddSqlParameter("id", Me.OrderDetailID.Value)
        Me.m_dsOrderDetail = cmd.GetExtDataSet
    End Sub

    ''' <summary>
    ''' Orderdetail rijen
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property Regel As DboOrderDetailRow
        Get
            ' Regel is non-Nothing only when exactly one row was found; no rows, or more than one,
            ' give Nothing. Each call builds a new wrapper around the same first DataRow.
            If Me.m_dsOrderDetail IsNot Nothing AndAlso Me.m_dsOrderDetail.State = ExtDataSetState.Filled AndAlso Me.m_dsOrderDetail.FirstTable.Rows.Count = 1 Then
                Return New DboOrderDetailRow(Me.m_dsOrderDetail.FirstTable.Rows(0))
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Sub UpdateRegel()
        ' Saves pending changes of the loaded row through its dataset. If nothing was loaded, the
        ' call does nothing.
        If Me.m_dsOrderDetail IsNot Nothing Then
            Me.m_dsOrderDetail.Update()
        End If
    End Sub

    Public Function GetSubRegels() As ExtDataSet

        ' Runs on a separate connection, outside any transaction. Rows are sorted by ods_Regelnr,
        ' the 1-based sequence that VoegRegelsSamen gives when lines are merged.
        Dim cmdText As String = "SELECT * FROM OrderDetailSub WHERE ods_OrderDetailID = @id ORDER BY ods_Regelnr"
        Dim cmd As New ExtSqlCommand(cmdText)
        cmd.ConnectionString = Context.ConnectionString
        cmd.AddSqlParameter("id", Me.OrderDetailID.Value)

        Return cmd.GetExtDataSet
    End Function

    Public Function Terugzetten() As Boolean

        ' Returns True only after the commit. On any exception the work is rolled back and False
        ' is returned, and the exception is not passed on.
        Dim conn As ExtSqlConnection = Nothing
        Dim cmdText As String = Nothing
        Dim ds As ExtDataSet = Nothing
        Try

            conn = New ExtSqlConnection(Context.ConnectionString)
            conn.BeginTransaction()

            'Overzetten naar orderdetail: 1
            Dim subcmdText As String = "SELECT * FROM OrderDetailSub WHERE ods_OrderDetailID = @id ORDER BY ods_Regelnr"
            Dim subcmd As New ExtSqlCommand(subcmdText) With {
                .Connection = conn
            }
            subcmd.AddSqlParameter("id", Me.OrderDetailID.Value)
            Dim subds As ExtDataSet = subcmd.GetExtDataSet()

            'Maxima van de regelnummers bij de te bewaren regel
            cmdText = "SELECT ISNULL(MAX(od_internregelnr),0) as MaxInternRegelnr, ISNULL(MAX(od_regelnr),0) as MaxRegelnr FROM OrderDetail WHERE od_filiaalnr = @filiaalnr AND od_ordernr = @ordernr"

            ' The maxima are read while the head row still exists, since it is deleted only at the
            ' end, so the head's own numbers count too. If Me.Regel is Nothing, the member access
            ' throws and the method ends with rollback and False.
            Dim subcmd2 As New ExtSqlCommand(cmdText)
            subcmd2.AddSqlParameter("filiaalnr", Me.Regel.od_Filiaalnr)
            subcmd2.AddSqlParameter("ordernr", Me.Regel.od_Ordernr)
            subcmd2.Connection = conn
            Dim drRegelNummers As DataRow = subcmd2.GetFirstDataRow()

            'maximum regelnr bepalen
            Dim iMaxRegelnr As Integer = 0
            ' ISNULL in the query always yields a value, 0 for an order without lines, so this
            ' conversion to Integer never meets DBNull.
            iMaxRegelnr = drRegelNummers("MaxRegelnr")
            Dim iMaxInternRegelnr As Integer = drRegelNummers("MaxInternRegelnr")

            'subdetails controle
            If subds.State = ExtDataSetState.Filled Then

                ' Offset added to both maxima. For example, maxima Regelnr 5 and InternRegelnr 9
                ' with two sub rows give new lines with Regelnr 6 and 7 and InternRegelnr 10 and
                ' 11, in ods_Regelnr order.
                Dim iRegelnr As Integer = 1

                For Each drSubDetail As DataRow In subds.Tables(0).Rows()
                    Dim dboDetailSubRow As New DboOrderDetailSubRow(drSubDetail)

                    'Weer overzetten van orderdetailSub naar orderdetail
                    cmdText = "SELECT TOP 0 * FROM OrderDetail"

                    ' The TOP 0 result supplies the OrderDetail schema in which the new row is
                    ' built. A fresh dataset is fetched for every sub row.
                    ds = New ExtSqlCommand(cmdText) With {
                        .Connection = conn
                    }.GetExtDataSet()

                    If ds.TableCount = 1 Then

                        Dim newrow As DataRow = ds.Tables(0).NewRow()

                        Dim dboOrderDetailregel = New DboOrderDetailRow(newrow)
                        dboOrderDetailregel.OverwriteMode = True
                        dboOrderDetailregel.od_Filiaalnr = Me.Regel.od_Filiaalnr
                        dboOrderDetailregel.od_Ordernr = Me.Regel.od_Ordernr
                        dboOrderDetailregel.od_Regelnr = (iMaxRegelnr + iRegelnr)
                        ' Every restored line gets the next InternRegelnr after the maximum,
                        ' as TerugzettenRegel does.
                        dboOrderDetailregel.od_InternRegelnr = (iMaxInternRegelnr + iRegelnr)
                        dboOrderDetailregel.od_InternArtikelnr = dboDetailSubRow.ods_InternArtikelnr
                        dboOrderDetailregel.od_Artikelnr = dboDetailSubRow.ods_Artikelnr
                        dboOrderDetailregel.od_Omschrijving = dboDetailSubRow.ods_Omschrijving
                        dboOrderDetailregel.od_BrutoprijsArtikelStam = dboDetailSubRow.ods_BrutoprijsArtikelStam
                        dboOrderDetailregel.od_BrutoprijsOorspronkelijk = dboDetailSubRow.ods_BrutoprijsOorspronkelijk
                        dboOrderDetailregel.od_Brutoprijs = dboDetailSubRow.ods_Brutoprijs
                        dboOrderDetailregel.od_KortingspercOorspronkelijk = dboDetailSubRow.ods_KortingspercOorspronkelijk
                        dboOrderDetailregel.od_Kortingsperc = dboDetailSubRow.ods_Kortingsperc
                        dboOrderDetailregel.od_KortingsCode = dboDetailSubRow.ods_KortingsCode
                        dboOrderDetailregel.od_NettoprijsOorspronkelijk = dboDetailSubRow.ods_NettoprijsOorspronkelijk
                        dboOrderDetailregel.od_Nettoprijs = dboDetailSubRow.ods_Nettoprijs
                        dboOrderDetailregel.od_AantalOorspronkelijk = dboDetailSubRow.ods_AantalOorspronkelijk
                        dboOrderDetailregel.od_Aantal = dboDetailSubRow.ods_Aantal
                        dboOrderDetailregel.od_AantalTeLeveren = dboDetailSubRow.ods_AantalTeLeveren
                        dboOrderDetailregel.od_AantalBO = dboDetailSubRow.ods_AantalBO
                        dboOrderDetailregel.od_PrijsEenheid = dboDetailSubRow.ods_PrijsEenheid
                        dboOrderDetailregel.od_VerpakkingsEenheid = dboDetailSubRow.ods_VerpakkingsEenheid
                        dboOrderDetailregel.od_Verkoopeenheid = dboDetailSubRow.ods_Verkoopeenheid
                        dboOrderDetailregel.od_Btwcode = dboDetailSubRow.ods_Btwcode
                        dboOrderDetailregel.od_Regelsoort = dboDetailSubRow.ods_Regelsoort
                        dboOrderDetailregel.od_RegelTotaal = dboDetailSubRow.ods_RegelTotaal
                        dboOrderDetailregel.od_ArtikelGroep = dboDetailSubRow.ods_ArtikelGroep
                        dboOrderDetailregel.od_Kourantheidskode = dboDetailSubRow.ods_Kourantheidskode
                        dboOrderDetailregel.od_Kode_Voorraad = dboDetailSubRow.ods_Kode_Voorraad
                        dboOrderDetailregel.od_PartsnetOpgehaald = dboDetailSubRow.ods_PartsnetOpgehaald
                        dboOrderDetailregel.od_PrijsAangepastDoorGebruiker = dboDetailSubRow.ods_PrijsAangepastDoorGebruiker
                        dboOrderDetailregel.od_RegelStatus = dboDetailSubRow.ods_RegelStatus
                        dboOrderDetailregel.od_AantalBesteld = dboDetailSubRow.ods_AantalBesteld
                        dboOrderDetailregel.TmsCreate = dboDetailSubRow.TmsCreate
                        dboOrderDetailregel.od_LinkID = dboDetailSubRow.ods_LinkID
                        ' Restored lines get a new od_UniqueID instead of the ods_ID kept from
                        ' before the merge, so ids of the original lines no longer match them.
                        dboOrderDetailregel.od_UniqueID = Guid.NewGuid()
                        dboOrderDetailregel.od_Printen = dboDetailSubRow.ods_Printen
                        dboOrderDetailregel.od_VerwerkingsID = dboDetailSubRow.ods_VerwerkingsID
                        dboOrderDetailregel.od_VerwerkingKostenKent = dboDetailSubRow.ods_VerwerkingKostenKent
                        dboOrderDetailregel.od_BovagKode = dboDetailSubRow.ods_BovagKode
                        ' od_KostprijsArbeid is cleared rather than copied from the sub row.
                        dboOrderDetailregel.od_KostprijsArbeid = Nothing

                        ds.Tables(0).Rows.Add(newrow)
                        ds.Update()

                        'subregel verwijderen
                        cmdText = "DELETE FROM OrderDetailSub WHERE ods_ID = @id"
                        ' Each sub row is deleted right after its copy is inserted, on the same
                        ' transaction.
                        Dim subcmd3 As New ExtSqlCommand(cmdText) With {
                            .Connection = conn
                        }
                        subcmd3.AddSqlParameter("id", dboDetailSubRow.ods_ID)
                        subcmd3.ExecuteNonQuery()

                        ' Advances only when a line was inserted, which keeps the new numbers
                        ' consecutive.
                        iRegelnr += 1
                    End If
                Next
            End If

            'Verwijderen orderdetail van order
            cmdText = "DELETE FROM OrderDetail WHERE od_UniqueID = @id"
            ' The head row is deleted even when no sub rows were found (State not Filled), so the
            ' combined line disappears in either case.
            Dim subcmd4 As New ExtSqlCommand(cmdText) With {
                .Connection = conn
            }
            subcmd4.AddSqlParameter("id", Me.OrderDetailID.Value)
            subcmd4.ExecuteNonQuery()

            conn.CommitTransaction()

            Return True
        Catch ex As Exception

            If conn IsNot Nothing Then conn.RollbackTransaction()

        Finally

            If ds IsNot Nothing Then
                ds.Dispose()
            End If

            If conn IsNot Nothing Then
                conn.Dispose()
            End If


        End Try

        ' Reached only through the Catch, meaning the restore failed and was rolled back.
        Return False

    End Function

    ''' <summary>
    ''' Moves the single sub row whose ods_ID equals id back into OrderDetail as a new line after
    ''' the current maxima. The head row and its totals are left as they are. Returns False when no
    ''' single matching sub row exists or when any step throws.
    ''' </summary>
    Public Function TerugzettenRegel(id As Guid) As Boolean

        Dim conn As ExtSqlConnection = Nothing
        Dim cmdText As String = Nothing
        Try

            conn = New ExtSqlConnection(Context.ConnectionString)
            conn.BeginTransaction()

            'Overzetten naar orderdetail: 1
            Dim subcmdText As String = "SELECT * FROM OrderDetailSub WHERE ods_ID = @id ORDER BY ods_Regelnr"
            Dim subcmd As New ExtSqlCommand(subcmdText) With {
                .Connection = conn
            }
            subcmd.AddSqlParameter("id", id)
            Dim subds As ExtDataSet = subcmd.GetExtDataSet()

            Dim intMaxRegelnr As Integer = 0
            Dim maxinternregelnr As Integer = 0

            'Maxima van de regelnummers bij de te bewaren regel
            cmdText = "SELECT ISNULL(MAX(od_internregelnr),0) as MaxInternRegelnr, ISNULL(MAX(od_regelnr),0) as MaxRegelnr FROM OrderDetail WHERE od_filiaalnr = @filiaalnr AND od_ordernr = @ordernr"

            ' The lookup by ods_ID above does not compare ods_OrderDetailID with this head. The
            ' restored line always goes into the branch and order of Me.Regel.
            Dim subcmd2 As New ExtSqlCommand(cmdText)
            subcmd2.AddSqlParameter("filiaalnr", Me.Regel.od_Filiaalnr)
            subcmd2.AddSqlParameter("ordernr", Me.Regel.od_Ordernr)
            subcmd2.Connection = conn
            Dim drRegelNummers As DataRow = subcmd2.GetFirstDataRow()

            'maximum regelnr bepalen
            intMaxRegelnr = drRegelNummers("MaxRegelnr")

            'Max internRegelnummer bepalen
            maxinternregelnr = drRegelNummers("MaxInternRegelnr")

            'subdetails controle
            If subds.State = ExtDataSetState.Filled AndAlso subds.FirstTable.Rows.Count = 1 Then

                ' Exactly one matching sub row is required here; with none, or with several, the
                ' method returns False without writing anything.
                Dim subDetail As DataRow = subds.FirstTable.Rows(0)
                Dim dboDetailSubRow As New DboOrderDetailSubRow(subDetail)

                'Weer overzetten van orderdetailSub naar orderdetail
                cmdText = "SELECT TOP 0 * FROM OrderDetail"

                Dim ds As ExtDataSet = New ExtSqlCommand(cmdText) With {
                    .Connection = conn
                }.GetExtDataSet()

                If ds.TableCount = 1 Then

                    Dim newrow As DataRow = ds.Tables(0).NewRow()

                    Dim dboOrderDetailregel = New DboOrderDetailRow(newrow)
                    dboOrderDetailregel.OverwriteMode = True
                    dboOrderDetailregel.od_Filiaalnr = Me.Regel.od_Filiaalnr
                    dboOrderDetailregel.od_Ordernr = Me.Regel.od_Ordernr
                    ' For example, maxima 7 and 12 give the restored line Regelnr 8 and
                    ' InternRegelnr 13.
                    dboOrderDetailregel.od_Regelnr = (intMaxRegelnr + 1)
                    dboOrderDetailregel.od_InternRegelnr = (maxinternregelnr + 1)
                    dboOrderDetailregel.od_InternArtikelnr = dboDetailSubRow.ods_InternArtikelnr
                    dboOrderDetailregel.od_Artikelnr = dboDetailSubRow.ods_Artikelnr
                    dboOrderDetailregel.od_Omschrijving = dboDetailSubRow.ods_Omschrijving
                    dboOrderDetailregel.od_BrutoprijsArtikelStam = dboDetailSubRow.ods_BrutoprijsArtikelStam
                    dboOrderDetailregel.od_BrutoprijsOorspronkelijk = dboDetailSubRow.ods_BrutoprijsOorspronkelijk
                    dboOrderDetailregel.od_Brutoprijs = dboDetailSubRow.ods_Brutoprijs
                    dboOrderDetailregel.od_KortingspercOorspronkelijk = dboDetailSubRow.ods_KortingspercOorspronkelijk
                    dboOrderDetailregel.od_Kortingsperc = dboDetailSubRow.ods_Kortingsperc
                    dboOrderDetailregel.od_KortingsCode = dboDetailSubRow.ods_KortingsCode
                    dboOrderDetailregel.od_NettoprijsOorspronkelijk = dboDetailSubRow.ods_NettoprijsOorspronkelijk
                    dboOrderDetailregel.od_Nettoprijs = dboDetailSubRow.ods_Nettoprijs
                    dboOrderDetailregel.od_AantalOorspronkelijk = dboDetailSubRow.ods_AantalOorspronkelijk
                    dboOrderDetailregel.od_Aantal = dboDetailSubRow.ods_Aantal
                    dboOrderDetailregel.od_AantalTeLeveren = dboDetailSubRow.ods_AantalTeLeveren
                    dboOrderDetailregel.od_AantalBO = dboDetailSubRow.ods_AantalBO
                    dboOrderDetailregel.od_PrijsEenheid = dboDetailSubRow.ods_PrijsEenheid
                    dboOrderDetailregel.od_VerpakkingsEenheid = dboDetailSubRow.ods_VerpakkingsEenheid
                    dboOrderDetailregel.od_Verkoopeenheid = dboDetailSubRow.ods_Verkoopeenheid
                    dboOrderDetailregel.od_Btwcode = dboDetailSubRow.ods_Btwcode
                    dboOrderDetailregel.od_Regelsoort = dboDetailSubRow.ods_Regelsoort
                    dboOrderDetailregel.od_RegelTotaal = dboDetailSubRow.ods_RegelTotaal
                    dboOrderDetailregel.od_ArtikelGroep = dboDetailSubRow.ods_ArtikelGroep
                    dboOrderDetailregel.od_Kourantheidskode = dboDetailSubRow.ods_Kourantheidskode
                    dboOrderDetailregel.od_Kode_Voorraad = dboDetailSubRow.ods_Kode_Voorraad
                    dboOrderDetailregel.od_PartsnetOpgehaald = dboDetailSubRow.ods_PartsnetOpgehaald
                    dboOrderDetailregel.od_PrijsAangepastDoorGebruiker = dboDetailSubRow.ods_PrijsAangepastDoorGebruiker
                    dboOrderDetailregel.od_RegelStatus = dboDetailSubRow.ods_RegelStatus
                    dboOrderDetailregel.od_AantalBesteld = dboDetailSubRow.ods_AantalBesteld
                    dboOrderDetailregel.TmsCreate = dboDetailSubRow.TmsCreate
                    dboOrderDetailregel.od_LinkID = dboDetailSubRow.ods_LinkID
                    dboOrderDetailregel.od_UniqueID = Guid.NewGuid()
                    dboOrderDetailregel.od_Printen = dboDetailSubRow.ods_Printen
                    dboOrderDetailregel.od_VerwerkingsID = dboDetailSubRow.ods_VerwerkingsID
                    dboOrderDetailregel.od_VerwerkingKostenKent = dboDetailSubRow.ods_VerwerkingKostenKent
                    dboOrderDetailregel.od_BovagKode = dboDetailSubRow.ods_BovagKode
                    dboOrderDetailregel.od_KostprijsArbeid = Nothing

                    ds.Tables(0).Rows.Add(newrow)
                    ds.Update()

                    'subregel verwijderen
                    cmdText = "DELETE FROM OrderDetailSub WHERE ods_ID = @id"
                    Dim subcmd4 As New ExtSqlCommand(cmdText) With {
                        .Connection = conn
                    }
                    subcmd4.AddSqlParameter("id", id)
                    subcmd4.ExecuteNonQuery()
                    'Terug commiten
                    conn.CommitTransaction()
                End If
            Else
                Return False
            End If

            Return True

        Catch ex As Exception
            If conn IsNot Nothing Then conn.RollbackTransaction()

        Finally

            If conn IsNot Nothing Then conn.Dispose()
        End Try

        ' Reached only after a caught exception, once the transaction has been rolled back.
        Return False

    End Function

    ''' <summary>
    ''' Verwijderen van de hoofdregel en de subregels
    ''' </summary>
    ''' <returns></returns>
    Public Function VerwijderMetSubRegels() As Boolean

        ' Both deletes share one transaction, so they are committed together or, on an exception,
        ' both rolled back and False returned. The number of deleted rows is not checked, so a
        ' head that no longer exists still gives True.
        Dim conn As ExtSqlConnection = Nothing
        Try

            conn = New ExtSqlConnection(Context.ConnectionString)
            conn.BeginTransaction()

            'Eerst de subregels verwijderen
            Dim cmdText As String = "DELETE FROM OrderDetailSub WHERE ods_OrderDetailID = @id"
            Dim subcmd As New ExtSqlCommand(cmdText) With {
                .Connection = conn
            }
            subcmd.AddSqlParameter("id", Me.OrderDetailID.Value)
            subcmd.ExecuteNonQuery()

            'Subregels weg, dan de rest ook verwijderen
            cmdText = "DELETE FROM OrderDetail WHERE od_UniqueID = @id"
            subcmd = New ExtSqlCommand(cmdText) With {
                .Connection = conn
            }
            subcmd.AddSqlParameter("id", Me.OrderDetailID.Value)
            subcmd.ExecuteNonQuery()

            conn.CommitTransaction()

            Return True

        Catch ex As Exception
            If conn IsNot Nothing Then conn.RollbackTransaction()

        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return False

    End Function

    Public Function VerwijderSubRegels(guids As List(Of Guid)) As Boolean

        ' Deletes each listed sub row by ods_ID, without limiting it to this head and without
        ' changing the head's totals. An empty list commits an empty transaction and returns True.
        ' Any failure rolls back every delete and returns False.
        Dim conn As ExtSqlConnection = Nothing
        Try

            conn = New ExtSqlConnection(Context.ConnectionString)
            conn.BeginTransaction()

            For Each subId As Guid In guids
                Dim cmdText As String = "DELETE FROM OrderDetailSub WHERE ods_ID = @id"
                Dim subcmd As New ExtSqlCommand(cmdText) With {
                    .Connection = conn
                }
                subcmd.AddSqlParameter("id", subId)
                subcmd.ExecuteNonQuery()
            Next

            conn.CommitTransaction()

            Return True

        Catch ex As Exception
            If conn IsNot Nothing Then conn.RollbackTransaction()

        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return False

    End Function

End Class

' Keeps one customer's tire table in the database in step with an article list and answers the
' search screens' queries on it. The import parses each row with TireImport, replaces the stored
' record for each row that parses, stamps it with the current time, and then removes rows not
' touched since just before the run began. GetParamValues returns the distinct values of one
' column for filter choices. GetTires turns the chosen values into a WHERE clause through
' MaakSQLBeperking and returns the matching tires, with every query limited to m_EasyTradeKlantID.
Imports Prinevia.EasyWork.Core.Data.WebCatalog
Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy
Imports System.Data.SqlClient

Namespace Business.Tires
Public Class TireManager

    ''' <summary>
    ''' Selects which column GetParamValues returns distinct values of.
    ''' </summary>
    Enum TireParameter As Integer
        Width = 1
        Ratio = 2
        Diameter = 3
        Speed = 4
        Vendor = 5
        Category = 6
    End Enum

    Private m_connectionstring As String
    ''' <summary>
    ''' Every query, insert and delete is scoped to this customer ID.
    ''' </summary>
    Private m_EasyTradeKlantID As Integer

    Public Sub New(connectionString As String, EasyTradeKlantID As Integer)
        m_connectionstring = connectionString
        m_EasyTradeKlantID = EasyTradeKlantID
    End Sub

    Public Sub ImportTiresFromEasyTrade(dtArtikelen As DataTable)

        Dim beginImport As Date = Now
        ' The cutoff lies a minute before the run starts, so every record this run inserts,
        ' stamped with Now, falls after it, while records the run did not write keep older stamps.
        Dim deleteDatum As Date = beginImport.AddMinutes(-1)

        Dim row As DataRow
        For Each row In dtArtikelen.Rows

            ' Parsing uses method 1; Val reads the leading number of the price text, so "12.5"
            ' gives 12.5 and non-numeric text gives 0. Rows that fail parsing are skipped and
            ' their old records are left for the cleanup below.
            Dim band As New TireImport(row!InternArtikelnr, row!Artikelnr, row!Artikelgroep, row!Omschrijving, row!ArtikelgroepOmschrijving, row!Fabrikant, Conversion.Val(row!Brutoprijs.ToString), 1, m_connectionstring)
            If band.BandOK Then

                Dim tire As New DboTire
                ' Deletes by customer ID then internal article number before inserting, so a
                ' re-imported article is written fresh.
                IxnotiaActiveRecord(Of DboTire).Delete(m_connectionstring, New Integer() {m_EasyTradeKlantID, band.InternArtikelnummer})

                tire.EasyTradeKlantID = m_EasyTradeKlantID
                tire.InternalItemNumber = band.InternArtikelnummer

                tire.ItemNumber = band.Artikelnummer
                tire.ItemGroup = band.Artikelgroep

                tire.ItemDescription = band.Omschrijving
                tire.Price = band.Brutoprijs
                tire.Category = band.Categorie

                tire.Vendor = band.Fabrikant
                tire.Width = band.Breedte
                tire.Ratio = band.Verhouding
                tire.Diameter = band.Diameter
                tire.Speed = band.Snelheid

                ' This stamp is what keeps the record out of DeleteTiresUpdatedBefore at the end
                ' of the run.
                tire.LastUpdated = Now

                IxnotiaActiveRecord(Of DboTire).Insert(m_connectionstring, tire)
            End If

        Next

        'Verder verwijderen van alle banden die niet aangepast werden in het Easy programma
        'Dit is bv de geval wanneer een bepaalde fabrikant niet meer wordt verdeeld
        DboTire.DeleteTiresUpdatedBefore(m_connectionstring, deleteDatum, m_EasyTradeKlantID)

    End Sub

    ''' <summary>
    ''' Numeric parameters return values at or above extra, so Width with extra 200 lists the
    ''' distinct widths from 200 up; Speed, Vendor and Category ignore extra and leave out empty
    ''' strings through &gt; ''.
    ''' </summary>
    Public Function GetParamValues(param As TireParameter, extra As Integer) As DataTable

        Dim sql As ExtSqlCommand = Nothing

        Select Case param

            Case TireParameter.Width

                sql = New ExtSqlCommand("SELECT DISTINCT Width AS Breedte FROM Tires WHERE EasyTradeKlantID = @EasyTradeKlantid AND Width >= @extra ORDER BY Width")
                sql.AddSqlParameter("@extra", extra)

            Case TireParameter.Ratio

                sql = New ExtSqlCommand("SELECT DISTINCT Ratio As Verhouding FROM Tires WHERE EasyTradeKlantID = @EasyTradeKlantid AND Ratio >= @extra ORDER BY Ratio")
                sql.AddSqlParameter("@extra", extra)

            Case TireParameter.Diameter

                sql = New ExtSqlCommand("SELECT DISTINCT Diameter FROM Tires WHERE EasyTradeKlantID = @EasyTradeKlantid AND Diameter >= @extra ORDER BY Diameter")
                sql.AddSqlParameter("@extra", extra)

            Case TireParameter.Speed

                sql = New ExtSqlCommand("SELECT DISTINCT Speed AS SnelheidsAanduiding FROM Tires WHERE EasyTradeKlantID = @EasyTradeKlantid AND Speed > '' ORDER BY Speed")

            Case TireParameter.Vendor

                sql = New ExtSqlCommand("SELECT DISTINCT Vendor AS Fabrikant FROM Tires WHERE EasyTradeKlantID = @EasyTradeKlantid AND Vendor > '' ORDER BY Vendor")

            Case TireParameter.Category

                sql = New ExtSqlCommand("SELECT DISTINCT Category AS Categorie FROM Tires WHERE EasyTradeKlantID = @EasyTradeKlantid AND Category > '' ORDER BY Category")

        End Select

        ' Added after the Select because every query above uses the customer parameter.
        sql.AddSqlParameter("@EasyTradeKlantid", m_EasyTradeKlantID)
        sql.ConnectionString = m_connectionstring
        Return sql.GetDataTable

    End Function

    Private Function MaakSQLBeperking(width As Integer,
                                     ratio As Integer,
                                     diameter As Integer,
                                     speed As String,
                                     vendor As String,
                                     category As String) As String

        Dim filter As String

        filter = (If(diameter > 0, String.Format(" AND diameter = {0}", diameter), "")) &
            (If(width > 0, String.Format(" AND width = {0}", width), "")) &
            (If(ratio > 0, String.Format(" AND ratio = {0}", ratio), "")) &
            (If(Not String.IsNullOrEmpty(speed), " AND speed = @speed", "")) &
            (If(Not String.IsNullOrEmpty(vendor), " AND vendor = @vendor", "")) &
            (If(Not String.IsNullOrEmpty(category), " AND category = @category", ""))

        ' Any non-empty filter is longer than four characters, so this strips only the leading "
        ' AND".
        If filter.Length > 4 Then
            filter = filter.Substring(4)
        End If

        Return filter
    End Function

    Public Function GetTires(width As Integer,
                             ratio As Integer,
                             diameter As Integer,
                             speed As String,
                             vendor As String,
                             category As String) As DataTable

        Dim sqltext As String
        Dim beperking As String = MaakSQLBeperking(width, ratio, diameter, speed, vendor, category)

        ' Results are capped at 500 rows, and columns are renamed to the names the callers read.
        sqltext = "SELECT TOP (500) InternalItemNumber AS InternArtikelnr, ItemNumber AS Artikelnr, ItemGroup AS Artikelgroep, ItemDescription AS Omschrijving, Category AS Categorie, Vendor AS Fabrikant, Width AS Breedte, Ratio AS Verhouding, diameter, " &
                  "speed AS SnelheidsAanduiding, Price AS Verkoopprijs " &
                  "FROM Tires WHERE (EasyTradeKlantID = @EasyTradeKlantid) AND (_BEPERKING_) " &
                  "ORDER BY Width, Ratio, Diameter, Vendor, Speed"

        ' With no criteria the clause becomes 1=0, so an empty search returns no rows instead of
        ' the whole table.
        If String.IsNullOrEmpty(beperking) Then
            sqltext = sqltext.Replace("_BEPERKING_", "1=0")
        Else
            sqltext = sqltext.Replace("_BEPERKING_", beperking)
        End If

        Dim sql As New ExtSqlCommand(sqltext) With {.ConnectionString = m_connectionstring}
        sql.AddSqlParameter("@EasyTradeKlantid", m_EasyTradeKlantID)
        ' Each parameter is added only under the same condition that put its placeholder in the
        ' filter.
        If Not String.IsNullOrEmpty(speed) Then sql.AddSqlParameter("@speed", speed)
        If Not String.IsNullOrEmpty(vendor) Then sql.AddSqlParameter("@vendor", vendor)
        If Not String.IsNullOrEmpty(category) Then sql.AddSqlParameter("@category", category)
        Return sql.GetDataTable

    End Function
End Class
End Namespace

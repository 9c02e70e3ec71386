' Lets a user search vehicle registrations by a free-text term and hands the matching rows back to
' the inherited search screen as a data table. The base form raises _Zoeken, and Zoeken answers it
' by building one SQL query, running it against ConnectionString and writing the result into the
' ByRef dataSource argument. The vb6Modus flag picks between two database layouts: one where
' owners and drivers live in a Klant table, and one where they come from Relaties, RelKlanten and
' RelAdres. Callers should set ConnectionString and the mode before the first search fires, since
' both are read fresh on every search.
Imports System.ComponentModel

Imports Prinevia.Common
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.BO
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.RDW.BO
Imports Prinevia.QuickORM

Public Class frmZoekKenteken
    Inherits FrmZoekScherm


    ''' <summary>
    ''' Starts True, so the Klant-based query is used unless a caller switches vb6Modus off.
    ''' </summary>
    Private m_vB6Modus As Boolean = True
    Public Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Passed unchanged to ExtSqlCommand on each search; the form itself never fills it in.
    ''' </summary>
    Public Property ConnectionString As String = ""

    ''' <summary>
    ''' Only read inside Zoeken, so changing it between searches takes effect on the next search
    ''' without reloading the form.
    ''' </summary>
    Public Property vb6Modus As Boolean
        Get
            Return m_vB6Modus
        End Get
        Set(value As Boolean)
            m_vB6Modus = value
        End Set
    End Property
    ''' <summary>
    ''' The result travels back through the ByRef dataSource argument rather than a return value,
    ''' because that is the shape of the base form's _Zoeken event. Each AddStr call appends one
    ''' fragment to sql, so the fragments' order is the order of the final statement.
    ''' </summary>
    Private Sub Zoeken(zoekterm As String, ByRef dataSource As Object) Handles MyBase._Zoeken
        Dim sql = ""

        ' Klant is joined twice: Klant_1 resolves the owner through ken_Eigenaar and Klant
        ' resolves the driver through ken_Bestuurder, so each result row carries both people side
        ' by side.
        If m_vB6Modus = True Then


            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "SELECT     Kenteken.ken_KentekenVerkort, Kenteken.ken_Kenteken as Kenteken, Kenteken.ken_Automerk as Automerk, Kenteken.ken_Autotype as Autotype, Kenteken.ken_Chasisnr as Chassisnr, Kenteken.ken_Kilometerstand as Kilometerstand, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Kenteken.ken_Brandstof as Brandstof, Klant_1.kl_Naam as EigenaarNaam, Klant_1.kl_Straat, Klant_1.kl_PC_Woonpl, Klant_1.kl_Kontaktpers, Klant.kl_Klantnr, Klant.kl_Naam AS BestuurderNaam, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Klant.kl_Straat, Klant.kl_PC_Woonpl, Klant.kl_Kontaktpers, Kenteken.ken_VrijVeld1 as Opmerking1, Kenteken.ken_VrijVeld2 as Opmerking2, Kenteken.ken_RDW_kode as Meldcode")
            ' The RIGHT OUTER JOIN toward Kenteken and the LEFT OUTER JOIN after it keep every
            ' vehicle row, even when the owner or driver number has no matching Klant row; those
            ' columns then come back as NULL.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "FROM         Klant AS Klant_1 RIGHT OUTER JOIN")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Kenteken ON Klant_1.kl_Klantnr = Kenteken.ken_Eigenaar LEFT OUTER JOIN")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Klant ON Kenteken.ken_Bestuurder = Klant.kl_Klantnr")
            ' One @zoek parameter is tested against 16 columns joined with OR, so a row is
            ' returned as soon as any vehicle, owner, driver or free-field column contains the
            ' term.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "WHERE     Kenteken.ken_Kenteken LIKE @zoek OR Kenteken.ken_KentekenVerkort LIKE @zoek OR Kenteken.ken_Automerk LIKE @zoek OR Kenteken.ken_Autotype LIKE @zoek OR Kenteken.ken_Chasisnr LIKE @zoek OR ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Klant_1.kl_Naam LIKE @zoek OR Klant_1.kl_Straat LIKE @zoek OR Klant_1.kl_PC_Woonpl LIKE @zoek OR Klant_1.kl_Kontaktpers LIKE @zoek OR Klant.kl_Klantnr LIKE @zoek OR Klant.kl_Naam LIKE @zoek OR ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Klant.kl_Straat LIKE @zoek OR Klant.kl_PC_Woonpl LIKE @zoek OR Klant.kl_Kontaktpers LIKE @zoek OR Kenteken.ken_VrijVeld1 LIKE @zoek OR Kenteken.ken_VrijVeld2 LIKE @zoek")
            ' Sorting on the full registration keeps the grid order stable between searches.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "ORDER BY Kenteken.ken_Kenteken")

        Else
            ' vb.net modus
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "SELECT     Kenteken.ken_Kenteken AS Kenteken, Kenteken.ken_Automerk AS Automerk, Kenteken.ken_Autotype AS Autotype, Kenteken.ken_Chasisnr AS Chassisnr, ")
            ' ken_Tellerstand and ken_Brandstof1 are exposed under the same aliases,
            ' Kilometerstand and Brandstof, as the other mode, so consumers keyed on those names
            ' work in both modes.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Kenteken.ken_Tellerstand AS Kilometerstand, Kenteken.ken_Brandstof1 AS Brandstof, Kenteken.ken_RDW_kode AS Meldcode, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      Kenteken.ken_VrijVeld1 AS Opmerking1, Kenteken.ken_VrijVeld2 AS Opmerking2, eigenaar.rel_Naam AS EigenaarNaam, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      eigenaar.rel_Contactpers AS EigenaarContactpersoon, eigenaar.rel_Telefoonnr AS EigenaarTelefoonnr, eigenaar.rel_Mobielnr AS EigenaarMobielnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      eigenaar.rel_EmailAdres AS EigenaarEMailadres, eigenaar.adr_Adres AS EigenaarAdres, eigenaar.adr_Nr AS EigenaarHuisnummer, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      eigenaar.adr_Postcode AS EigenaarPostcode, eigenaar.adr_Plaats AS EigenaarPlaats, eigenaar.adr_Land AS EigenaarLand, eigenaar.kla_Klantnr AS EigenaarKlantnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      bestuurder.rel_Naam AS BestuurderNaam, bestuurder.rel_Contactpers AS BestuurderContactpersoon, bestuurder.rel_Telefoonnr AS BestuurderTelefoonnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      bestuurder.rel_Mobielnr AS BestuurderMobielnr, bestuurder.rel_EmailAdres AS BestuurderEmailadres, bestuurder.adr_Adres AS Bestuurderadres, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      bestuurder.adr_Nr AS BestuurderHuisnummer, bestuurder.adr_Postcode AS BerstuurderPostcode, bestuurder.adr_Plaats AS BestuurderPlaats, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      bestuurder.adr_Land AS BestuurderLand, bestuurder.kla_Klantnr AS BestuurderKlantnr")
            ' Unlike the other mode, both joins here are INNER, so a vehicle only appears when its
            ' owner and its driver each resolve to an active customer with a type 1 address. For
            ' example, a vehicle whose ken_Bestuurder points to a customer with kla_Actief = 0
            ' yields no row at all.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "FROM         Kenteken INNER JOIN")
            ' The eigenaar derived table links Relaties to RelKlanten and RelAdres through
            ' rel_InternRelatienr. If one relation has several type 1 addresses, the vehicle row
            ' is repeated once per address.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                          (SELECT     Relaties_1.rel_Naam, Relaties_1.rel_NaamVerkort, Relaties_1.rel_Contactpers, Relaties_1.rel_Telefoonnr, Relaties_1.rel_Faxnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_Mobielnr, Relaties_1.rel_EmailAdres, Relaties_1.rel_WebSite, Relaties_1.rel_Mailcode1, Relaties_1.rel_Mailcode2, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_Mailcode3, Relaties_1.rel_Kvknr, Relaties_1.rel_KvkNaam, Relaties_1.rel_KvkPlaats, Relaties_1.rel_Btwnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_BankRekeningnr, Relaties_1.rel_BankNaam, Relaties_1.rel_BankPlaats, Relaties_1.rel_Gironr, Relaties_1.rel_IBAN, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_Swiftcode, RelAdres_1.adr_Relatienr, RelAdres_1.adr_SoortAdres, RelAdres_1.adr_Standaard, RelAdres_1.adr_Naam, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelAdres_1.adr_Adres, RelAdres_1.adr_Nr, RelAdres_1.adr_Postcode, RelAdres_1.adr_Plaats, RelAdres_1.adr_Land, RelKlanten_1.kla_Klantnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelKlanten_1.kla_Actief")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                            FROM          Relaties AS Relaties_1 INNER JOIN")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelKlanten AS RelKlanten_1 ON Relaties_1.rel_InternRelatienr = RelKlanten_1.kla_Relatienr INNER JOIN")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelAdres AS RelAdres_1 ON Relaties_1.rel_InternRelatienr = RelAdres_1.adr_Relatienr")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                            WHERE      (RelAdres_1.adr_SoortAdres = 1) AND (RelKlanten_1.kla_Actief = 1)) AS eigenaar ON Kenteken.ken_Eigenaar = eigenaar.kla_Klantnr INNER JOIN")
            ' The bestuurder derived table repeats the eigenaar subquery text exactly and differs
            ' only in its alias and in joining on ken_Bestuurder. A change to one usually has to
            ' be copied to the other to keep owner and driver rows shaped alike.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                          (SELECT     Relaties_1.rel_Naam, Relaties_1.rel_NaamVerkort, Relaties_1.rel_Contactpers, Relaties_1.rel_Telefoonnr, Relaties_1.rel_Faxnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_Mobielnr, Relaties_1.rel_EmailAdres, Relaties_1.rel_WebSite, Relaties_1.rel_Mailcode1, Relaties_1.rel_Mailcode2, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_Mailcode3, Relaties_1.rel_Kvknr, Relaties_1.rel_KvkNaam, Relaties_1.rel_KvkPlaats, Relaties_1.rel_Btwnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_BankRekeningnr, Relaties_1.rel_BankNaam, Relaties_1.rel_BankPlaats, Relaties_1.rel_Gironr, Relaties_1.rel_IBAN, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   Relaties_1.rel_Swiftcode, RelAdres_1.adr_Relatienr, RelAdres_1.adr_SoortAdres, RelAdres_1.adr_Standaard, RelAdres_1.adr_Naam, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelAdres_1.adr_Adres, RelAdres_1.adr_Nr, RelAdres_1.adr_Postcode, RelAdres_1.adr_Plaats, RelAdres_1.adr_Land, RelKlanten_1.kla_Klantnr, ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelKlanten_1.kla_Actief")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                            FROM          Relaties AS Relaties_1 INNER JOIN")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelKlanten AS RelKlanten_1 ON Relaties_1.rel_InternRelatienr = RelKlanten_1.kla_Relatienr INNER JOIN")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                                                   RelAdres AS RelAdres_1 ON Relaties_1.rel_InternRelatienr = RelAdres_1.adr_Relatienr")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                            WHERE      (RelAdres_1.adr_SoortAdres = 1) AND (RelKlanten_1.kla_Actief = 1)) AS bestuurder ON Kenteken.ken_Bestuurder = bestuurder.kla_Klantnr")
            ' This filter searches fewer columns than the other mode: ken_KentekenVerkort and the
            ' two free fields are not tested. It also runs only on rows that already survived the
            ' inner joins.
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "WHERE     Kenteken.ken_Kenteken LIKE @zoek OR Kenteken.ken_Automerk LIKE @zoek OR Kenteken.ken_Autotype LIKE @zoek OR Kenteken.ken_Chasisnr LIKE @zoek OR ")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      bestuurder.rel_Naam LIKE @zoek OR bestuurder.adr_adres LIKE @zoek OR bestuurder.adr_postcode LIKE @zoek OR bestuurder.adr_Plaats LIKE @zoek OR bestuurder.rel_Contactpers LIKE @zoek OR")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "                      eigenaar.rel_Naam LIKE @zoek OR eigenaar.adr_adres LIKE @zoek OR eigenaar.adr_postcode LIKE @zoek OR eigenaar.adr_Plaats LIKE @zoek OR eigenaar.rel_Contactpers LIKE @zoek")
            QuickORM.ExtSqlGlobalFunctions.AddStr(sql, "ORDER BY Kenteken.ken_Kenteken")

        End If

        ' Executing always goes through the same command path in both modes; only the SQL text
        ' differs.
        Dim lCmd As New ExtSqlCommand(sql, False, ConnectionString)
        ' The term is sent as a parameter, not pasted into the SQL, and is wrapped in % on both
        ' sides for a contains match. For example, "AB" becomes "%AB%" and matches "12-AB-34". An
        ' empty term becomes "%%", which matches any non-NULL value, and any % or _ typed by the
        ' user still acts as a LIKE wildcard.
        lCmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekterm))
        ' Assigning to the ByRef argument is what lets the base search screen receive and display
        ' the table.
        dataSource = lCmd.GetDataTable
    End Sub
End Class

' Enums the code uses; values where the code or its SQL fixes them (e.g. DboKlokkenWerkorderData, WebshopSessionFactory).
Namespace Enums

    Public Enum EwPrintMode
        Niet_Printen = 0
        Wel_Printen = 1
    End Enum

    ' Order as in EwKorting.GetKorting's nettoKortingOfPrijs (-1..2).
    Public Enum EwKortingSoort
        Geen = -1
        Afspraak = 0
        Staffel = 1
        Actie = 2
    End Enum

    Public Enum EwSoortOrder
        Intern = 0
        WebShop = 1
    End Enum

    Public Enum EwAutoverkoopTransactie
        Verkoop_auto = 0
        Inkoop_auto = 1
    End Enum

    Public Enum EwWerkorderActie
        Opgeslagen = 0
    End Enum

    Public Enum EwVerwerkingSoort
        Standaard = 0
    End Enum

    Public Enum EwCorrType
        Geen = 0
    End Enum

    ' Bit flags on gebr_Categorieen; bit 0 grants all (DboOptieGebruikersRow.CheckCategorie).
    <Flags>
    Public Enum EwModuleCategories
        Alle = 1
    End Enum

    Public Enum EwSoortAdres
        Bezoekadres = 0
    End Enum

    ' wsv_Type codes of WebshopSessionFactory.GetSession.
    Public Enum WebshopTypes
        Hbase = 2
        Aldoc = 3
        Iwo = 6
        Lorlavo = 7
        MGv3 = 10
        PartsCat = 11
        GHS = 12
        RijsbergenCartal = 13
        Gamo = 14
        GrossierNu = 15
        WMCat = 16
        Vrooam = 17
    End Enum

    ' The webshop types whose session can order (KanDirectBestellen or KanInDirectBestellen).
    Public Enum WebshopBestelTypes As Short
        Aldoc = 3
        Lorlavo = 7
        MGv3 = 10
        GHS = 12
        RijsbergenCartal = 13
        Gamo = 14
        GrossierNu = 15
        WMCat = 16
        Vrooam = 17
    End Enum

    ' Faktuur, FaktuurUitgedraaid and Offerte are the statuses DboKlokkenWerkorderData leaves out (100, 120, 40).
    Public Enum AtlOrderStatus
        Order = 10
        Offerte = 40
        Faktuur = 100
        FaktuurUitgedraaid = 120
    End Enum

    Public Enum AtlOrderRegelStatus
        Standaard = 0
    End Enum

    Public Enum AtlSoortOrder
        Offerte = 8
    End Enum

    Public Enum ImportActieOmschrijving
        Niet_overnemen = 0
        Direct_overnemen = 1
        Vragen_voor_overnemen = 2
    End Enum

    Public Enum ImportActiePrijzen
        Niet_overnemen = 0
        Direct_overnemen = 1
        Vragen_voor_overnemen = 2
    End Enum

End Namespace

-- 002 PrineviaEasyWorkCore: settings, sequence numbers, sales conditions, invoice lines, composite articles, vehicle
-- history, supplier logins and tyre masks: the tables, views and procedures no other file defines.

-- Financial settings (one row, fin_Key 1): sales price basis for internal orders and its mark-up.
CREATE TABLE ATPFin (
    fin_Key int NOT NULL PRIMARY KEY,
    fin_OmzetBTWnul int NULL,
    fin_OmzetBTWlaag int NULL,
    fin_OmzetBTWhoog int NULL,
    fin_BTWlaag int NULL,
    fin_BTWhoog int NULL,
    fin_Debiteuren int NULL,
    fin_Krediteuren int NULL,
    fin_Kredietbeperking int NULL,
    fin_Betalingskorting int NULL,
    fin_Incassokorting int NULL,
    fin_BetalingskortingCred int NULL,
    fin_KontanteVerkopen int NULL,
    fin_DagboekVerkopen smallint NULL,
    fin_DagboekInkopen smallint NULL,
    fin_DagboekGoedOnt smallint NULL,
    fin_DagboekKas smallint NULL,
    fin_DagboekBeginBalans smallint NULL,
    fin_DagboekBetaalwijzen smallint NULL,
    fin_DagboekVoorraadcorrectie smallint NULL,
    fin_UitsplitsingBijInkoopboek bit NULL,
    fin_BTWlaagOpInkopen int NULL,
    fin_BTWHoogOpInkopen int NULL,
    fin_UitsplitsingBijVerkoopboek bit NULL,
    fin_KostprijsVerkopen int NULL,
    fin_Voorraad int NULL,
    fin_NietVoorraad int NULL,
    fin_NietToegewezen int NULL,
    fin_MatchDrempel int NULL,
    fin_VoorraadDiverse int NULL,
    fin_TeOntvangenInkoopFacturen int NULL,
    fin_Herwaardering int NULL,
    fin_InkoopVerschillen int NULL,
    fin_VoorCorVerschillen int NULL,
    fin_IntBasisprijs smallint NULL,
    fin_IntOmzet int NULL,
    fin_IntKostprijsVerkopen int NULL,
    fin_IntOpslagPerc decimal(18,4) NULL,
    fin_MargeBTWopOmzetAutos int NULL,
    fin_OmzetAutos_NietViaMargesysteem int NULL,
    fin_OmzetAutos_ViaMargesysteem int NULL,
    fin_AutoInkoop_NietViaMargesysteem int NULL,
    fin_AutoInkoop_ViaMargesysteem int NULL,
    fin_BPMopAutoverkoop int NULL,
    fin_BPMopAutoinkoop int NULL,
    fin_OmzetOnderdIntern int NULL,
    fin_GarantieOnderdIntern int NULL,
    fin_OmzetArbeidIntern int NULL,
    fin_GarantieArbeidIntern int NULL,
    fin_AfboekingGarantieIntern int NULL,
    fin_AfboekingOverigIntern int NULL,
    Uid int NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL DEFAULT GETDATE()
)
GO

CREATE TABLE Valuta (
    val_Isocode varchar(10) NOT NULL PRIMARY KEY,
    val_Omschrijving varchar(50) NULL,
    val_Koers decimal(18,6) NOT NULL DEFAULT 1
)
GO

-- Sequence numbers per branch and kind; GetNewVolgnummer hands out the next one.
CREATE TABLE Volgnummers (
    vn_Filiaalnr int NOT NULL,
    vn_Soort varchar(50) NOT NULL,
    vn_Volgnummer int NOT NULL DEFAULT 0,
    PRIMARY KEY (vn_Filiaalnr, vn_Soort)
)
GO

CREATE PROCEDURE GetNewVolgnummer @filiaalnr int, @soort varchar(50) AS
IF EXISTS (SELECT 1 FROM Volgnummers WHERE vn_Filiaalnr = @filiaalnr AND vn_Soort = @soort)
    UPDATE Volgnummers SET vn_Volgnummer = vn_Volgnummer + 1 WHERE vn_Filiaalnr = @filiaalnr AND vn_Soort = @soort
ELSE
    INSERT INTO Volgnummers (vn_Filiaalnr, vn_Soort, vn_Volgnummer) VALUES (@filiaalnr, @soort, 1)
SELECT vn_Volgnummer AS Volgnummer FROM Volgnummers WHERE vn_Filiaalnr = @filiaalnr AND vn_Soort = @soort
GO

-- A customer's sales conditions and volume prices.
CREATE PROCEDURE GetVerkoopcondities @klantnr int AS
SELECT * FROM KortVerkKond WHERE vkk_Klantnr = @klantnr ORDER BY vkk_Artikelgroep, vkk_InternArtikelnr, vkk_Popcode
GO

CREATE PROCEDURE GetStaffelprijzen @klantnr int AS
SELECT * FROM KortVerkStaffel WHERE vkks_Klantnr = @klantnr ORDER BY vkks_InternArtikelnr, vkks_Aantal
GO

-- Invoice lines and their sub-lines.
CREATE TABLE OrderHistDetail (
    ohd_Filiaalnr smallint NOT NULL DEFAULT 0,
    ohd_Faktuurnr int NOT NULL DEFAULT 0,
    ohd_Ordernr int NOT NULL DEFAULT 0,
    ohd_Orderdatum datetime NOT NULL DEFAULT '1900-01-01',
    ohd_Regelnr int NOT NULL DEFAULT 0,
    ohd_RegelnrOrder int NOT NULL DEFAULT 0,
    ohd_RegelnrPakbon int NOT NULL DEFAULT 0,
    ohd_Pakbonnr int NOT NULL DEFAULT 0,
    ohd_Pakbondatum datetime NOT NULL DEFAULT '1900-01-01',
    ohd_InternArtikelnr int NOT NULL DEFAULT 0,
    ohd_Artikelnr varchar(100) NOT NULL DEFAULT '',
    ohd_Omschrijving varchar(100) NOT NULL DEFAULT '',
    ohd_GipLip decimal(18,4) NOT NULL DEFAULT 0,
    ohd_BrutoprijsArtikelStam decimal(18,4) NOT NULL DEFAULT 0,
    ohd_Brutoprijsoorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohd_Brutoprijs decimal(18,4) NOT NULL DEFAULT 0,
    ohd_KortingspercOorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohd_Kortingsperc decimal(18,4) NOT NULL DEFAULT 0,
    ohd_KortingsCode int NOT NULL DEFAULT 0,
    ohd_NettoprijsOorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohd_Nettoprijs decimal(18,4) NOT NULL DEFAULT 0,
    ohd_AantalOorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohd_Aantal decimal(18,4) NOT NULL DEFAULT 0,
    ohd_AantalTeLeveren decimal(18,4) NOT NULL DEFAULT 0,
    ohd_AantalBO decimal(18,4) NOT NULL DEFAULT 0,
    ohd_PrijsEenheid smallint NOT NULL DEFAULT 0,
    ohd_VerpakkingsEenheid varchar(100) NOT NULL DEFAULT '',
    ohd_Verkoopeenheid decimal(18,4) NOT NULL DEFAULT 0,
    ohd_Btwcode int NOT NULL DEFAULT 0,
    ohd_Soort int NOT NULL DEFAULT 0,
    ohd_Regelsoort varchar(100) NOT NULL DEFAULT '',
    ohd_RegelTotaal decimal(18,4) NOT NULL DEFAULT 0,
    ohd_RegelTotaalInclBTW decimal(18,4) NOT NULL DEFAULT 0,
    ohd_ArtikelGroep int NOT NULL DEFAULT 0,
    ohd_Kourantheidskode varchar(100) NOT NULL DEFAULT '',
    ohd_Kode_Voorraad smallint NOT NULL DEFAULT 0,
    ohd_InternRegelnr int NOT NULL DEFAULT 0,
    ohd_PartsnetOpgehaald smallint NOT NULL DEFAULT 0,
    ohd_HFSPasnr int NOT NULL DEFAULT 0,
    ohd_ReferentieKlant varchar(100) NOT NULL DEFAULT '',
    ohd_PrijsAangepastDoorGebruiker int NOT NULL DEFAULT 0,
    ohd_Markering int NOT NULL DEFAULT 0,
    ohd_Verkopernr int NOT NULL DEFAULT 0,
    ohd_AantalBesteld decimal(18,4) NOT NULL DEFAULT 0,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL DEFAULT GETDATE(),
    Uid smallint NULL,
    ohd_LinkID uniqueidentifier NULL,
    ohd_UniqueID uniqueidentifier NULL,
    ohd_Printen int NOT NULL DEFAULT 0,
    ohd_VerwerkingsID int NOT NULL DEFAULT 0,
    ohd_VerwerkingKostenKent bit NOT NULL DEFAULT 0,
    ohd_AutoverkoopDetailGuid uniqueidentifier NULL,
    ohd_BovagKode int NOT NULL DEFAULT 0,
    ohd_KostprijsArbeid decimal(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (ohd_Filiaalnr, ohd_Faktuurnr, ohd_Regelnr)
)
GO

CREATE TABLE OrderHistDetailSub (
    ohds_ID uniqueidentifier NOT NULL,
    ohds_OrderDetailID uniqueidentifier NULL,
    ohds_Filiaalnr smallint NOT NULL DEFAULT 0,
    ohds_Ordernr int NOT NULL DEFAULT 0,
    ohds_Regelnr int NOT NULL DEFAULT 0,
    ohds_InternRegelnr int NOT NULL DEFAULT 0,
    ohds_InternArtikelnr int NOT NULL DEFAULT 0,
    ohds_Artikelnr varchar(100) NOT NULL DEFAULT '',
    ohds_Omschrijving varchar(100) NOT NULL DEFAULT '',
    ohds_BrutoprijsArtikelStam decimal(18,4) NOT NULL DEFAULT 0,
    ohds_BrutoprijsOorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohds_Brutoprijs decimal(18,4) NOT NULL DEFAULT 0,
    ohds_KortingspercOorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohds_Kortingsperc decimal(18,4) NOT NULL DEFAULT 0,
    ohds_KortingsCode int NOT NULL DEFAULT 0,
    ohds_NettoprijsOorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohds_Nettoprijs decimal(18,4) NOT NULL DEFAULT 0,
    ohds_AantalOorspronkelijk decimal(18,4) NOT NULL DEFAULT 0,
    ohds_Aantal decimal(18,4) NOT NULL DEFAULT 0,
    ohds_AantalTeLeveren decimal(18,4) NOT NULL DEFAULT 0,
    ohds_AantalBO decimal(18,4) NOT NULL DEFAULT 0,
    ohds_PrijsEenheid smallint NOT NULL DEFAULT 0,
    ohds_VerpakkingsEenheid varchar(100) NOT NULL DEFAULT '',
    ohds_Verkoopeenheid decimal(18,4) NOT NULL DEFAULT 0,
    ohds_Btwcode int NOT NULL DEFAULT 0,
    ohds_Regelsoort varchar(100) NOT NULL DEFAULT '',
    ohds_RegelTotaal decimal(18,4) NOT NULL DEFAULT 0,
    ohds_ArtikelGroep int NOT NULL DEFAULT 0,
    ohds_Kourantheidskode varchar(100) NOT NULL DEFAULT '',
    ohds_Kode_Voorraad smallint NOT NULL DEFAULT 0,
    ohds_PartsnetOpgehaald smallint NOT NULL DEFAULT 0,
    ohds_PrijsAangepastDoorGebruiker int NOT NULL DEFAULT 0,
    ohds_RegelStatus int NOT NULL DEFAULT 0,
    ohds_AantalBesteld decimal(18,4) NOT NULL DEFAULT 0,
    TmsCreate datetime NULL DEFAULT GETDATE(),
    ohds_LinkID uniqueidentifier NULL,
    ohds_GipLip decimal(18,4) NOT NULL DEFAULT 0,
    ohds_Soort int NOT NULL DEFAULT 0,
    ohds_Verkopernr int NOT NULL DEFAULT 0,
    ohds_Markering int NOT NULL DEFAULT 0,
    ohds_Faktuurnr int NOT NULL DEFAULT 0,
    ohds_Printen int NOT NULL DEFAULT 0,
    ohds_VerwerkingsID int NOT NULL DEFAULT 0,
    ohds_VerwerkingKostenKent bit NOT NULL DEFAULT 0,
    ohds_BovagKode int NOT NULL DEFAULT 0,
    ohds_KostprijsArbeid decimal(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (ohds_ID)
)
GO

-- Stored composite articles (lines in SamengesteldArtikelDetail).
CREATE TABLE SamengesteldArtikel (
    sga_id uniqueidentifier NOT NULL PRIMARY KEY,
    sga_naam varchar(100) NULL,
    sga_omschrijving varchar(100) NULL,
    sga_totaalbedrag decimal(18,4) NULL,
    sga_btwcode int NULL
)
GO

-- A vehicle's history: one row per work order, invoice, document, owner change or RDW transaction.
CREATE TABLE Autohistorie (
    ah_ID uniqueidentifier NOT NULL PRIMARY KEY,
    ah_KentekenGUID uniqueidentifier NULL,
    ah_Tellerstand int NULL,
    ah_TellerstandOvergenomen bit NOT NULL DEFAULT 0,
    ah_Soort int NULL,
    ah_Omschrijving varchar(255) NULL,
    ah_DataXML xml NULL,
    ah_OpslagDatum datetime NULL
)
GO

CREATE TABLE Documenten (
    doc_LinkID uniqueidentifier NOT NULL,
    doc_ID int NOT NULL,
    doc_Bestandsnaam varchar(255) NULL,
    doc_Categorie int NULL,
    doc_Extentie varchar(20) NULL,
    doc_Omschrijving varchar(255) NULL,
    doc_Data varbinary(max) NULL,
    doc_OpslagDatum datetime NULL,
    doc_AlleenLezen bit NULL,
    doc_NietVerwijderen bit NULL,
    doc_HoofdDocument bit NULL,
    PRIMARY KEY (doc_LinkID, doc_ID)
)
GO

CREATE TABLE DocumentCategorie (
    docc_ID int NOT NULL PRIMARY KEY,
    docc_Omschrijving varchar(100) NULL
)
GO

-- Logins for suppliers' web services per branch (wsl_Type 1 = InterSprint).
CREATE TABLE WebserviceLeveranciers (
    wsl_Filiaalnr int NOT NULL,
    wsl_Type int NOT NULL,
    wsl_Leverancier int NOT NULL DEFAULT 0,
    wsl_URL varchar(255) NULL,
    wsl_Gebruikersnaam varchar(100) NULL,
    wsl_Wachtwoord varchar(100) NULL,
    PRIMARY KEY (wsl_Filiaalnr, wsl_Type)
)
GO

-- Reading tyre data from article numbers: masks (@ width, # ratio, $ diameter, % speed, ^ category, & maker, * any), categories, keywords, makers.
CREATE TABLE BandenMasks (
    bmsk_ID int NOT NULL PRIMARY KEY,
    bmsk_Mask varchar(50) NOT NULL
)
GO

CREATE TABLE BandenCategorie (
    bcat_ID int NOT NULL PRIMARY KEY,
    bcat_Omschrijving varchar(50) NULL,
    bcat_Default bit NOT NULL DEFAULT 0,
    bcat_ArtikelnrStartsWith varchar(100) NOT NULL DEFAULT '',
    bcat_Aanduidingen varchar(100) NOT NULL DEFAULT ''
)
GO

CREATE TABLE BandenCategorieKeywords (
    bckw_ID int NOT NULL PRIMARY KEY,
    bckw_Keyword varchar(50) NOT NULL,
    bckw_Categorie int NOT NULL
)
GO

CREATE TABLE BandenFabrikanten (
    bfabr_FabrikantCode varchar(10) NOT NULL PRIMARY KEY,
    bfabr_Fabrikant varchar(50) NOT NULL,
    bfabr_VasteCategorie int NOT NULL DEFAULT -1
)
GO

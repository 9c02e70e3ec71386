-- 002 PrineviaEasyWorkCore: general data, pictures, printers, web services, VAT, stock corrections, management lists
-- and stored PDFs: the tables, views and procedures no other file defines.

-- General data by name (EwDataManager, EwAlgemeen.GetEWDATAoptie).
CREATE TABLE EWData (
    ewd_Data varchar(100) NOT NULL PRIMARY KEY,
    ewd_Value varchar(max) NULL,
    ewd_Opmerking varchar(max) NULL
)
GO

-- Pictures by name (the company LOGO) and per article (EwImageManager).
CREATE TABLE Afbeeldingen (
    afb_ID int NOT NULL PRIMARY KEY,
    afb_Naam varchar(100) NULL,
    afb_Afbeelding varbinary(max) NULL
)
GO

CREATE TABLE ArtikelAfbeelding (
    artafb_InternArtikelnr int NOT NULL PRIMARY KEY,
    artafb_Afbeelding varbinary(max) NULL
)
GO

-- Printer per workstation (pc_Hostname) and list-layout group; the group's layout kinds (plls_Soort).
CREATE TABLE PrinterConfiguratie (
    pc_ID int NOT NULL PRIMARY KEY,
    pc_Hostname varchar(100) NOT NULL,
    pc_LayoutGroep int NULL,
    pc_PrinterNaam varchar(200) NULL,
    pc_PrinterSettings varbinary(max) NULL,
    pc_PrinterNaamKopie varchar(200) NULL,
    pc_PrinterSettingsKopie varbinary(max) NULL,
    pc_PrinterSettingsVersion int NOT NULL DEFAULT 0
)
GO

CREATE TABLE PLijstlayoutGroep (
    pllg_ID int NOT NULL PRIMARY KEY,
    pllg_Omschrijving varchar(100) NULL
)
GO

CREATE TABLE PLijstlayoutSoort (
    plls_Soort varchar(50) NOT NULL PRIMARY KEY,
    plls_Omschrijving varchar(100) NULL,
    plls_Groep int NOT NULL DEFAULT 0
)
GO

-- Company web services (EwBaseWebService, DboWebService): which client hosts and applications may call, their
-- accounts, and the call log; the sales representatives' logins (EwSalesContext).
CREATE TABLE WebServiceAccess (
    WebServiceAccessId int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WebServiceId int NOT NULL,
    AppId int NOT NULL,
    ClientHostIP varchar(50) NULL,
    ClientHostName varchar(100) NULL
)
GO

CREATE TABLE WebServiceAccount (
    WebServiceAccountId int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WebServiceId int NOT NULL,
    AppId int NOT NULL,
    AppSecret varchar(100) NULL
)
GO

CREATE TABLE WebServiceLog (
    WebServiceLogId int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WebServiceId int NOT NULL,
    WebServiceAccountId int NOT NULL,
    DatumTijd datetime NOT NULL,
    ResultOK bit NOT NULL,
    ClientHostName varchar(100) NULL,
    ServerHostName varchar(100) NULL,
    Extra varchar(max) NULL
)
GO

CREATE TABLE VertWVertegenwoordiger (
    vwvt_Vertegenwoordigersnr int NOT NULL PRIMARY KEY,
    vwvt_Naam varchar(100) NULL,
    vwvt_Gebruikersnaam varchar(50) NULL,
    vwvt_Wachtwoord varchar(50) NULL
)
GO

-- VAT codes; stock corrections (lines in VoorCorDetail, codes in VoorCorkode).
CREATE TABLE BTWCodes (
    btw_Btwcode int NOT NULL PRIMARY KEY,
    btw_Omschrijving varchar(100) NULL,
    btw_Percentage decimal(9,2) NOT NULL DEFAULT 0,
    Uid smallint NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL
)
GO

CREATE TABLE VoorCorHeader (
    vch_Filiaalnr smallint NOT NULL,
    vch_Correctienr int NOT NULL,
    vch_Boekingsdatum datetime NULL,
    vch_Kode int NULL,
    vch_Omschrijving varchar(100) NULL,
    Uid smallint NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    PRIMARY KEY (vch_Filiaalnr, vch_Correctienr)
)
GO

-- Management lists: customers' open items (list layout LijstLayOPDeb), mail-alert programmes, plug-ins, schedules
-- and subscriptions; turnover per month and its deviations; stock corrections and sales below cost of a day.
CREATE TABLE LijstLayOPDeb (
    opd_debnummer int NOT NULL,
    opd_faktnummer int NOT NULL DEFAULT 0,
    opd_faktdatum datetime NOT NULL,
    opd_Debet decimal(18,4) NOT NULL DEFAULT 0,
    opd_Credit decimal(18,4) NOT NULL DEFAULT 0,
    opd_openstaand decimal(18,4) NOT NULL DEFAULT 0,
    laatstebetalingsdatum datetime NULL
)
GO

CREATE TABLE MailAlertProgramma (
    mapr_ID int NOT NULL PRIMARY KEY,
    mapr_Naam varchar(100) NULL
)
GO

CREATE TABLE MailAlertPlugin (
    mapl_ID int NOT NULL PRIMARY KEY,
    mapl_Naam varchar(100) NULL,
    mapl_Actief bit NOT NULL DEFAULT 0,
    mapl_LaatsteRun datetime NULL
)
GO

CREATE TABLE MailAlertSchedule (
    masc_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    masc_PluginID int NOT NULL,
    masc_Datum datetime NOT NULL,
    masc_LaatsteRun datetime NULL
)
GO

CREATE TABLE MailAlertSubscription (
    masu_ProgrammaID int NOT NULL,
    masu_PluginID int NOT NULL,
    masu_GebruikerNr int NOT NULL
)
GO

-- Invoice turnover (excl. VAT) of a customer for each month of a year: always 12 rows, January first.
CREATE PROCEDURE GetOmzetPerMaand @klantnr int, @jaar int AS
SELECT m.Maand, ISNULL(SUM(h.ohh_TotaalbedragExclBtw), 0) AS Omzet
FROM (SELECT 1 AS Maand UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4 UNION ALL SELECT 5 UNION ALL SELECT 6
    UNION ALL SELECT 7 UNION ALL SELECT 8 UNION ALL SELECT 9 UNION ALL SELECT 10 UNION ALL SELECT 11 UNION ALL SELECT 12) m
LEFT JOIN OrderHistHeader h ON h.ohh_Klantnr = @klantnr AND YEAR(h.ohh_Faktuurdatum) = @jaar AND MONTH(h.ohh_Faktuurdatum) = m.Maand
GROUP BY m.Maand
ORDER BY m.Maand
GO

-- The months of @jaar whose turnover differs from the same month a year earlier, with the difference.
CREATE PROCEDURE GetOmzetAfwijkingen @klantnr int, @jaar int AS
SELECT MONTH(ohh_Faktuurdatum) AS Maand,
    SUM(CASE WHEN YEAR(ohh_Faktuurdatum) = @jaar THEN ohh_TotaalbedragExclBtw ELSE 0 END) AS Omzet,
    SUM(CASE WHEN YEAR(ohh_Faktuurdatum) = @jaar - 1 THEN ohh_TotaalbedragExclBtw ELSE 0 END) AS OmzetVorigJaar,
    SUM(CASE WHEN YEAR(ohh_Faktuurdatum) = @jaar THEN ohh_TotaalbedragExclBtw ELSE -ohh_TotaalbedragExclBtw END) AS Verschil
FROM OrderHistHeader
WHERE ohh_Klantnr = @klantnr AND YEAR(ohh_Faktuurdatum) IN (@jaar, @jaar - 1)
GROUP BY MONTH(ohh_Faktuurdatum)
HAVING SUM(CASE WHEN YEAR(ohh_Faktuurdatum) = @jaar THEN ohh_TotaalbedragExclBtw ELSE -ohh_TotaalbedragExclBtw END) <> 0
ORDER BY Maand
GO

CREATE PROCEDURE GetVoorraadCorrecties @filiaalnr int, @datum datetime AS
SELECT h.vch_Correctienr, h.vch_Boekingsdatum, h.vch_Kode, k.voor_omschrijving, h.vch_Omschrijving, d.vcd_Regelnr, d.vcd_Artikelnr, d.vcd_Omschrijving, d.vcd_Aantal, d.vcd_BedragTotaal
FROM VoorCorHeader h
JOIN VoorCorDetail d ON d.vcd_Filiaalnr = h.vch_Filiaalnr AND d.vcd_Correctienr = h.vch_Correctienr
LEFT JOIN VoorCorkode k ON k.voor_kode = h.vch_Kode
WHERE h.vch_Filiaalnr = @filiaalnr AND h.vch_Boekingsdatum >= CONVERT(date, @datum) AND h.vch_Boekingsdatum < DATEADD(day, 1, CONVERT(date, @datum))
ORDER BY h.vch_Correctienr, d.vcd_Regelnr
GO

-- Lines sold on @datum below the average purchase price plus the article group's minimum margin.
CREATE PROCEDURE GetArtikelenVerkochtOnderWinstmarge @filiaalnr int, @datum datetime AS
SELECT ohd_Filiaalnr, ohd_Faktuurnr, ohd_Pakbondatum, ohd_InternArtikelnr, ohd_Artikelnr, ohd_Omschrijving, ohd_Aantal, ohd_Nettoprijs, avr_GemiddeldeInkoopPrijs, artg_MinimumWinstmarge
FROM OrderHistDetail
JOIN ArtikelVrrdGeg ON avr_InternArtikelnr = ohd_InternArtikelnr AND avr_Filiaalnr = ohd_Filiaalnr
LEFT JOIN ArtikelgroepStam ON artg_Artikelgroep = ohd_ArtikelGroep
WHERE ohd_Filiaalnr = @filiaalnr AND ohd_Aantal > 0 AND ohd_Pakbondatum >= @datum AND ohd_Pakbondatum < DATEADD(day, 1, @datum)
    AND ohd_Nettoprijs < avr_GemiddeldeInkoopPrijs * (100 + ISNULL(artg_MinimumWinstmarge, 0)) / 100
ORDER BY ohd_Faktuurnr, ohd_Regelnr
GO

-- Stored invoice and packing-slip PDFs; a customer's packing-slip lines; the day's credit notes per salesperson.
CREATE TABLE OrderFaktuurBestand (
    Ofb_Filiaalnr smallint NOT NULL,
    Ofb_Faktuurnr int NOT NULL,
    Ofb_BestandPDF varbinary(max) NULL,
    PRIMARY KEY (Ofb_Filiaalnr, Ofb_Faktuurnr)
)
GO

CREATE TABLE OrderPakbonBestand (
    Opb_Filiaalnr smallint NOT NULL,
    Opb_Pakbonnr int NOT NULL,
    Opb_BestandPDF varbinary(max) NULL,
    PRIMARY KEY (Opb_Filiaalnr, Opb_Pakbonnr)
)
GO

-- @artikelnr NULL, @pakbonnr 0 and @faktuurnr 0 leave that filter out.
CREATE PROCEDURE PakbonSearch @klantnr int, @datumVan datetime, @datumTot datetime, @artikelnr varchar(25), @pakbonnr int, @faktuurnr int AS
SELECT d.ohd_Filiaalnr, d.ohd_Pakbonnr, d.ohd_Pakbondatum, d.ohd_Faktuurnr, h.ohh_Faktuurdatum, d.ohd_Artikelnr, d.ohd_Omschrijving, d.ohd_Aantal, d.ohd_RegelTotaal
FROM OrderHistDetail d
JOIN OrderHistHeader h ON h.ohh_Filiaalnr = d.ohd_Filiaalnr AND h.ohh_Faktuurnr = d.ohd_Faktuurnr
WHERE h.ohh_Klantnr = @klantnr AND d.ohd_Pakbondatum >= @datumVan AND d.ohd_Pakbondatum < DATEADD(day, 1, @datumTot)
    AND (@artikelnr IS NULL OR d.ohd_Artikelnr = @artikelnr) AND (@pakbonnr = 0 OR d.ohd_Pakbonnr = @pakbonnr) AND (@faktuurnr = 0 OR d.ohd_Faktuurnr = @faktuurnr)
ORDER BY d.ohd_Pakbondatum, d.ohd_Pakbonnr, d.ohd_Regelnr
GO

CREATE PROCEDURE GetKreditNotaPerVerkoper @vandaag datetime AS
SELECT ohh_Verkopernr, ohh_Verkopernaam, COUNT(*) AS Aantal, SUM(ohh_Totaalfaktuur) AS Totaal
FROM OrderHistHeader
WHERE ohh_Totaalfaktuur < 0 AND ohh_Faktuurdatum >= CONVERT(date, @vandaag) AND ohh_Faktuurdatum < DATEADD(day, 1, CONVERT(date, @vandaag))
GROUP BY ohh_Verkopernr, ohh_Verkopernaam
ORDER BY ohh_Verkopernr
GO

-- Purchase volume prices (KortInkoopActie is in 024_Business.sql).
CREATE TABLE KortInkoopStaffel (
    ikks_InternArtikelnr int NOT NULL,
    ikks_Levnr int NOT NULL DEFAULT 0,
    ikks_Aantal int NOT NULL DEFAULT 0,
    ikks_PrijsOfKorting decimal(18,4) NOT NULL DEFAULT 0,
    ikks_DatumTot datetime NULL
)
GO

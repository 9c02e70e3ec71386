-- 008 PrineviaAlviTec (VB6 mode): workshop orders, their lines and the articles the lines join.
-- The new layout (OrderHeader, OrderDetail, Kenteken, ArtikelStam, ArtikelgroepStam) is in 024_Business.sql.

CREATE TABLE WerkOrderHeader (
    woh_Filiaalnr int NOT NULL,
    woh_Ordernr int NOT NULL,
    woh_Kenteken varchar(20) NULL,
    woh_Automerk varchar(50) NULL,
    woh_Autotype varchar(50) NULL,
    woh_KMStand int NOT NULL DEFAULT 0,
    woh_Chassisnummer varchar(30) NULL,
    woh_Klantnr int NOT NULL DEFAULT 0,
    woh_Klantnaam varchar(50) NULL,
    woh_Straat varchar(50) NULL,
    woh_PC_Woonpl varchar(50) NULL,
    woh_Telnr varchar(50) NULL,
    woh_ReferentieKlant varchar(50) NULL,
    woh_Krediettermijn int NOT NULL DEFAULT 0,
    woh_Faktuurkorting decimal(18,2) NOT NULL DEFAULT 0,
    woh_Orderdatum datetime NOT NULL DEFAULT GETDATE(),
    woh_LaatsteMutatiedatum datetime NOT NULL DEFAULT GETDATE(),
    woh_TotaalbedragExclBtw decimal(18,2) NOT NULL DEFAULT 0,
    woh_Status int NOT NULL DEFAULT 0,
    woh_Verrichting1 varchar(60) NULL,
    woh_Verrichting2 varchar(60) NULL,
    woh_Verrichting3 varchar(60) NULL,
    woh_Monteurnr int NOT NULL DEFAULT 0,
    woh_BTW_ber bit NOT NULL DEFAULT 0,
    woh_Passant bit NOT NULL DEFAULT 0,
    woh_FaktInSerie bit NOT NULL DEFAULT 0,
    woh_HBaseMerk varchar(50) NULL,
    woh_HBaseType int NOT NULL DEFAULT 0,
    woh_PlanDatumTijd datetime NULL,
    woh_GarantieIntern bit NOT NULL DEFAULT 0,
    woh_GeplandeTijd smallint NOT NULL DEFAULT 0,
    woh_BestedeTijd smallint NOT NULL DEFAULT 0,
    woh_Soort smallint NOT NULL DEFAULT 0,
    woh_ROBWerkopdrachtnummer int NOT NULL DEFAULT 0,
    woh_AlvitecID int NOT NULL DEFAULT 0,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (woh_Filiaalnr, woh_Ordernr)
)
GO

CREATE TABLE WerkOrderDetail (
    wod_Filiaalnr int NOT NULL,
    wod_Ordernr int NOT NULL,
    wod_Regelnr int NOT NULL,
    wod_Regelsoort varchar(1) NOT NULL DEFAULT 'A',
    wod_InternArtikelnr int NULL,
    wod_Artikelnr varchar(30) NULL,
    wod_Omschrijving varchar(60) NULL,
    wod_Aantal decimal(18,2) NOT NULL DEFAULT 0,
    wod_PrijsExclBtw decimal(18,2) NOT NULL DEFAULT 0,
    wod_BedragTotaal decimal(18,2) NOT NULL DEFAULT 0,
    wod_AlvitecReferentie varchar(50) NULL,
    TmsUpdate datetime NOT NULL DEFAULT GETDATE(),
    PRIMARY KEY (wod_Filiaalnr, wod_Ordernr, wod_Regelnr)
)
GO

CREATE TABLE artgroep (
    artg_Artikelgroep int NOT NULL PRIMARY KEY,
    artg_Merk varchar(50) NULL
)
GO

CREATE TABLE artike (
    art_InternArtikelnr int NOT NULL PRIMARY KEY,
    art_artikelnr varchar(30) NULL,
    art_artikelgroep int NOT NULL DEFAULT 0
)
GO

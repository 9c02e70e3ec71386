-- RDW screens (027) and their COM layer (016): stored APK reports, defect codes, the batch queue, odometer history, ROB work orders and the VB6 customer and country tables.

-- One row per plate: the latest APK result and its report PDF.
CREATE TABLE apkform (
    apkf_Kenteken varchar(20) NOT NULL PRIMARY KEY,
    apkf_ID uniqueidentifier NULL,
    apkf_Automerk varchar(30) NULL,
    apkf_Autotype varchar(30) NULL,
    apkf_Chassisnr varchar(20) NULL,
    apkf_Meldkode varchar(10) NULL,
    apkf_Kilometerstand int NULL,
    apkf_eigenaar int NULL,
    apkf_Naam varchar(40) NULL,
    apkf_Afmelddatum varchar(10) NULL,
    apkf_Afmeldtijd varchar(5) NULL,
    apkf_Vervaldatum varchar(10) NULL,
    apkf_WachtenTot varchar(5) NULL,
    apkf_WelSteekproef smallint NULL,
    apkf_GeenSteekproef smallint NULL,
    apkf_Transaktiekode varchar(20) NULL,
    apkf_AfmeldStatus smallint NULL,
    apkf_Keurmeesternr smallint NULL,
    apkf_Pasnr varchar(20) NULL,
    apkf_KeurmeesterNaam varchar(40) NULL,
    apkf_KInr varchar(16) NULL,
    apkf_Formuliernr varchar(20) NULL,
    apkf_Goedgekeurd smallint NULL,
    apkf_GoedgekeurdNaRep smallint NULL,
    apkf_Afgekeurd smallint NULL,
    apkf_AC1 smallint NULL, apkf_AC2 smallint NULL, apkf_AC3 smallint NULL, apkf_AC4 smallint NULL, apkf_AC5 smallint NULL,
    apkf_OmsAC1 varchar(40) NULL, apkf_OmsAC2 varchar(40) NULL, apkf_OmsAC3 varchar(40) NULL, apkf_OmsAC4 varchar(40) NULL, apkf_OmsAC5 varchar(40) NULL,
    apkf_Repkode1 varchar(5) NULL, apkf_Repkode2 varchar(5) NULL, apkf_Repkode3 varchar(5) NULL, apkf_Repkode4 varchar(5) NULL,
    apkf_Repkode5 varchar(5) NULL, apkf_Repkode6 varchar(5) NULL, apkf_Repkode7 varchar(5) NULL, apkf_Repkode8 varchar(5) NULL,
    apkf_Repkode9 varchar(5) NULL, apkf_Repkode10 varchar(5) NULL, apkf_Repkode11 varchar(5) NULL, apkf_Repkode12 varchar(5) NULL,
    apkf_Referentie varchar(10) NULL,
    apkf_PDF varbinary(max) NULL,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL
)
GO

-- The APK defect and repair codes (replaced as a whole by the defect-list update).
CREATE TABLE Apkrep (
    apkr_Kode varchar(20) NOT NULL PRIMARY KEY,
    apkr_Omschrijving varchar(255) NULL,
    apkr_ArtikelCode varchar(20) NULL,
    apkr_ActieCode varchar(10) NULL
)
GO

-- Batch APK queue; apkm_DataGoedkeur/-Afkeur hold the request as XML.
CREATE TABLE APKMulti (
    apkm_KentekenVerkort varchar(20) NOT NULL PRIMARY KEY,
    apkm_SortID int NOT NULL DEFAULT 0,
    apkm_Status int NOT NULL DEFAULT 0,
    apkm_Automerk varchar(100) NOT NULL DEFAULT '',
    apkm_Autotype varchar(100) NOT NULL DEFAULT '',
    apkm_EigenaarNaam varchar(100) NOT NULL DEFAULT '',
    apkm_KeurmeesterNaam varchar(100) NOT NULL DEFAULT '',
    apkm_KeurmeesterPasnr varchar(20) NOT NULL DEFAULT '',
    apkm_APKDatum datetime NULL,
    apkm_MeldDatumTijd datetime NULL,
    apkm_QuarantaineTijd datetime NULL,
    apkm_Tellerstand int NOT NULL DEFAULT 0,
    apkm_LastErrorMessage varchar(max) NOT NULL DEFAULT '',
    apkm_DataGoedkeur varchar(max) NULL,
    apkm_DataAfkeur varchar(max) NULL
)
GO

-- Odometer history per plate, as the NAP gave it; several readings may share a date.
CREATE TABLE NAPXML (
    nap_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    nap_Kentekenverkort varchar(20) NOT NULL,
    nap_Datum datetime NOT NULL,
    nap_Kilometerstand int NOT NULL DEFAULT 0,
    nap_TellerVervangen bit NOT NULL DEFAULT 0,
    nap_EigenStand bit NOT NULL DEFAULT 0
)
GO

-- VB6 customers (owner and driver of a plate).
CREATE TABLE Klant (
    kl_Klantnr int NOT NULL PRIMARY KEY,
    kl_Naam varchar(100) NULL,
    kl_Straat varchar(100) NULL,
    kl_PC_Woonpl varchar(100) NULL,
    kl_Kontaktpers varchar(100) NULL
)
GO

CREATE TABLE LandKodes (
    lk_Landkode2 varchar(2) NOT NULL PRIMARY KEY,
    lk_Landkode3 varchar(3) NOT NULL,
    lk_Landnaam varchar(100) NOT NULL
)
GO

-- ROB work orders of lease companies and their invoice state.
CREATE TABLE ROBHeader (
    rob_CorrelatieID varchar(50) NOT NULL PRIMARY KEY,
    rob_Ordernr int NOT NULL DEFAULT 0,
    rob_Filiaalnr int NOT NULL DEFAULT 0,
    rob_Leveranciersnummer int NOT NULL DEFAULT 0,
    rob_Werkopdrachtnummer int NOT NULL DEFAULT 0,
    rob_Werkbonnummer int NOT NULL DEFAULT 0,
    rob_WerkOpdrachtDatum datetime NULL,
    rob_WerkOpdrachtFactureerbaar bit NOT NULL DEFAULT 0,
    rob_Factuurnummer int NOT NULL DEFAULT 0,
    rob_GerelateerdFactuurnummer int NOT NULL DEFAULT 0,
    rob_FactuurDatum datetime NULL,
    rob_FactuurStatus varchar(1) NOT NULL DEFAULT '',
    rob_SoortFactuur varchar(10) NOT NULL DEFAULT '',
    rob_LeasemaatschappijNummer int NOT NULL DEFAULT 0,
    rob_Kenteken varchar(20) NOT NULL DEFAULT '',
    rob_TotaalBedragExBtw decimal(18,2) NOT NULL DEFAULT 0,
    rob_TotaalBedragBtw decimal(18,2) NOT NULL DEFAULT 0,
    rob_ReedsGefactureerdBedrag decimal(18,2) NOT NULL DEFAULT 0,
    rob_ValutaCode varchar(3) NOT NULL DEFAULT '',
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    Uid smallint NULL
)
GO

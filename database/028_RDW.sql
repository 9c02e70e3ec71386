-- RDW services (028): provider settings and credentials, the APK defect catalogue and the log of RDW calls. NAPXML is in 027_RDWWinforms.sql.

-- One row: providers allowed and preferred (bit flags RDC 1, VWE 2, ROB 4, A2SP 8), participant numbers and credentials per provider (cRDWVast).
CREATE TABLE RdcVast (
    Rdc_Key int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Rdc_ProviderAllowed int NOT NULL DEFAULT 0,
    Rdc_ProviderPreference int NOT NULL DEFAULT 1,
    Rdc_Deelnemersnr varchar(20) NULL,
    Rdc_APKDeelnemersnr varchar(20) NULL,
    Rdc_BPMDeelnemersnr varchar(20) NULL,
    Rdc_DVSDeelnemersnr varchar(20) NULL,
    Rdc_NAPDeelnemersnr varchar(20) NULL,
    Rdc_OGADeelnemersnr varchar(20) NULL,
    Rdc_ORBDeelnemersnr varchar(20) NULL,
    Rdc_OKRDeelnemersnr varchar(20) NULL,
    Rdc_ROBDeelnemersnr varchar(20) NULL,
    Rdc_RVDeelnemersnr varchar(20) NULL,
    Rdc_TVIDeelnemersnr varchar(20) NULL,
    Rdc_Username varchar(50) NULL,
    Rdc_Password varchar(50) NULL,
    Rdc_BedrijfsnrOrb varchar(20) NULL,
    Rdc_CertificateName varchar(100) NULL,
    Rdc_DatumWijzWachtw datetime NOT NULL,
    Rdc_GebruikersId varchar(20) NULL,
    Rdc_KeuringsInstantienr varchar(20) NULL,
    Rdc_Klantnr varchar(20) NULL,
    Rdc_Gateway_Username varchar(50) NULL,
    Rdc_Gateway_Password varchar(50) NULL,
    Rdc_VWE_UserName varchar(50) NULL,
    Rdc_VWE_UserNumber varchar(20) NULL,
    Rdc_VWE_UserPassword varchar(50) NULL,
    Rdc_A2SP_UserName varchar(50) NULL,
    Rdc_A2SP_UserNumber varchar(20) NULL,
    Rdc_A2SP_UserPassword varchar(50) NULL,
    Rdc_DatumBijgewerkt datetime NOT NULL,
    Rdc_ROB_Username varchar(50) NULL,
    Rdc_ROB_Password varchar(50) NULL,
    Rdc_ROB_Bearer varchar(max) NULL
)
GO

-- APK defect catalogue: the levels (tree nodes) and the defects below them (ApkGebrekService).
CREATE TABLE ApkGebrekNiveau (
    agn_CodeRdw varchar(50) NOT NULL PRIMARY KEY,
    agn_Omschrijving varchar(255) NOT NULL DEFAULT '',
    agn_ParentCodeRdw varchar(50) NOT NULL DEFAULT ''
)
GO

CREATE TABLE ApkGebrekInfo (
    agi_Code varchar(20) NOT NULL PRIMARY KEY,
    agi_CodeRdw varchar(50) NOT NULL DEFAULT '',
    agi_Omschrijving varchar(255) NOT NULL DEFAULT '',
    agi_ParentCodeRdw varchar(50) NOT NULL DEFAULT '',
    agi_Artikelnummer varchar(20) NOT NULL DEFAULT '',
    agi_Voertuigsoorten varchar(20) NOT NULL DEFAULT '',
    agi_ActieBijGoedkeur varchar(10) NOT NULL DEFAULT '',
    agi_ActieBijAfkeur varchar(10) NOT NULL DEFAULT '',
    agi_DatumIngang datetime NOT NULL,
    agi_DatumExpiratie datetime NOT NULL
)
GO

-- Log of RDW service calls (DienstenLogger; the logger also creates it when missing).
CREATE TABLE RdwLog (
    rdw_LogId int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    rdw_Dienst varchar(128) NOT NULL,
    rdw_Url varchar(1024) NOT NULL,
    rdw_AanvraagXml nvarchar(max) NOT NULL,
    rdw_AntwoordXml nvarchar(max) NOT NULL,
    rdw_DatumTijd datetime NOT NULL
)
GO

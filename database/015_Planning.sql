-- 015 JalvoVio / 023 AlneLio: the workshop planning (appointments, their mechanics, recurrence, activities, users).
-- WerkOrderHeader is in 008_AlviTec.sql, CConstanten in 006_EasyCore.sql, AVastGeg in 024_Business.sql.

CREATE TABLE PlanningAfspraak (
    pa_AfspraakID int IDENTITY(1,1) PRIMARY KEY,
    pa_Filiaal int NOT NULL DEFAULT 0,
    pa_Afgehandeld tinyint NOT NULL DEFAULT 0,
    pa_Werkordernr int NOT NULL DEFAULT 0,
    pa_Activiteitnr int NOT NULL DEFAULT 0,
    pa_StartTijd datetime NOT NULL,
    pa_TijdsDuur int NOT NULL DEFAULT 0,
    pa_HerhalingID int NOT NULL DEFAULT 0,
    pa_Opmerking nvarchar(500) NOT NULL DEFAULT '',
    pa_Lock datetime NULL,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL
)
GO

CREATE TABLE PlanningGebruiker (
    pg_AfspraakID int NOT NULL,
    pg_UserID int NOT NULL,
    pg_Opmerking varchar(500) NOT NULL DEFAULT '',
    PRIMARY KEY (pg_AfspraakID, pg_UserID)
)
GO

CREATE TABLE PlanningHerhaling (
    her_HerhaalID int IDENTITY(1,1) PRIMARY KEY,
    her_PerPeriode tinyint NOT NULL,
    her_Periode smallint NOT NULL DEFAULT 1,
    her_OpMaandag bit NOT NULL DEFAULT 0,
    her_OpDinsdag bit NOT NULL DEFAULT 0,
    her_OpWoensdag bit NOT NULL DEFAULT 0,
    her_OpDonderdag bit NOT NULL DEFAULT 0,
    her_OpVrijdag bit NOT NULL DEFAULT 0,
    her_OpZaterdag bit NOT NULL DEFAULT 0,
    her_OpZondag bit NOT NULL DEFAULT 0,
    her_IedereZoveelste tinyint NOT NULL DEFAULT 0,
    her_EindDatum datetime NOT NULL,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL
)
GO

CREATE TABLE PlanningActiviteit (
    pact_ActiviteitID int IDENTITY(1,1) PRIMARY KEY,
    pact_Naam varchar(50) NOT NULL,
    pact_Omschrijving varchar(255) NOT NULL DEFAULT '',
    pact_Absentie bit NOT NULL DEFAULT 0,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL
)
GO

-- Users of the planning; gebr_Kleur is "A,R,G,B".
CREATE TABLE Gebruikers (
    gebr_UserId int NOT NULL PRIMARY KEY,
    gebr_Naam varchar(50) NOT NULL,
    gebr_VolledigeNaam varchar(100) NULL,
    gebr_Kleur varchar(20) NULL,
    gebr_Planbaar bit NOT NULL DEFAULT 0,
    gebr_Keurmeester bit NOT NULL DEFAULT 0,
    gebr_Pasnummer varchar(20) NULL,
    gebr_Keurmeesternaam varchar(100) NULL
)
GO

-- One row per appointment and mechanic; vpa_MonteurID 0 when no mechanic is planned.
CREATE VIEW View_PlanningAfspraak AS
SELECT pa.pa_AfspraakID AS vpa_AfspraakID, pa.pa_Filiaal AS vpa_Filiaalnr, pa.pa_Afgehandeld AS vpa_Afgehandeld,
    pa.pa_Werkordernr AS vpa_Werkordernr, pa.pa_StartTijd AS vpa_StartTijd, pa.pa_TijdsDuur AS vpa_Tijdsduur,
    DATEADD(minute, pa.pa_TijdsDuur, pa.pa_StartTijd) AS vpa_EindTijd,
    pa.pa_Opmerking AS vpa_OpmerkingAlgemeen, ISNULL(pg.pg_Opmerking, '') AS vpa_OpmerkingMonteur,
    ISNULL(pg.pg_UserID, 0) AS vpa_MonteurID, ISNULL(g.gebr_Naam, '') AS vpa_MonteurNaam, ISNULL(g.gebr_Kleur, '') AS vpa_MonteurKleurCode,
    CAST(CASE WHEN pg.pg_UserID IS NULL THEN 0 ELSE 1 END AS bit) AS vpa_IsMonteur,
    ISNULL(woh.woh_Kenteken, '') AS vpa_Kenteken, ISNULL(woh.woh_Automerk, '') AS vpa_Automerk, ISNULL(woh.woh_Autotype, '') AS vpa_Autotype,
    '' AS vpa_AutoKleur, ISNULL(woh.woh_Klantnaam, '') AS vpa_Klantnaam,
    pa.pa_Lock AS vpa_Lock, pa.pa_HerhalingID AS vpa_HerhalingID,
    pact.pact_ActiviteitID AS vpa_ActiviteitID, pact.pact_Naam AS vpa_ActiviteitNaam,
    pact.pact_Omschrijving AS vpa_ActiviteitOmschrijving, pact.pact_Absentie AS vpa_ActiviteitAbsentie
FROM PlanningAfspraak pa
LEFT JOIN PlanningGebruiker pg ON pg.pg_AfspraakID = pa.pa_AfspraakID
LEFT JOIN Gebruikers g ON g.gebr_UserId = pg.pg_UserID
LEFT JOIN WerkOrderHeader woh ON woh.woh_Filiaalnr = pa.pa_Filiaal AND woh.woh_Ordernr = pa.pa_Werkordernr
LEFT JOIN PlanningActiviteit pact ON pact.pact_ActiviteitID = pa.pa_Activiteitnr
GO

-- The day's appointments of a branch (@userid -1: every mechanic), with the recurring ones that
-- may fall on @datum; BoPlanningAfspraak.GetOpDag applies the recurrence rule.
CREATE PROCEDURE GetPlanningAfsprakenOpDag @datum datetime, @filiaalnr int, @userid int AS
SELECT v.*, h.her_HerhaalID, h.her_PerPeriode, h.her_Periode, h.her_OpMaandag, h.her_OpDinsdag, h.her_OpWoensdag,
    h.her_OpDonderdag, h.her_OpVrijdag, h.her_OpZaterdag, h.her_OpZondag, h.her_IedereZoveelste, h.her_EindDatum
FROM View_PlanningAfspraak v
LEFT JOIN PlanningHerhaling h ON h.her_HerhaalID = v.vpa_HerhalingID
WHERE v.vpa_Filiaalnr = @filiaalnr AND (@userid = -1 OR v.vpa_MonteurID = @userid)
    AND (CONVERT(date, v.vpa_StartTijd) = CONVERT(date, @datum)
        OR (v.vpa_HerhalingID > 0 AND CONVERT(date, v.vpa_StartTijd) < CONVERT(date, @datum) AND h.her_EindDatum >= CONVERT(date, @datum)))
ORDER BY v.vpa_StartTijd
GO

-- 002 / 020 / 026: the wholesalers' webshops a garage has set up (WebshopVastGeg) and their per-PC logins (WebshopVastGegPerPC).

CREATE TABLE WebshopVastGeg (
    wsv_Filiaalnr smallint NOT NULL DEFAULT 0,
    wsv_WebshopID int NOT NULL,
    wsv_Levnr int NOT NULL DEFAULT 0,
    wsv_ArtGroep int NOT NULL DEFAULT 0,
    wsv_Omschrijving nvarchar(100) NOT NULL DEFAULT '',
    wsv_Type smallint NOT NULL DEFAULT 0,
    wsv_Actief bit NOT NULL DEFAULT 1,
    wsv_Klantnr nvarchar(50) NULL,
    wsv_Gebruikersnaam nvarchar(100) NULL,
    wsv_Wachtwoord nvarchar(100) NULL,
    wsv_URL nvarchar(255) NULL,
    wsv_URL2 nvarchar(255) NULL,
    wsv_ArtGroepwijzigen smallint NOT NULL DEFAULT 0,
    wsv_Prijswijzigen smallint NOT NULL DEFAULT 0,
    wsv_BrutoOfAdviesprijs smallint NOT NULL DEFAULT 0,
    wsv_BTWCode smallint NOT NULL DEFAULT 0,
    wsv_KodeVoorraad smallint NOT NULL DEFAULT 0,
    wsv_ArtNrsOvernemen smallint NOT NULL DEFAULT 0,
    wsv_OmschrijvingOvernemen smallint NOT NULL DEFAULT 0,
    wsv_ArtNrArbeid int NOT NULL DEFAULT 0,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (wsv_Filiaalnr, wsv_WebshopID)
)
GO

CREATE TABLE WebshopVastGegPerPC (
    wsvpc_ID int NOT NULL PRIMARY KEY,
    wsvpc_ComputerNaam nvarchar(100) NOT NULL,
    wsvpc_ComputerGebruikersNaam nvarchar(100) NOT NULL,
    wsvpc_Filiaalnr int NOT NULL DEFAULT 0,
    wsvpc_WebshopID int NOT NULL,
    wsvpc_Klantnr nvarchar(50) NULL,
    wsvpc_Gebruikersnaam nvarchar(100) NULL,
    wsvpc_Wachtwoord nvarchar(100) NULL
)
GO

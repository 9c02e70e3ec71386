-- 002 PrineviaEasyWorkCore (jobs J002-11 to J002-21): the tables, views and procedures these jobs use that no other file defines.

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

-- Named counters of 007 ExtSequence and 022 Sequence: one row per sequence name.
CREATE TABLE Sequences (SequenceName VARCHAR(128) PRIMARY KEY, SequenceValue INT)
GO

-- Sample items of the 007 jobs and tests (ExtDataSet, column defaults, stored procedure).
CREATE TABLE QuickOrmItems (
    qi_ID int NOT NULL PRIMARY KEY,
    qi_Naam varchar(50) NOT NULL DEFAULT '',
    qi_Aantal int NOT NULL DEFAULT 1,
    qi_Prijs decimal(10,2) NOT NULL DEFAULT 0,
    qi_Actief bit NOT NULL DEFAULT 1,
    qi_Datum datetime NOT NULL DEFAULT GETDATE(),
    qi_Opmerking varchar(100) NULL
)
GO
CREATE PROCEDURE QuickOrmItemsVanaf @aantal int AS
SELECT qi_ID, qi_Naam, qi_Aantal FROM QuickOrmItems WHERE qi_Aantal >= @aantal ORDER BY qi_ID
GO

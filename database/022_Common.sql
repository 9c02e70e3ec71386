-- 022 PrineviaCommon: named counters of Data.Sequence (the table Sequence.Init would create).
CREATE TABLE Sequences (
    SequenceName varchar(128) NOT NULL PRIMARY KEY,
    SequenceValue int NULL
);

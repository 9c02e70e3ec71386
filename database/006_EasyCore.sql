-- 006 PrineviaEasyCore: field constants, message templates, field types, data dictionary.

-- Field constants per table (006 AtlConstantenReader, 021 ALDETOR_Constanten, 015 CConstanten).
CREATE TABLE CConstanten (
    cs_DatabaseNaam varchar(20) NOT NULL DEFAULT '',
    cs_TabelNaam varchar(40) NOT NULL,
    cs_VeldNaam varchar(40) NOT NULL,
    cs_AlsVeldNaam varchar(100) NOT NULL DEFAULT '',
    cs_ConstanteType smallint NOT NULL DEFAULT 0,
    cs_Alignment smallint NOT NULL DEFAULT 0,
    cs_Categorie varchar(25) NOT NULL DEFAULT '',
    cs_VeldNummer varchar(3) NOT NULL DEFAULT '',
    cs_VeldSoort varchar(1) NOT NULL DEFAULT '',
    cs_Omschrijving varchar(50) NOT NULL DEFAULT '',
    cs_LinkTabel varchar(50) NOT NULL DEFAULT '',
    cs_LinkTable varchar(50) NOT NULL DEFAULT '',
    cs_LinkField varchar(50) NOT NULL DEFAULT '',
    cs_LinkKeyField varchar(50) NOT NULL DEFAULT '',
    cs_LinkUseForValidate bit NOT NULL DEFAULT 0,
    cs_LinkNotFoundText varchar(100) NOT NULL DEFAULT '',
    cs_AtlSearchWindow varchar(50) NOT NULL DEFAULT '',
    cs_FormatString varchar(50) NOT NULL DEFAULT '',
    cs_CustomFilterString varchar(255) NOT NULL DEFAULT '',
    cs_DataType int NULL,
    cs_A_TextStyle smallint NOT NULL DEFAULT 0,
    cs_AllowNegative bit NOT NULL DEFAULT 0,
    cs_DefaultValue varchar(60) NULL,
    cs_UseMinMaxValues bit NOT NULL DEFAULT 0,
    cs_MaxValue decimal(15,5) NOT NULL DEFAULT 0,
    cs_MinValue decimal(15,5) NOT NULL DEFAULT 0,
    cs_MaxLength int NOT NULL DEFAULT 0,
    cs_NrOfDecimals int NOT NULL DEFAULT 0,
    cs_NulLatenZien bit NOT NULL DEFAULT 0,
    cs_A_TextPrefixZeroos bit NOT NULL DEFAULT 0,
    cs_AllowSpace bit NOT NULL DEFAULT 0,
    cs_CanBeEmpty bit NOT NULL DEFAULT 0,
    cs_A_TextSelectTextOnFocus bit NOT NULL DEFAULT 0,
    cs_PrioVoorTruncate smallint NOT NULL DEFAULT 0,
    cs_Opmerkingen varchar(4000) NOT NULL DEFAULT '',
    cs_ToolTip varchar(4000) NOT NULL DEFAULT '',
    cs_MagTotaliseren bit NOT NULL DEFAULT 0,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (cs_DatabaseNaam, cs_TabelNaam, cs_VeldNaam)
)
GO

-- SMS/e-mail templates (EcBerichtenTemplate): a template, the query that fills it, and its placeholders.
CREATE TABLE BerichtenTemplatesData (
    btd_ID int IDENTITY(1,1) PRIMARY KEY,
    btd_SQL varchar(4000) NOT NULL
)
GO

CREATE TABLE BerichtenTemplates (
    bt_ID int IDENTITY(1,1) PRIMARY KEY,
    bt_Soort int NOT NULL,
    bt_Naam varchar(50) NOT NULL,
    bt_Omschrijving varchar(255) NOT NULL,
    bt_Template varchar(4000) NOT NULL,
    bt_TemplateData int NOT NULL
)
GO

CREATE TABLE BerichtenTemplatesDataFields (
    btf_ID int IDENTITY(1,1) PRIMARY KEY,
    btf_TemplateData int NOT NULL,
    btf_TemplateField varchar(50) NOT NULL,
    btf_DataField varchar(50) NOT NULL,
    btf_Omschrijving varchar(100) NOT NULL,
    btf_VerkorteNaam varchar(50) NOT NULL,
    btf_SpecialDisplayFormat int NOT NULL DEFAULT 0
)
GO

-- Field-type definitions (EcFieldType, maintained in 005 FrmOnderhoudEcFieldType).
CREATE TABLE EcFieldType (
    Naam varchar(50) NOT NULL PRIMARY KEY,
    Omschrijving varchar(100) NULL,
    DataType int NOT NULL DEFAULT 18,
    TextStyle int NOT NULL DEFAULT 0,
    NrOfDecimals int NOT NULL DEFAULT 0,
    MaxLength int NOT NULL DEFAULT 0,
    MinValue decimal(15,5) NOT NULL DEFAULT 0,
    MaxValue decimal(15,5) NOT NULL DEFAULT 0,
    FormatString varchar(50) NULL,
    CustomFilterString varchar(255) NULL,
    DefaultValue varchar(60) NULL,
    Alignment int NOT NULL DEFAULT 0,
    SelectTextOnFocus bit NOT NULL DEFAULT 0,
    AllowNegative bit NOT NULL DEFAULT 0,
    MagTotaliseren bit NOT NULL DEFAULT 0,
    SearchWindowName varchar(50) NULL
)
GO

-- Data dictionary (ALDETOR_DataDictionary): one row per field of a table.
CREATE TABLE A_DD (
    DatabaseName varchar(50) NOT NULL,
    TableName varchar(50) NOT NULL,
    FieldName varchar(50) NOT NULL,
    PRIMARY KEY (DatabaseName, TableName, FieldName)
)
GO

-- 005 PrineviaEasyCoreWinForms: customers that the 005 jobs and tests search (FrmZoekScherm), edit (FrmEditPopup) and look up (EasyControls.LookUpEdit).
CREATE TABLE EcKlanten (
    kl_ID int NOT NULL PRIMARY KEY,
    kl_Naam varchar(50) NOT NULL DEFAULT '',
    kl_Plaats varchar(50) NOT NULL DEFAULT '',
    actief bit NOT NULL DEFAULT 1
)
GO

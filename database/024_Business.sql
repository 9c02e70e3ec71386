-- 024 PrineviaEasyWorkBusiness: tables of the NHibernate entities (024 Models, table = class, column = property)
-- and the tables its services and checks read or write with plain SQL. Also used by 002.

CREATE TABLE OptieGebruikers (
    gebr_UserId smallint NOT NULL PRIMARY KEY,
    gebr_Naam varchar(50) NOT NULL,
    gebr_Password nvarchar(50) NOT NULL DEFAULT '',
    gebr_OpstartFiliaal smallint NOT NULL DEFAULT 1,
    gebr_ToegestaneFilialen varchar(100) NOT NULL DEFAULT '',
    gebr_ToonPopupBijAwijkendFiliaal bit NOT NULL DEFAULT 0,
    gebr_NaamVolledig varchar(100) NULL,
    gebr_Keurmeester bit NOT NULL DEFAULT 0,
    gebr_KeurmeesterPasnummer varchar(20) NULL
)
GO

CREATE TABLE OptieSettings (
    os_UserID int NOT NULL,
    os_Filiaal int NOT NULL,
    os_DeviceNaam varchar(100) NOT NULL,
    os_Setting varchar(100) NOT NULL,
    os_Value varchar(max) NULL,
    os_DatumVan datetime NOT NULL DEFAULT '1900-01-01',
    os_DatumTot datetime NOT NULL DEFAULT '9999-12-31',
    PRIMARY KEY (os_UserID, os_Filiaal, os_DeviceNaam, os_Setting)
)
GO

CREATE TABLE ArtikelStam (
    art_AanmaakDatum datetime NOT NULL DEFAULT '1900-01-01',
    art_AanvOmschrijving1 varchar(100) NULL,
    art_AanvOmschrijving2 varchar(100) NULL,
    art_Actief bit NOT NULL DEFAULT 0,
    art_AltInternartikelnr1 int NOT NULL DEFAULT 0,
    art_AltInternartikelnr2 int NOT NULL DEFAULT 0,
    art_Artikelgroep int NOT NULL DEFAULT 0,
    art_Artikelnr varchar(100) NULL,
    art_Barcode varchar(100) NULL,
    art_BeperktHoudbaar bit NOT NULL DEFAULT 0,
    art_BestelBlokkade bit NOT NULL DEFAULT 0,
    art_Breedte decimal(18,4) NOT NULL DEFAULT 0,
    art_BTWCode smallint NOT NULL DEFAULT 0,
    art_CentraleInkoop bit NOT NULL DEFAULT 0,
    art_ConsignatieVoorraad bit NOT NULL DEFAULT 0,
    art_EtiketAfdrukken bit NOT NULL DEFAULT 0,
    art_EtiketVastAantal int NOT NULL DEFAULT 0,
    art_GeenAutUpdVerkoopprijs bit NOT NULL DEFAULT 0,
    art_Gewicht decimal(18,4) NOT NULL DEFAULT 0,
    art_GUID uniqueidentifier NOT NULL,
    art_Herkomst_Artikel varchar(100) NULL,
    art_HoofdLevnr int NOT NULL DEFAULT 0,
    art_Hoogte decimal(18,4) NOT NULL DEFAULT 0,
    art_InternArtikelnr int IDENTITY(1,1) NOT NULL,
    art_Kenmerk1 varchar(100) NULL,
    art_Kenmerk2 varchar(100) NULL,
    art_Kenmerk3 varchar(100) NULL,
    art_Kladblok varchar(max) NULL,
    art_Kode_voorraad smallint NOT NULL DEFAULT 0,
    art_Kourantheidskode varchar(100) NULL,
    art_Kourantheidskode_Voorlaatste varchar(100) NULL,
    art_Lengte decimal(18,4) NOT NULL DEFAULT 0,
    art_NietOpPrijslijstGarage bit NOT NULL DEFAULT 0,
    art_Omschrijving varchar(100) NULL,
    art_Prijseenheid smallint NOT NULL DEFAULT 0,
    art_PrijsUpdateDatum datetime NOT NULL DEFAULT '1900-01-01',
    art_Produktsoort int NOT NULL DEFAULT 0,
    art_RaiUpdateDatum datetime NOT NULL DEFAULT '1900-01-01',
    art_RetourBlokkade bit NOT NULL DEFAULT 0,
    art_Soort smallint NOT NULL DEFAULT 0,
    art_Sorteercode varchar(100) NULL,
    art_StatieGeld decimal(18,4) NOT NULL DEFAULT 0,
    art_StatiegeldInternArtikelnr int NOT NULL DEFAULT 0,
    art_Verkoopblokkade bit NOT NULL DEFAULT 0,
    art_Verkoopeenheid decimal(18,4) NOT NULL DEFAULT 0,
    art_Verkoopprijs decimal(18,4) NOT NULL DEFAULT 0,
    art_Verkort_Artikelnr varchar(100) NULL,
    art_Verpakkingseenheid varchar(100) NULL,
    art_VervangenDoorInternArtikelnr int NOT NULL DEFAULT 0,
    art_Verwbijdr decimal(18,4) NOT NULL DEFAULT 0,
    art_VerwbijdrInternArtikelnr int NOT NULL DEFAULT 0,
    art_Zoekindex1 varchar(100) NULL,
    art_Zoekindex2 varchar(100) NULL,
    art_Zoekindex3 varchar(100) NULL,
    art_Zoekindex4 varchar(100) NULL,
    art_Zoekindex5 varchar(100) NULL,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid int NULL,
    PRIMARY KEY (art_InternArtikelnr)
)
GO

CREATE TABLE ArtikelgroepStam (
    artg_Artikelgroep int NOT NULL,
    artg_Assortimentsgroep int NOT NULL DEFAULT 0,
    artg_GrtbkrekKostprijsVerkopen int NOT NULL DEFAULT 0,
    artg_GrtbkrekNietVoorraad int NOT NULL DEFAULT 0,
    artg_GrtbkrekOmzet int NOT NULL DEFAULT 0,
    artg_GrtbkrekVoorraad int NOT NULL DEFAULT 0,
    artg_Inkoopkorting decimal(18,4) NOT NULL DEFAULT 0,
    artg_Merk varchar(100) NULL,
    artg_Merkkode varchar(100) NULL,
    artg_MinimumWinstmarge decimal(18,4) NOT NULL DEFAULT 0,
    artg_NietInBudget bit NOT NULL DEFAULT 0,
    artg_Omschrijving varchar(100) NULL,
    artg_Webgroep int NOT NULL DEFAULT 0,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid int NULL,
    PRIMARY KEY (artg_Artikelgroep)
)
GO

CREATE TABLE ArtikelVrrdGeg (
    avr_Backorder decimal(18,4) NOT NULL DEFAULT 0,
    avr_BestelBlokkade bit NOT NULL DEFAULT 0,
    avr_BesteldeVoorraad decimal(18,4) NOT NULL DEFAULT 0,
    avr_Filiaalnr smallint NOT NULL,
    avr_GemiddeldeInkoopPrijs decimal(18,4) NOT NULL DEFAULT 0,
    avr_GereserveerdeVoorraad decimal(18,4) NOT NULL DEFAULT 0,
    avr_InternArtikelnr int NOT NULL,
    avr_Maximaal decimal(18,4) NOT NULL DEFAULT 0,
    avr_Minimaal decimal(18,4) NOT NULL DEFAULT 0,
    avr_PickingLocatieArtikel varchar(100) NULL,
    avr_Technisch decimal(18,4) NOT NULL DEFAULT 0,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (avr_Filiaalnr, avr_InternArtikelnr)
)
GO

CREATE TABLE ArtikelInkoop (
    arti_InternArtikelnr int NOT NULL,
    arti_Levnr int NOT NULL,
    arti_ArtikelnrLev varchar(100) NULL,
    arti_ArtikelgroepLev int NOT NULL DEFAULT 0,
    arti_Verpakkingseenheid varchar(100) NULL,
    arti_Verpakkingsfactor decimal(18,4) NOT NULL DEFAULT 0,
    arti_Besteleenheid decimal(18,4) NOT NULL DEFAULT 0,
    arti_Prijseenheid smallint NOT NULL DEFAULT 0,
    arti_InkoopPrijs decimal(18,4) NOT NULL DEFAULT 0,
    arti_Valuta varchar(100) NULL,
    arti_InkoopHandelsKorting decimal(18,4) NOT NULL DEFAULT 0,
    arti_StatieGeldInternArtikelnr int NOT NULL DEFAULT 0,
    arti_StatieGeld decimal(18,4) NOT NULL DEFAULT 0,
    arti_VerwbijdrInternArtikelnr int NOT NULL DEFAULT 0,
    arti_Verwbijdr decimal(18,4) NOT NULL DEFAULT 0,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (arti_InternArtikelnr, arti_Levnr)
)
GO

CREATE TABLE ArtikelStandaard (
    arts_Artikelgroep int NOT NULL,
    arts_Sorteercode varchar(100) NULL,
    arts_Barcode varchar(100) NULL,
    arts_Herkomst_Artikel varchar(100) NULL,
    arts_Kourantheidskode varchar(100) NULL,
    arts_Kode_voorraad smallint NOT NULL DEFAULT 0,
    arts_HoofdLevnr int NOT NULL DEFAULT 0,
    arts_BTWCode smallint NOT NULL DEFAULT 0,
    arts_Gewicht decimal(18,4) NOT NULL DEFAULT 0,
    arts_Lengte decimal(18,4) NOT NULL DEFAULT 0,
    arts_Breedte decimal(18,4) NOT NULL DEFAULT 0,
    arts_Hoogte decimal(18,4) NOT NULL DEFAULT 0,
    arts_Verpakkingseenheid varchar(100) NULL,
    arts_Verkoopeenheid decimal(18,4) NOT NULL DEFAULT 0,
    arts_Prijseenheid smallint NOT NULL DEFAULT 0,
    arts_StatiegeldInternArtikelnr int NOT NULL DEFAULT 0,
    arts_StatieGeld decimal(18,4) NOT NULL DEFAULT 0,
    arts_VerwbijdrInternArtikelnr int NOT NULL DEFAULT 0,
    arts_Verwbijdr decimal(18,4) NOT NULL DEFAULT 0,
    arts_BeperktHoudbaar bit NOT NULL DEFAULT 0,
    arts_GeenAutUpdVerkoopprijs bit NOT NULL DEFAULT 0,
    arts_Verkoopblokkade bit NOT NULL DEFAULT 0,
    arts_NietOpPrijslijstGarage bit NOT NULL DEFAULT 0,
    arts_BestelBlokkade bit NOT NULL DEFAULT 0,
    arts_RetourBlokkade bit NOT NULL DEFAULT 0,
    arts_ConsignatieVoorraad bit NOT NULL DEFAULT 0,
    arts_Actief bit NOT NULL DEFAULT 0,
    PRIMARY KEY (arts_Artikelgroep)
)
GO

CREATE TABLE Bdrnaam (
    bdr_Filiaalnr smallint NOT NULL,
    bdr_Bedrijfsnaam varchar(100) NULL,
    bdr_Filiaalnaam varchar(100) NULL,
    bdr_Filiaalnaamverkort varchar(100) NULL,
    bdr_CorrAdres varchar(100) NULL,
    bdr_Corrnr varchar(100) NULL,
    bdr_CorrPostcode varchar(100) NULL,
    bdr_CorrPlaats varchar(100) NULL,
    bdr_CorrLand varchar(100) NULL,
    bdr_VestAdres varchar(100) NULL,
    bdr_Vestnr varchar(100) NULL,
    bdr_VestPostcode varchar(100) NULL,
    bdr_VestPlaats varchar(100) NULL,
    bdr_VestLand varchar(100) NULL,
    bdr_Telefoonnr varchar(100) NULL,
    bdr_Faxnr varchar(100) NULL,
    bdr_Mobiel varchar(100) NULL,
    bdr_Email varchar(100) NULL,
    bdr_Website varchar(100) NULL,
    bdr_Banknr varchar(100) NULL,
    bdr_Banknaam varchar(100) NULL,
    bdr_Bankplaats varchar(100) NULL,
    bdr_PostGironr varchar(100) NULL,
    bdr_Kvknr varchar(100) NULL,
    bdr_Kvknaam varchar(100) NULL,
    bdr_BTWNummer varchar(100) NULL,
    bdr_Kladblok varchar(max) NULL,
    bdr_RC int NOT NULL DEFAULT 0,
    bdr_Klantnr int NOT NULL DEFAULT 0,
    bdr_Leveranciernr int NOT NULL DEFAULT 0,
    bdr_Kleur int NOT NULL DEFAULT 0,
    bdr_HFSRelatienr int NOT NULL DEFAULT 0,
    bdr_EMailFactuurTekst varchar(max) NULL,
    bdr_EMailAlgemeenTekst varchar(max) NULL,
    Uid smallint NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    bdr_IncassoCID varchar(100) NULL,
    bdr_MailServerType int NOT NULL DEFAULT 0,
    bdr_MailApplicationId varchar(100) NULL,
    bdr_SmtpServer varchar(100) NULL,
    bdr_SmtpPort int NOT NULL DEFAULT 0,
    bdr_SmtpUser varchar(100) NULL,
    bdr_SmtpPassword varchar(100) NULL,
    bdr_SmtpDomain varchar(100) NULL,
    bdr_SmtpSSL bit NOT NULL DEFAULT 0,
    bdr_SmtpIgnoreCertificateErrors bit NOT NULL DEFAULT 0,
    PRIMARY KEY (bdr_Filiaalnr)
)
GO

CREATE TABLE Relaties (
    rel_InternRelatienr int IDENTITY(1,1) NOT NULL,
    rel_Naam varchar(100) NULL,
    rel_NaamVerkort varchar(100) NULL,
    rel_Contactpers varchar(100) NULL,
    rel_Telefoonnr varchar(100) NULL,
    rel_Faxnr varchar(100) NULL,
    rel_Mobielnr varchar(100) NULL,
    rel_EmailAdres varchar(100) NULL,
    rel_WebSite varchar(100) NULL,
    rel_Mailcode1 varchar(100) NULL,
    rel_Mailcode2 varchar(100) NULL,
    rel_Mailcode3 varchar(100) NULL,
    rel_Kvknr varchar(100) NULL,
    rel_KvkNaam varchar(100) NULL,
    rel_KvkPlaats varchar(100) NULL,
    rel_Btwnr varchar(100) NULL,
    rel_BankRekeningnr varchar(100) NULL,
    rel_BankNaam varchar(100) NULL,
    rel_BankPlaats varchar(100) NULL,
    rel_Gironr varchar(100) NULL,
    rel_IBAN varchar(100) NULL,
    rel_Swiftcode varchar(100) NULL,
    rel_BankRekeningnr2 varchar(100) NULL,
    rel_BankNaam2 varchar(100) NULL,
    rel_BankPlaats2 varchar(100) NULL,
    rel_Swiftcode2 varchar(100) NULL,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    rel_Gebruikersnaam varchar(100) NULL,
    rel_Wachtwoord varchar(100) NULL,
    rel_VrijVeld1 varchar(100) NULL,
    rel_VrijVeld2 varchar(100) NULL,
    PRIMARY KEY (rel_InternRelatienr)
)
GO

CREATE TABLE RelAdres (
    adr_InternAdresnr int IDENTITY(1,1) NOT NULL,
    adr_Relatienr int NOT NULL DEFAULT 0,
    adr_SoortAdres smallint NOT NULL DEFAULT 0,
    adr_Standaard smallint NOT NULL DEFAULT 0,
    adr_Naam varchar(100) NULL,
    adr_Adres varchar(100) NULL,
    adr_Nr varchar(100) NULL,
    adr_Postcode varchar(100) NULL,
    adr_Plaats varchar(100) NULL,
    adr_Land varchar(100) NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    Uid smallint NOT NULL DEFAULT 0,
    PRIMARY KEY (adr_InternAdresnr)
)
GO

CREATE TABLE RelKlanten (
    kla_Actief bit NOT NULL DEFAULT 0,
    kla_AdministratiekostenBerekenen bit NOT NULL DEFAULT 0,
    kla_AfleverAdrKeuzeVerplicht bit NOT NULL DEFAULT 0,
    kla_ApartFaktureren bit NOT NULL DEFAULT 0,
    kla_ApartFakturerenKlantnr int NOT NULL DEFAULT 0,
    kla_BackorderBijDirecteBestelling bit NOT NULL DEFAULT 0,
    kla_BackorderHistPrijs bit NOT NULL DEFAULT 0,
    kla_BackorderMogelijk bit NOT NULL DEFAULT 0,
    kla_BackorderVerzamelen bit NOT NULL DEFAULT 0,
    kla_Barcode varchar(100) NULL,
    kla_BedrijfsIncasso bit NOT NULL DEFAULT 0,
    kla_Bedrijvenpas varchar(100) NULL,
    kla_BetalingskortingDagen smallint NOT NULL DEFAULT 0,
    kla_BetalingskortingPercentage decimal(18,4) NOT NULL DEFAULT 0,
    kla_Bezorgen bit NOT NULL DEFAULT 0,
    kla_BTWBerekenen bit NOT NULL DEFAULT 0,
    kla_Clusternr int NOT NULL DEFAULT 0,
    kla_DefaultBestelFiliaalnr int NOT NULL DEFAULT 0,
    kla_Defaultfaktuurlayout int NOT NULL DEFAULT 0,
    kla_Defaultpakbonlayout int NOT NULL DEFAULT 0,
    kla_EmailadresAdministratie varchar(100) NULL,
    kla_EmailPDFFaktuur bit NOT NULL DEFAULT 0,
    kla_FaktuurAlleenPDF bit NOT NULL DEFAULT 0,
    kla_GebruikROB bit NOT NULL DEFAULT 0,
    kla_GeenAanmaning bit NOT NULL DEFAULT 0,
    kla_GeenBetaalwijzeTonen bit NOT NULL DEFAULT 0,
    kla_GeenMailingenVersturen bit NOT NULL DEFAULT 0,
    kla_GeenExterneDataVersturen bit NOT NULL DEFAULT 0,
    kla_GUID uniqueidentifier NOT NULL,
    kla_HFS bit NOT NULL DEFAULT 0,
    kla_HFSVastPasnr int NOT NULL DEFAULT 0,
    kla_Incasso bit NOT NULL DEFAULT 0,
    kla_IncassokortingPercentage decimal(18,4) NOT NULL DEFAULT 0,
    kla_IncassoMandaatDatum datetime NOT NULL DEFAULT '1900-01-01',
    kla_IncassoMandaatnr varchar(100) NULL,
    kla_IncassoModus varchar(100) NULL,
    kla_Kladblok varchar(max) NULL,
    kla_KladblokFinancieel varchar(max) NULL,
    kla_KlantBeschrijving varchar(100) NULL,
    kla_KlantCategorie int NOT NULL DEFAULT 0,
    kla_Klantnr int NOT NULL,
    kla_KlantSoort smallint NOT NULL DEFAULT 0,
    kla_Kortingscode smallint NOT NULL DEFAULT 0,
    kla_KredietBeperkingDagen smallint NOT NULL DEFAULT 0,
    kla_KredietBeperkingPercentage decimal(18,4) NOT NULL DEFAULT 0,
    kla_KredietLimiet decimal(18,4) NOT NULL DEFAULT 0,
    kla_KredietLimietBlokkade bit NOT NULL DEFAULT 0,
    kla_Krediettermijn smallint NOT NULL DEFAULT 0,
    kla_KrediettermijnBlokkade bit NOT NULL DEFAULT 0,
    kla_MGKlantID int NOT NULL DEFAULT 0,
    kla_OrderkostenBerekenen bit NOT NULL DEFAULT 0,
    kla_OrderMemo varchar(max) NULL,
    kla_OrderrefVerplicht bit NOT NULL DEFAULT 0,
    kla_Relatienr int NOT NULL DEFAULT 0,
    kla_RetourKostenBerekenen bit NOT NULL DEFAULT 0,
    kla_Route varchar(100) NULL,
    kla_ValutaIsocode varchar(100) NULL,
    kla_VastePakBonTekst varchar(max) NULL,
    kla_Verkoopblokkade bit NOT NULL DEFAULT 0,
    kla_Verzamelfaktuurtoegestaan bit NOT NULL DEFAULT 0,
    kla_ViaEasyRoute bit NOT NULL DEFAULT 0,
    kla_WebExtra decimal(18,4) NOT NULL DEFAULT 0,
    kla_WebshopInlog varchar(100) NULL,
    kla_LeaseMaatschappijNummer int NOT NULL DEFAULT 0,
    kla_IsParticulier bit NOT NULL DEFAULT 0,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NOT NULL DEFAULT 0,
    PRIMARY KEY (kla_Klantnr)
)
GO

CREATE TABLE RelKlantsrt (
    klas_DefaultFaktuurLayout int NOT NULL DEFAULT 0,
    klas_DefaultPakbonLayout int NOT NULL DEFAULT 0,
    klas_Kodeklantsrt smallint NOT NULL,
    klas_Omschrijving varchar(100) NULL,
    klas_VrijeTekst varchar(max) NULL,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (klas_Kodeklantsrt)
)
GO

CREATE TABLE RelLeveranciers (
    lev_Leveranciernr int NOT NULL,
    lev_GUID uniqueidentifier NOT NULL,
    lev_Relatienr int NOT NULL DEFAULT 0,
    lev_Leverancierbeschrijving varchar(100) NULL,
    lev_KlantnrBijLeverancier varchar(100) NULL,
    lev_Betaalblokkade bit NOT NULL DEFAULT 0,
    lev_Krediettermijn smallint NOT NULL DEFAULT 0,
    lev_BetalingsKortingDagen smallint NOT NULL DEFAULT 0,
    lev_BetalingsKortingPercentage float NOT NULL DEFAULT 0,
    lev_KredietBeperkingDagen smallint NOT NULL DEFAULT 0,
    lev_KredietBeperkingPercentage float NOT NULL DEFAULT 0,
    lev_ValutaIsoCode varchar(100) NULL,
    lev_LeverSoort smallint NOT NULL DEFAULT 0,
    lev_Actief bit NOT NULL DEFAULT 0,
    lev_Kladblok varchar(max) NULL,
    lev_KladblokFinancieel varchar(max) NULL,
    lev_BackorderMogelijk bit NOT NULL DEFAULT 0,
    lev_PartsnetLeveranciernr int NOT NULL DEFAULT 0,
    lev_OrderrefVerplicht bit NOT NULL DEFAULT 0,
    lev_Incasso bit NOT NULL DEFAULT 0,
    lev_GrootboekCodering int NOT NULL DEFAULT 0,
    lev_IcvToepassen bit NOT NULL DEFAULT 0,
    lev_MinOrderBedrag float NOT NULL DEFAULT 0,
    lev_Bestelvoorkeur bit NOT NULL DEFAULT 0,
    lev_GoedOntInkPrijsUpd bit NOT NULL DEFAULT 0,
    lev_GoedOntVerkPrijsUpd bit NOT NULL DEFAULT 0,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (lev_Leveranciernr)
)
GO

CREATE TABLE RelLeversrt (
    levs_Kodeleversrt smallint NOT NULL,
    levs_Omschrijving varchar(100) NULL,
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (levs_Kodeleversrt)
)
GO

CREATE TABLE AVastGeg (
    cfg_Key int NOT NULL,
    cfg_Betaalwijzes bit NOT NULL DEFAULT 0,
    cfg_BetaalwijzeDirectNaFaktuur bit NOT NULL DEFAULT 0,
    cfg_FinVoorraadadministratie bit NOT NULL DEFAULT 0,
    cfg_KlantKrediettermijn smallint NOT NULL DEFAULT 0,
    cfg_KlantKredietBepPerc decimal(9,2) NOT NULL DEFAULT 0,
    cfg_KlantKredietBepDagen smallint NOT NULL DEFAULT 0,
    cfg_KlantBetalingsKortPerc decimal(9,2) NOT NULL DEFAULT 0,
    cfg_KlantBetalingsKortDagen smallint NOT NULL DEFAULT 0,
    cfg_BackupPath varchar(100) NULL,
    cfg_BackupComprimeren bit NOT NULL DEFAULT 0,
    cfg_StandaardPathDoc varchar(100) NULL,
    cfg_BackupMelding bit NOT NULL DEFAULT 0,
    cfg_ExportBest bit NOT NULL DEFAULT 0,
    cfg_BTWPeriode smallint NOT NULL DEFAULT 0,
    cfg_VlgnrOrdernrPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrFaktuurnrPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrBestelordernrPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrJournaalnrPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrPakbonnrPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrLaatsteNulfaktuurPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrLaatsteStuknrInkoopPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrLaatsteGoedOntvnrPF bit NOT NULL DEFAULT 0,
    cfg_VlgnrLaatsteVrrdCorrPF bit NOT NULL DEFAULT 0,
    cfg_StoptOpOmschrijving bit NOT NULL DEFAULT 0,
    cfg_StoptOpStuksprijs bit NOT NULL DEFAULT 0,
    cfg_StoptOpTeLeveren bit NOT NULL DEFAULT 0,
    cfg_StoptOpKorting bit NOT NULL DEFAULT 0,
    cfg_StoptOpAdviesprijs bit NOT NULL DEFAULT 0,
    cfg_BackordersMogelijk bit NOT NULL DEFAULT 0,
    cfg_MeldingBijVoorraadNegatief bit NOT NULL DEFAULT 0,
    cfg_VoorraadMagNegatief bit NOT NULL DEFAULT 0,
    cfg_NegatieveVrrdBijInkoopNegeren bit NOT NULL DEFAULT 0,
    cfg_CheckBetTermijn bit NOT NULL DEFAULT 0,
    cfg_LijstExportPath varchar(100) NULL,
    cfg_ClieopPath varchar(100) NULL,
    cfg_ClieopTestmodus bit NOT NULL DEFAULT 0,
    cfg_AdministratiekostenMinOrderBedrag float NOT NULL DEFAULT 0,
    cfg_AdministratiekostenIntArtnr int NOT NULL DEFAULT 0,
    cfg_OrderkostenMinOrderBedrag float NOT NULL DEFAULT 0,
    cfg_OrderkostenIntArtnr int NOT NULL DEFAULT 0,
    cfg_IncassoLimietPerDebiteur float NOT NULL DEFAULT 0,
    cfg_VoorlopigeBoekingenToestaan bit NOT NULL DEFAULT 0,
    cfg_KlantnrEigenVoorraad int NOT NULL DEFAULT 0,
    cfg_ArtikelgroepArbeid int NOT NULL DEFAULT 0,
    cfg_DefaultLayoutVerkMarge int NULL,
    cfg_DefaultLayoutInkMarge int NULL,
    cfg_DefaultLayoutVerkBtw int NULL,
    cfg_DefaultLayoutInkBtw int NULL,
    cfg_DefaultLayoutAutoOrder int NULL,
    cfg_DefaultLayoutAutoFaktuur int NULL,
    cfg_DefaultLayoutAutobijlage int NULL,
    cfg_WerkorderAutomatischZoeken bit NOT NULL DEFAULT 0,
    cfg_BackupTemp varchar(100) NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    Uid smallint NULL,
    -- also mapped by 015's AVastGeg (LINQ to SQL): its key cfg_ID and the planning settings
    cfg_ID int IDENTITY(1,1) NOT NULL,
    cfg_FaktuurregelsNaarAutohistorie smallint NOT NULL DEFAULT 0, cfg_FaktuurAnnulerenToegestaan bit NOT NULL DEFAULT 0,
    cfg_VoorraadHistorieBijhouden bit NOT NULL DEFAULT 0, cfg_FaktuurStatistiekBijhouden bit NOT NULL DEFAULT 0,
    cfg_DagstatistiekBijhouden bit NOT NULL DEFAULT 0, cfg_ArbeidStatistiekBijhouden bit NOT NULL DEFAULT 0,
    cfg_ArtGroepArbeid int NOT NULL DEFAULT 0, cfg_ArtArbeidGesplitst int NOT NULL DEFAULT 0, cfg_KlantDefaultFaktuurLayout int NOT NULL DEFAULT 0,
    cfg_HbasePathConfigIni varchar(150) NOT NULL DEFAULT '', cfg_GoeOnt_Dagboek smallint NOT NULL DEFAULT 0,
    cfg_GoeOnt_TeOntvInkoopFakturen int NOT NULL DEFAULT 0, cfg_GoeOnt_Herwaardering int NOT NULL DEFAULT 0,
    cfg_VooKor_Dagboek smallint NOT NULL DEFAULT 0, cfg_VooKor_Verschillenrekening int NOT NULL DEFAULT 0,
    cfg_AfmeldenVia smallint NOT NULL DEFAULT 0, cfg_ExactMod bit NOT NULL DEFAULT 0, cfg_ExportPath varchar(100) NOT NULL DEFAULT '',
    cfg_KlantnrInterneFakturatie int NOT NULL DEFAULT 0, cfg_TijdInWoVerplicht bit NOT NULL DEFAULT 0,
    cfg_SluitbPerMutDatum bit NOT NULL DEFAULT 0, cfg_ResumeBoekingsverslag bit NOT NULL DEFAULT 0,
    cfg_BetaalBestandSelectieKnopPerLev bit NOT NULL DEFAULT 0, cfg_BetaalBestandVervallenSelecteren bit NOT NULL DEFAULT 0,
    cfg_InkoopMargeSysteemVerplicht bit NOT NULL DEFAULT 0,
    cfg_PlanningPeriode int NOT NULL DEFAULT 0, cfg_PlanningStartTijd datetime NOT NULL DEFAULT '1900-01-01',
    cfg_PlanningEindTijd datetime NOT NULL DEFAULT '1900-01-01', cfg_PlanningDuur int NOT NULL DEFAULT 0,
    cfg_PlanningOverboekControle bit NOT NULL DEFAULT 0, cfg_PlanningRefreshTime int NOT NULL DEFAULT 0,
    PRIMARY KEY (cfg_Key)
)
GO

CREATE TABLE Kenteken (
    ken_GUID uniqueidentifier NOT NULL,
    ken_Filiaalnr int NOT NULL DEFAULT 0,
    ken_Kenteken varchar(100) NULL,
    ken_Documenttype smallint NOT NULL DEFAULT 0,
    ken_Documentnr varchar(100) NULL,
    ken_TenaamstellingsCode1 varchar(100) NULL,
    ken_TenaamstellingsCode2 varchar(100) NULL,
    ken_Bestuurder int NOT NULL DEFAULT 0,
    ken_Eigenaar int NOT NULL DEFAULT 0,
    ken_Bedrijf int NOT NULL DEFAULT 0,
    ken_Automerk varchar(100) NULL,
    ken_Autotype varchar(100) NULL,
    ken_Uitvoering varchar(100) NULL,
    ken_Chasisnr varchar(100) NULL,
    ken_Carrosserietype varchar(100) NULL,
    ken_Brandstof1 varchar(100) NULL,
    ken_Brandstof2 varchar(100) NULL,
    ken_Voertuigsoort varchar(100) NULL,
    ken_kleur1 varchar(100) NULL,
    ken_kleur2 varchar(100) NULL,
    ken_DatumEersteToelating datetime NULL,
    ken_DatumAansprakelijkheid datetime NULL,
    ken_Tellerstand int NOT NULL DEFAULT 0,
    ken_TellerSoort varchar(100) NULL,
    ken_TellerRegistratieDatum datetime NULL,
    ken_TellerOKRDatum datetime NULL,
    ken_DatumAPK datetime NULL,
    ken_APKMeldDatum datetime NULL,
    ken_APKTransactieCode varchar(100) NULL,
    ken_UitvoeringGeldigVanaf datetime NULL,
    ken_UitvoeringGeldigTot datetime NULL,
    ken_Segment varchar(100) NULL,
    ken_Motorcode varchar(100) NULL,
    ken_Cillinderaantal smallint NULL,
    ken_CillinderInhoud smallint NULL,
    ken_TurboAanwezig bit NOT NULL DEFAULT 0,
    ken_RoetfilterAanwezig bit NOT NULL DEFAULT 0,
    ken_Aandrijving varchar(100) NULL,
    ken_Transmissie varchar(100) NULL,
    ken_TransmissieAantalVersnellingen smallint NULL,
    ken_WielenAantal smallint NULL,
    ken_DeurenAantal smallint NULL,
    ken_ZitplaatsenAantal smallint NULL,
    ken_Wielbasis float NULL,
    ken_Emissiecode varchar(100) NULL,
    ken_Energielabel varchar(100) NULL,
    ken_MassaLedigVoertuig smallint NULL,
    ken_MassaRijklaar smallint NULL,
    ken_MassaMaximaal smallint NULL,
    ken_MassaAanhangerOngeremd smallint NULL,
    ken_MassaAanhangerGeremd smallint NULL,
    ken_Laadvermogen smallint NULL,
    ken_InrichtingsCode smallint NULL,
    ken_G3InstallatieAanwezig bit NOT NULL DEFAULT 0,
    ken_Kleurcode1 varchar(100) NULL,
    ken_Kleurcode2 varchar(100) NULL,
    ken_Bekledingscode varchar(100) NULL,
    ken_Sleutelcode varchar(100) NULL,
    ken_Radiocode varchar(100) NULL,
    ken_Startcode varchar(100) NULL,
    ken_Alarmcode varchar(100) NULL,
    ken_Optiecode varchar(100) NULL,
    ken_VrijVeld1 varchar(100) NULL,
    ken_VrijVeld2 varchar(100) NULL,
    ken_VermogenKW smallint NULL,
    ken_VermogenKWBijTPM smallint NULL,
    ken_KoppelNM smallint NULL,
    ken_KoppelNMBijTPM smallint NULL,
    ken_Topsnelheid smallint NULL,
    ken_Acceleratie0100S float NULL,
    ken_VerbruikBuitenweg float NULL,
    ken_VerbruikStad float NULL,
    ken_VerbruikGemiddeld float NULL,
    ken_CO2Uitstoot float NULL,
    ken_Catologusprijs float NOT NULL DEFAULT 0,
    ken_BrutoBPMBedrag float NOT NULL DEFAULT 0,
    ken_ParallelImport bit NOT NULL DEFAULT 0,
    ken_Inkoopdatum datetime NULL,
    ken_Gekocht_Van int NOT NULL DEFAULT 0,
    ken_Ingekocht_via_margesysteem bit NOT NULL DEFAULT 0,
    ken_Betaalde_Inkoopprijs float NOT NULL DEFAULT 0,
    ken_Betaalde_inkoopprijs_excl float NOT NULL DEFAULT 0,
    ken_Gemaakte_Inkoopkosten float NOT NULL DEFAULT 0,
    ken_Garantiekosten float NOT NULL DEFAULT 0,
    ken_Overige_kosten float NOT NULL DEFAULT 0,
    ken_Verwachte_Verkoopprijs float NOT NULL DEFAULT 0,
    ken_Verkoopdatum datetime NULL,
    ken_Verkocht_via_margesysteem bit NOT NULL DEFAULT 0,
    ken_Verkoopprijs float NOT NULL DEFAULT 0,
    ken_GarantieAanvang datetime NULL,
    ken_GarantietermijnMaanden smallint NOT NULL DEFAULT 0,
    ken_AanvullendeGarantieMaanden smallint NOT NULL DEFAULT 0,
    ken_SoortGarantie varchar(100) NULL,
    ken_VerkoopOmschrijving varchar(100) NULL,
    ken_Winst float NOT NULL DEFAULT 0,
    ken_Schade varchar(100) NULL,
    ken_RDW_kode varchar(100) NULL,
    ken_Historie varchar(max) NULL,
    ken_HBaseMerk varchar(100) NULL,
    ken_HBaseType int NOT NULL DEFAULT 0,
    ken_Kladblok varchar(max) NULL,
    ken_Modeljaar smallint NOT NULL DEFAULT 0,
    Uid int NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    ken_BandenGewisseld bit NULL,
    ken_DatumEersteInschrijving datetime NULL,
    ken_DatumAPKExtern bit NULL,
    ken_AircoAanwezig bit NULL,
    ken_OrderMelding varchar(100) NULL,
    ken_IsLeenauto bit NULL,
    ken_IsHuurauto bit NULL,
    ken_Huurlabel varchar(100) NULL,
    ken_Trekhaak bit NULL,
    ken_Ktype int NULL,
    ken_Distributieriem_Vervang_Datum datetime NULL,
    ken_Distributieriem_Vervang_Tellerstand int NULL,
    ken_Distributieriem_Interval_Maanden int NULL,
    ken_Distributieriem_Interval_Afstand int NULL,
    ken_Interieurfilter_Vervangen datetime NULL,
    ken_Olie_Vervang_Datum datetime NULL,
    ken_Olie_Vervang_Tellerstand int NULL,
    ken_Olie_Interval_Maanden int NULL,
    ken_Olie_Interval_Afstand int NULL,
    ken_KentekenVerkort varchar(20) NULL,
    ken_Brandstof varchar(10) NULL,
    ken_Kilometerstand int NULL,
    ken_Datum_afg_deel1 datetime NULL,
    PRIMARY KEY (ken_GUID)
)
GO

CREATE TABLE RaiVastGeg (
    rai_Leveranciernr int NOT NULL,
    rai_VeldVerkoop int NOT NULL DEFAULT 0,
    rai_VeldInkoop int NOT NULL DEFAULT 0,
    rai_BtwKode int NOT NULL DEFAULT 0,
    rai_VrdKode int NOT NULL DEFAULT 0,
    rai_MinVrd float NOT NULL DEFAULT 0,
    rai_MaxVrd float NOT NULL DEFAULT 0,
    rai_Bestelblk bit NOT NULL DEFAULT 0,
    rai_PopkdOvernemen bit NOT NULL DEFAULT 0,
    rai_PrijsPerOvernemen bit NOT NULL DEFAULT 0,
    rai_OmschrijvingOvernemen bit NOT NULL DEFAULT 0,
    rai_Hoofdletters bit NOT NULL DEFAULT 0,
    rai_Herkomst varchar(100) NULL,
    rai_FaktorVerkPrijs float NOT NULL DEFAULT 0,
    rai_Afronding float NOT NULL DEFAULT 0,
    rai_ViaArtLev bit NOT NULL DEFAULT 0,
    rai_PrijsUpdate bit NOT NULL DEFAULT 0,
    rai_StatGeldOvernemen bit NOT NULL DEFAULT 0,
    rai_VerwBijdrOvernemen bit NOT NULL DEFAULT 0,
    rai_EANnr varchar(100) NULL,
    rai_AutomatischInlezen bit NOT NULL DEFAULT 0,
    rai_EANnrOvernemen bit NOT NULL DEFAULT 0,
    rai_Basisprijs int NOT NULL DEFAULT 0,
    rai_TypeAfronding int NOT NULL DEFAULT 0,
    rai_ExtraLeveranciernr int NOT NULL DEFAULT 0,
    Uid int NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    PRIMARY KEY (rai_Leveranciernr)
)
GO

CREATE TABLE BestelOrderHeader (
    bo_Filiaalnr smallint NOT NULL,
    bo_Ordernr int NOT NULL,
    bo_Levnr int NOT NULL DEFAULT 0,
    bo_Leversoort int NOT NULL DEFAULT 0,
    bo_LeversoortOmschrijving varchar(100) NULL,
    bo_Naam varchar(100) NULL,
    bo_ContactPers varchar(100) NULL,
    bo_Adres varchar(100) NULL,
    bo_Nr varchar(100) NULL,
    bo_Postcode varchar(100) NULL,
    bo_Plaats varchar(100) NULL,
    bo_Land varchar(100) NULL,
    bo_Telefoonnr varchar(100) NULL,
    bo_Faxnr varchar(100) NULL,
    bo_AfhalenBezorgen varchar(100) NULL,
    bo_AflDatumTijd datetime NOT NULL DEFAULT '1900-01-01',
    bo_Referentie varchar(100) NULL,
    bo_OrderDatum datetime NOT NULL DEFAULT '1900-01-01',
    bo_LaatsteMutatiedatum datetime NOT NULL DEFAULT '1900-01-01',
    bo_TotaalbedragExclBtw float NOT NULL DEFAULT 0,
    bo_Status smallint NOT NULL DEFAULT 0,
    bo_Soort int NOT NULL DEFAULT 0,
    bo_CentraleInkooporder bit NOT NULL DEFAULT 0,
    bo_Inkopernr int NOT NULL DEFAULT 0,
    bo_Inkopernaam varchar(100) NULL,
    bo_ISOCode varchar(100) NULL,
    bo_Koers float NULL,
    bo_PartsnetStatus smallint NOT NULL DEFAULT 0,
    bo_Partsnetordernr varchar(100) NULL,
    bo_InternRegelnr int NOT NULL DEFAULT 0,
    bo_Verkoopordernr int NOT NULL DEFAULT 0,
    Uid smallint NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    PRIMARY KEY (bo_Filiaalnr, bo_Ordernr)
)
GO

CREATE TABLE BestelOrderDetail (
    bod_Filiaalnr smallint NOT NULL,
    bod_Ordernr int NOT NULL,
    bod_InternRegelnr int NOT NULL,
    bod_Regelnr smallint NOT NULL DEFAULT 0,
    bod_InternArtikelnr int NOT NULL DEFAULT 0,
    bod_Artikelnr varchar(100) NULL,
    bod_ArtikelnrLev varchar(100) NULL,
    bod_Omschrijving varchar(100) NULL,
    bod_InkoopprijsArtikelStam float NULL,
    bod_Brutoprijs float NULL,
    bod_Kortingsperc float NULL,
    bod_Nettoprijs float NULL,
    bod_AantalLev float NULL,
    bod_Aantal float NULL,
    bod_AantalOntvangen float NULL,
    bod_OmschrijvingResponse varchar(100) NULL,
    bod_BrutoprijsResponse float NULL,
    bod_KortingspercResponse float NULL,
    bod_NettoprijsResponse float NULL,
    bod_AantalResponse float NULL,
    bod_PrijsEenheid smallint NULL,
    bod_PrijsEenheidLev smallint NULL,
    bod_VerpakkingsEenheid varchar(100) NULL,
    bod_Verpakkingsfactor float NULL,
    bod_BestelEenheid float NULL,
    bod_Btwcode smallint NULL,
    bod_Regelsoort varchar(100) NULL,
    bod_RegelTotaal float NULL,
    bod_Artikelgroep int NULL,
    bod_Kourantheidskode varchar(100) NULL,
    bod_Kode_Voorraad smallint NULL,
    bod_Ordernrverkoop int NULL,
    bod_Regelnrverkoop int NULL,
    bod_RegelnrOorspronkelijk int NULL,
    bod_BrutoprijsLev float NULL,
    bod_NettoprijsLev float NULL,
    bod_Kortingscode int NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (bod_Filiaalnr, bod_Ordernr, bod_InternRegelnr)
)
GO

CREATE TABLE VoorCorDetail (
    TmsCreate datetime NULL,
    TmsUpdate datetime NULL,
    Uid smallint NULL,
    vcd_Aantal decimal(18,4) NULL,
    vcd_ArtikelGroepOmschrijving varchar(100) NULL,
    vcd_Artikelnr varchar(100) NULL,
    vcd_BedragTotaal decimal(18,4) NULL,
    vcd_Correctienr int NOT NULL,
    vcd_Filiaalnr smallint NOT NULL,
    vcd_Gip decimal(18,4) NULL,
    vcd_InternArtikelnr int NOT NULL DEFAULT 0,
    vcd_Omschrijving varchar(100) NULL,
    vcd_Regelnr smallint NOT NULL,
    vcd_Regelsoort varchar(100) NULL,
    PRIMARY KEY (vcd_Filiaalnr, vcd_Correctienr, vcd_Regelnr)
)
GO

CREATE TABLE AtlSoortOrder (
    atlso_Internnr smallint NOT NULL,
    atlso_Naam varchar(100) NULL,
    atlso_Omschrijving varchar(100) NULL,
    PRIMARY KEY (atlso_Internnr)
)
GO

CREATE TABLE VoorCorkode (voor_kode int NOT NULL PRIMARY KEY, voor_omschrijving varchar(100) NULL, voor_grootboekrekening int NOT NULL DEFAULT 0)
GO

CREATE TABLE BandenOpslag (
    bo_BandenOpslagId int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    bo_KentekenGuid uniqueidentifier NOT NULL,
    bo_DatumInOpslag datetime NOT NULL,
    bo_DatumUitOpslag datetime NOT NULL,
    bo_Status int NOT NULL DEFAULT 0
)
GO

CREATE TABLE BandenOpslagBand (
    bob_BandenOpslagBandId int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    bob_BandenOpslagId int NOT NULL,
    bob_KentekenGuid uniqueidentifier NOT NULL,
    bob_Seizoen int NOT NULL DEFAULT 0,
    bob_InclusiefVelg bit NOT NULL DEFAULT 0,
    bob_BacCode varchar(20) NULL,
    bob_Merk varchar(50) NULL,
    bob_Type varchar(50) NULL,
    bob_Maat varchar(50) NULL,
    bob_Locatie varchar(50) NULL,
    bob_Positie varchar(10) NULL,
    bob_Profieldiepte decimal(5,1) NOT NULL DEFAULT 0,
    bob_InOpslag bit NOT NULL DEFAULT 0,
    bob_Opmerking varchar(max) NULL,
    bob_Waarde decimal(18,2) NOT NULL DEFAULT 0
)
GO

-- BPM (registration tax) depreciation by age in months.
CREATE TABLE BPMtabel (
    bpmn_ouderdom_vanaf_maanden int NOT NULL,
    bpmn_ouderdom_tot_maanden int NOT NULL PRIMARY KEY,
    bpmn_bpm_afschrijving decimal(9,4) NULL,
    bpmn_maand_afschrijving decimal(9,4) NULL,
    bpmt_bpm_afschrijving decimal(9,4) NULL
)
GO

-- Orders (work orders), packing slips, invoices and their lines: the columns 024 reads and writes.
CREATE TABLE OrderHeader (
    oh_Filiaalnr smallint NOT NULL,
    oh_Ordernr int NOT NULL,
    oh_Klantnr int NOT NULL DEFAULT 0,
    oh_KentekenGuid uniqueidentifier NULL,
    oh_Kenteken varchar(20) NULL,
    oh_Automerk varchar(100) NULL,
    oh_Autotype varchar(100) NULL,
    oh_Chasisnr varchar(100) NULL,
    oh_Kilometerstand int NULL,
    oh_Passant bit NULL,
    oh_AlvitecID int NULL,
    oh_Naam varchar(100) NULL,
    oh_Adres varchar(100) NULL,
    oh_Nr varchar(20) NULL,
    oh_Postcode varchar(20) NULL,
    oh_Plaats varchar(100) NULL,
    oh_Telefoonnr varchar(50) NULL,
    oh_Orderdatum datetime NOT NULL DEFAULT GETDATE(),
    oh_LaatsteMutatiedatum datetime NOT NULL DEFAULT GETDATE(),
    oh_Notities varchar(max) NULL,
    oh_ReferentieKlant varchar(100) NULL,
    oh_Klantsoort int NULL,
    oh_KlantsoortOmschrijving varchar(100) NULL,
    oh_ContactPers varchar(100) NULL,
    oh_Land varchar(100) NULL,
    oh_CorrType tinyint NULL,
    oh_CorrKlantnr int NULL,
    oh_CorrNaam varchar(100) NULL,
    oh_CorrTelefoonnr varchar(100) NULL,
    oh_CorrEMail varchar(100) NULL,
    oh_CorrAdres varchar(100) NULL,
    oh_CorrNr varchar(20) NULL,
    oh_CorrPostcode varchar(20) NULL,
    oh_CorrPlaats varchar(100) NULL,
    oh_CorrLand varchar(100) NULL,
    oh_AflDatumTijd datetime NULL,
    oh_AfhalenBezorgen varchar(100) NULL,
    oh_Krediettermijn int NULL,
    oh_TotaalbedragExclBtw decimal(18,4) NULL,
    oh_Status int NULL,
    oh_Soort int NULL,
    oh_Verkopernr int NULL,
    oh_Verkopernaam varchar(100) NULL,
    oh_BTWBerekenen bit NULL,
    oh_FaktInSerie bit NULL,
    oh_ISOCode varchar(10) NULL,
    oh_Koers decimal(18,4) NULL,
    oh_InternRegelnr int NULL,
    oh_HFSPasnr int NULL,
    oh_RouteID int NULL,
    oh_RouteCode varchar(100) NULL,
    oh_RouteNaam varchar(100) NULL,
    oh_RouteTijd datetime NULL,
    oh_Markering int NULL,
    oh_OrderkostenBerekenen bit NULL,
    oh_GeplandeTijd datetime NULL,
    oh_BestedeTijd datetime NULL,
    oh_EMail varchar(100) NULL,
    oh_ROBNummer int NULL,
    oh_AutoverkoopHeaderGuid uniqueidentifier NULL,
    oh_PlanningID uniqueidentifier NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (oh_Filiaalnr, oh_Ordernr)
)
GO

CREATE TABLE OrderDetail (
    od_Filiaalnr smallint NOT NULL,
    od_Ordernr int NOT NULL,
    od_Regelnr int NOT NULL,
    od_InternRegelnr int NULL,
    od_InternArtikelnr int NOT NULL DEFAULT 0,
    od_AutoverkoopDetailGuid uniqueidentifier NULL,
    od_LinkID uniqueidentifier NULL,
    od_UniqueID uniqueidentifier NULL,
    od_Regelsoort varchar(1) NOT NULL DEFAULT 'A',
    od_Artikelnr varchar(100) NULL,
    od_Omschrijving varchar(100) NULL,
    od_Aantal decimal(18,4) NULL DEFAULT 0,
    od_Brutoprijs decimal(18,4) NULL DEFAULT 0,
    od_RegelTotaal decimal(18,4) NULL DEFAULT 0,
    od_BrutoprijsArtikelStam decimal(18,4) NULL,
    od_BrutoprijsOorspronkelijk decimal(18,4) NULL,
    od_KortingspercOorspronkelijk decimal(18,4) NULL,
    od_Kortingsperc decimal(18,4) NULL,
    od_KortingsCode int NULL,
    od_NettoprijsOorspronkelijk decimal(18,4) NULL,
    od_Nettoprijs decimal(18,4) NULL,
    od_AantalOorspronkelijk decimal(18,4) NULL,
    od_AantalTeLeveren decimal(18,4) NULL,
    od_AantalBO decimal(18,4) NULL,
    od_PrijsEenheid smallint NULL,
    od_VerpakkingsEenheid varchar(100) NULL,
    od_Verkoopeenheid decimal(18,4) NULL,
    od_Btwcode int NULL,
    od_RegelTotaalInclBTW decimal(18,4) NULL,
    od_ArtikelGroep int NULL,
    od_Kourantheidskode varchar(100) NULL,
    od_Kode_Voorraad smallint NULL,
    od_PartsnetOpgehaald smallint NULL,
    od_PrijsAangepastDoorGebruiker int NULL,
    od_RegelStatus int NULL,
    od_AantalBesteld decimal(18,4) NULL,
    TmsCreate datetime NULL DEFAULT GETDATE(),
    od_Printen int NULL,
    od_VerwerkingsID int NULL,
    od_VerwerkingKostenKent bit NULL,
    od_BovagKode int NULL,
    od_KostprijsArbeid decimal(18,4) NULL,
    PRIMARY KEY (od_Filiaalnr, od_Ordernr, od_Regelnr)
)
GO

CREATE TABLE AutoverkoopDetail (avd_GUID uniqueidentifier NOT NULL PRIMARY KEY, avd_HeaderGUID uniqueidentifier NULL, avd_KentekenGUID uniqueidentifier NULL,
    avd_DatumToegevoegd datetime NULL, avd_TransactieSoort smallint NOT NULL DEFAULT 0, avd_Margesysteem bit NOT NULL DEFAULT 0, avd_BPM decimal(18,2) NOT NULL DEFAULT 0, avd_BPMDatumAangepast datetime NULL,
    avd_Verkoopprijs decimal(18,2) NOT NULL DEFAULT 0, avd_VerkoopKorting decimal(18,2) NOT NULL DEFAULT 0, avd_VerkoopprijsNetto decimal(18,2) NOT NULL DEFAULT 0, avd_Inkoopprijs decimal(18,2) NOT NULL DEFAULT 0,
    avd_BTWPercentage decimal(18,2) NOT NULL DEFAULT 0, avd_AutoBTWBedrag decimal(18,2) NOT NULL DEFAULT 0, avd_AutoMargeWinstExBTW decimal(18,2) NOT NULL DEFAULT 0, avd_AutoExBtwExBPM decimal(18,2) NOT NULL DEFAULT 0,
    avd_AutoExBtwInclBPM decimal(18,2) NOT NULL DEFAULT 0, avd_AutoInBtwInBPM decimal(18,2) NOT NULL DEFAULT 0, avd_AutoInBtwExBPM decimal(18,2) NOT NULL DEFAULT 0, avd_Werkorder int NOT NULL DEFAULT 0,
    avd_LijstLayoutRegels int NOT NULL DEFAULT 0, avd_LijstLayoutBijlage int NOT NULL DEFAULT 0, avd_EigenVoorraadVraagGesteld bit NOT NULL DEFAULT 0, avd_Tellerstand int NOT NULL DEFAULT 0)
GO

CREATE TABLE OrderPBHeader (opbh_Filiaalnr smallint NOT NULL, opbh_Klantnr int NOT NULL, opbh_TotaalbedragExclBtw decimal(18,2) NOT NULL DEFAULT 0)
GO

CREATE TABLE OrderPBDetail (
    opbd_Filiaalnr smallint NOT NULL,
    opbd_Ordernr int NOT NULL,
    opbd_Regelnr int NOT NULL,
    opbd_InternArtikelnr int NOT NULL DEFAULT 0,
    opbd_Regelsoort varchar(1) NOT NULL DEFAULT 'A',
    opbd_AantalTeLeveren decimal(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (opbd_Filiaalnr, opbd_Ordernr, opbd_Regelnr)
)
GO

CREATE TABLE OrderHistHeader (
    ohh_Klantnr int NOT NULL,
    ohh_Filiaalnr smallint NOT NULL DEFAULT 0,
    ohh_Faktuurnr int NOT NULL DEFAULT 0,
    ohh_Ordernr int NOT NULL DEFAULT 0,
    ohh_Klantsoort int NOT NULL DEFAULT 0,
    ohh_KlantsoortOmschrijving varchar(100) NOT NULL DEFAULT '',
    ohh_Naam varchar(100) NOT NULL DEFAULT '',
    ohh_ContactPers varchar(100) NOT NULL DEFAULT '',
    ohh_Adres varchar(100) NOT NULL DEFAULT '',
    ohh_Nr varchar(100) NOT NULL DEFAULT '',
    ohh_Postcode varchar(100) NOT NULL DEFAULT '',
    ohh_Plaats varchar(100) NOT NULL DEFAULT '',
    ohh_Land varchar(100) NOT NULL DEFAULT '',
    ohh_CorrKlantnr int NOT NULL DEFAULT 0,
    ohh_CorrNaam varchar(100) NOT NULL DEFAULT '',
    ohh_CorrTelefoonnr varchar(100) NOT NULL DEFAULT '',
    ohh_CorrEMail varchar(100) NOT NULL DEFAULT '',
    ohh_CorrAdres varchar(100) NOT NULL DEFAULT '',
    ohh_CorrNr varchar(100) NOT NULL DEFAULT '',
    ohh_CorrPostcode varchar(100) NOT NULL DEFAULT '',
    ohh_CorrPlaats varchar(100) NOT NULL DEFAULT '',
    ohh_CorrLand varchar(100) NOT NULL DEFAULT '',
    ohh_Telefoonnr varchar(100) NOT NULL DEFAULT '',
    ohh_AflDatumTijd datetime NOT NULL DEFAULT '1900-01-01',
    ohh_AfhalenBezorgen varchar(100) NOT NULL DEFAULT '',
    ohh_ReferentieKlant varchar(100) NOT NULL DEFAULT '',
    ohh_Krediettermijn int NOT NULL DEFAULT 0,
    ohh_Orderdatum datetime NOT NULL DEFAULT '1900-01-01',
    ohh_LaatsteMutatiedatum datetime NOT NULL DEFAULT '1900-01-01',
    ohh_TotaalbedragExclBtw decimal(18,4) NOT NULL DEFAULT 0,
    ohh_Status int NOT NULL DEFAULT 0,
    ohh_Soort int NOT NULL DEFAULT 0,
    ohh_Verkopernr int NOT NULL DEFAULT 0,
    ohh_Verkopernaam varchar(100) NOT NULL DEFAULT '',
    ohh_BTWBerekenen bit NOT NULL DEFAULT 0,
    ohh_FaktInSerie bit NOT NULL DEFAULT 0,
    ohh_Faktuurdatum datetime NOT NULL DEFAULT '1900-01-01',
    ohh_BetalingskortPerc decimal(18,4) NOT NULL DEFAULT 0,
    ohh_KredietBepPerc decimal(18,4) NOT NULL DEFAULT 0,
    ohh_IncassokortPerc decimal(18,4) NOT NULL DEFAULT 0,
    ohh_BtwHoog decimal(18,4) NOT NULL DEFAULT 0,
    ohh_BtwLaag decimal(18,4) NOT NULL DEFAULT 0,
    ohh_GrslBtwH decimal(18,4) NOT NULL DEFAULT 0,
    ohh_GrslBtwL decimal(18,4) NOT NULL DEFAULT 0,
    ohh_GrslBtwN decimal(18,4) NOT NULL DEFAULT 0,
    ohh_BtwBedrHoog decimal(18,4) NOT NULL DEFAULT 0,
    ohh_BtwBedrLaag decimal(18,4) NOT NULL DEFAULT 0,
    ohh_Totaalfaktuur decimal(18,4) NOT NULL DEFAULT 0,
    ohh_TotBPMBedrag decimal(18,4) NOT NULL DEFAULT 0,
    ohh_TotExclBTWBPM decimal(18,4) NOT NULL DEFAULT 0,
    ohh_TotBTWBedrag decimal(18,4) NOT NULL DEFAULT 0,
    ohh_KredietBep decimal(18,4) NOT NULL DEFAULT 0,
    ohh_Incassokort decimal(18,4) NOT NULL DEFAULT 0,
    ohh_Proforma bit NOT NULL DEFAULT 0,
    ohh_ISOCode varchar(100) NOT NULL DEFAULT '',
    ohh_Koers decimal(18,4) NOT NULL DEFAULT 0,
    ohh_Teken varchar(100) NOT NULL DEFAULT '',
    ohh_InternRegelnr int NOT NULL DEFAULT 0,
    ohh_CodeExport bit NOT NULL DEFAULT 0,
    ohh_RouteID int NOT NULL DEFAULT 0,
    ohh_RouteCode varchar(100) NOT NULL DEFAULT '',
    ohh_RouteNaam varchar(100) NOT NULL DEFAULT '',
    ohh_RouteTijd datetime NOT NULL DEFAULT '1900-01-01',
    ohh_Markering int NOT NULL DEFAULT 0,
    ohh_OrderkostenBerekenen bit NOT NULL DEFAULT 0,
    ohh_PrintLayoutnr int NOT NULL DEFAULT 0,
    ohh_Kenteken varchar(100) NOT NULL DEFAULT '',
    ohh_KentekenGuid uniqueidentifier NULL,
    ohh_Automerk varchar(100) NOT NULL DEFAULT '',
    ohh_Autotype varchar(100) NOT NULL DEFAULT '',
    ohh_Chasisnr varchar(100) NOT NULL DEFAULT '',
    ohh_Kilometerstand int NOT NULL DEFAULT 0,
    ohh_GeplandeTijd datetime NOT NULL DEFAULT '1900-01-01',
    ohh_BestedeTijd datetime NOT NULL DEFAULT '1900-01-01',
    ohh_Notities varchar(max) NOT NULL DEFAULT '',
    ohh_EMail varchar(100) NOT NULL DEFAULT '',
    ohh_ROBNummer int NOT NULL DEFAULT 0,
    ohh_Passant bit NOT NULL DEFAULT 0,
    ohh_PrintDocumentID uniqueidentifier NULL,
    ohh_AutoverkoopHeaderGuid uniqueidentifier NULL,
    ohh_PlanningID uniqueidentifier NULL,
    TmsUpdate datetime NULL,
    TmsCreate datetime NULL,
    Uid smallint NULL,
    PRIMARY KEY (ohh_Filiaalnr, ohh_Faktuurnr)
)
GO

CREATE TABLE OrderBODetail (bood_InternArtikelnr int NOT NULL)
GO

CREATE TABLE OrderDetailSub (
    ods_InternArtikelnr int NOT NULL,
    ods_ID uniqueidentifier NOT NULL,
    ods_OrderDetailID uniqueidentifier NULL,
    ods_Filiaalnr smallint NULL,
    ods_Ordernr int NULL,
    ods_Regelnr int NULL,
    ods_InternRegelnr int NULL,
    ods_Artikelnr varchar(100) NULL,
    ods_Omschrijving varchar(100) NULL,
    ods_BrutoprijsArtikelStam decimal(18,4) NULL,
    ods_BrutoprijsOorspronkelijk decimal(18,4) NULL,
    ods_Brutoprijs decimal(18,4) NULL,
    ods_KortingspercOorspronkelijk decimal(18,4) NULL,
    ods_Kortingsperc decimal(18,4) NULL,
    ods_KortingsCode int NULL,
    ods_NettoprijsOorspronkelijk decimal(18,4) NULL,
    ods_Nettoprijs decimal(18,4) NULL,
    ods_AantalOorspronkelijk decimal(18,4) NULL,
    ods_Aantal decimal(18,4) NULL,
    ods_AantalTeLeveren decimal(18,4) NULL,
    ods_AantalBO decimal(18,4) NULL,
    ods_PrijsEenheid smallint NULL,
    ods_VerpakkingsEenheid varchar(100) NULL,
    ods_Verkoopeenheid decimal(18,4) NULL,
    ods_Btwcode int NULL,
    ods_Regelsoort varchar(100) NULL,
    ods_RegelTotaal decimal(18,4) NULL,
    ods_ArtikelGroep int NULL,
    ods_Kourantheidskode varchar(100) NULL,
    ods_Kode_Voorraad smallint NULL,
    ods_PartsnetOpgehaald smallint NULL,
    ods_PrijsAangepastDoorGebruiker int NULL,
    ods_RegelStatus int NULL,
    ods_AantalBesteld decimal(18,4) NULL,
    TmsCreate datetime NULL DEFAULT GETDATE(),
    ods_LinkID uniqueidentifier NULL,
    ods_Printen int NULL,
    ods_VerwerkingsID int NULL,
    ods_VerwerkingKostenKent bit NULL,
    ods_BovagKode int NULL,
    ods_KostprijsArbeid decimal(18,4) NULL,
    PRIMARY KEY (ods_ID)
)
GO

-- Issued licence plates (DeleteExtendedData frees them).
CREATE TABLE Kentekenplaat (
    kpr_Filiaalnr smallint NOT NULL,
    kpr_Kenteken varchar(20) NOT NULL DEFAULT '',
    kpr_Duplikaatkode smallint NOT NULL DEFAULT 0,
    kpr_DatumAfgifte datetime NOT NULL DEFAULT '1900-01-01',
    kpr_Klantnr int NOT NULL DEFAULT 0,
    kpr_Klantnaam varchar(100) NOT NULL DEFAULT '',
    kpr_IdentBewijs varchar(50) NOT NULL DEFAULT '',
    kpr_Bedrijvenpas varchar(50) NOT NULL DEFAULT '',
    kpr_AfgifteReden smallint NOT NULL DEFAULT 0,
    kpr_Opmerking varchar(max) NOT NULL DEFAULT '',
    kpr_DokumentAfgifte varchar(50) NOT NULL DEFAULT '',
    kpr_Ordernr int NOT NULL DEFAULT 0,
    kpr_InternRegelnr int NOT NULL DEFAULT 0,
    kpr_Verkoper int NOT NULL DEFAULT 0
)
GO

-- Sundry articles bought ('I') or sold ('V') on an order line.
CREATE TABLE Divart (
    diva_Filiaalnr smallint NOT NULL,
    diva_SoortAktie varchar(1) NOT NULL,
    diva_InternArtikelnr int NOT NULL DEFAULT 0,
    diva_Leveranciernr int NOT NULL DEFAULT 0,
    diva_VerkoopOrdernr int NOT NULL DEFAULT 0,
    diva_VerkoopOrderregelnr int NOT NULL DEFAULT 0
)
GO

-- Goods receipts, stock corrections and other rows that keep an article or supplier from being deleted.
CREATE TABLE GoedOntHeader (goe_Levnr int NOT NULL, goe_Filiaalnr smallint NOT NULL DEFAULT 0, goe_GoedOntnr int NOT NULL DEFAULT 0, goe_Naam varchar(100) NULL, goe_Boekingsdatum datetime NULL)
GO
CREATE TABLE GoedOntHistHeader (goeh_Levnr int NOT NULL)
GO
CREATE TABLE GoedOntDetail (goed_InternArtikelnr int NOT NULL, goed_Filiaalnr smallint NOT NULL DEFAULT 0, goed_GoedOntnr int NOT NULL DEFAULT 0, goed_Regelnr smallint NOT NULL DEFAULT 0, goed_Artikelnr varchar(100) NULL,
    goed_Omschrijving varchar(100) NULL, goed_Aantal decimal(18,4) NOT NULL DEFAULT 0, goed_AantalOntvangen decimal(18,4) NOT NULL DEFAULT 0, goed_Nettoprijs decimal(18,4) NOT NULL DEFAULT 0, goed_InkoopprijsArtikelstam decimal(18,4) NOT NULL DEFAULT 0)
GO
CREATE TABLE ArtikelMutaties (artm_InternArtikelnr int NOT NULL, artm_Levernr int NOT NULL DEFAULT 0)
GO
CREATE TABLE ArtikelVrrdLoc (artl_InternArtikelnr int NOT NULL)
GO
CREATE TABLE GipAanpasDetail (gapd_InternArtikelnr int NOT NULL)
GO
CREATE TABLE GipAanpasDetailHist (gapdh_InternArtikelnr int NOT NULL)
GO
CREATE TABLE SamengesteldArtikelDetail (
    sgad_InternArtikelnr int NOT NULL,
    sgad_id uniqueidentifier NOT NULL,
    sgad_sga_id uniqueidentifier NULL,
    sgad_Regelnr int NULL,
    sgad_InternRegelnr int NULL,
    sgad_Artikelnr varchar(100) NULL,
    sgad_Omschrijving varchar(100) NULL,
    sgad_BrutoprijsArtikelStam decimal(18,4) NULL,
    sgad_BrutoprijsOorspronkelijk decimal(18,4) NULL,
    sgad_Brutoprijs decimal(18,4) NULL,
    sgad_KortingspercOorspronkelijk decimal(18,4) NULL,
    sgad_Kortingsperc decimal(18,4) NULL,
    sgad_KortingsCode int NULL,
    sgad_NettoprijsOorspronkelijk decimal(18,4) NULL,
    sgad_Nettoprijs decimal(18,4) NULL,
    sgad_AantalOorspronkelijk decimal(18,4) NULL,
    sgad_Aantal decimal(18,4) NULL,
    sgad_AantalTeLeveren decimal(18,4) NULL,
    sgad_AantalBO decimal(18,4) NULL,
    sgad_PrijsEenheid smallint NULL,
    sgad_VerpakkingsEenheid varchar(100) NULL,
    sgad_Verkoopeenheid decimal(18,4) NULL,
    sgad_Btwcode int NULL,
    sgad_Regelsoort varchar(100) NULL,
    sgad_RegelTotaal decimal(18,4) NULL,
    sgad_ArtikelGroep int NULL,
    sgad_Kourantheidskode varchar(100) NULL,
    sgad_Kode_Voorraad smallint NULL,
    sgad_PartsnetOpgehaald smallint NULL,
    sgad_PrijsAangepastDoorGebruiker int NULL,
    sgad_RegelStatus int NULL,
    sgad_AantalBesteld decimal(18,4) NULL,
    PRIMARY KEY (sgad_id)
)
GO

-- Rows of an article that DeleteArtikel removes with it.
CREATE TABLE ArtikelSticker (as_InternArtikelnr int NOT NULL)
GO
CREATE TABLE ArtikelVrrdLeverancier (avl_InternArtikelnummer int NOT NULL)
GO
CREATE TABLE ArtWijzInSeriePrijs (awsp_InternArtikelnr int NOT NULL, awsp_InternArtikelnrNieuw int NOT NULL DEFAULT 0)
GO
CREATE TABLE Banden (
    bndn_InternArtikelnr int NOT NULL,
    bndn_Breedte int NOT NULL DEFAULT 0,
    bndn_Verhouding int NOT NULL DEFAULT 0,
    bndn_Diameter int NOT NULL DEFAULT 0,
    bndn_Snelheidsaanduiding varchar(10) NOT NULL DEFAULT '',
    bndn_Fabrikant varchar(50) NOT NULL DEFAULT '',
    bndn_Categorie varchar(50) NOT NULL DEFAULT '',
    bndn_Afbeelding varchar(255) NULL,
    bndn_AfbeeldingOrigineel varchar(255) NULL,
    bndn_LastUpdated datetime NULL
)
GO
CREATE TABLE KortInkoopActie (ikka_InternArtikelnr int NOT NULL, ikka_Levnr int NOT NULL DEFAULT 0, ikka_PrijsOfKorting decimal(18,4) NOT NULL DEFAULT 0, ikka_DatumTot datetime NULL)
GO
CREATE TABLE KortInkoopKond (kik_InternArtikelnr int NOT NULL)
GO
CREATE TABLE KortVerkActie (
    vkka_InternArtikelnr int NOT NULL,
    vkka_Artikelgroep int NOT NULL DEFAULT 0,
    vkka_Klantsoort int NOT NULL DEFAULT 0,
    vkka_DatumVan datetime NULL,
    vkka_DatumTot datetime NULL,
    vkka_IsKorting bit NOT NULL DEFAULT 0,
    vkka_PrijsOfKorting decimal(18,4) NOT NULL DEFAULT 0
)
GO
CREATE TABLE KortVerkKond (
    vkk_InternArtikelnr int NOT NULL,
    vkk_Klantnr int NOT NULL DEFAULT 0,
    vkk_Klantsoort int NOT NULL DEFAULT 0,
    vkk_Artikelgroep int NOT NULL DEFAULT 0,
    vkk_Popcode varchar(20) NOT NULL DEFAULT '',
    vkk_IsKorting smallint NOT NULL DEFAULT 0,
    vkk_PrijsOfKorting decimal(18,4) NOT NULL DEFAULT 0
)
GO
CREATE TABLE KortVerkStaffel (
    vkks_InternArtikelnr int NOT NULL,
    vkks_Klantnr int NOT NULL DEFAULT 0,
    vkks_Klantsoort int NOT NULL DEFAULT 0,
    vkks_Aantal int NOT NULL DEFAULT 0,
    vkks_DatumVan datetime NULL,
    vkks_DatumTot datetime NULL,
    vkks_IsKorting bit NOT NULL DEFAULT 0,
    vkks_PrijsOfKorting decimal(18,4) NOT NULL DEFAULT 0
)
GO

-- Bookkeeping, creditor and RAI rows that keep a supplier from being deleted (brf/brs_Subkode 2 = supplier).
CREATE TABLE Boekregelsfakt (brf_Relatienr int NOT NULL, brf_Subkode smallint NOT NULL)
GO
CREATE TABLE BoekregelsfaktHist (brf_Relatienr int NOT NULL, brf_Subkode smallint NOT NULL)
GO
CREATE TABLE BoekregelsSub (brs_Relatienr int NOT NULL, brs_Subkode smallint NOT NULL)
GO
CREATE TABLE BoekregelsSubHist (brs_Relatienr int NOT NULL, brs_Subkode smallint NOT NULL)
GO
CREATE TABLE ArtikelgroepInkoop (agi_Leverancier int NOT NULL)
GO
CREATE TABLE Crereg (cmr_crednr int NOT NULL)
GO
CREATE TABLE RaiArtgroepLev (agl_Leverancier int NOT NULL, agl_ArtgroepLev varchar(20) NOT NULL DEFAULT '', agl_Artgroep int NOT NULL DEFAULT 0)
GO
CREATE TABLE Raidetail (raid_Leverancier int NOT NULL)
GO
CREATE TABLE RaiHeader (raih_Leverancier int NOT NULL)
GO
CREATE TABLE RaiKortingkodes (raik_Leverancier int NOT NULL)
GO
CREATE TABLE RaiLeveranciers (rale_Leverancier int NOT NULL)
GO

-- A customer with its invoice address (the relation's standard address) for layouts.
CREATE VIEW LijstLayRelKlanten AS
SELECT k.kla_Klantnr, r.rel_Naam, a.adr_Naam AS adrf_Naam, a.adr_Adres AS adrf_Adres, a.adr_Nr AS adrf_Nr, a.adr_Postcode AS adrf_Postcode, a.adr_Plaats AS adrf_Plaats
FROM RelKlanten k JOIN Relaties r ON r.rel_InternRelatienr = k.kla_Relatienr
LEFT JOIN RelAdres a ON a.adr_Relatienr = k.kla_Relatienr AND a.adr_Standaard = 1
GO

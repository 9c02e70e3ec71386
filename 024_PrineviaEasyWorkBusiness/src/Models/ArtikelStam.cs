/*
 * Represents one article record whose constructor gives most fields a non-null starting value, so
 * code reading a new instance meets no null strings. Strings start empty, dates start at 1 January
 * 1900, the article is marked active, and it gets a fresh Guid. Fields the constructor leaves
 * alone keep the language defaults: ids, sizes and prices are zero, the other bools are false, and
 * the nullable audit fields are null. All properties are virtual so a runtime subclass can
 * override them.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class ArtikelStam
    {

        public ArtikelStam()
        {
            // Dates start at 1 January 1900 rather than DateTime.MinValue, and the same value is
            // used for art_PrijsUpdateDatum and art_RaiUpdateDatum, so code testing whether a date
            // was ever set must compare against this value.
            art_AanmaakDatum = new DateTime(1900, 1, 1);
            art_AanvOmschrijving1 = "";
            art_AanvOmschrijving2 = "";
            art_Actief = true;

            art_Artikelnr = "";
            art_Barcode = "";
            // art_BTWCode starts at 2, not zero, so code building an article from another source
            // must overwrite it explicitly if another code applies.
            art_BTWCode = 2;

            // Each construction calls Guid.NewGuid, so two new instances get different art_GUID
            // values; assigning art_GUID afterwards replaces the generated one.
            art_GUID = Guid.NewGuid();
            art_Herkomst_Artikel = "";
            art_Kenmerk1 = "";
            art_Kenmerk2 = "";
            art_Kenmerk3 = "";
            art_Kladblok = "";
            art_Kode_voorraad = 0;
            art_Kourantheidskode = "";
            art_Kourantheidskode_Voorlaatste = "";

            art_Omschrijving = "";
            // art_Prijseenheid defaults to 1 while art_Verkoopeenheid defaults to 0M, so dividing
            // by art_Prijseenheid on a new article does not hit zero, but dividing by
            // art_Verkoopeenheid does.
            art_Prijseenheid = 1;
            art_PrijsUpdateDatum = new DateTime(1900, 1, 1);
            art_RaiUpdateDatum = new DateTime(1900, 1, 1);
            art_Sorteercode = "";

            art_Verkoopeenheid = 0M;
            art_Verkort_Artikelnr = "";
            art_Verpakkingseenheid = "st.";

            art_Zoekindex1 = "";
            art_Zoekindex2 = "";
            art_Zoekindex3 = "";
            art_Zoekindex4 = "";
            art_Zoekindex5 = "";
        }
        #region Properties
        public virtual DateTime art_AanmaakDatum { get; set; }
        public virtual string art_AanvOmschrijving1 { get; set; }
        public virtual string art_AanvOmschrijving2 { get; set; }
        public virtual bool art_Actief { get; set; }
        /// <summary>
        /// The int link fields, such as art_AltInternartikelnr1, art_VervangenDoorInternArtikelnr
        /// and the other InternArtikelnr fields, are not nullable and get no constructor value, so
        /// a new article holds 0 in each.
        /// </summary>
        public virtual int art_AltInternartikelnr1 { get; set; }
        public virtual int art_AltInternartikelnr2 { get; set; }
        public virtual int art_Artikelgroep { get; set; }
        public virtual string art_Artikelnr { get; set; }
        public virtual string art_Barcode { get; set; }
        public virtual bool art_BeperktHoudbaar { get; set; }
        public virtual bool art_BestelBlokkade { get; set; }
        public virtual decimal art_Breedte { get; set; }
        public virtual short art_BTWCode { get; set; }
        public virtual bool art_CentraleInkoop { get; set; }
        public virtual bool art_ConsignatieVoorraad { get; set; }
        public virtual bool art_EtiketAfdrukken { get; set; }
        public virtual int art_EtiketVastAantal { get; set; }
        public virtual bool art_GeenAutUpdVerkoopprijs { get; set; }
        public virtual decimal art_Gewicht { get; set; }
        public virtual Guid art_GUID { get; set; }
        public virtual string art_Herkomst_Artikel { get; set; }
        public virtual int art_HoofdLevnr { get; set; }
        public virtual decimal art_Hoogte { get; set; }
        public virtual int art_InternArtikelnr { get; set; }
        public virtual string art_Kenmerk1 { get; set; }
        public virtual string art_Kenmerk2 { get; set; }
        public virtual string art_Kenmerk3 { get; set; }
        public virtual string art_Kladblok { get; set; }
        public virtual short art_Kode_voorraad { get; set; }
        public virtual string art_Kourantheidskode { get; set; }
        public virtual string art_Kourantheidskode_Voorlaatste { get; set; }
        public virtual decimal art_Lengte { get; set; }
        public virtual bool art_NietOpPrijslijstGarage { get; set; }
        public virtual string art_Omschrijving { get; set; }
        public virtual short art_Prijseenheid { get; set; }
        public virtual DateTime art_PrijsUpdateDatum { get; set; }
        public virtual int art_Produktsoort { get; set; }
        public virtual DateTime art_RaiUpdateDatum { get; set; }
        public virtual bool art_RetourBlokkade { get; set; }
        public virtual short art_Soort { get; set; }
        public virtual string art_Sorteercode { get; set; }
        public virtual decimal art_StatieGeld { get; set; }
        public virtual int art_StatiegeldInternArtikelnr { get; set; }
        public virtual bool art_Verkoopblokkade { get; set; }
        public virtual decimal art_Verkoopeenheid { get; set; }
        public virtual decimal art_Verkoopprijs { get; set; }
        public virtual string art_Verkort_Artikelnr { get; set; }
        public virtual string art_Verpakkingseenheid { get; set; }
        public virtual int art_VervangenDoorInternArtikelnr { get; set; }
        public virtual decimal art_Verwbijdr { get; set; }
        public virtual int art_VerwbijdrInternArtikelnr { get; set; }
        public virtual string art_Zoekindex1 { get; set; }
        public virtual string art_Zoekindex2 { get; set; }
        public virtual string art_Zoekindex3 { get; set; }
        public virtual string art_Zoekindex4 { get; set; }
        public virtual string art_Zoekindex5 { get; set; }
        public virtual DateTime? TmsCreate { get; set; }
        public virtual DateTime? TmsUpdate { get; set; }
        /// <summary>
        /// Uid is int? here, while AVastGeg, ArtikelVrrdGeg, Bdrnaam and RelLeversrt declare it
        /// short?, so copying a value from this class to those needs an explicit cast.
        /// </summary>
        public virtual int? Uid { get; set; }
        #endregion
    }
}

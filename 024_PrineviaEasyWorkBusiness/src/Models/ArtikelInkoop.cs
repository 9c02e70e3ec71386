/*
 * Holds the purchase data of one article at one supplier: the supplier's article number,
 * packaging, order and price units, purchase price, currency, discount and deposit amounts.
 * Identity rests only on the pair arti_InternArtikelnr and arti_Levnr, and Equals and GetHashCode
 * both use just that pair, so instances work as keys in hashed collections.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    /// <summary>
    /// POCO class for object ArtikelInkoop
    /// </summary>
    public class ArtikelInkoop
    {
        /// <summary>
        /// Default constructor for object ArtikelInkoop.
        /// </summary>
        public ArtikelInkoop()
        {
            // A new object starts with empty strings rather than null, factors and units of 1, and
            // currency "EUR", while the numeric keys, price and amounts stay 0.
            arti_ArtikelnrLev = "";
            arti_Verpakkingseenheid = "";
            arti_Verpakkingsfactor = 1;
            arti_Besteleenheid = 1;
            arti_Prijseenheid = 1;
            arti_Valuta = "EUR";
        }

        public virtual int arti_InternArtikelnr { get; set; }
        public virtual int arti_Levnr { get; set; }
        public virtual string arti_ArtikelnrLev { get; set; }
        public virtual int arti_ArtikelgroepLev { get; set; }
        public virtual string arti_Verpakkingseenheid { get; set; }
        public virtual decimal arti_Verpakkingsfactor { get; set; }
        public virtual decimal arti_Besteleenheid { get; set; }
        public virtual short arti_Prijseenheid { get; set; }
        public virtual decimal arti_InkoopPrijs { get; set; }
        public virtual string arti_Valuta { get; set; }
        public virtual decimal arti_InkoopHandelsKorting { get; set; }
        public virtual int arti_StatieGeldInternArtikelnr { get; set; }
        public virtual decimal arti_StatieGeld { get; set; }
        public virtual int arti_VerwbijdrInternArtikelnr { get; set; }
        public virtual decimal arti_Verwbijdr { get; set; }
        public virtual DateTime? TmsCreate { get; set; }
        public virtual DateTime? TmsUpdate { get; set; }
        public virtual short? Uid { get; set; }


        override public bool Equals(Object obj)
        {
            //Check for null and compare run-time types.
            if ((obj == null))
            {
                return false;
            }
            // The as-cast yields null for any object that is not an ArtikelInkoop, so comparing
            // with another type returns false instead of throwing.
            ArtikelInkoop other = obj as ArtikelInkoop;
            if (other == null)
            {
                return false;
            }

            // Price, currency and timestamps are ignored, so two objects with the same article and
            // supplier numbers count as equal even when their prices differ.
            if (arti_InternArtikelnr == other.arti_InternArtikelnr && arti_Levnr == other.arti_Levnr)
            {
                return true;
            }

            return false;
        }

        override public int GetHashCode()
        {
            // For an int, GetHashCode returns the value itself, so article 5 at supplier 7 gives
            // 13 + 5 + 7 = 25, and equal objects always hash alike.
            return 13 + this.arti_InternArtikelnr.GetHashCode() + this.arti_Levnr.GetHashCode();
        }



    }
    // End of class ArtikelInkoop
}

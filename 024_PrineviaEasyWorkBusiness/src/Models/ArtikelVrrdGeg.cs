/*
 * Holds the avr_ quantity and price figures for one avr_InternArtikelnr in one avr_Filiaalnr, and
 * both Equals and GetHashCode treat that pair as the object's identity.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class ArtikelVrrdGeg
    {
        public ArtikelVrrdGeg()
        {
            avr_PickingLocatieArtikel = "";
            // Both timestamps are set to local DateTime.Now at construction, so on a new instance
            // they are not null, unlike models that leave them unset.
            TmsCreate = DateTime.Now;
            TmsUpdate = DateTime.Now;
        }

        public virtual decimal avr_Backorder { get; set; }
        public virtual bool avr_BestelBlokkade { get; set; }
        public virtual decimal avr_BesteldeVoorraad { get; set; }
        public virtual short avr_Filiaalnr { get; set; }
        public virtual decimal avr_GemiddeldeInkoopPrijs { get; set; }
        public virtual decimal avr_GereserveerdeVoorraad { get; set; }
        public virtual int avr_InternArtikelnr { get; set; }
        public virtual decimal avr_Maximaal { get; set; }
        public virtual decimal avr_Minimaal { get; set; }
        public virtual string avr_PickingLocatieArtikel { get; set; }
        public virtual decimal avr_Technisch { get; set; }

        public virtual DateTime? TmsCreate { get; set; }
        public virtual DateTime? TmsUpdate { get; set; }
        public virtual short? Uid { get; set; }

        /// <summary>
        /// Two instances are equal when both key fields match, whatever their quantities; the as
        /// cast also accepts subclasses such as runtime proxies.
        /// </summary>
        public override bool Equals(object obj)
        {
            //Check for null and compare run-time types.
            if (obj == null)
                return false;
            var objArtVrrdGeg = obj as ArtikelVrrdGeg;
            if (objArtVrrdGeg == null)
                return false;
            else
                return avr_Filiaalnr == objArtVrrdGeg.avr_Filiaalnr &&
                       avr_InternArtikelnr == objArtVrrdGeg.avr_InternArtikelnr;
        }

        /// <summary>
        /// If either key field changes after the object is placed in a hash set or dictionary, its
        /// hash changes and lookups no longer find it.
        /// </summary>
        public override int GetHashCode()
        {
            return 13 + avr_Filiaalnr.GetHashCode() + avr_InternArtikelnr.GetHashCode();
        }
    }
}

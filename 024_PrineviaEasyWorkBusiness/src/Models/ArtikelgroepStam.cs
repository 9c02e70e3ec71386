/*
 * Holds the master data of one article group: its assortment and web groups, ledger account
 * numbers, purchase discount, minimum margin, brand fields and a budget flag, plus create and
 * update timestamps.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    /// <summary>
    /// POCO class for object ArtikelgroepStam
    /// </summary>
    public class ArtikelgroepStam
    {
        /// <summary>
        /// Default constructor for object ArtikelgroepStam.
        /// </summary>
        public ArtikelgroepStam()
        {
            // The three text fields start empty instead of null, while numbers default to 0, the
            // flag to false and the timestamps and Uid to null.
            artg_Merk = "";
            artg_Merkkode = "";
            artg_Omschrijving = "";
        }

        public virtual int artg_Artikelgroep { get; set; }
        public virtual int artg_Assortimentsgroep { get; set; }
        public virtual int artg_GrtbkrekKostprijsVerkopen { get; set; }
        public virtual int artg_GrtbkrekNietVoorraad { get; set; }
        public virtual int artg_GrtbkrekOmzet { get; set; }
        public virtual int artg_GrtbkrekVoorraad { get; set; }
        public virtual decimal artg_Inkoopkorting { get; set; }
        public virtual string artg_Merk { get; set; }
        public virtual string artg_Merkkode { get; set; }
        public virtual decimal artg_MinimumWinstmarge { get; set; }
        public virtual bool artg_NietInBudget { get; set; }
        public virtual string artg_Omschrijving { get; set; }
        public virtual int artg_Webgroep { get; set; }
        public virtual DateTime? TmsCreate { get; set; }
        public virtual DateTime? TmsUpdate { get; set; }
        /// <summary>
        /// Uid is an int? here, whereas ArtikelInkoop declares it as short?.
        /// </summary>
        public virtual int? Uid { get; set; }
    }
    // End of class ArtikelgroepStam
}

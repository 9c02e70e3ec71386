/*
 * Holds one bdr_ record per bdr_Filiaalnr, made up mostly of strings, a handful of int fields and
 * nullable audit fields, with no behaviour beyond its virtual properties.
 */
using System;
using NHibernate;
using NHibernate.Linq;

namespace Prinevia.EasyWork.Business.Models
{
    public class Bdrnaam
    {
        /// <summary>
        /// The empty constructor sets nothing, so every string property starts null and every int
        /// starts at zero; code that formats text from this class must allow for null.
        /// </summary>
        public  Bdrnaam()
        {
        }

        #region Properties
        /// <summary>
        /// bdr_Filiaalnr is a short, like avr_Filiaalnr in ArtikelVrrdGeg but unlike the int
        /// ken_Filiaalnr in Kenteken, so assigning from Kenteken needs a cast.
        /// </summary>
        public virtual short bdr_Filiaalnr { get; set; }
        public virtual string bdr_Bedrijfsnaam { get; set; }
        public virtual string bdr_Filiaalnaam { get; set; }
        public virtual string bdr_Filiaalnaamverkort { get; set; }
        public virtual string bdr_CorrAdres { get; set; }
        public virtual string bdr_Corrnr { get; set; }
        public virtual string bdr_CorrPostcode { get; set; }
        public virtual string bdr_CorrPlaats { get; set; }
        public virtual string bdr_CorrLand { get; set; }
        public virtual string bdr_VestAdres { get; set; }
        public virtual string bdr_Vestnr { get; set; }
        public virtual string bdr_VestPostcode { get; set; }
        public virtual string bdr_VestPlaats { get; set; }
        public virtual string bdr_VestLand { get; set; }
        public virtual string bdr_Telefoonnr { get; set; }
        public virtual string bdr_Faxnr { get; set; }
        public virtual string bdr_Mobiel { get; set; }
        public virtual string bdr_Email { get; set; }
        public virtual string bdr_Website { get; set; }
        public virtual string bdr_Banknr { get; set; }
        public virtual string bdr_Banknaam { get; set; }
        public virtual string bdr_Bankplaats { get; set; }
        public virtual string bdr_PostGironr { get; set; }
        public virtual string bdr_Kvknr { get; set; }
        public virtual string bdr_Kvknaam { get; set; }
        public virtual string bdr_BTWNummer { get; set; }
        public virtual string bdr_Kladblok { get; set; }
        public virtual int bdr_RC { get; set; }
        public virtual int bdr_Klantnr { get; set; }
        public virtual int bdr_Leveranciernr { get; set; }
        public virtual int bdr_Kleur { get; set; }
        public virtual int bdr_HFSRelatienr { get; set; }
        public virtual string bdr_EMailFactuurTekst { get; set; }
        public virtual string bdr_EMailAlgemeenTekst { get; set; }

        /// <summary>
        /// Uid is short? here, and neither it nor the two timestamps is set by this class.
        /// </summary>
        public virtual short? Uid { get; set; }
        public virtual DateTime? TmsUpdate { get; set; }
        public virtual DateTime? TmsCreate { get; set; }
        public virtual string bdr_IncassoCID { get; set; }

        #endregion
    }
}

/*
 * Holds one supplier row: supplier and relation numbers, payment, credit and discount terms,
 * ordering flags, and timestamps. The constructor empties all five text fields and marks the
 * supplier active. Everything else keeps CLR defaults, so terms start at 0 and every flag other
 * than lev_Actief starts false.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public  class RelLeveranciers
    {
        #region 構造方法

        public RelLeveranciers()
        {
            lev_Leverancierbeschrijving = "";
            lev_KlantnrBijLeverancier = "";
            lev_ValutaIsoCode = "";
            // Active by default, like RelKlanten.kla_Actief, so a new supplier counts as active
            // until a caller clears the flag.
            lev_Actief = true;
            lev_Kladblok = "";
            lev_KladblokFinancieel = "";
        }
        #endregion

        #region Properties

        public virtual int lev_Leveranciernr
        {
            get;
            set;
        }

        /// <summary>
        /// Not set by the constructor; new suppliers share the default Guid until one is assigned.
        /// </summary>
        public virtual Guid lev_GUID
        {
            get;
            set;
        }

        public virtual int lev_Relatienr
        {
            get;
            set;
        }

        public virtual string lev_Leverancierbeschrijving
        {
            get;
            set;
        }

        public virtual string lev_KlantnrBijLeverancier
        {
            get;
            set;
        }

        public virtual bool lev_Betaalblokkade
        {
            get;
            set;
        }

        public virtual Int16 lev_Krediettermijn
        {
            get;
            set;
        }

        public virtual Int16 lev_BetalingsKortingDagen
        {
            get;
            set;
        }

        /// <summary>
        /// Percentages here are double, while RelKlanten keeps its payment and credit percentages
        /// as decimal. Converting between them needs an explicit cast and may change the last
        /// digits.
        /// </summary>
        public virtual double lev_BetalingsKortingPercentage
        {
            get;
            set;
        }

        public virtual Int16 lev_KredietBeperkingDagen
        {
            get;
            set;
        }

        public virtual double lev_KredietBeperkingPercentage
        {
            get;
            set;
        }

        public virtual string lev_ValutaIsoCode
        {
            get;
            set;
        }

        /// <summary>
        /// Int16 here, while BestelOrderHeader.bo_Leversoort is an int. Assigning this value there
        /// widens implicitly, but the reverse needs a cast.
        /// </summary>
        public virtual Int16 lev_LeverSoort
        {
            get;
            set;
        }

        public virtual bool lev_Actief
        {
            get;
            set;
        }

        public virtual string lev_Kladblok
        {
            get;
            set;
        }

        public virtual string lev_KladblokFinancieel
        {
            get;
            set;
        }

        public virtual bool lev_BackorderMogelijk
        {
            get;
            set;
        }

        public virtual int lev_PartsnetLeveranciernr
        {
            get;
            set;
        }

        public virtual bool lev_OrderrefVerplicht
        {
            get;
            set;
        }

        public virtual bool lev_Incasso
        {
            get;
            set;
        }

        public virtual int lev_GrootboekCodering
        {
            get;
            set;
        }

        public virtual bool lev_IcvToepassen
        {
            get;
            set;
        }

        /// <summary>
        /// Starts at 0, so a new supplier has no minimum order amount until one is set.
        /// </summary>
        public virtual double lev_MinOrderBedrag
        {
            get;
            set;
        }

        public virtual bool lev_Bestelvoorkeur
        {
            get;
            set;
        }

        public virtual bool lev_GoedOntInkPrijsUpd
        {
            get;
            set;
        }

        public virtual bool lev_GoedOntVerkPrijsUpd
        {
            get;
            set;
        }
        #endregion

        #region Timestamp欄位
        public virtual DateTime? TmsCreate
        {
            get;
            set;
        }

        public virtual DateTime? TmsUpdate
        {
            get;
            set;
        }

        /// <summary>
        /// Nullable here, while RelKlanten and RelAdres use a non-nullable Uid, so mapping between
        /// them must handle null.
        /// </summary>
        public virtual Int16? Uid
        {
            get;
            set;
        }
        #endregion
    }
}

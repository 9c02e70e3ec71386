/*
 * Holds one set of supplier import settings as a plain data object whose auto-properties are all
 * virtual, so a subclass can override each of them. The constructor sets the field selectors and
 * the selling-price factor to 1, the tax code to 2, the origin text, and most take-over flags to
 * true. Anything it does not set keeps the CLR default of 0, false or null.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class RaiVastGeg
    {
        
        #region 構造方法

        /// <summary>
        /// Only some settings get a value here; rai_Leveranciernr, rai_Bestelblk, rai_Hoofdletters,
        /// rai_ViaArtLev, rai_AutomatischInlezen and the rounding fields stay at 0 or false until a
        /// caller sets them.
        /// </summary>
        public RaiVastGeg()
        {
            rai_VeldVerkoop = 1;
            rai_VeldInkoop = 1;
            rai_BtwKode = 2;
            rai_PopkdOvernemen = true;
            rai_PrijsPerOvernemen = true;
            rai_OmschrijvingOvernemen = true;
            rai_Herkomst = "RAI";
            rai_FaktorVerkPrijs = 1;
            rai_PrijsUpdate = true;
            rai_StatGeldOvernemen = true;
            rai_VerwBijdrOvernemen = true;
            // Empty rather than null, so string calls on the EAN number of a new instance need no
            // null check.
            rai_EANnr = "";
            rai_EANnrOvernemen = true;
        }
        #endregion


        #region Properties
        public virtual int rai_Leveranciernr
        {
            get;
            set;
        }

        public virtual int rai_VeldVerkoop
        {
            get;
            set;
        }

        public virtual int rai_VeldInkoop
        {
            get;
            set;
        }

        public virtual int rai_BtwKode
        {
            get;
            set;
        }

        /// <summary>
        /// Not set by the constructor, so a new instance has code 0. Because rai_MinVrd and
        /// rai_MaxVrd are also 0, it has no variation range by their own documented meaning.
        /// </summary>
        public virtual int rai_VrdKode
        {
            get;
            set;
        }

        /// <summary>
        /// Varierendheid min. (0=geen var.heid) 10=10%
        /// </summary>
        public virtual Double rai_MinVrd
        {
            get;
            set;
        }

        /// <summary>
        /// Varierendheid max. (0=geen var.heid) 10=10%
        /// </summary>
        public virtual Double rai_MaxVrd
        {
            get;
            set;
        }

        public virtual bool rai_Bestelblk
        {
            get;
            set;
        }

        public virtual bool rai_PopkdOvernemen
        {
            get;
            set;
        }

        public virtual bool rai_PrijsPerOvernemen
        {
            get;
            set;
        }

        public virtual bool rai_OmschrijvingOvernemen
        {
            get;
            set;
        }

        public virtual bool rai_Hoofdletters
        {
            get;
            set;
        }

        public virtual string rai_Herkomst
        {
            get;
            set;
        }

        public virtual Double rai_FaktorVerkPrijs
        {
            get;
            set;
        }

        public virtual Double rai_Afronding
        {
            get;
            set;
        }

        public virtual bool rai_ViaArtLev
        {
            get;
            set;
        }

        public virtual bool rai_PrijsUpdate
        {
            get;
            set;
        }

        public virtual bool rai_StatGeldOvernemen
        {
            get;
            set;
        }

        public virtual bool rai_VerwBijdrOvernemen
        {
            get;
            set;
        }

        public virtual string rai_EANnr
        {
            get;
            set;
        }

        public virtual bool rai_AutomatischInlezen
        {
            get;
            set;
        }

        public virtual bool rai_EANnrOvernemen
        {
            get;
            set;
        }

        public virtual int rai_Basisprijs
        {
            get;
            set;
        }

        public virtual int rai_TypeAfronding
        {
            get;
            set;
        }

        public virtual int rai_ExtraLeveranciernr
        {
            get;
            set;
        }
        #endregion


        /// <summary>
        /// LREC timestamps
        /// </summary>
        public virtual int? Uid
        {
            // Typed int? here, while the other models in this namespace use a 16-bit Uid, so
            // copying a value from here to one of them needs an explicit cast.
            get;
            set;
        }
        public virtual DateTime? TmsUpdate
        {
            get;
            set;
        }
        public virtual DateTime? TmsCreate
        {
            get;
            set;
        }
    }
}

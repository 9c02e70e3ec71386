/*
 * Holds one correction line identified by branch, correction number and line number, with
 * quantity, amount and price stored as nullable decimals. Equals and GetHashCode use only those
 * three key fields. Two instances for the same line are therefore equal even when their other
 * values differ, and sets or dictionaries treat them as one entry.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class VoorCorDetail
    {
        #region 構造方法
        /// <summary>
        /// Article number, description and line kind start empty, while
        /// vcd_ArtikelGroepOmschrijving is left null.
        /// </summary>
        public VoorCorDetail()
        {
            vcd_Artikelnr = "";
            vcd_Omschrijving = "";
            vcd_Regelsoort = "";
        }
        #endregion

        #region 欄位

        #region TimeStamp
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

        public virtual Int16? Uid
        {
            get;
            set;
        }
        #endregion

        public virtual Decimal? vcd_Aantal
        {
            get;
            set;
        }

        public virtual string vcd_ArtikelGroepOmschrijving
        {
            get;
            set;
        }

        public virtual string vcd_Artikelnr
        {
            get;
            set;
        }

        public virtual Decimal? vcd_BedragTotaal
        {
            get;
            set;
        }

        public virtual int vcd_Correctienr
        {
            get;
            set;
        }

        public virtual Int16 vcd_Filiaalnr
        {
            get;
            set;
        }

        public virtual Decimal? vcd_Gip
        {
            get;
            set;
        }

        public virtual int vcd_InternArtikelnr
        {
            get;
            set;
        }

        public virtual string vcd_Omschrijving
        {
            get;
            set;
        }

        public virtual Int16 vcd_Regelnr
        {
            get;
            set;
        }

        public virtual string vcd_Regelsoort
        {
            get;
            set;
        }
        #endregion

        #region override function
        public override bool Equals(object obj)
        {
            if (obj == null)
            {
                return false;
            }

            // The as cast yields null for any object that is not a VoorCorDetail or a subclass of
            // it, and the next check turns that into false.
            VoorCorDetail p = obj as VoorCorDetail;
            if (p == null)
            {
                return false;
            }

            if ((this.vcd_Filiaalnr == p.vcd_Filiaalnr) && (this.vcd_Correctienr == p.vcd_Correctienr) && (this.vcd_Regelnr == p.vcd_Regelnr))
            {
                return true;
            }

            return false;
        }

        public override int GetHashCode()
        {
            // Built from the same three fields as Equals, so equal lines always hash alike.
            // Different keys may share a hash, which only costs extra Equals calls.
            return 13 + vcd_Filiaalnr.GetHashCode() + vcd_Correctienr.GetHashCode() + vcd_Regelnr.GetHashCode();
        }
        #endregion
    }
}

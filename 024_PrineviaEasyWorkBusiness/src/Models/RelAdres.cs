/*
 * Holds one address row with its own number, an owning relation number, an address kind and a
 * standard marker. The constructor sets all six text fields to empty strings, so a fresh instance
 * never carries null text; the numbers stay 0 and both timestamps stay null.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class RelAdres
    {
        #region 構造方法
        public RelAdres()
        {
            adr_Naam = "";
            adr_Adres = "";
            adr_Nr = "";
            adr_Postcode = "";
            adr_Plaats = "";
            adr_Land = "";
        }
        #endregion

        #region Properties

        /// <summary>
        /// There is no Equals override, so two instances with the same number compare by reference,
        /// unlike VoorCorDetail, which compares key fields.
        /// </summary>
        public virtual int adr_InternAdresnr
        {
            get;
            set;
        }

        public virtual int adr_Relatienr
        {
            get;
            set;
        }

        public virtual Int16 adr_SoortAdres
        {
            get;
            set;
        }

        public virtual Int16 adr_Standaard
        {
            get;
            set;
        }

        public virtual string adr_Naam
        {
            get;
            set;
        }

        public virtual string adr_Adres
        {
            get;
            set;
        }

        public virtual string adr_Nr
        {
            get;
            set;
        }

        public virtual string adr_Postcode
        {
            get;
            set;
        }

        public virtual string adr_Plaats
        {
            get;
            set;
        }

        public virtual string adr_Land
        {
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

        /// <summary>
        /// Non-nullable here, so a new address has Uid 0 rather than null.
        /// </summary>
        public virtual Int16 Uid
        {
            get;
            set;
        }
        #endregion
    }
}

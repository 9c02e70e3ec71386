/*
 * Holds one customer-kind row: a 16-bit code, a description, free text, and default invoice and
 * packing-slip layout numbers. It has no constructor, so new instances start with layouts at 0 and
 * null text, unlike RelKlanten, whose own layout defaults are -1.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class RelKlantsrt
    {
        #region Properties

        public virtual int klas_DefaultFaktuurLayout
        {
            get;
            set;
        }

        public virtual int klas_DefaultPakbonLayout
        {
            get;
            set;
        }

        public virtual Int16 klas_Kodeklantsrt
        {
            get;
            set;
        }

        public virtual string klas_Omschrijving
        {
            get;
            set;
        }

        public virtual string klas_VrijeTekst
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

        public virtual Int16? Uid
        {
            get;
            set;
        }
        #endregion
    }
}

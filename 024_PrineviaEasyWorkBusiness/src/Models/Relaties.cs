/*
 * Holds one relation row with name, contact, bank, login and code fields, plus timestamps. It has
 * no constructor, so every string starts null except rel_VrijVeld1 and rel_VrijVeld2, which
 * property initializers set to empty. rel_InternRelatienr starts at 0.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class Relaties
    {
        #region Properties

        /// <summary>
        /// An int, the same type as adr_Relatienr, kla_Relatienr and lev_Relatienr on the other
        /// models, so values move between them without conversion. There is no Equals override, so
        /// two instances compare by reference.
        /// </summary>
        public virtual int rel_InternRelatienr
        {
            get;
            set;
        }

        public virtual string rel_Naam
        {
            get;
            set;
        }

        public virtual string rel_NaamVerkort
        {
            get;
            set;
        }

        public virtual string rel_Contactpers
        {
            get;
            set;
        }

        public virtual string rel_Telefoonnr
        {
            get;
            set;
        }

        public virtual string rel_Faxnr
        {
            get;
            set;
        }

        public virtual string rel_Mobielnr
        {
            get;
            set;
        }

        public virtual string rel_EmailAdres
        {
            get;
            set;
        }

        public virtual string rel_WebSite
        {
            get;
            set;
        }

        public virtual string rel_Mailcode1
        {
            get;
            set;
        }

        public virtual string rel_Mailcode2
        {
            get;
            set;
        }

        public virtual string rel_Mailcode3
        {
            get;
            set;
        }

        public virtual string rel_Kvknr
        {
            get;
            set;
        }

        public virtual string rel_KvkNaam
        {
            get;
            set;
        }

        public virtual string rel_KvkPlaats
        {
            get;
            set;
        }

        public virtual string rel_Btwnr
        {
            get;
            set;
        }

        public virtual string rel_BankRekeningnr
        {
            get;
            set;
        }

        public virtual string rel_BankNaam
        {
            get;
            set;
        }

        public virtual string rel_BankPlaats
        {
            get;
            set;
        }

        public virtual string rel_Gironr
        {
            get;
            set;
        }

        /// <summary>
        /// Only the first bank set has an IBAN field. The second set below has account number, bank
        /// name, place and Swift code, but no IBAN and no giro number.
        /// </summary>
        public virtual string rel_IBAN
        {
            get;
            set;
        }

        public virtual string rel_Swiftcode
        {
            get;
            set;
        }

        public virtual string rel_BankRekeningnr2
        {
            get;
            set;
        }

        public virtual string rel_BankNaam2
        {
            get;
            set;
        }

        public virtual string rel_BankPlaats2
        {
            get;
            set;
        }

        public virtual string rel_Swiftcode2
        {
            get;
            set;
        }

        /// <summary>
        /// The timestamps and Uid are nullable here, so a new instance has no timestamp and no Uid
        /// until they are set.
        /// </summary>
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

        public virtual string rel_Gebruikersnaam
        {
            get;
            set;
        }

        public virtual string rel_Wachtwoord
        {
            get;
            set;
        }

        /// <summary>
        /// Initialized at declaration, so these two are empty rather than null on every new
        /// instance, unlike every other string on this model.
        /// </summary>
        public virtual string rel_VrijVeld1 { get; set; } = string.Empty;
        public virtual string rel_VrijVeld2 { get; set; } = string.Empty;
        #endregion
    }
}

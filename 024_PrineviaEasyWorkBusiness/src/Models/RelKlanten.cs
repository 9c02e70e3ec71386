/*
 * Holds one customer row: invoicing, back-order, delivery, credit, direct-debit and web settings,
 * plus timestamps. The constructor gives most flags and text fields an explicit starting value. A
 * new customer is therefore active, private, delivered to, charged VAT, and allowed back orders
 * and collective invoices, with empty rather than null text. Fields the constructor skips keep CLR
 * defaults: numeric credit and discount terms start at 0, bools at false and kla_ValutaIsocode at
 * null.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class RelKlanten
    {
        #region 構造方法

        /// <summary>
        /// Several lines here assign false or 0, which the type already gives, so removing them
        /// changes nothing. Removing an assignment of true or of a non-zero value does change how a
        /// new customer starts.
        /// </summary>
        public RelKlanten()
        {
            kla_Actief = true;
            kla_AdministratiekostenBerekenen = false;
            kla_AfleverAdrKeuzeVerplicht = false;
            kla_ApartFaktureren = false;
            // Starts at 0 alongside kla_ApartFaktureren set to false. Setting the flag does not
            // fill in this number, because both are independent auto-properties.
            kla_ApartFakturerenKlantnr = 0;
            kla_BackorderBijDirecteBestelling = false;
            kla_BackorderHistPrijs = false;
            kla_BackorderMogelijk = true;
            kla_BackorderVerzamelen = false;
            // Text fields start empty, so concatenation or Length on a new customer works without
            // a null check. kla_ValutaIsocode is the one string left null.
            kla_Barcode = "";
            kla_BedrijfsIncasso = false;
            kla_Bedrijvenpas = "";
            kla_Bezorgen = true;
            kla_BTWBerekenen = true;
            kla_Clusternr = 0;
            kla_DefaultBestelFiliaalnr = 0;
            // Both layout numbers start at -1, a value an unset int never has, so readers can tell
            // these two apart from fields left at 0.
            kla_Defaultfaktuurlayout = -1;
            kla_Defaultpakbonlayout = -1;
            kla_EmailadresAdministratie = "";
            kla_HFSVastPasnr = 0;
            // The property is a non-nullable DateTime, so without this line a new customer would
            // carry DateTime.MinValue. With it, every new instance shares the same fixed mandate
            // date.
            kla_IncassoMandaatDatum = new DateTime(2009, 11, 1);
            kla_IncassoMandaatnr = "";
            kla_IncassoModus = "";
            kla_Kladblok = "";
            kla_KladblokFinancieel = "";
            kla_KlantBeschrijving = "";
            kla_OrderMemo = "";
            kla_Route = "";
            kla_VastePakBonTekst = "";
            kla_Verzamelfaktuurtoegestaan = true;
            kla_WebshopInlog = "";
            // New customers count as private unless a caller clears this flag. It is independent
            // of kla_KlantSoort, which stays 0.
            kla_IsParticulier = true;
            // Both opt-out flags start false, so a new customer is not excluded from mailings or
            // external data until one is set.
            kla_GeenMailingenVersturen = false;
            kla_GeenExterneDataVersturen = false;
        }
        #endregion

        #region Properties

        public virtual bool kla_Actief
        {
            get;
            set;
        }

        public virtual bool kla_AdministratiekostenBerekenen
        {
            get;
            set;
        }

        public virtual bool kla_AfleverAdrKeuzeVerplicht
        {
            get;
            set;
        }

        public virtual bool kla_ApartFaktureren
        {
            get;
            set;
        }

        public virtual int kla_ApartFakturerenKlantnr
        {
            get;
            set;
        }

        public virtual bool kla_BackorderBijDirecteBestelling
        {
            get;
            set;
        }

        public virtual bool kla_BackorderHistPrijs
        {
            get;
            set;
        }

        public virtual bool kla_BackorderMogelijk
        {
            get;
            set;
        }

        public virtual bool kla_BackorderVerzamelen
        {
            get;
            set;
        }

        public virtual string kla_Barcode
        {
            get;
            set;
        }

        public virtual bool kla_BedrijfsIncasso
        {
            get;
            set;
        }

        public virtual string kla_Bedrijvenpas
        {
            get;
            set;
        }

        /// <summary>
        /// Not set by the constructor, so the payment-discount days and percentage both start at 0.
        /// </summary>
        public virtual Int16 kla_BetalingskortingDagen
        {
            get;
            set;
        }

        /// <summary>
        /// Percentages and amounts on this model are decimal, while the supplier model uses double
        /// for its matching percentages, so copying between them needs a conversion.
        /// </summary>
        public virtual decimal kla_BetalingskortingPercentage
        {
            get;
            set;
        }

        public virtual bool kla_Bezorgen
        {
            get;
            set;
        }

        public virtual bool kla_BTWBerekenen
        {
            get;
            set;
        }

        public virtual int kla_Clusternr
        {
            get;
            set;
        }

        public virtual int kla_DefaultBestelFiliaalnr
        {
            get;
            set;
        }

        public virtual int kla_Defaultfaktuurlayout
        {
            get;
            set;
        }

        public virtual int kla_Defaultpakbonlayout
        {
            get;
            set;
        }

        public virtual string kla_EmailadresAdministratie
        {
            get;
            set;
        }

        public virtual bool kla_EmailPDFFaktuur
        {
            get;
            set;
        }

        public virtual bool kla_FaktuurAlleenPDF
        {
            get;
            set;
        }

        public virtual bool kla_GebruikROB
        {
            get;
            set;
        }

        public virtual bool kla_GeenAanmaning
        {
            get;
            set;
        }

        public virtual bool kla_GeenBetaalwijzeTonen
        {
            get;
            set;
        }

        public virtual bool kla_GeenMailingenVersturen
        {
            get;
            set;
        }

        public virtual bool kla_GeenExterneDataVersturen
        {
            get;
            set;
        }

        /// <summary>
        /// Not assigned by the constructor; a caller has to set a Guid, otherwise new customers
        /// share the default value.
        /// </summary>
        public virtual Guid kla_GUID
        {
            get;
            set;
        }

        public virtual bool kla_HFS
        {
            get;
            set;
        }

        public virtual int kla_HFSVastPasnr
        {
            get;
            set;
        }

        public virtual bool kla_Incasso
        {
            get;
            set;
        }

        public virtual decimal kla_IncassokortingPercentage
        {
            get;
            set;
        }

        public virtual DateTime kla_IncassoMandaatDatum
        {
            get;
            set;
        }

        public virtual string kla_IncassoMandaatnr
        {
            get;
            set;
        }

        public virtual string kla_IncassoModus
        {
            get;
            set;
        }

        public virtual string kla_Kladblok
        {
            get;
            set;
        }

        public virtual string kla_KladblokFinancieel
        {
            get;
            set;
        }

        public virtual string kla_KlantBeschrijving
        {
            get;
            set;
        }

        public virtual int kla_KlantCategorie
        {
            get;
            set;
        }

        /// <summary>
        /// Left at 0 by the constructor. There is no Equals override, so customers compare by
        /// reference, not by this number.
        /// </summary>
        public virtual int kla_Klantnr
        {
            get;
            set;
        }

        public virtual Int16 kla_KlantSoort
        {
            get;
            set;
        }

        public virtual Int16 kla_Kortingscode
        {
            get;
            set;
        }

        public virtual Int16 kla_KredietBeperkingDagen
        {
            get;
            set;
        }

        public virtual decimal kla_KredietBeperkingPercentage
        {
            get;
            set;
        }

        /// <summary>
        /// The limit starts at 0 with kla_KredietLimietBlokkade false. The model does not relate
        /// the two, so how a limit of 0 is treated depends on the code reading them.
        /// </summary>
        public virtual decimal kla_KredietLimiet
        {
            get;
            set;
        }

        public virtual bool kla_KredietLimietBlokkade
        {
            get;
            set;
        }

        public virtual Int16 kla_Krediettermijn
        {
            get;
            set;
        }

        public virtual bool kla_KrediettermijnBlokkade
        {
            get;
            set;
        }

        public virtual int kla_MGKlantID
        {
            get;
            set;
        }

        public virtual bool kla_OrderkostenBerekenen
        {
            get;
            set;
        }

        public virtual string kla_OrderMemo
        {
            get;
            set;
        }

        public virtual bool kla_OrderrefVerplicht
        {
            get;
            set;
        }

        public virtual int kla_Relatienr
        {
            get;
            set;
        }

        public virtual bool kla_RetourKostenBerekenen
        {
            get;
            set;
        }

        public virtual string kla_Route
        {
            get;
            set;
        }

        /// <summary>
        /// The only string property the constructor leaves null, so check it before using it as a
        /// currency code.
        /// </summary>
        public virtual string kla_ValutaIsocode
        {
            get;
            set;
        }

        public virtual string kla_VastePakBonTekst
        {
            get;
            set;
        }

        public virtual bool kla_Verkoopblokkade
        {
            get;
            set;
        }

        public virtual bool kla_Verzamelfaktuurtoegestaan
        {
            get;
            set;
        }

        public virtual bool kla_ViaEasyRoute
        {
            get;
            set;
        }

        public virtual decimal kla_WebExtra
        {
            get;
            set;
        }

        public virtual string kla_WebshopInlog
        {
            get;
            set;
        }

        public virtual int kla_LeaseMaatschappijNummer
        {
            get;
            set;
        }

        public virtual bool kla_IsParticulier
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
        /// Non-nullable, unlike the two timestamps above, so a new customer has Uid 0 rather than
        /// null.
        /// </summary>
        public virtual Int16 Uid
        {
            get;
            set;
        }
        #endregion
    }
}

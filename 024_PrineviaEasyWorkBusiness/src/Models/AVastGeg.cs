/*
 * Carries one set of program-wide settings as a flat list of cfg_ properties, with no constructor,
 * methods or checks. The values come in a few shapes: bool switches, short and int numbers, double
 * values, string paths and nullable int references, plus the nullable TmsUpdate, TmsCreate and Uid
 * fields that most models in this namespace share. Every property is virtual, so a runtime
 * subclass such as a persistence proxy can override them.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class AVastGeg
    {
        public virtual int cfg_Key { get; set; }
        public virtual bool cfg_Betaalwijzes { get; set; }
        public virtual bool cfg_BetaalwijzeDirectNaFaktuur { get; set; }
        public virtual bool cfg_FinVoorraadadministratie { get; set; }
        /// <summary>
        /// The credit and payment settings pair short values with double values and are stored
        /// exactly as assigned; this class applies no range check, so zero or negative numbers pass
        /// through unchanged to whatever reads them.
        /// </summary>
        public virtual short cfg_KlantKrediettermijn { get; set; }
        public virtual double cfg_KlantKredietBepPerc { get; set; }
        public virtual short cfg_KlantKredietBepDagen { get; set; }
        public virtual double cfg_KlantBetalingsKortPerc { get; set; }
        public virtual short cfg_KlantBetalingsKortDagen { get; set; }
        /// <summary>
        /// With no constructor, string settings such as cfg_BackupPath start as null, not empty, so
        /// code that combines or tests paths must handle null.
        /// </summary>
        public virtual string cfg_BackupPath { get; set; }
        public virtual bool cfg_BackupComprimeren { get; set; }
        public virtual string cfg_StandaardPathDoc { get; set; }
        public virtual bool cfg_BackupMelding { get; set; }
        public virtual bool cfg_ExportBest { get; set; }
        public virtual short cfg_BTWPeriode { get; set; }
        public virtual bool cfg_VlgnrOrdernrPF { get; set; }
        public virtual bool cfg_VlgnrFaktuurnrPF { get; set; }
        public virtual bool cfg_VlgnrBestelordernrPF { get; set; }
        public virtual bool cfg_VlgnrJournaalnrPF { get; set; }
        public virtual bool cfg_VlgnrPakbonnrPF { get; set; }
        public virtual bool cfg_VlgnrLaatsteNulfaktuurPF { get; set; }
        public virtual bool cfg_VlgnrLaatsteStuknrInkoopPF { get; set; }
        public virtual bool cfg_VlgnrLaatsteGoedOntvnrPF { get; set; }
        public virtual bool cfg_VlgnrLaatsteVrrdCorrPF { get; set; }
        public virtual bool cfg_StoptOpOmschrijving { get; set; }
        public virtual bool cfg_StoptOpStuksprijs { get; set; }
        public virtual bool cfg_StoptOpTeLeveren { get; set; }
        public virtual bool cfg_StoptOpKorting { get; set; }
        public virtual bool cfg_StoptOpAdviesprijs { get; set; }
        public virtual bool cfg_BackordersMogelijk { get; set; }
        public virtual bool cfg_MeldingBijVoorraadNegatief { get; set; }
        public virtual bool cfg_VoorraadMagNegatief { get; set; }
        public virtual bool cfg_NegatieveVrrdBijInkoopNegeren { get; set; }
        public virtual bool cfg_CheckBetTermijn { get; set; }
        public virtual string cfg_LijstExportPath { get; set; }
        public virtual string cfg_ClieopPath { get; set; }
        public virtual bool cfg_ClieopTestmodus { get; set; }
        public virtual double cfg_AdministratiekostenMinOrderBedrag { get; set; }
        public virtual int cfg_AdministratiekostenIntArtnr { get; set; }
        public virtual double cfg_OrderkostenMinOrderBedrag { get; set; }
        public virtual int cfg_OrderkostenIntArtnr { get; set; }
        public virtual double cfg_IncassoLimietPerDebiteur { get; set; }
        public virtual bool cfg_VoorlopigeBoekingenToestaan { get; set; }
        public virtual int cfg_KlantnrEigenVoorraad { get; set; }
        public virtual int cfg_ArtikelgroepArbeid { get; set; }
        /// <summary>
        /// These seven layout references are int? rather than int, so null stays distinct from
        /// zero; a new instance has all of them null.
        /// </summary>
        public virtual int? cfg_DefaultLayoutVerkMarge { get; set; }
        public virtual int? cfg_DefaultLayoutInkMarge { get; set; }
        public virtual int? cfg_DefaultLayoutVerkBtw { get; set; }
        public virtual int? cfg_DefaultLayoutInkBtw { get; set; }
        public virtual int? cfg_DefaultLayoutAutoOrder { get; set; }
        public virtual int? cfg_DefaultLayoutAutoFaktuur { get; set; }
        public virtual int? cfg_DefaultLayoutAutobijlage { get; set; }

        public virtual bool cfg_WerkorderAutomatischZoeken { get; set; }
        public virtual string cfg_BackupTemp { get; set; }

        /// <summary>
        /// Nothing in this class fills in these fields; on a new instance they stay null until
        /// other code sets them.
        /// </summary>
        public virtual DateTime? TmsUpdate { get; set; }
        public virtual DateTime? TmsCreate { get; set; }
        public virtual short? Uid { get; set; }
    }
}
